Imports System.IO
Imports System.Text
Imports iTextSharp.text
Imports iTextSharp.text.pdf

Public Class FileSystemTests
    ''' <summary>
    ''' Each test instance gets this folder under the run folder's AppFiles/Temp. It is not cleared
    ''' automatically, so tests must clear their own leftovers first.
    ''' </summary>
    Private ReadOnly mstrFolder As String = Path.Combine(RunFolder.Use(), "AppFiles", "Temp", "FileSystemTests")

    Friend Shared Function MakePdf(ByVal aintPages As Integer) As Byte()
        Dim lobjStream As New MemoryStream
        Dim lobjDocument As New Document
        PdfWriter.GetInstance(lobjDocument, lobjStream)
        lobjDocument.Open()
        For lintPage As Integer = 1 To aintPages
            lobjDocument.NewPage()
            lobjDocument.Add(New Paragraph("Page " & lintPage))
        Next
        lobjDocument.Close()
        ' ToArray is used because it still returns the bytes after the MemoryStream has been
        ' closed along with the document.
        Return lobjStream.ToArray()
    End Function

    ''' <summary>
    ''' A TIFF of one grey pixel per page, written byte by byte: libgdiplus does not save multi-page TIFFs.
    ''' </summary>
    Private Shared Function MakeTiff(ByVal aintPages As Integer) As Byte()
        Dim lobjStream As New MemoryStream
        Dim lobjWriter As New BinaryWriter(lobjStream)
        ' As a little-endian Int32, 0x002A4949 is written as the bytes 49 49 2A 00.
        lobjWriter.Write(&H2A4949) ' "II", 42: little-endian TIFF
        ' The header is exactly these eight bytes, so the first page directory starts right after
        ' it, at offset 8.
        lobjWriter.Write(8)        ' first page directory
        For lintPage As Integer = 1 To aintPages
            ' A directory is a 2-byte entry count, eight 12-byte entries and a 4-byte next offset,
            ' 102 bytes in all. For page 1, starting at 8, the pixel therefore sits at 110.
            Dim lintPixel As Integer = CInt(lobjStream.Position) + 2 + 8 * 12 + 4
            lobjWriter.Write(CShort(8))
            ' width, height, bits per sample, no compression, black is zero, strip offset, rows per strip, strip bytes
            For Each lintEntry As Integer() In {({256, 3, 1}), ({257, 3, 1}), ({258, 3, 8}), ({259, 3, 1}), ({262, 3, 1}), ({273, 4, lintPixel}), ({278, 3, 1}), ({279, 4, 1})}
                lobjWriter.Write(CShort(lintEntry(0)))
                lobjWriter.Write(CShort(lintEntry(1)))
                ' Each entry holds one value, and the little-endian Int32 that follows puts a
                ' SHORT value in the field's first two bytes, where TIFF expects it.
                lobjWriter.Write(1)
                lobjWriter.Write(lintEntry(2))
            Next
            ' The last page ends the chain with 0. Otherwise the next directory begins two bytes
            ' past the pixel, so page 2 starts at 112 and its pixel sits at 214.
            lobjWriter.Write(If(lintPage = aintPages, 0, lintPixel + 2))
            ' This writes the grey pixel 0x80 and a zero pad byte, which keeps the next directory
            ' on an even offset.
            lobjWriter.Write(CShort(&H80))
        Next
        Return lobjStream.ToArray()
    End Function

    <Fact>
    Public Sub PagesAreCountedForPdfTiffAndJpeg()
        Assert.Equal(3, Files.GetPageCount(New MemoryStream(MakePdf(3)), PageCountFileType.Pdf))
        Assert.Equal(3, Files.GetPageCount(New MemoryStream(MakeTiff(3)), PageCountFileType.Tiff))
        Dim lobjJpeg As New MemoryStream
        ' The 8x8 bitmap is saved as JPEG through System.Drawing, and a JPEG is expected to count
        ' as a single page.
        Call New System.Drawing.Bitmap(8, 8).Save(lobjJpeg, System.Drawing.Imaging.ImageFormat.Jpeg)
        Assert.Equal(1, Files.GetPageCount(lobjJpeg, PageCountFileType.Jpeg))
        ' Reading a PDF as a TIFF must throw rather than return a count.
        Assert.ThrowsAny(Of Exception)(Function() Files.GetPageCount(New MemoryStream(MakePdf(1)), PageCountFileType.Tiff))
    End Sub

    <Fact>
    Public Sub PdfIsValidOnlyWhenItParses()
        Assert.True(FileUpdate.IsValidPdf(Convert.ToBase64String(MakePdf(1))))
        ' A buffer that only starts with the PDF header but does not parse is reported as invalid.
        Assert.False(FileUpdate.IsValidPdf(Convert.ToBase64String(Encoding.ASCII.GetBytes("%PDF-1.4 this is not a pdf"))))
    End Sub

    <Fact>
    Public Sub MimeTypesGiveOneExtensionOrUnknown()
        Assert.Equal("pdf", Files.GetFileExtension("application/pdf"))
        Assert.Equal("tif", Files.GetFileExtension("image/tiff"))
        Assert.Equal({"html", "txt", "jpg"}, {Files.GetFileExtension("text/html"), Files.GetFileExtension("text/plain"), Files.GetFileExtension("image/jpeg")})
        ' A MIME type with parameters is not matched and gives "unknown".
        Assert.Equal("unknown", Files.GetFileExtension("text/xml; charset=utf-8"))
    End Sub

    <Fact>
    Public Sub FilesAreSavedReadAndDeleted()
        Dim lstrFolder As String = Path.Combine(mstrFolder, "Saved")
        ' Leftovers from an earlier run are removed first so that CreateFolder and the
        ' non-overwriting save start clean.
        If Files.FolderExists(lstrFolder) Then Files.DeleteFolder(lstrFolder, True)
        Files.CreateFolder(lstrFolder)
        Dim lstrFile As String = Path.Combine(lstrFolder, "note.txt")
        Files.SaveFile(New Uri(lstrFile), "filed", False)
        Assert.True(Files.FileExists(lstrFile))
        ' FolderExists is false for a file, and FileExists is false for a folder.
        Assert.False(Files.FolderExists(lstrFile))
        Assert.False(Files.FileExists(lstrFolder))
        ' Saving over an existing file without overwrite throws a plain Exception whose message
        ' ends with the full path.
        Assert.Equal("Existing file cannot be overwritten: " & lstrFile, Assert.Throws(Of Exception)(Sub() Files.SaveFile(New Uri(lstrFile), "again", False)).Message)
        ' The stream overload with overwrite True replaces the content.
        Files.SaveFile(New Uri(lstrFile), New MemoryStream(Encoding.UTF8.GetBytes("replaced")), True)
        Assert.Equal("replaced", Encoding.UTF8.GetString(Files.GetFile(New Uri(lstrFile)).ToArray()))

        ' A non-recursive delete of a folder that still holds a file fails with IOException.
        Assert.Throws(Of IOException)(Sub() Files.DeleteFolder(lstrFolder, False))
        Files.DeleteFile(lstrFile)
        ' Deleting a file that is already gone raises a plain Exception, "File Not Found".
        Assert.Equal("File Not Found", Assert.Throws(Of Exception)(Sub() Files.DeleteFile(lstrFile)).Message)
        Files.DeleteFolder(lstrFolder, False)
        Assert.False(Files.FolderExists(lstrFolder))
        ' A missing folder is reported even when the delete is recursive.
        Assert.Equal("Folder Not Found", Assert.Throws(Of Exception)(Sub() Files.DeleteFolder(lstrFolder, True)).Message)
    End Sub

    <Fact>
    Public Sub DirectoryListingTakesALocalFolderWrittenAsUnc()
        Dim lstrFolder As String = Path.Combine(mstrFolder, "Listing")
        Directory.CreateDirectory(Path.Combine(lstrFolder, "Dec"))
        For Each lstrName As String In {"a.txt", "b.xml", Path.Combine("Dec", "c.xml")}
            File.WriteAllText(Path.Combine(lstrFolder, lstrName), lstrName)
        Next
        ' /work/run/x is reached as \\work\run\x: Mono reads "work" as the server and MONO_IOMAP maps the rest.
        Dim lobjUnc As New Uri("\" & lstrFolder.Replace("/", "\"))
        ' The recursive listing gives paths relative to the folder with backslash separators. It
        ' is sorted so the comparison does not depend on listing order.
        Assert.Equal({"a.txt", "b.xml", "Dec\c.xml"}, Files.GetDirectoryListing(lobjUnc, True).Select(Function(f) f.RelativePath).OrderBy(Function(n) n))
        ' Non-recursive, so Dec\c.xml is left out, while "xml" keeps b.xml and drops a.txt.
        Assert.Equal({"b.xml"}, Files.GetDirectoryListing(lobjUnc, False, "", "xml").Select(Function(f) f.Name))
        ' A plain local path is refused with a message showing the expected UNC form.
        Assert.Equal("Path must be UNC - \\server\dir\dir", Assert.Throws(Of Exception)(Function() Files.GetDirectoryListing(New Uri(lstrFolder))).Message)
        ' A UNC folder that does not exist gives "Unknown Directory".
        Assert.Equal("Unknown Directory", Assert.Throws(Of Exception)(Function() Files.GetDirectoryListing(New Uri(lobjUnc.OriginalString & "\Missing"))).Message)
    End Sub
End Class
