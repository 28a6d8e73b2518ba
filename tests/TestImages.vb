Imports System.Drawing.Imaging

' Folders of images made at run time for the tests; nothing is committed.
Module TestImages

    Function NewFolder(ByVal name As String) As String
        ' The random directory keeps each test's files apart, and the last segment keeps the given
        ' name, which the PDF is named after: Box gives Box.pdf.
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName(), name)
        Directory.CreateDirectory(path)
        Return path
    End Function

    Sub SaveJpg(ByVal path As String, ByVal width As Integer, ByVal height As Integer)
        Using img As New Bitmap(width, height)
            Using g As Graphics = Graphics.FromImage(img)
                g.Clear(Color.Red)
            End Using
            img.Save(path, ImageFormat.Jpeg)
        End Using
    End Sub

    Function PageCount(ByVal pathPdf As String) As Integer
        ' The reader is disposed before returning, so the PDF is not held open after the page
        ' count is read.
        Using pdf As PdfSharp.Pdf.PdfDocument = PdfSharp.Pdf.IO.PdfReader.Open(pathPdf, PdfSharp.Pdf.IO.PdfDocumentOpenMode.Import)
            Return pdf.PageCount
        End Using
    End Function
End Module
