Public Class frmPrintCreate
    Dim blnDemo As Boolean
    Private Sub frmPrintCreate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Fills the labels from the shared strVersion and strDongleStatus values each time this
        ' form loads.
        lblVersion.Text = strVersion
        lblDongle.Text = strDongleStatus
    End Sub
    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim frm As New frmSplash
        frm.Show()
        Me.Hide()
    End Sub
    Private Sub btnContinue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim frm As New frmDataSheets
        frm.Show()
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Opens the screen that matches the checked option button, then hides this form; if no option
    ''' is checked, nothing opens and this form stays visible.
    ''' </summary>
    Private Sub btnProceed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProceed.Click
        ' Each branch that opens a form hides this one rather than closing it, because closing
        ' this form runs frmPrintCreate_Closing, which calls ExitApplication.
        If optCreateXML.Checked = True Then

            Dim frm As New frmDataSheets
            frm.Show()
            Me.Hide()
        ElseIf optPrintPaper.Checked = True Then

            Dim frm As New frmPrintForm1
            ' Paper and verification printing both open frmPrintForm1; only the shared
            ' blnVerification flag, set before Show, tells the two apart.
            blnVerification = False
            frm.Show()
            Me.Hide()
        ElseIf optPrintVer.Checked = True Then

            Dim frm As New frmPrintForm1
            blnVerification = True
            frm.Show()
            Me.Hide()
        ElseIf optReadXML.Checked = True Then

            Dim frm As New frmReadXML
            frm.Show()
            Me.Hide()
        ElseIf optConvertXML.Checked = True Then

            Dim frm As New frmXmltoXcel
            frm.Show()
            Me.Hide()

        ElseIf optAuditReport.Checked = True Then

        End If
    End Sub

    ''' <summary>
    ''' Returns to a new frmSplash instance; this form is hidden, not closed, so it stays in memory.
    ''' </summary>
    Private Sub btnBack_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        Dim frm As New frmSplash
        frm.Show()
        Me.Hide()
    End Sub
    ''' <summary>
    ''' Closing this form, for example with its title-bar close box, ends the application through
    ''' ExitApplication.
    ''' </summary>
    Private Sub frmPrintCreate_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ExitApplication()
    End Sub
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' Ends the program by calling Application.Exit directly rather than ExitApplication.
        Application.Exit()
    End Sub
End Class
