''' <summary>
''' A directory account as InternalResource.ActiveDirectory.GetAccount returns it: the account's
''' entry as the service sent it.
''' </summary>
Public Class Account
    Public Property XmlEntry As System.Xml.XmlDocument
End Class
