''' <summary>
''' The welcome step before the main form. Its ProgressBar1 shows the download of an upgrade
''' (CommonModule.GetFile).
''' </summary>
Public Class frmWelcome

    Private Sub frmWelcome_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblVersion.Text = strVersion
        lblDongle.Text = strDongleStatus
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        frmMainForm.Show()
        ' Hidden rather than closed, so that the main form's Back can show it again.
        Me.Hide()
    End Sub

    Private Sub frmWelcome_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ExitApplication()
    End Sub
End Class
