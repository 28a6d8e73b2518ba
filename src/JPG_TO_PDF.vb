' Builds one PDF per folder from the folder's top-level .jpg and .tif images, with one page per
' image. CreatePdf walks the files and calls InsertJPG for each one. InsertJPG first calls
' CompressJPG, which writes a re-encoded or copied temporary image and leaves its path in
' ImageFileName. InsertJPG then reads that field, draws the image and deletes the temporary file,
' so the two calls must stay paired in that order. Count_PDF and Count_JPG accumulate across
' calls, and StopWork is checked between images.
Imports System.IO
Imports PdfSharp
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf
Imports System.Drawing.Imaging


Friend Class JPG_to_PDF
    Public Event JPG_Compress_Begun(ByVal JPGName As String)
    Public Event JPG_Compress_End(ByVal JPGName As String)
    Public Event JPG_NOT_Compressed(ByVal JPGName As String, ByVal ErrName As String)

    Public Event PDF_NOT_Created(ByVal PDFName As String, ByVal ErrName As String)
    Public Event PDF_Created(ByVal PDFName As String)



    Public ImageFileName As String
    Public mQual As Long

    Public Count_PDF As Long
    Public Count_JPG As Long
    Public StopWork As Boolean
    Sub New()
        StopWork = False

    End Sub

    Public Sub CreatePdf(ByVal mPathDir As String, ByVal mQual As Long, ByVal DateCrLastFile As Boolean, ByVal DateCrNow As Boolean, ByVal DateCr As Date, Optional ByVal rewrite As Boolean = False)


        Dim pathPdf As String

        Dim Error_MergeToPDf As Boolean


        Dim pdf As PdfDocument
        pdf = New PdfDocument

        ' The PDF is named after the folder and saved inside it, e.g. C:\Scans\Box1 gives
        ' C:\Scans\Box1\Box1.pdf.
        pathPdf = FileIO.FileSystem.CombinePath(mPathDir, FileIO.FileSystem.GetDirectoryInfo(mPathDir).Name & ".pdf")

        Try
            ' When the PDF already exists and rewrite is False, no pages are built, but the
            ' folder's images are still added to Count_JPG.
            If Dir(pathPdf) <> "" And (Not rewrite) Then
                Me.Count_JPG = Me.Count_JPG + FileIO.FileSystem.GetFiles(mPathDir, FileIO.SearchOption.SearchTopLevelOnly, "*.jpg", "*.tif").Count
            Else

                For Each item In FileIO.FileSystem.GetFiles(mPathDir, FileIO.SearchOption.SearchTopLevelOnly, "*.jpg", "*.tif")
                    ' Exit Try skips saving and raises no event, while pdf is still disposed after
                    ' End Try.
                    If Me.StopWork Then Exit Try
                    If InsertJPG(pdf, item, mQual) = False Then
                        Error_MergeToPDf = True
                        ' After the first failing image the loop stops and Error_MergeToPDf blocks
                        ' the save, so pages added so far are discarded.
                        Exit For
                    Else
                        If DateCrLastFile = True Then
                            ' With DateCrLastFile set, DateCr ends up as the last write time of
                            ' the last image inserted; otherwise the passed-in DateCr stays.
                            DateCr = FileIO.FileSystem.GetFileInfo(item).LastWriteTime
                        End If
                    End If


                Next

                If pdf.PageCount > 0 Then
                    If Not Error_MergeToPDf Then

                        If DateCrNow = True Then
                            pdf.Info.CreationDate = Now
                        Else
                            pdf.Info.CreationDate = DateCr
                        End If

                        pdf.Save(pathPdf)

                        ' The creation date goes into both the PDF metadata and the file system;
                        ' with DateCrNow, the file keeps the time it was saved.
                        If DateCrNow = False Then

                            File.SetCreationTime(pathPdf, DateCr)

                        End If
                        Count_PDF = Count_PDF + 1
                        RaiseEvent PDF_Created(pathPdf)
                    Else
                        RaiseEvent PDF_NOT_Created(pathPdf, "Not all files for merging")
                    End If
                Else
                    RaiseEvent PDF_NOT_Created(pathPdf, "No files for merging")
                End If
            End If

        Catch ex As Exception

            RaiseEvent PDF_NOT_Created(pathPdf, ex.ToString())


        End Try
        pdf.Dispose()
    End Sub

    Private Function InsertJPG(ByVal mpdf As PdfDocument, ByVal mpathJpg As String, ByVal mQual As Long) As Boolean
        If CompressJPG(mpathJpg, mQual) = True Then

            Try

                Dim PageHeight As XUnit
                Dim PageWidth As XUnit
                Dim Page As PdfPage

                Dim xgr As XGraphics
                Dim ximg As XImage


                ' This reads the temporary file that CompressJPG just wrote, not mpathJpg.
                ximg = XImage.FromFile(Me.ImageFileName)

                ' The page takes the image's size in points, so drawing it at 0,0 covers the page
                ' exactly.
                PageHeight = New XUnit(ximg.PointHeight, XGraphicsUnit.Point)
                PageWidth = New XUnit(ximg.PointWidth, XGraphicsUnit.Point)

                Page = mpdf.AddPage()
                Page.Height = PageHeight
                Page.Width = PageWidth
                xgr = XGraphics.FromPdfPage(Page)
                xgr.DrawImage(ximg, 0, 0)

                ' The image is released before DeleteFile so the temporary file is no longer held
                ' open.
                ximg.Dispose()
                xgr.Dispose()

                FileIO.FileSystem.DeleteFile(Me.ImageFileName, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
                Return True
            Catch ex As Exception

                ' Failures while drawing are reported through the same event as compression
                ' failures.
                RaiseEvent JPG_NOT_Compressed(mpathJpg, ex.ToString)
                Return False
            End Try

        Else
            Return False
        End If

    End Function


    Private Function CompressJPG(ByVal mPathJpg As String, ByVal mQual As Long) As Boolean

        RaiseEvent JPG_Compress_Begun(mPathJpg)
        Dim img As Bitmap = Nothing
        Try
            img = CType(Bitmap.FromFile(mPathJpg), Bitmap)

            Dim myEncoderParameters As EncoderParameters
            myEncoderParameters = New EncoderParameters(1)

            ' For JPEG, the encoder reads Quality as a value from 0 to 100.
            myEncoderParameters.Param(0) = New EncoderParameter(Encoder.Quality, mQual)
            Me.ImageFileName = FileIO.FileSystem.GetTempFileName

            ' At quality 100 the original bytes are copied instead of being re-encoded, so no
            ' further loss occurs.
            If mQual = 100 Then
                FileIO.FileSystem.CopyFile(mPathJpg, Me.ImageFileName, True)
            Else
                img.Save(Me.ImageFileName, GetEncoder(ImageFormat.Jpeg), myEncoderParameters)
            End If

            ' Count_JPG counts images whose temporary copy was written, before any page is added.
            Me.Count_JPG = Me.Count_JPG + 1

            RaiseEvent JPG_Compress_End(mPathJpg)


            img.Dispose()
            Return True
        Catch ex As Exception
            ' The source file stays locked until its bitmap is released.
            If img IsNot Nothing Then img.Dispose()
            RaiseEvent JPG_NOT_Compressed(mPathJpg, ex.ToString)
            Return False
        End Try

    End Function

    Private Function GetEncoder(ByVal format As ImageFormat) As ImageCodecInfo
        ' The first codec whose FormatID matches is returned, or Nothing when none matches.
        Dim codecs As ImageCodecInfo() = ImageCodecInfo.GetImageDecoders()

        Dim codec As ImageCodecInfo
        For Each codec In codecs
            If codec.FormatID = format.Guid Then
                Return codec
            End If
        Next codec
        Return Nothing
    End Function

End Class
