''' <summary>
''' Wizard step that reads a return XML and shows what it holds: each schedule (table) of the
''' file, chosen in the list, with its values.
''' </summary>
Public Class frmReadXML
    Dim dsXml As New DataSet

    Private Sub frmReadXML_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblVersion.Text = strVersion
        lblDongle.Text = strDongleStatus
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Dim dlg As New OpenFileDialog
        dlg.Filter = "*.xml|*.xml"
        If dlg.ShowDialog() = DialogResult.OK Then
            ReadXML(dlg.FileName)
        End If
    End Sub

    ''' <summary>
    ''' Loads the file and lists its tables; a file that is not XML is refused with a message.
    ''' </summary>
    Public Sub ReadXML(ByVal strFile As String)
        Try
            Dim ds As New DataSet
            ds.ReadXml(strFile)
            dsXml = ds
            txtXMLPath.Text = strFile
            cmbTables.Items.Clear()
            For Each dt As DataTable In dsXml.Tables
                cmbTables.Items.Add(dt.TableName)
            Next
            If cmbTables.Items.Count > 0 Then cmbTables.SelectedIndex = 0
        Catch ex As Exception
            MessageBox.Show("Please select valid XML file." & vbCrLf & ex.Message, strMessageboxCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub cmbTables_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTables.SelectedIndexChanged
        dgXml.DataSource = dsXml.Tables(cmbTables.Text)
    End Sub

    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        Dim frm As New frmPrintCreate
        frm.Show()
        ' Hidden rather than closed, because closing exits the application.
        Me.Hide()
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Application.Exit()
    End Sub

    Private Sub frmReadXML_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ExitApplication()
    End Sub
End Class
