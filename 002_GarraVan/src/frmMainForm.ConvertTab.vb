' The main form's Convert tab brings returns onto the current templates in two ways. XML to Excel
' reads the return's assessment year from the first table with an AssessmentYear column and hands
' the file to frmXmltoXcel's convert handler. Excel to Excel opens an older workbook and a fresh
' copy of the template in one Excel instance over COM, then copies cell values sheet by sheet,
' with the sheet layout read from the SheetNames table through the shared connection conn. The
' year and form picked in cmbAY2 and cmbFormNo2 must be set first, because ExcelFileReady refuses
' to go on when either is empty or conn is Nothing.
Imports System.IO

Partial Public Class frmMainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' XML to Excel: the converter of the Convert XML screen (frmXmltoXcel) writes the XML into a
    ''' copy of the latest Excel template beside it. An XML of an earlier assessment year is
    ''' converted only when chkPrevYear is ticked, and then gets the current year.
    ''' </summary>
    Private Sub btnCreateExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreateExcel.Click
        If Not File.Exists(strXMLPath) Then
            MessageBox.Show("Please select XML file.", strMessageboxCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Dim dsReturn As New DataSet
        dsReturn.ReadXml(strNewXmlFile(strXMLPath))
        Dim dtForm As DataTable = dsReturn.Tables.Cast(Of DataTable).FirstOrDefault(Function(t) t.Columns.Contains("AssessmentYear"))
        ' When no table has an AssessmentYear column, strYear is "". That never matches the
        ' current year, so such a file is handled as one of an earlier year.
        Dim strYear As String = If(dtForm Is Nothing, "", dtForm.Rows(0)("AssessmentYear").ToString)
        Dim frmConvert As New frmXmltoXcel
        ' Only the first four characters of ConstStrFullYear are compared with the XML's
        ' AssessmentYear.
        If strYear <> Mid(ConstStrFullYear, 1, 4) Then
            If Not chkPrevYear.Checked Then
                MessageBox.Show("Selected XML file is not of Assessment Year " & ConstStrFullYear & ". To convert it to the latest Excel template, tick '" & chkPrevYear.Text & "'.", strMessageboxCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            frmConvert.strLatestYear = Mid(ConstStrFullYear, 1, 4)
        End If
        lblStatusConvertFile.Visible = True
        lblStatusConvertFile.Text = "Converting XML file to Excel......."
        Application.DoEvents()
        frmConvert.SetXMLFile(strXMLPath)
        ' Calling the handler directly runs the conversion at once, without showing frmConvert.
        frmConvert.btnConvert_Click(frmConvert, EventArgs.Empty)
        lblStatusConvertFile.Text = "Excel file: " & Path.ChangeExtension(strXMLPath, ".xls")
    End Sub

    Private Sub cmbAY2_SelectionChangeCommitted(sender As Object, e As System.EventArgs) Handles cmbAY2.SelectionChangeCommitted
        ListForms(cmbAY2, cmbFormNo2)
    End Sub

    Private Sub cmbFormNo2_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cmbFormNo2.SelectedIndexChanged
        strFormNo = cmbFormNo2.Text
        SetVariables(strFormNo, cmbAY2.Text)
    End Sub

    Private Sub cmdBrowseOldExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseOldExcel.Click
        Dim od As New OpenFileDialog
        od.Filter = "Excel File (*.xls)|*.xls"
        If od.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtOlderExcelFile.Text = od.FileName
            ' cmdGetNewExcel reads strOlderExcelPath, and that is set only here, so editing the
            ' text box by hand has no effect.
            strOlderExcelPath = Trim(txtOlderExcelFile.Text)
        End If
    End Sub

    ''' <summary>
    ''' Excel to Excel: copies the data of a workbook of an older template version, sheet by sheet
    ''' as SheetNames gives their rows, columns and first data rows, onto a copy of the current
    ''' template, saved beside it as "&lt;name&gt;_New.xls".
    ''' </summary>
    Private Sub cmdGetNewExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGetNewExcel.Click
        If Not ExcelFileReady(cmbAY2.Text, cmbFormNo2.Text, strOlderExcelPath) Then Exit Sub
        Dim dsSheets As New DataSet
        Dim da As New System.Data.OleDb.OleDbDataAdapter("Select * from [SheetNames]", conn)
        ' In each SheetNames row, item 0 is the sheet name, 1 the last row, 2 the last column, 3
        ' the kind ("V" for variable) and 5 the first data row.
        da.Fill(dsSheets, "Sheet Names")
        Dim objOldBook, objOldSheet, objNewSheet As Object
        StoreExcelProcess()
        objExcel = CreateObject("Excel.Application")
        GetExcelProcess()
        Try
            objOldBook = objExcel.Workbooks.Open(strOlderExcelPath, False, False)
            ' The version is cell B1 of the first sheet. A workbook that already carries the
            ' current version has nothing to convert.
            blnIsOlderVersion = GetExcelVersion(objOldBook) <> strExcelCurrentVersion
            If Not blnIsOlderVersion Then
                MessageBox.Show("Selected Excel file is already of the current version " & strExcelCurrentVersion & ".", strMessageboxCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' This exit still runs the Finally block, so Excel is released here too.
                Exit Sub
            End If
            ' For example, C:\r\a.xls gives C:\r\a_New.xls. The copy overwrites an earlier _New
            ' file of that name.
            strNewExcelPath = Path.Combine(Path.GetDirectoryName(strOlderExcelPath), Path.GetFileNameWithoutExtension(strOlderExcelPath) & "_New.xls")
            File.Copy(strTemplatePath, strNewExcelPath, True)
            objWorkBook = objExcel.Workbooks.Open(strNewExcelPath, False, False)
            lblStatusConvertFile.Visible = True
            For Each drSheet As DataRow In dsSheets.Tables("Sheet Names").Rows
                lblStatusConvertFile.Text = "Copying sheet : " & drSheet.Item(0).ToString
                Application.DoEvents()
                objOldSheet = objOldBook.Worksheets(drSheet.Item(0).ToString)
                objNewSheet = objWorkBook.Worksheets(drSheet.Item(0).ToString)
                ' The template's sheets are protected, so each one is unprotected for writing and
                ' protected again afterwards.
                objNewSheet.Unprotect(strWSheetPwd)
                ' Row 1 of a fixed sheet, and the rows above the start row of a variable one, are
                ' the template's own.
                For intRow As Integer = IIf(drSheet.Item(3).ToString = "V", CInt(drSheet.Item(5)), 2) To CInt(drSheet.Item(1))
                    For intCol As Integer = 1 To CInt(drSheet.Item(2))
                        ' An empty old cell is skipped, so the template keeps its own value in
                        ' that cell.
                        If objOldSheet.Cells(intRow, intCol).Value IsNot Nothing Then objNewSheet.Cells(intRow, intCol).Value = objOldSheet.Cells(intRow, intCol).Value
                    Next
                Next
                objNewSheet.Protect(strWSheetPwd)
            Next
            objWorkBook.Save()
            objWorkBook.Close(False)
            lblStatusConvertFile.Text = "Excel file: " & strNewExcelPath
            MessageBox.Show("Data copied onto the latest Excel template:" & vbCrLf & strNewExcelPath, strMessageboxCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            ' Any COM or file failure lands here, including an old file that is not a workbook or
            ' lacks a sheet named in SheetNames.
            MessageBox.Show("Please select valid excel file." & vbCrLf & ex.Message, strMessageboxCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            KillProcess()
            releaseObject(objWorkBook)
            releaseObject(objExcel)
        End Try
    End Sub
End Class
