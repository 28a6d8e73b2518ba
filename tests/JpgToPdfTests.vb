' JPG_to_PDF.CreatePdf: the branches the conversion job rests on.
Public Class JpgToPdfTests

    <Fact>
    Public Sub ExistingPdfIsKeptUnlessRewrite()
        Dim dir As String = NewFolder("Box")
        SaveJpg(Path.Combine(dir, "a.jpg"), 50, 50)
        SaveJpg(Path.Combine(dir, "b.jpg"), 50, 50)
        Dim pathPdf As String = Path.Combine(dir, "Box.pdf")
        File.WriteAllText(pathPdf, "old")

        Dim maker As New JPG_to_PDF
        ' Box.pdf already holds the text old; a call without the last argument must leave it
        ' untouched, yet it still counts both JPGs while Count_PDF stays 0.
        maker.CreatePdf(dir, 50, True, False, Now)
        Assert.Equal("old", File.ReadAllText(pathPdf))
        Assert.Equal(2L, maker.Count_JPG)
        Assert.Equal(0L, maker.Count_PDF)

        ' With the extra True the old file is replaced by a two-page PDF and Count_PDF becomes 1.
        maker.CreatePdf(dir, 50, True, False, Now, True)
        Assert.Equal(2, PageCount(pathPdf))
        Assert.Equal(1L, maker.Count_PDF)
    End Sub

    <Fact>
    Public Sub FolderWithoutImagesIsNotCreated()
        Dim dir As String = NewFolder("Empty")
        Dim maker As New JPG_to_PDF
        Dim reason As String = Nothing
        ' An empty folder must raise PDF_NOT_Created with the message No files for merging, and no
        ' file is written.
        AddHandler maker.PDF_NOT_Created, Sub(name, err) reason = err
        maker.CreatePdf(dir, 50, True, False, Now)
        Assert.Equal("No files for merging", reason)
        Assert.False(File.Exists(Path.Combine(dir, "Empty.pdf")))
    End Sub

    <Fact>
    Public Sub UnreadableJpgSavesNoPdf()
        Dim dir As String = NewFolder("Bad")
        SaveJpg(Path.Combine(dir, "a.jpg"), 50, 50)
        ' b.jpg holds plain text and cannot be decoded; only b.jpg may be reported, and the whole
        ' PDF is dropped instead of being saved with one page.
        File.WriteAllText(Path.Combine(dir, "b.jpg"), "not an image")
        Dim maker As New JPG_to_PDF
        Dim failed As New List(Of String)
        AddHandler maker.JPG_NOT_Compressed, Sub(name, err) failed.Add(Path.GetFileName(name))
        maker.CreatePdf(dir, 50, True, False, Now)
        Assert.Equal({"b.jpg"}, failed)
        Assert.False(File.Exists(Path.Combine(dir, "Bad.pdf")))
    End Sub

    <Fact>
    Public Sub StopDuringFirstImageSavesNoPdf()
        Dim dir As String = NewFolder("Stop")
        SaveJpg(Path.Combine(dir, "a.jpg"), 50, 50)
        SaveJpg(Path.Combine(dir, "b.jpg"), 50, 50)
        Dim maker As New JPG_to_PDF
        Dim pdfEvents As Integer = 0
        ' Setting StopWork inside the first JPG_Compress_Begun must end the job without either PDF
        ' event firing and without a file.
        AddHandler maker.JPG_Compress_Begun, Sub(name) maker.StopWork = True
        AddHandler maker.PDF_Created, Sub(name) pdfEvents += 1
        AddHandler maker.PDF_NOT_Created, Sub(name, err) pdfEvents += 1
        maker.CreatePdf(dir, 50, True, False, Now)
        Assert.Equal(0, pdfEvents)
        Assert.False(File.Exists(Path.Combine(dir, "Stop.pdf")))
    End Sub

    <Fact>
    Public Sub PickedDateIsCreationDate()
        Dim dir As String = NewFolder("Dated")
        SaveJpg(Path.Combine(dir, "a.jpg"), 50, 50)
        Dim picked As New Date(2020, 5, 17, 10, 30, 0)
        Dim maker As New JPG_to_PDF
        ' The fifth argument must end up as the PDF's CreationDate, read back with PdfSharp and
        ' compared exactly.
        maker.CreatePdf(dir, 50, False, False, picked)
        Using pdf As PdfSharp.Pdf.PdfDocument = PdfSharp.Pdf.IO.PdfReader.Open(Path.Combine(dir, "Dated.pdf"), PdfSharp.Pdf.IO.PdfDocumentOpenMode.Import)
            Assert.Equal(picked, pdf.Info.CreationDate)
        End Using
    End Sub

    <Fact>
    Public Sub QualityHundredCountsAndReportsCopiedImages()
        Dim dir As String = NewFolder("Copy")
        SaveJpg(Path.Combine(dir, "a.jpg"), 50, 50)
        SaveJpg(Path.Combine(dir, "b.jpg"), 50, 50)
        Dim maker As New JPG_to_PDF
        Dim ended As Integer = 0
        AddHandler maker.JPG_Compress_End, Sub(name) ended += 1
        ' At quality 100 each image must still be counted and raise JPG_Compress_End once, so both
        ' values are 2 here.
        maker.CreatePdf(dir, 100, True, False, Now)
        Assert.Equal(2L, maker.Count_JPG)
        Assert.Equal(2, ended)
        Assert.Equal(2, PageCount(Path.Combine(dir, "Copy.pdf")))
    End Sub
End Class
