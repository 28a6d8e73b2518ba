''' <summary>
''' About form, opened by F1 or the help button of frmMain.
''' </summary>
Public Class frmAbout

    ' Название и версия программы
    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblTitle.Text = My.Application.Info.Title
        lblVersion.Text = "Версия " & My.Application.Info.Version.ToString
    End Sub

    ' Кнопка ОК
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub
End Class
