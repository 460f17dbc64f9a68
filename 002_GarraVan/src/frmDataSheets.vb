' Form that opens template and sample documents stored in the application folder, and moves the
' user on to frmWelcome or back to frmPrintCreate. Each file name is read from a label's Text, so
' changing that label changes which file opens. The data sheet button is enabled only while
' OptNotReady is unchecked.
Option Strict Off
Option Explicit On 
Public Class frmDataSheets

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    ''' <summary>
    ''' Fires on every close, including Me.Close in btnExit_Click, but not when the form is only
    ''' hidden to switch screens.
    ''' </summary>
    Private Sub frmDataSheets_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ExitApplication()
    End Sub

    Private Sub frmDataSheets_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        lblVersion.Text = strVersion
        lblDongle.Text = strDongleStatus

    End Sub


   
    Private Sub btnTemplate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTemplate.Click

        Dim strFile As String
        Try
            ' Process.Start opens the file with its associated program; a missing file or missing
            ' association throws, and the message box shows the error instead.
            strFile = Application.StartupPath & "\" & lblITR5Template.Text
            Process.Start(strFile)

        Catch ex As Exception

            MsgBox(ex.Message)

        End Try
    End Sub

    Private Sub btnSample_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSample.Click

        Dim strFile As String
        Try
            strFile = Application.StartupPath & "\" & lblITR5Sample.Text
            Process.Start(strFile)

        Catch ex As Exception

            MsgBox(ex.Message)

        End Try

    End Sub

    Private Sub OptNotReady_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptNotReady.CheckedChanged

        If OptNotReady.Checked = False Then
            btnDataSheet.Enabled = True

        Else
            btnDataSheet.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Both option handlers test OptNotReady, so whichever one fires, the button ends up enabled
    ''' exactly when Not Ready is unchecked.
    ''' </summary>
    Private Sub OptReady_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptReady.CheckedChanged

        If OptNotReady.Checked = False Then

            btnDataSheet.Enabled = True

        Else

            btnDataSheet.Enabled = False

        End If
    End Sub

    Private Sub btnDataSheet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDataSheet.Click
        ' Uses the default instance of frmWelcome, so the same form object is shown again each
        ' time, unlike btnBack, which builds a new frmPrintCreate.
        Dim objfrm As frmWelcome = frmWelcome
        objfrm.Show()
        ' Hide rather than Close, so the Closing handler does not call ExitApplication.
        Me.Hide()
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
        End
    End Sub

    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click

        Me.Hide()
        Dim objfrm As New frmPrintCreate
        objfrm.Show()

    End Sub

    Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dim strFile As String
        Try
            ' Same open-and-report pattern as btnTemplate_Click, using the ITR6 template label.
            strFile = Application.StartupPath & "\" & lblITR6Template.Text
            Process.Start(strFile)

        Catch ex As Exception

            MsgBox(ex.Message)

        End Try


    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Dim strFile As String
        Try
            strFile = Application.StartupPath & "\" & lblITR6Sample.Text
            Process.Start(strFile)

        Catch ex As Exception

            MsgBox(ex.Message)

        End Try


    End Sub
End Class
