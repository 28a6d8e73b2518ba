' The forms under Xvfb, as the program joins them.
Public Class FormTests

    <Fact>
    Public Sub StartMergesFolderAndSubfolder()
        ' Scans holds two images and its subfolder Box1 holds one, so each folder is expected to
        ' get its own PDF named after the folder.
        Dim root As String = NewFolder("Scans")
        Dim subDir As String = Path.Combine(root, "Box1")
        Directory.CreateDirectory(subDir)
        SaveJpg(Path.Combine(root, "a.jpg"), 200, 300)
        SaveJpg(Path.Combine(root, "b.jpg"), 300, 200)
        SaveJpg(Path.Combine(subDir, "c.jpg"), 100, 100)

        ' Makes a control touched from the worker thread throw, as under a debugger.
        Control.CheckForIllegalCrossThreadCalls = True
        Using form As New frmMain
            form.Show()
            form.TextBox1.Text = root
            ' The test relies on CheckBox1 starting checked; Box1.pdf is asserted below with it
            ' left that way.
            Assert.True(form.CheckBox1.Checked)
            form.Button2.PerformClick()
            ' Button2 starts the job; the loop pumps messages so the form can process updates, and
            ' stops when the caption returns to Старт or after 60 seconds.
            Dim deadline As Date = Now.AddSeconds(60)
            Do While form.Button2.Text <> "Старт" And Now < deadline
                Application.DoEvents()
                Threading.Thread.Sleep(10)
            Loop
            ' Any other caption here means the job did not finish before the deadline.
            Assert.Equal("Старт", form.Button2.Text)
            Assert.Equal(2, PageCount(Path.Combine(root, "Scans.pdf")))
            Assert.Equal(1, PageCount(Path.Combine(subDir, "Box1.pdf")))
            ' lblPdf must show 2, one for Scans.pdf and one for Box1.pdf.
            Assert.Equal("2", form.lblPdf.Text)
        End Using
    End Sub

    <Fact>
    Public Sub HelpOpensAboutWithVersionAndOkClosesIt()
        Dim shownText As String = ""
        Dim aboutOpen As Boolean = True
        Using form As New frmMain, timer As New Timer
            form.Show()
            ' Every 100 ms the Tick handler looks for a visible frmAbout, records its title and
            ' version text, clicks OK, then records whether the form is still visible.
            AddHandler timer.Tick, Sub()
                                       Dim about As frmAbout = Application.OpenForms.OfType(Of frmAbout)().FirstOrDefault()
                                       If about Is Nothing OrElse Not about.Visible Then Return
                                       timer.Stop()
                                       shownText = about.lblTitle.Text & " " & about.lblVersion.Text
                                       about.btnOK.PerformClick()
                                       aboutOpen = about.Visible
                                   End Sub
            timer.Interval = 100
            timer.Start()
            ' F1 and the help button both come to this handler.
            GetType(frmMain).GetMethod("frmMain_HelpRequested", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
                .Invoke(form, New Object() {form, New HelpEventArgs(Point.Empty)})
        End Using
        ' The shown text must contain the assembly version, as frmAbout_Load builds lblVersion
        ' from My.Application.Info.Version.
        Assert.Contains(GetType(frmAbout).Assembly.GetName().Version.ToString(), shownText)
        Assert.False(aboutOpen)
    End Sub
End Class
