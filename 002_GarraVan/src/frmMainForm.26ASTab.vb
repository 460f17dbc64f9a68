Imports System.IO

Partial Public Class frmMainForm
    Inherits System.Windows.Forms.Form

    Private Sub btnBrowseText_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseText.Click
        Dim od As New OpenFileDialog
        od.Filter = "Text File (*.txt)|*.txt"
        If od.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtTextFile.Text = od.FileName
        End If
    End Sub

    ''' <summary>
    ''' Turns the 26AS statement into a workbook beside it (same name, .xls) with the sheets PartA,
    ''' PartB and PartC.
    ''' </summary>
    Private Sub btn26ASImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn26ASImport.Click
        If Not File.Exists(txtTextFile.Text) Then
            MessageBox.Show("Please select the 26AS text file.", strMessageboxCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Dim strExcelFile As String = Path.ChangeExtension(txtTextFile.Text, ".xls")
        Me.Cursor = Cursors.WaitCursor
        lblstatus26AS.Visible = True
        lblstatus26AS.Text = "Reading 26AS text file......."
        Application.DoEvents()
        If File.Exists(strExcelFile) Then File.Delete(strExcelFile)
        TextToExcel.Lib.TextToExcelUtil.ConvertTextToExcel(txtTextFile.Text, strExcelFile)
        Me.Cursor = Cursors.Default
        If File.Exists(strExcelFile) Then
            lblstatus26AS.Text = "26AS details written to " & strExcelFile
        Else
            lblstatus26AS.Text = "Could not read the 26AS text file."
        End If
    End Sub

    ''' <summary>
    ''' Starts the eFiling Tax Audit application (its folder on the SystemDrive), if this copy is
    ''' activated for it.
    ''' </summary>
    Private Sub cmdLauncheFTA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLauncheFTA.Click
        strActivationFileName = strAppPath & "\Interop.eTds.Config"
        CheckNewCustomerRegistration()
        If blnIsProductRegistered = False Then
            MessageBox.Show("GarraVan-eFTA is not activated on this computer. Please activate it to use the eFiling Tax Audit application.", strMessageboxCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' Mono takes the program's folder from its path up to the last "/", so no backslash here.
        Process.Start(Path.Combine(My.Settings.SystemDrive, "eFilingTaxAudit1516", "eFilingTaxAudit.exe"))
    End Sub
End Class
