Imports System.IO
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Text

Public Class FileUpdate

    ''' <summary>
    ''' stamps text onto the pdf
    ''' values for the stamp that are longer than the area allocated will word wrap but depends on
    ''' the value given for aintFontSize. Font size too small may make the text unreadable
    ''' </summary>
    ''' <param name="aobjPdfMemoryStream">The pdf to stamp as a memory stream</param>
    ''' <param name="astrLeftStampText">Stamp text for the top left of the front page</param>
    ''' <param name="astrCenterStampText">Stamp text for the top center of the front page</param>
    ''' <param name="aintFontSize">Size of the stamp font. If too small it may not be read</param>
    ''' <returns>Returns the stamped Pdf as a memory stream</returns>
    Public Shared Function StampPdf(ByVal aobjPdfMemoryStream As MemoryStream, _
        ByVal astrLeftStampText() As String, _
        ByVal astrCenterStampText() As String, _
        ByVal astrRightStampText() As String, ByVal aintFontSize As Integer) As MemoryStream

        ' Left as "" when the array is Nothing or empty, so that column is skipped by the string
        ' overload.
        Dim lstrLeftStampText As String = ""
        Dim lstrCenterStampText As String = ""
        Dim lstrRightStampText As String = ""

        If Not astrLeftStampText Is Nothing AndAlso astrLeftStampText.Length > 0 Then
            For Each lstrText As String In astrLeftStampText
                lstrLeftStampText += lstrText & vbCrLf
            Next
            ' This removes the vbCrLf added after the last line. For example, {"A","B"}
            ' becomes "A" & vbCrLf & "B".
            lstrLeftStampText = Mid(lstrLeftStampText, 1, Len(lstrLeftStampText) - 2)
        End If

        If Not astrCenterStampText Is Nothing AndAlso astrCenterStampText.Length > 0 Then
            For Each lstrText As String In astrCenterStampText
                lstrCenterStampText += lstrText & vbCrLf
            Next
            lstrCenterStampText = Mid(lstrCenterStampText, 1, Len(lstrCenterStampText) - 2)
        End If

        If Not astrRightStampText Is Nothing AndAlso astrRightStampText.Length > 0 Then
            For Each lstrText As String In astrRightStampText
                lstrRightStampText += lstrText & vbCrLf
            Next
            lstrRightStampText = Mid(lstrRightStampText, 1, Len(lstrRightStampText) - 2)
        End If

        ' After joining, the lines are passed to the stream overload, which does the stamping
        ' and signing.
        aobjPdfMemoryStream = FileUpdate.StampPdf(aobjPdfMemoryStream, lstrLeftStampText, lstrCenterStampText, lstrRightStampText, aintFontSize)

        Return aobjPdfMemoryStream

    End Function

    ''' <summary>
    ''' stamps text onto the pdf
    ''' values for the stamp that are longer than the area allocated will word wrap but depends on
    ''' the value given for aintFontSize. Font size too small may make the text unreadable
    ''' </summary>
    ''' <param name="abytPdf">The pdf to stamp as a byte array</param>
    ''' <param name="astrLeftStampText">Stamp text for the top left of the front page</param>
    ''' <param name="astrCenterStampText">Stamp text for the top center of the front page</param>
    ''' <param name="aintFontSize">Size of the stamp font. If too small it may not be read</param>
    ''' <returns>Returns the stamped Pdf as a byte array</returns>
    Public Shared Function StampPdf(ByVal abytPdf() As Byte, _
        ByVal astrLeftStampText() As String, _
        ByVal astrCenterStampText() As String, _
        ByVal astrRightStampText() As String, ByVal aintFontSize As Integer) As Byte()

        Dim lobjMemStream As MemoryStream

        Dim lstrLeftStampText As String = ""
        Dim lstrCenterStampText As String = ""
        Dim lstrRightStampText As String = ""

        If Not astrLeftStampText Is Nothing AndAlso astrLeftStampText.Length > 0 Then
            For Each lstrText As String In astrLeftStampText
                lstrLeftStampText += lstrText & vbCrLf
            Next
            lstrLeftStampText = Mid(lstrLeftStampText, 1, Len(lstrLeftStampText) - 2)
        End If

        If Not astrCenterStampText Is Nothing AndAlso astrCenterStampText.Length > 0 Then
            For Each lstrText As String In astrCenterStampText
                lstrCenterStampText += lstrText & vbCrLf
            Next
            lstrCenterStampText = Mid(lstrCenterStampText, 1, Len(lstrCenterStampText) - 2)
        End If

        If Not astrRightStampText Is Nothing AndAlso astrRightStampText.Length > 0 Then
            For Each lstrText As String In astrRightStampText
                lstrRightStampText += lstrText & vbCrLf
            Next
            lstrRightStampText = Mid(lstrRightStampText, 1, Len(lstrRightStampText) - 2)
        End If

        lobjMemStream = New MemoryStream

        lobjMemStream.Write(abytPdf, 0, abytPdf.Length)
        lobjMemStream.Position = 0

        lobjMemStream = FileUpdate.StampPdf(lobjMemStream, lstrLeftStampText, lstrCenterStampText, lstrRightStampText, aintFontSize)

        ' The stream returned by the inner call is rewound before it is copied out.
        lobjMemStream.Position = 0

        ' The parameter array is reused to hold the stamped bytes, so the caller's array is
        ' not changed.
        ReDim abytPdf(lobjMemStream.Length - 1)

        lobjMemStream.Read(abytPdf, 0, lobjMemStream.Length)
        lobjMemStream = Nothing

        Return abytPdf

    End Function

    ''' <summary>
    ''' stamps text onto the pdf
    ''' values for the stamp that are longer than the area allocated will word wrap but depends on
    ''' the value given for aintFontSize. Font size too small may make the text unreadable
    ''' </summary>
    ''' <param name="astrEncodedPdf">The pdf to stamp as a base64 string</param>
    ''' <param name="astrLeftStampText">Stamp text for the top left of the front page</param>
    ''' <param name="astrCenterStampText">Stamp text for the top center of the front page</param>
    ''' <param name="aintFontSize">Size of the stamp font. If too small it may not be read</param>
    ''' <returns>Returns the stamped Pdf as a base64 string</returns>
    Public Shared Function StampPdf(ByVal astrEncodedPdf As String, _
        ByVal astrLeftStampText() As String, _
        ByVal astrCenterStampText() As String, _
        ByVal astrRightStampText() As String, ByVal aintFontSize As Integer) As String

        Dim lobjMemStream As MemoryStream

        Dim lbytPdf() As Byte
        Dim lstrLeftStampText As String = ""
        Dim lstrCenterStampText As String = ""
        Dim lstrRightStampText As String = ""

        ' Invalid Base64 throws FormatException here, before any file is written.
        lbytPdf = System.Convert.FromBase64String(astrEncodedPdf)

        If Not astrLeftStampText Is Nothing AndAlso astrLeftStampText.Length > 0 Then
            For Each lstrText As String In astrLeftStampText
                lstrLeftStampText += lstrText & vbCrLf
            Next
            lstrLeftStampText = Mid(lstrLeftStampText, 1, Len(lstrLeftStampText) - 2)
        End If

        If Not astrCenterStampText Is Nothing AndAlso astrCenterStampText.Length > 0 Then
            For Each lstrText As String In astrCenterStampText
                lstrCenterStampText += lstrText & vbCrLf
            Next
            lstrCenterStampText = Mid(lstrCenterStampText, 1, Len(lstrCenterStampText) - 2)
        End If

        If Not astrRightStampText Is Nothing AndAlso astrRightStampText.Length > 0 Then
            For Each lstrText As String In astrRightStampText
                lstrRightStampText += lstrText & vbCrLf
            Next
            lstrRightStampText = Mid(lstrRightStampText, 1, Len(lstrRightStampText) - 2)
        End If

        lobjMemStream = New MemoryStream

        lobjMemStream.Write(lbytPdf, 0, lbytPdf.Length)
        lobjMemStream.Position = 0

        lobjMemStream = FileUpdate.StampPdf(lobjMemStream, lstrLeftStampText, lstrCenterStampText, lstrRightStampText, aintFontSize)

        lobjMemStream.Position = 0

        ReDim lbytPdf(lobjMemStream.Length - 1)

        lobjMemStream.Read(lbytPdf, 0, lobjMemStream.Length)
        lobjMemStream = Nothing

        Return System.Convert.ToBase64String(lbytPdf)

    End Function

    ''' <summary>
    ''' stamps text onto the pdf
    ''' values for the stamp that are longer than the area allocated will word wrap but depends on
    ''' the value given for aintFontSize. Font size too small may make the text unreadable
    ''' </summary>
    ''' <param name="abytPdf">The pdf to stamp as a byte array</param>
    ''' <param name="astrLeftStampText">Stamp text for the top left of the front page</param>
    ''' <param name="astrCenterStampText">Stamp text for the top center of the front page</param>
    ''' <param name="aintFontSize">Size of the stamp font. If too small it may not be read</param>
    ''' <returns>Returns the stamped Pdf as a byte array</returns>
    Public Shared Function StampPdf(ByVal abytPdf() As Byte, _
        ByVal astrLeftStampText As String, _
        ByVal astrCenterStampText As String, _
        ByVal astrRightStampText As String, _
        ByVal aintFontSize As Integer) As Byte()

        Dim lobjMemStream As MemoryStream


        lobjMemStream = New MemoryStream

        lobjMemStream.Write(abytPdf, 0, abytPdf.Length)
        lobjMemStream.Position = 0

        lobjMemStream = FileUpdate.StampPdf(lobjMemStream, astrLeftStampText, astrCenterStampText, astrRightStampText, aintFontSize)

        lobjMemStream.Position = 0

        ReDim abytPdf(lobjMemStream.Length - 1)

        lobjMemStream.Read(abytPdf, 0, lobjMemStream.Length)
        lobjMemStream = Nothing

        Return abytPdf

    End Function

    ''' <summary>
    ''' stamps text onto the pdf
    ''' values for the stamp that are longer than the area allocated will word wrap but depends on
    ''' the value given for aintFontSize. Font size too small may make the text unreadable
    ''' </summary>
    ''' <param name="astrEncodedPdf">The pdf to stamp as a base64 string</param>
    ''' <param name="astrLeftStampText">Stamp text for the top left of the front page</param>
    ''' <param name="astrCenterStampText">Stamp text for the top center of the front page</param>
    ''' <param name="aintFontSize">Size of the stamp font. If too small it may not be read</param>
    ''' <returns>Returns the stamped Pdf as a base64 string</returns>
    Public Shared Function StampPdf(ByVal astrEncodedPdf As String, _
        ByVal astrLeftStampText As String, _
        ByVal astrCenterStampText As String, _
        ByVal astrRightStampText As String, _
        ByVal aintFontSize As Integer) As String

        Dim lobjMemStream As MemoryStream

        Dim lbytPdf() As Byte


        lbytPdf = System.Convert.FromBase64String(astrEncodedPdf)

        lobjMemStream = New MemoryStream

        lobjMemStream.Write(lbytPdf, 0, lbytPdf.Length)
        lobjMemStream.Position = 0

        lobjMemStream = FileUpdate.StampPdf(lobjMemStream, astrLeftStampText, astrCenterStampText, astrRightStampText, aintFontSize)

        lobjMemStream.Position = 0

        ReDim lbytPdf(lobjMemStream.Length - 1)

        lobjMemStream.Read(lbytPdf, 0, lobjMemStream.Length)
        lobjMemStream = Nothing

        Return System.Convert.ToBase64String(lbytPdf)

    End Function

    ''' <summary>
    ''' stamps text onto the pdf
    ''' values for the stamp that are longer than the area allocated will word wrap but depends on
    ''' the value given for aintFontSize. Font size too small may make the text unreadable
    ''' </summary>
    ''' <param name="aobjPdfMemoryStream">The pdf to stamp as a memory stream</param>
    ''' <param name="astrLeftStampText">Stamp text for the top left of the front page</param>
    ''' <param name="astrCenterStampText">Stamp text for the top center of the front page</param>
    ''' <param name="aintFontSize">Size of the stamp font. If too small it may not be read</param>
    ''' <returns>Returns the stamped Pdf as a memory stream</returns>
    Public Shared Function StampPdf(ByVal aobjPdfMemoryStream As MemoryStream, _
        ByVal astrLeftStampText As String, _
        ByVal astrCenterStampText As String, _
        ByVal astrRightStampText As String, _
        ByVal aintFontSize As Integer) As MemoryStream

        Dim lstrFilePath As String = ""
        Dim lstrStampedFilePath As String = ""
        Dim lobjPdf As PdfReader = Nothing
        Dim lobjStamp As PdfStamper = Nothing
        Dim lobjFileStream As FileStream = Nothing
        Dim lobjStampedFileStream As FileStream = Nothing
        Dim objSAPI As SAPILib.SAPICrypt = Nothing
        Dim hSes As SAPILib.SESHandle = Nothing
        Dim hGrImg As SAPILib.GraphicImageHandle = Nothing
        Dim ofs As SAPILib.SigFieldSettings = Nothing
        Dim tf As SAPILib.TimeFormat = Nothing
        Dim lobjPageRectangle As iTextSharp.text.Rectangle = Nothing

        Try

            Dim lintLeftBoxWidth As Integer = 146
            Dim lintLeftBoxHeight As Integer = 0

            Dim lintCenterMaxLineWidth As Integer = 0
            Dim lintCenterBoxHeight As Integer = 0

            ' 42 is the estimated number of characters per right-hand line at size 8. Changing
            ' the width or font size means changing this too.
            Dim lintRightCharacterLimit As Integer = 42
            Dim lintRightBoxWidth As Integer = 146
            Dim lintRightBoxHeight As Integer = 0

            Dim lintSignFlags As Integer = 32

            Dim lstrUser As String = ""
            Dim lstrDomain As String = ""
            Dim lstrPwd As String = ""
            Dim lintResult As Integer = 0
            Dim lintLines As Integer = 0


            ' Left and centre text may be empty and are then skipped. The right box is always
            ' drawn because the signature field is placed against its position, so empty right
            ' text stops the call here.
            If astrRightStampText.Length = 0 Then
                Throw New System.Exception("Right stamp text is required")
            End If

            Security.GetSvcAccount("ISVC", lstrUser, lstrPwd)
            lstrDomain = lstrUser.Split("\"c)(0)
            lstrUser = lstrUser.Split("\"c)(1)

            ' The signing API works on file paths, so the PDF goes through a temp file. The
            ' GUID in the name keeps concurrent calls from sharing a file.
            lstrFilePath = Environ("FENLEVELRunDir") & "\" & ProgramExecution.GetRuntimeEnvironment() & "\AppFiles\Temp\" & Guid.NewGuid.ToString & ".pdf"

            FileSystem.SaveFile(New Uri(lstrFilePath), aobjPdfMemoryStream, True)

            ' The stamped copy sits beside the temp input with a "-stamped" suffix. Both paths
            ' are deleted on success and on failure.
            lstrStampedFilePath = Replace(lstrFilePath, ".pdf", "-stamped.pdf")


            lobjFileStream = New FileStream(lstrFilePath, FileMode.Open)
            lobjStampedFileStream = New FileStream(lstrStampedFilePath, FileMode.Create)

            ' we create a reader for a certain document
            lobjPdf = New PdfReader(lobjFileStream)
            'Get the number of signatures on the doc
            Dim lintPreSignatureCount As Integer = lobjPdf.AcroFields.GetSignatureNames.Count()
            ' Only page 1's size is read. Every page gets boxes placed for page 1's width and
            ' height.
            lobjPageRectangle = lobjPdf.GetPageSize(1)

            ' The stamper runs in append mode, so the stamps are written as an incremental
            ' update after the original bytes. That keeps any signatures already in the
            ' document intact.
            lobjStamp = New PdfStamper(lobjPdf, lobjStampedFileStream, "0"c, True)

            Dim lintPageIndex As Integer

            Dim lintPageCount As Integer
            Dim lintWidth As Integer
            Dim lintHeight As Integer
            Dim lintBoxLeft As Integer
            Dim lintBoxTop As Integer
            Dim lrectBounds As iTextSharp.text.Rectangle
            Dim lobjPdfAppearance As PdfAppearance
            Dim lobjAnnotation As pdf.PdfAnnotation
            Dim lobjText As iTextSharp.text.Chunk

            lintPageCount = lobjPdf.NumberOfPages


            If astrLeftStampText.Length > 0 Then
                lintLines = 0
                For Each lstrLine As String In astrLeftStampText.Split(New String() {vbCrLf}, StringSplitOptions.None)
                    lintLines += 1
                Next

                lintWidth = lintLeftBoxWidth
                ' Box height is lines times font size plus 10. Coordinates start at the bottom
                ' left, so the top edge sits 10 points below the page top. For example, 3
                ' lines at size 8 give 34, and on an 842-high page the box runs from 798 to
                ' 832.
                lintHeight = lintLines * aintFontSize + lintLeftBoxHeight + 10
                lintBoxLeft = 20
                lintBoxTop = CInt(lobjPageRectangle.Height) - lintHeight - 10

                lrectBounds = New iTextSharp.text.Rectangle(lintBoxLeft, lintBoxTop, lintBoxLeft + lintWidth, lintBoxTop + lintHeight)

                Dim lobjTextField As New TextField(lobjStamp.Writer, lrectBounds, Nothing)
                lobjTextField.Text = astrLeftStampText
                lobjTextField.FontSize = aintFontSize
                lobjTextField.TextColor = BaseColor.BLACK
                ' The multiline option keeps the vbCrLf breaks in the text.
                lobjTextField.Options = TextField.MULTILINE
                lobjTextField.SetExtraMargin(0, 0)
                lobjTextField.Alignment = PdfFormField.Q_LEFT
                lobjPdfAppearance = lobjTextField.GetAppearance()

                ' The text field is used only to build an appearance. The stamp itself is a
                ' FreeText annotation showing that appearance, so no form field is added to
                ' the document.
                lobjAnnotation = pdf.PdfAnnotation.CreateFreeText(lobjStamp.Writer, lrectBounds, Nothing, New PdfContentByte(Nothing))
                lobjAnnotation.SetAppearance(PdfName.N, lobjPdfAppearance)

                ' 196 is Print (4), ReadOnly (64) and Locked (128). The stamp therefore prints
                ' and cannot be edited or moved in a viewer.
                lobjAnnotation.Flags = 196
                ' Each annotation gets its own unique name (NM), so the three stamps can be
                ' told apart.
                lobjAnnotation.Put(PdfName.NM, New PdfString(Guid.NewGuid.ToString))

                For lintPageIndex = 1 To lintPageCount
                    lobjStamp.AddAnnotation(lobjAnnotation, lintPageIndex)
                Next

            End If

            If astrCenterStampText.Length > 0 Then
                lintLines = 0
                lintCenterMaxLineWidth = 0
                For Each lstrLine As String In astrCenterStampText.Split(New String() {vbCrLf}, StringSplitOptions.None)
                    lobjText = New iTextSharp.text.Chunk(lstrLine)
                    ' The widest line sets the box width. Widths are measured on a Chunk
                    ' created with no font given, not at the stamp's font size.
                    If lobjText.GetWidthPoint > lintCenterMaxLineWidth Then lintCenterMaxLineWidth = lobjText.GetWidthPoint
                    lintLines += 1
                Next

                lintWidth = lintCenterMaxLineWidth
                lintHeight = lintLines * aintFontSize + lintCenterBoxHeight + 10
                ' This centres the box on the page. For example, on a 595-wide page a 100-wide
                ' box gets a left edge of CInt(297.5) - 50 = 248.
                lintBoxLeft = CInt(lobjPageRectangle.Width / 2) - CInt(lintWidth / 2)
                lintBoxTop = CInt(lobjPageRectangle.Height) - lintHeight - 10

                lrectBounds = New iTextSharp.text.Rectangle(lintBoxLeft, lintBoxTop, lintBoxLeft + lintWidth, lintBoxTop + lintHeight)

                Dim lobjTextField As New TextField(lobjStamp.Writer, lrectBounds, Nothing)
                lobjTextField.Text = astrCenterStampText
                ' Centre text is drawn at size 8 whatever aintFontSize is, but aintFontSize
                ' still sets the box height.
                lobjTextField.FontSize = 8
                lobjTextField.TextColor = BaseColor.BLACK
                lobjTextField.Options = TextField.MULTILINE
                lobjTextField.SetExtraMargin(0, 0)
                lobjTextField.Alignment = PdfFormField.Q_CENTER
                lobjPdfAppearance = lobjTextField.GetAppearance()

                lobjAnnotation = pdf.PdfAnnotation.CreateFreeText(lobjStamp.Writer, lrectBounds, Nothing, New PdfContentByte(Nothing))
                lobjAnnotation.SetAppearance(PdfName.N, lobjPdfAppearance)

                lobjAnnotation.Flags = 196
                lobjAnnotation.Put(PdfName.NM, New PdfString(Guid.NewGuid.ToString))

                For lintPageIndex = 1 To lintPageCount
                    lobjStamp.AddAnnotation(lobjAnnotation, lintPageIndex)
                Next

            End If

            'Reset for use with 3rd column
            lintLines = 0

            For Each lstrLine As String In astrRightStampText.Split(New String() {vbCrLf}, StringSplitOptions.None)

                ' Each source line is counted as one line per started 42 characters, to allow
                ' for word wrap at font size 8. For example, 0 characters count as 1 line, 50
                ' count as 2 and 84 count as 3.
                lintLines += (lstrLine.Length \ lintRightCharacterLimit + 1)

            Next

            ' The box is 146 + 4 = 150 wide and sits 20 points in from the right edge. On a
            ' 595-wide page its left edge is 425.
            lintWidth = lintRightBoxWidth + 4
            lintHeight = lintLines * aintFontSize + lintRightBoxHeight + 10
            lintBoxLeft = CInt(lobjPageRectangle.Width) - lintWidth - 20
            lintBoxTop = CInt(lobjPageRectangle.Height) - lintHeight - 10

            lrectBounds = New iTextSharp.text.Rectangle(lintBoxLeft, lintBoxTop, lintBoxLeft + lintWidth, lintBoxTop + lintHeight)

            Dim lobjTextField2 As New TextField(lobjStamp.Writer, lrectBounds, Nothing)
            lobjTextField2.Text = astrRightStampText
            lobjTextField2.FontSize = 8
            lobjTextField2.TextColor = BaseColor.BLACK
            lobjTextField2.Options = TextField.MULTILINE
            lobjTextField2.SetExtraMargin(0, 0)
            lobjTextField2.Alignment = PdfFormField.Q_RIGHT
            lobjPdfAppearance = lobjTextField2.GetAppearance()

            lobjAnnotation = pdf.PdfAnnotation.CreateFreeText(lobjStamp.Writer, lrectBounds, Nothing, New PdfContentByte(Nothing))
            lobjAnnotation.SetAppearance(PdfName.N, lobjPdfAppearance)

            lobjAnnotation.Flags = 196
            lobjAnnotation.Put(PdfName.NM, New PdfString(Guid.NewGuid.ToString))

            For lintPageIndex = 1 To lintPageCount
                lobjStamp.AddAnnotation(lobjAnnotation, lintPageIndex)
            Next

            ' The stamper must be closed before signing, because the signing API opens the
            ' stamped file by its path and needs the stamp annotations already written to it.
            lobjStamp.Close()
            ' The stamper leaves its output stream open, and the file is reopened below.
            lobjStampedFileStream.Close()
            ' The input is read by now, and its temp file is deleted below.
            lobjFileStream.Close()


            'Get sign information 
            objSAPI = New SAPILib.SAPICrypt
            ' Every SAPI call returns 0 on success. Any other code aborts the method, with the
            ' code shown in hex in the message.
            lintResult = objSAPI.Init()
            If lintResult <> 0 Then Throw New System.Exception(String.Format("Failed to initialize SAPI ({0})", lintResult.ToString("X")))

            lintResult = objSAPI.HandleAcquire(hSes)
            If lintResult <> 0 Then Throw New System.Exception(String.Format("Failed in SAPIHandleAcquire() ({0})", lintResult.ToString("X")))

            lintResult = objSAPI.Logon(hSes, lstrUser, lstrDomain, lstrPwd)
            If lintResult <> 0 Then Throw New System.Exception(String.Format("Failed to authenticate user ({0})", lintResult.ToString("X")))

            lintResult = objSAPI.GraphicSigImageGUISelect(hSes, 255, 0, SAPILib.SAPI_ENUM_GR_IMG_SELECT_MODE.SAPI_ENUM_GR_IMG_SEL_MODE_SELECT, hGrImg)
            If lintResult <> 0 Then Throw New System.Exception(String.Format("Failed in SAPIGraphicSigImageGUISelect() ({0})", lintResult.ToString("X")))

            lintResult = objSAPI.GraphicSigImageSetDefaultEx(hSes, hGrImg, 0)
            If lintResult <> 0 Then Throw New System.Exception(String.Format("Failed in SAPIGraphicSigImageSetDefaultEx() ({0})", lintResult.ToString("X")))


            ofs = New SAPILib.SigFieldSettings
            tf = New SAPILib.TimeFormat

            ' The signature field goes on page 1 only, at the left edge of the right stamp box
            ' and 2 points above its bottom. Its height comes from lintRightBoxHeight, which
            ' is 0 here.
            ofs.Page = 1
            ofs.X = lintBoxLeft
            ofs.Y = lintBoxTop + 2
            ofs.Width = lintRightBoxWidth
            ofs.Height = lintRightBoxHeight
            ofs.SignatureType = SAPILib.SAPI_ENUM_SIGNATURE_TYPE.SAPI_ENUM_SIGNATURE_DIGITAL
            ofs.DependencyMode = SAPILib.SAPI_ENUM_DEPENDENCY_MODE.SAPI_ENUM_DEPENDENCY_MODE_INDEPENDENT


            tf.DateFormat = "dd/MM/yyyy"
            tf.TimeFormat = "HH:mm:ss"
            tf.ExtTimeFormat = SAPILib.SAPI_ENUM_EXTENDED_TIME_FORMAT.SAPI_ENUM_EXTENDED_TIME_FORMAT_GMT
            ofs.TimeFormat = tf
            'Sign document with Approved signature
            lintResult = objSAPI.SignatureFieldCreateSign(hSes, SAPILib.SAPI_ENUM_FILE_TYPE.SAPI_ENUM_FILE_ADOBE, lstrStampedFilePath, ofs, lintSignFlags, Nothing)
            If lintResult <> 0 Then Throw New System.Exception(String.Format("Failed in SAPISignatureFieldCreateSign() ({0})", lintResult.ToString("X")))

            'Get the number of signatures on the signed doc
            Dim lobjSignedFileStream As FileStream
            Dim lobjSignedPdf As PdfReader
            Dim lintPostSignatureCount As Integer

            ' The signed file is reopened only to count signatures. It must be closed again
            ' before it is read back and deleted.
            lobjSignedFileStream = New FileStream(lstrStampedFilePath, FileMode.Open)
            lobjSignedPdf = New PdfReader(lobjSignedFileStream)
            lintPostSignatureCount = lobjSignedPdf.AcroFields.GetSignatureNames.Count
            lobjSignedFileStream.Close()
            lobjSignedPdf.Close()
            lobjSignedFileStream.Dispose()
            lobjSignedPdf.Dispose()

            ' SignatureFieldCreateSign can return 0 and still leave the signature count
            ' unchanged, so the count taken before stamping is compared with the count after.
            ' If nothing was added, signing runs once more. A failure on that second call
            ' throws, but its result is not counted again.
            If lintPreSignatureCount = lintPostSignatureCount Then
                lintResult = objSAPI.SignatureFieldCreateSign(hSes, SAPILib.SAPI_ENUM_FILE_TYPE.SAPI_ENUM_FILE_ADOBE, lstrStampedFilePath, ofs, lintSignFlags, Nothing)
                If lintResult <> 0 Then Throw New System.Exception(String.Format("Failed in SAPISignatureFieldCreateSign() ({0})", lintResult.ToString("X")))
            End If

            ' The result is read back from the stamped and signed file before both temp files
            ' are deleted. The stream returned is a new one, not the caller's.
            aobjPdfMemoryStream = FileSystem.GetFile(New Uri(lstrStampedFilePath))

            FileSystem.DeleteFile(lstrStampedFilePath)
            FileSystem.DeleteFile(lstrFilePath)

            lintResult = objSAPI.Logoff(hSes)
            If lintResult <> 0 Then Throw New System.Exception(String.Format("Failed in Logoff ({0})", lintResult.ToString("X")))


            lobjStamp.Dispose()
            lobjStamp.Close()
            lobjPdf.Dispose()
            lobjPdf.Close()
            lobjFileStream.Dispose()
            lobjFileStream.Close()
            lobjStampedFileStream.Dispose()
            lobjStampedFileStream.Close()

            ' Handles are released only after logoff.
            objSAPI.HandleRelease(hSes)
            objSAPI.HandleRelease(hGrImg)

            lobjStamp = Nothing
            lobjFileStream = Nothing
            lobjStampedFileStream = Nothing
            lobjPdf = Nothing
            lobjPageRectangle = Nothing
            objSAPI = Nothing
            hSes = Nothing
            hGrImg = Nothing
            ofs = Nothing
            tf = Nothing

            Return aobjPdfMemoryStream

        Catch ex As System.Exception

            Try
                FileSystem.DeleteFile(lstrStampedFilePath)
            Catch ex2 As System.Exception

            End Try

            Try
                FileSystem.DeleteFile(lstrFilePath)
            Catch ex2 As System.Exception

            End Try

            Try
                lobjStamp.Dispose()
            Catch ex2 As System.Exception

            End Try
            Try
                lobjStamp.Close()
            Catch ex2 As System.Exception

            End Try
            Try
                lobjPdf.Dispose()
            Catch ex2 As System.Exception

            End Try
            Try
                lobjPdf.Close()
            Catch ex2 As System.Exception

            End Try
            Try
                lobjFileStream.Dispose()
            Catch ex2 As System.Exception

            End Try
            Try
                lobjFileStream.Close()
            Catch ex2 As System.Exception

            End Try
            Try
                lobjStampedFileStream.Dispose()
            Catch ex2 As System.Exception

            End Try
            Try
                lobjStampedFileStream.Close()
            Catch ex2 As System.Exception

            End Try
            Try
                objSAPI.HandleRelease(hSes)
            Catch ex2 As System.Exception

            End Try
            Try
                objSAPI.HandleRelease(hGrImg)
            Catch ex2 As System.Exception

            End Try

            lobjStamp = Nothing
            lobjFileStream = Nothing
            lobjStampedFileStream = Nothing
            lobjPdf = Nothing
            lobjPageRectangle = Nothing
            objSAPI = Nothing
            hSes = Nothing
            hGrImg = Nothing
            ofs = Nothing
            tf = Nothing

            Throw ex

        End Try


    End Function


    ''' <summary>
    ''' A PDF counts as valid when the Base64 decodes, iText can parse it and a stamper in
    ''' append mode can be opened on it. Any exception, including Nothing input, gives False.
    ''' </summary>
    Public Shared Function IsValidPdf(ByVal astrEncodedPdf As String) As Boolean

        Dim lbytPdf() As Byte = Nothing
        Dim lobjPdfReader As PdfReader = Nothing
        Dim lobjMemStream As New MemoryStream
        Dim lobjPdfStamper As PdfStamper = Nothing

        Try
            lbytPdf = System.Convert.FromBase64String(astrEncodedPdf)

            lobjPdfReader = New PdfReader(lbytPdf)
            lobjPdfStamper = New PdfStamper(lobjPdfReader, lobjMemStream, "0"c, True)

            lobjPdfStamper.Dispose()
            lobjPdfStamper.Close()

            lobjPdfReader.Dispose()
            lobjPdfReader.Close()

            lobjMemStream.Dispose()
            lobjMemStream.Close()
            Return True

        Catch ex As System.Exception

            Try
                lobjPdfStamper.Dispose()
            Catch ex2 As System.Exception

            End Try
            Try
                lobjPdfStamper.Close()
            Catch ex2 As System.Exception

            End Try

            Try
                lobjPdfReader.Dispose()
            Catch ex2 As System.Exception

            End Try
            Try
                lobjPdfReader.Close()
            Catch ex2 As System.Exception

            End Try

            Try
                lobjMemStream.Dispose()
            Catch ex2 As System.Exception

            End Try
            Try
                lobjMemStream.Close()
            Catch ex2 As System.Exception

            End Try

            Return False
        End Try


    End Function


    ''' <summary>
    ''' Returns the text after the last dot. For example, "a.b.pdf" gives "pdf". A name with no
    ''' dot is returned whole.
    ''' </summary>
    Private Shared Function GetFileExtension(ByVal astrInputFileName As String) As String
        Dim lstrSplit() As String
        lstrSplit = Split(astrInputFileName, ".")
        Return lstrSplit(UBound(lstrSplit))
    End Function


    ''' <summary>
    ''' Replaces the part after the last dot. For example, "a.b.pdf" with "txt" gives "a.b.txt".
    ''' A name with no dot gives just the new extension.
    ''' </summary>
    Private Shared Function ChangeFileExtension(ByVal astrInputFileName As String, ByVal astrNewExtension As String) As String

        Dim lstrSplit() As String
        Dim lintIndex As Integer
        Dim lstrNewName As String = ""

        lstrSplit = Split(astrInputFileName, ".")

        For lintIndex = 0 To UBound(lstrSplit) - 1
            lstrNewName += lstrSplit(lintIndex) & "."
        Next

        lstrNewName += astrNewExtension

        Return lstrNewName

    End Function


    ''' <summary>
    ''' Holds a file name and its bytes. The contents can also be read or set as Base64.
    ''' </summary>
    Public Class UpdateFile

        Private mstrName As String
        Private mbytFileContents() As Byte

        Public Property Name() As String
            Get
                Return Me.mstrName
            End Get
            Set(ByVal value As String)
                Me.mstrName = value
            End Set
        End Property

        Public Property FileContents() As Byte()
            Get
                Return mbytFileContents
            End Get
            Set(ByVal value As Byte())
                mbytFileContents = value
            End Set
        End Property

        ''' <summary>
        ''' The contents must be set first, because Nothing contents make ToBase64String throw.
        ''' </summary>
        Public ReadOnly Property FileContentsString As String
            Get
                Return System.Convert.ToBase64String(mbytFileContents)
            End Get
        End Property

        ''' <summary>
        ''' The whole stream is read from position 0 whatever its current position, and the
        ''' stream is left positioned at its end.
        ''' </summary>
        Public Sub SetFileContents(ByVal aobjFileContentMemoryStream As MemoryStream)

            ReDim mbytFileContents(aobjFileContentMemoryStream.Length - 1)
            aobjFileContentMemoryStream.Position = 0
            aobjFileContentMemoryStream.Read(mbytFileContents, 0, aobjFileContentMemoryStream.Length)

        End Sub

        Public Sub SetFileContents(ByVal astrFileContentString As String)

            Dim lbytFileContents() As Byte
            lbytFileContents = System.Convert.FromBase64String(astrFileContentString)

            ' The decoded array replaces the one made by ReDim, so the final length is always
            ' the decoded length.
            ReDim mbytFileContents(lbytFileContents.Length - 1)
            mbytFileContents = lbytFileContents

        End Sub

    End Class



End Class


''' <summary>
''' The setters are Friend, so only this library fills these values. Callers can only read them.
''' </summary>
Public Class FileInfo

    Private mstrPath As String
    Private mstrRelativePath As String
    Private mstrName As String
    Private mdtmModifiedDate As Date
    Private mlngLength As Long
    Private mstrFolderPath As String

    Public Property Path() As String
        Get
            Return Me.mstrPath
        End Get
        Friend Set(ByVal Value As String)
            mstrPath = Value
        End Set
    End Property

    Public Property FolderPath() As String
        Get
            Return Me.mstrFolderPath
        End Get
        Friend Set(ByVal Value As String)
            mstrFolderPath = Value
        End Set
    End Property

    Public Property RelativePath() As String
        Get
            Return Me.mstrRelativePath
        End Get
        Friend Set(ByVal Value As String)
            mstrRelativePath = Value
        End Set
    End Property

    Public Property Name() As String
        Get
            Return Me.mstrName
        End Get
        Friend Set(ByVal Value As String)
            mstrName = Value
        End Set
    End Property


    Public Property ModifiedDate() As Date
        Get
            Return Me.mdtmModifiedDate
        End Get
        Friend Set(ByVal Value As Date)
            mdtmModifiedDate = Value
        End Set
    End Property

End Class
