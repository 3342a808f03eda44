''' <summary>
''' Names three file formats, Pdf, Tiff and Jpeg, as separate enumeration values.
''' </summary>
Public Enum PageCountFileType
    Pdf
    Tiff
    Jpeg
End Enum
