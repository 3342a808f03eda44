Public Class Person
    ''' --------------------------------------------
    ''' <summary>
    ''' 	Gets the age of a person as of today(Default value) or as of a given date.
    ''' </summary>
    ''' <param name="adtmBirthdate">The person's date of birth</param>
    ''' <param name="adtmAsOf">(Optional) The date to calculate age as of</param>
    ''' <returns>Integer: the age of the person in whole years</returns>
    ''' --------------------------------------------
    Public Shared Function GetAge(ByVal adtmBirthdate As Date, Optional ByVal adtmAsOf As Date = #1/1/1700#) As Integer
        Dim lintMonths As Integer
        Dim lintYears As Integer
        Dim lintBirthDay As Long
        Dim lintAsOfDay As Long
        Dim lintBirthMonth As Integer
        Dim lintAsOfMonth As Integer

        ' #1/1/1700# stands for "today", so that exact date cannot be used as the as-of date.
        If adtmAsOf = #1/1/1700# Then adtmAsOf = Date.Now
        lintBirthDay = DatePart(DateInterval.Day, adtmBirthdate)
        lintAsOfDay = DatePart(DateInterval.Day, adtmAsOf)
        lintBirthMonth = DatePart(DateInterval.Month, adtmBirthdate)
        lintAsOfMonth = DatePart(DateInterval.Month, adtmAsOf)
        ' The month difference ignores the day. Born 20 May 2000 and measured on 10 May 2024, it
        ' gives 288 months, which is 24 years.
        lintMonths = CInt(DateDiff(DateInterval.Month, adtmBirthdate, adtmAsOf))
        lintYears = CInt(Math.Floor(CDec(lintMonths / 12)))
        ' The correction is only needed within the birth month. The example above becomes 23.
        If (lintBirthMonth = lintAsOfMonth AndAlso lintAsOfDay < lintBirthDay) Then lintYears -= 1

        Return lintYears

    End Function

End Class
