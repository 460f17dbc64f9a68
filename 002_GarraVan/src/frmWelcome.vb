''' <summary>
''' The welcome step before the main form. Its ProgressBar1 shows the download of an upgrade
''' (CommonModule.GetFile).
''' </summary>
Public Class frmWelcome

    Private Sub frmWelcome_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblVersion.Text = strVersion
        lblDongle.Text = strDongleStatus
    End Sub

    ''' <summary>
    ''' Once the screen shows, a newer version on the update site is offered, and downloaded into
    ''' the upgrade folder with ProgressBar1 showing how far it is.
    ''' </summary>
    Private Sub frmWelcome_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        If ValidVersion(ConstStrFYyr, mApplnVer) = False Then
            If MessageBox.Show("A new version (" & Trim(strWebAppVersion) & ") of the ITR Wizard is available. Do you want to download it now?", strMessageboxCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                ProgressBar1.Visible = True
                GetFile("http://www.updates.example/downloads/ITRUpgrade" & ConstStrFYyr & ".exe", strDogSrNo, ConstStrFYyr, My.Settings.SystemDrive & "GarraVan" & ConstStrFYyr & "\Upgrade\ITRUpgrade" & ConstStrFYyr & ".exe")
            End If
        End If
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
