Imports System.ComponentModel


''' <summary>
''' Main form. It counts files on the UI thread, then builds PDFs on BackgroundWorker1. Button2
''' works as Start or Stop depending on its text.
''' </summary>
Public Class frmMain

    ' Переменная класса JPG_to_PDF
    Private WithEvents mPDFMaker As JPG_to_PDF

    ' Количество графических файлов для обработки
    Public JPG_Count As Long

    ' кнопка ОБЗОР
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Выбираем рабочую директорию
        If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TextBox1.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub

    ' Блокировка-разблокировка формы
    Private Sub LockUnlock_State_Form(ByVal lockstate As Boolean)
        ' Button2 is left out so it stays usable as the Stop button. TextBox1 is always disabled,
        ' so the path can only come from the folder dialog.
        Label2.Enabled = lockstate
        Button1.Enabled = lockstate
        CheckBox1.Enabled = lockstate
        chkRemakePdf.Enabled = lockstate
        NumericUpDown1.Enabled = lockstate
        GroupBox1.Enabled = lockstate
    End Sub

    ' Кнопка Старт-Стоп
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Производим подготовительные действия до запуска старт
        If Button2.Text = "Старт" Then

            ' Проверяем наличие пути к рабочей папке
            If TextBox1.Text <> "" Then

                ' Создаем Объект для создания файла pdf    
                mPDFMaker = New JPG_to_PDF

                ' Обнуляем количество JPG для обработки
                JPG_Count = 0

                ' Обнуляем счетчик числа обработанных файлов
                lblCountJPG.Text = "0"

                ' Обнуляем счетчик обработанных pdf-файлов
                lblPdf.Text = "0"

                ' Информируем пользователя
                lblInfo.Text = "Подождите. Определяется число обрабатываемых файлов..."
                ' The count runs on the UI thread and blocks it, so the form is repainted now or
                ' the status text would not show until counting ends.
                Refresh()

                ' Определяем число обрабатываемых файлов
                JPG_Count = JPG_Counter(TextBox1.Text)

                ' Информируем пользователя
                lblInfo.Text = "Найдено " & JPG_Count & " файлов..."
                Refresh()

                ' Отображаем число обрабатываемых файлов
                lblCountJPG.Text = JPG_Count.ToString

                ' Проверяем, что есть файлы для обработки
                If JPG_Count = 0 Then
                    MsgBox("В указанной директории отсутствуют файлы для обработки", MsgBoxStyle.Exclamation, "Нет данных для обработки")
                    ' This leaves before the button text changes and the form is locked, so the
                    ' form stays ready for another Start.
                    Exit Sub
                End If

                ' Меняем надпись на кнопке Старт-Стоп
                Button2.Text = "Стоп"

                ' Устанавливаем максимальное значение для ProgressBar1
                ProgressBar1.Maximum = CInt(JPG_Count)

                ' Лочим интерфейс
                LockUnlock_State_Form(False)

                ' Запускаем обработку файлов. The path goes as the argument, since the worker thread
                ' must not read TextBox1.
                BackgroundWorker1.RunWorkerAsync(TextBox1.Text)

            Else
                MsgBox("Укажите директорию для обработки", MsgBoxStyle.Exclamation, "Нет данных для обработки")
                Exit Sub
            End If

        Else
            ' Подаем сигнал на остановку обработки
            mPDFMaker.StopWork = True
            ' Disabled until RunWorkerCompleted, so Stop cannot be pressed twice or turn into a
            ' second Start while the worker is still finishing.
            Button2.Enabled = False

        End If

    End Sub

    ' Создаем файл PDF
    Private Sub pdf_create(ByVal pathD As String)
        ' Only one radio button is checked at a time. The two flags mean (True, False) = date of
        ' the last JPG, (False, True) = now, and (False, False) = the picker's date. Quality is
        ' 0–100 in steps of 5 from NumericUpDown1.
        If rbLastDate.Checked Then
            mPDFMaker.CreatePdf(pathD, CLng(NumericUpDown1.Value), True, False, Now(), chkRemakePdf.Checked)
        End If
        If rbNow.Checked Then
            mPDFMaker.CreatePdf(pathD, CLng(NumericUpDown1.Value), False, True, Now(), chkRemakePdf.Checked)
        End If
        If rbUser.Checked Then
            mPDFMaker.CreatePdf(pathD, CLng(NumericUpDown1.Value), False, False, DateTimePicker1.Value, chkRemakePdf.Checked)
        End If
    End Sub

    ' Radio-кнопки
    Private Sub rbLastDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbLastDate.Click
        rbNow.Checked = False
        rbUser.Checked = False
        DateTimePicker1.Enabled = False
    End Sub
    Private Sub rbNow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbNow.Click
        rbLastDate.Checked = False
        rbUser.Checked = False
        DateTimePicker1.Enabled = False
    End Sub
    ''' <summary>
    ''' The date picker is enabled only while a custom date is chosen.
    ''' </summary>
    Private Sub rbUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbUser.Click
        rbNow.Checked = False
        rbLastDate.Checked = False
        DateTimePicker1.Enabled = True
    End Sub

    ' Подсчитываем количество графических файлов для обработки
    Private Function JPG_Counter(ByVal mPath As String) As Long
        If IO.Directory.Exists(mPath) Then
            Try
                If CheckBox1.Checked Then
                    ' JPG_Count is added to and then returned, and the caller assigns the result
                    ' back to JPG_Count. The total is right only because Button2_Click zeroes
                    ' JPG_Count first; without that reset the count would double.
                    JPG_Count += FileIO.FileSystem.GetFiles(mPath, FileIO.SearchOption.SearchAllSubDirectories, "*.jpg", "*.tif").Count
                Else
                    JPG_Count += FileIO.FileSystem.GetFiles(mPath, FileIO.SearchOption.SearchTopLevelOnly, "*.jpg", "*.tif").Count
                End If
            Catch ex As Exception
                ' If enumeration fails, nothing is added, so the count stays 0 and the user then
                ' gets the "no files" message.
                MsgBox(ex.ToString, MsgBoxStyle.Critical, "Ошибка")
            End Try
        End If
        Return JPG_Count
    End Function

    ' -----------------------------------------------------------------------
    ' ------------------------Обработчики событий----------------------------
    ' -----------------------------------------------------------------------

    '----------------------Для экземпляра mPDFMaker---------------------------
    ' These events come from CreatePdf on the worker thread, so labels are set through Invoke.
    ' Начало сжатия jpg
    Private Sub mPDFMaker_JPG_Compress_Begun(ByVal JPGName As String) Handles mPDFMaker.JPG_Compress_Begun
        Invoke(Sub() lblInfo.Text = "Сжимается файл " & JPGName)
    End Sub
    Private Sub mPDFMaker_JPG_Compress_End(ByVal JPGName As String) Handles mPDFMaker.JPG_Compress_End
        ' Посылаем сообщение о завершении сжатия
        ' Увеличиваем ProgressBar1
        BackgroundWorker1.ReportProgress(1)
    End Sub
    Private Sub mPDFMaker_JPG_NOT_Compressed(ByVal JPGName As String, ByVal ErrName As String) Handles mPDFMaker.JPG_NOT_Compressed
        ' Файл не сжат
        Invoke(Sub() lblInfo.Text = "Файл " & JPGName & " не обработан")
    End Sub
    Private Sub mPDFMaker_PDF_Created(ByVal PDFName As String) Handles mPDFMaker.PDF_Created
        Invoke(Sub()
                   lblInfo.Text = "Создан файл " & PDFName
                   lblPdf.Text = mPDFMaker.Count_PDF.ToString
               End Sub)
    End Sub
    Private Sub mPDFMaker_PDF_NOT_Created(ByVal PDFName As String, ByVal ErrName As String) Handles mPDFMaker.PDF_NOT_Created
        Invoke(Sub() lblInfo.Text = "Файл " & PDFName & " не создан")
    End Sub

    '------------------------Для BackgroundWorker1-----------------------------
    ' Обработка файлов       
    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' Выполняем объединение JPG в PDF
        If CheckBox1.Checked Then
            ' Работаем со вложенными папками
            For Each pathD As String In FileIO.FileSystem.GetDirectories(CStr(e.Argument), FileIO.SearchOption.SearchAllSubDirectories)
                ' Пытаемся создать PDF из вложенной папки
                pdf_create(pathD)
                ' Получаем сигнал прерывания работы
                If mPDFMaker.StopWork Then Exit For
            Next
        End If

        ' Пытаемся создать PDF
        pdf_create(CStr(e.Argument))

        ' StopWork stays True after the Stop press, so this shows once the subfolder loop and the
        ' root folder pass have returned.
        If mPDFMaker.StopWork Then
            MsgBox("Прервано пользователем", MsgBoxStyle.Exclamation, "Прервано пользователем")
        End If
    End Sub

    ' Изменение ProgressValue
    Private Sub BackgroundWorker1_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged
        ' The bar follows the maker's running Count_JPG, not the value passed to ReportProgress,
        ' which is always 1. It must not exceed the Maximum set from JPG_Count.
        ProgressBar1.Value = CInt(mPDFMaker.Count_JPG)
    End Sub

    ' Обработка файлов завершена
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        ' A fault that ended the worker is shown, not passed off as a normal end.
        If e.Error IsNot Nothing Then MsgBox(e.Error.ToString, MsgBoxStyle.Critical, "Ошибка")
        ' Count_JPG must be read before the maker is released below.
        lblInfo.Text = "Обработка завершена. Обработано " & mPDFMaker.Count_JPG & " файлов"
        ProgressBar1.Value = 0
        ' Every Start creates a new maker, so its counters begin at zero for each run.
        mPDFMaker = Nothing
        ' Меняем надпись на кнопке Старт-Стоп
        Button2.Text = "Старт"
        ' Разлокируем кнопку Старт-стоп, которую на время работы заблокировали
        Button2.Enabled = True
        ' Разлокируем интерфейс
        LockUnlock_State_Form(True)
    End Sub

    ' Кнопка справка
    Private Sub frmMain_HelpButtonClicked(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        frmAbout.ShowDialog()
    End Sub
    ''' <summary>
    ''' F1 raises HelpRequested, so both help paths open the same About form.
    ''' </summary>
    Private Sub frmMain_HelpRequested(ByVal sender As System.Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        frmAbout.ShowDialog()
    End Sub
End Class
