Imports System.IO

Partial Public Class frmMainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The forms that Print offers (Label33), by assessment year, and those with an ITR-V
    ''' (Label34).
    ''' </summary>
    Private ReadOnly colPrintForms As New Dictionary(Of String, String()) From {
        {"2014-15", {"ITR1", "ITR4S", "ITR4", "ITR5", "ITR6"}}, {"2015-16", {"ITR1", "ITR4S", "ITR4", "ITR5", "ITR6"}}}
    Private ReadOnly colITRVForms As New Dictionary(Of String, String()) From {{"2014-15", {"ITR1", "ITR4S", "ITR5", "ITR6"}}}

    Private Sub btnBrowsePrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowsePrint.Click
        Dim od As New OpenFileDialog
        od.Filter = "XML File (*.xml)|*.xml"
        If od.ShowDialog = Windows.Forms.DialogResult.OK Then
            ReadPrintXML(od.FileName)
        End If
    End Sub

    ''' <summary>
    ''' Reads the form number, assessment year, PAN and name of a return into the labels, and sets
    ''' the sample PDFs of its form. A file that is not a return is refused.
    ''' </summary>
    Private Sub ReadPrintXML(ByVal strFile As String)
        Dim dsReturn As New DataSet
        Dim dtForm As DataTable = Nothing
        Try
            dsReturn.ReadXml(strNewXmlFile(strFile))
            dtForm = dsReturn.Tables.Cast(Of DataTable).FirstOrDefault(Function(t) t.TableName.StartsWith("Form_ITR") And t.Columns.Contains("AssessmentYear"))
        Catch ex As Exception
        End Try
        If dtForm Is Nothing OrElse dtForm.Rows.Count = 0 Then
            MessageBox.Show("Please select valid ITR XML file.", strMessageboxCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        strPrintPath = strFile
        txtPrintPath.Text = strFile
        strFormPrint = Mid(dtForm.TableName, 6)
        Dim intYear As Integer = CInt(Val(dtForm.Rows(0)("AssessmentYear")))
        strYearPrint = intYear & "-" & Format((intYear + 1) Mod 100, "00")
        Dim dtPAN As DataTable = dsReturn.Tables.Cast(Of DataTable).First(Function(t) t.Columns.Contains("PAN"))
        lblPrintFormNo.Text = "Form No : " & strFormPrint
        lblPrintFinYear.Text = "Assessment Year : " & strYearPrint
        lblPrintPAN.Text = "PAN : " & dtPAN.Rows(0)("PAN").ToString
        lblPrintCompName.Text = "Company Name : " & dsReturn.Tables("AssesseeName").Rows(0)("SurNameOrOrgName").ToString
        blnIsITRVActive = colITRVForms.ContainsKey(strYearPrint) AndAlso colITRVForms(strYearPrint).Contains(strFormPrint)
        strSamplePDF = strAppPath & "\SamplePDF\" & strFormPrint & "_" & strYearPrint & ".pdf"
        strSamplePDFITRV = strAppPath & "\SamplePDF\ITRV_" & strYearPrint & ".pdf"
        txtSamplePDF.Text = strSamplePDF
        lblStatusPrint.Visible = False
    End Sub

    ''' <summary>
    ''' Starts the report program on the chosen return: ITR6XmlToPdf.exe "return" FormNo Year
    ''' [ITRV].
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        If Not File.Exists(strPrintPath) Then
            MessageBox.Show("Please select XML file.", strMessageboxCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If Not (colPrintForms.ContainsKey(strYearPrint) AndAlso colPrintForms(strYearPrint).Contains(strFormPrint)) Then
            MessageBox.Show(Label33.Text, strMessageboxCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If rbPrintITRV.Checked And Not blnIsITRVActive Then
            MessageBox.Show(Label34.Text, strMessageboxCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        lblStatusPrint.Visible = True
        lblStatusPrint.Text = "Opening " & IIf(rbPrintITRV.Checked, "ITR-V", "return") & " of " & strFormPrint & " " & strYearPrint & "..."
        ' The report program reads the return's namespace-free copy, as frmPrintForm1's report does.
        ' Mono takes the program's folder from its path up to the last "/", so no backslash here.
        Process.Start(Path.Combine(strAppPath, "ITR6XmlToPdf.exe"), """" & strNewXmlFile(strPrintPath) & """ " & strFormPrint & " " & strYearPrint & IIf(rbPrintITRV.Checked, " ITRV", ""))
    End Sub

    Private Sub cmdSamplePDf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSamplePDf.Click
        Dim strFile As String = IIf(rbPrintITRV.Checked, strSamplePDFITRV, strSamplePDF)
        If Not File.Exists(strFile) Then
            MessageBox.Show("Could not find Sample PDF. Please select XML file.", strMessageboxCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Try
            Process.Start(strFile)
        Catch ex As Exception
            MessageBox.Show(ex.Message, strMessageboxCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
