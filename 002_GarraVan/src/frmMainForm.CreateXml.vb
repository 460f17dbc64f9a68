Imports System.IO

Partial Public Class frmMainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Excel's colour index of a cell in error (yellow), and of no fill.
    ''' </summary>
    Private Const intErrorColorIndex As Integer = 6
    Private Const xlNone As Integer = -4142

    ''' <summary>
    ''' Checks the chosen workbook against the rules of the chosen form and year and writes the
    ''' return XML: template check, data checks, XML, schema check, log. Errors in the workbook are
    ''' marked in it and listed by sheet.
    ''' </summary>
    Private Sub btnCreateXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreateXML.Click
        If Not ExcelFileReady(cmbAY.Text, cmbFormNo.Text, strExcelPath) Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        ' Fill appends to tables that already exist, so every run starts from empty data sets.
        dsDll.Reset()
        dsDllCopy.Reset()
        dsExcel.Reset()
        dsMain.Reset()
        Try
            If ValidateExcelTemplate() = False Then Exit Sub
            If validateExcelData() = False Then
                ShowExcelErrors()
                Exit Sub
            End If
            GenerateFinalXMl()
            ' The schema knows the return without its namespaces.
            ValidateXML(strNewXmlFile(strFilePath & "\" & strFileName))
            If blnValidateXML = False Then
                GenerateLog(Format(Now, "dd/MM/yyyy") & "," & strPAN & "," & Replace(strCompName, ",", " ") & "," & cmbAY.Text & "," & strFormNo)
                MessageBox.Show("XML file generated successfully:" & vbCrLf & strFilePath & "\" & strFileName, strMessageboxCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Finally
            Me.Cursor = Cursors.Default
            ProgressBar1.Visible = False
            lblStatus.Visible = False
        End Try
    End Sub

    ''' <summary>
    ''' True when a year and a form are chosen and the workbook exists and is not open; otherwise
    ''' the user is told what is missing.
    ''' </summary>
    Private Function ExcelFileReady(ByVal strYear As String, ByVal strForm As String, ByVal strFile As String) As Boolean
        Dim strMessage As String = ""
        If strYear = "" Or strForm = "" Or conn Is Nothing Then
            strMessage = "Please select Assessment Year and Form No."
        ElseIf Not File.Exists(strFile) Then
            strMessage = "Please select the Excel file."
        ElseIf FileInUse(strFile) Then
            strMessage = "The Excel file is open. Please close it and try again."
        End If
        If strMessage <> "" Then MessageBox.Show(strMessage, strMessageboxCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Return strMessage = ""
    End Function

    ''' <summary>
    ''' Lists the number of marked cells of each sheet in frmError, which offers to open the
    ''' workbook. Elements that no sheet holds are listed under their own names.
    ''' </summary>
    Private Sub ShowExcelErrors()
        Dim colErrors As New Dictionary(Of String, Integer)
        For Each drRule As DataRow In dsDll.Tables("ITRMaster").Rows
            If drRule("ErrRows").ToString <> "" Then
                Dim strSheet As String = IIf(drRule("SheetName").ToString = "", drRule("ElementName").ToString, drRule("SheetName").ToString)
                If Not colErrors.ContainsKey(strSheet) Then colErrors(strSheet) = 0
                colErrors(strSheet) += drRule("ErrRows").ToString.Split(","c).Length
            End If
        Next
        strErrorSheet = colErrors.Keys.ToArray()
        strErrorNo = colErrors.Values.ToArray()
        strExlFile = strExcelPath
        blnView = False
        Dim frm As New frmError
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' The version stamp of a workbook made from a template: cell B1 of its first sheet.
    ''' </summary>
    Private Function GetExcelVersion(ByVal objBook As Object) As String
        Return objBook.Worksheets(1).Range("B1").Value.ToString
    End Function

    ''' <summary>
    ''' Validates the workbook's values by the rules of ITRMaster and puts them in dsMain. The first
    ''' pass (False) reads the workbook, makes the tables of dsMain and takes the fixed cells (the
    ''' part of the text that SplitData names), and sets strPAN, strFinYear and strCompName; the second (True) takes each row of the variable
    ''' sheets, from their start row to the first row left empty. Returns True when a value is in
    ''' error.
    ''' </summary>
    Private Function SetAndValidateData(ByVal blnFlag As Boolean) As Boolean
        blnErrorFound = False
        lblStatus.Text = "Validating Excel Data"
        Application.DoEvents()
        If blnFlag = False Then
            ReadExcelData(strExcelPath, dsDll.Tables("Sheet Names"))
            dsDllCopy.Tables.Add(dsDll.Tables("ParentMapping").Copy())
            BuildMainTables()
            For intIndex As Integer = 0 To dsDll.Tables("ITRFixed").Rows.Count - 1
                SetData("ITRFixed", intIndex)
                strExlValue = StrDvalue
                If strSheetname <> "" Then strExlValue = dsExcel.Tables(strSheetname).Rows(CInt(mRowNo) - 2).Item(CInt(mColNo) - 1).ToString
                If strSplitData.Length > 1 Then strExlValue = Trim(Split(strExlValue, strSplitData(0))(CInt(strSplitData(1))))
                Validation(CInt(dsDll.Tables("ITRFixed").Rows(intIndex)("Srno")), Val(mRowNo))
                SetMainValue(Nothing)
                If strElement = "PAN" And strParentName = "OrgFirmInfo" Then strPAN = strExlValue
                If strElement = "AssessmentYear" Then strFinYear = strExlValue
                If strElement = "SurNameOrOrgName" And strParentName = "AssesseeName" Then strCompName = strExlValue
            Next
        Else
            For Each drSheet As DataRow In dsDll.Tables("Sheet Names").Rows
                If drSheet.Item(3).ToString <> "V" Then Continue For
                Dim dtSheet As DataTable = dsExcel.Tables(drSheet.Item(0).ToString)
                For intRow As Integer = CInt(drSheet.Item(5)) To dtSheet.Rows.Count + 1
                    If dtSheet.Rows(intRow - 2).ItemArray.All(Function(v) v.ToString = "") Then Exit For
                    Dim colRecordTables As New List(Of String)
                    For intIndex As Integer = 0 To dsDll.Tables("ITRVariable").Rows.Count - 1
                        If dsDll.Tables("ITRVariable").Rows(intIndex)("SheetName").ToString <> drSheet.Item(0).ToString Then Continue For
                        SetData("ITRVariable", intIndex)
                        strExlValue = dtSheet.Rows(intRow - 2).Item(CInt(mColNo) - 1).ToString
                        Validation(CInt(dsDll.Tables("ITRVariable").Rows(intIndex)("Srno")), intRow)
                        SetMainValue(colRecordTables)
                    Next
                Next
            Next
        End If
        Return blnErrorFound
    End Function

    ''' <summary>
    ''' Makes a table of dsMain for each element that ITRMaster or ParentMapping names, with a
    ''' column for each ITRMaster element in OrderNo order, and nests every table in its parent by
    ''' ADO.NET's naming: the parent's key &lt;Parent&gt;_Id (numbered from 0), repeated in the child.
    ''' </summary>
    Private Sub BuildMainTables()
        For Each drRule As DataRow In dsDll.Tables("ITRMaster").Rows
            If Not dsMain.Tables.Contains(drRule("ParentName").ToString) Then dsMain.Tables.Add(drRule("ParentName").ToString)
            dsMain.Tables(drRule("ParentName").ToString).Columns.Add(drRule("ElementName").ToString)
        Next
        For Each drMap As DataRow In dsDll.Tables("ParentMapping").Rows
            For Each strName As String In {drMap("ParentName").ToString, drMap("ChildName").ToString}
                If Not dsMain.Tables.Contains(strName) Then dsMain.Tables.Add(strName)
            Next
        Next
        For Each drMap As DataRow In dsDll.Tables("ParentMapping").Rows
            Dim dtParent As DataTable = dsMain.Tables(drMap("ParentName").ToString)
            Dim dtChild As DataTable = dsMain.Tables(drMap("ChildName").ToString)
            Dim strKey As String = dtParent.TableName & "_Id"
            If Not dtParent.Columns.Contains(strKey) Then
                With dtParent.Columns.Add(strKey, GetType(Integer))
                    .ColumnMapping = MappingType.Hidden
                    .AutoIncrement = True
                End With
            End If
            dtChild.Columns.Add(strKey, GetType(Integer)).ColumnMapping = MappingType.Hidden
            dsMain.Relations.Add(dtParent.TableName & "_" & dtChild.TableName, dtParent.Columns(strKey), dtChild.Columns(strKey)).Nested = True
        Next
    End Sub

    ''' <summary>
    ''' Puts the validated strExlValue in column strElement of table strParentName; an empty value
    ''' is left out. A table gets its row, and its parents theirs, at its first value; in a record of
    ''' a variable sheet (colRecordTables lists the tables it has filled) every table gets a new row.
    ''' </summary>
    Private Sub SetMainValue(ByVal colRecordTables As List(Of String))
        If strExlValue = "" Or strExlValue = "(Select)" Then Exit Sub
        Dim dtMain As DataTable = dsMain.Tables(strParentName)
        If dtMain.Rows.Count = 0 Or (colRecordTables IsNot Nothing AndAlso Not colRecordTables.Contains(strParentName)) Then
            dtMain.Rows.Add(dtMain.NewRow())
            If colRecordTables IsNot Nothing Then colRecordTables.Add(strParentName)
            Dim strTable As String = strParentName
            Do While strTable <> ""
                strTable = UpdateParentTable(strTable, False, 0)
            Loop
        End If
        dtMain.Rows(dtMain.Rows.Count - 1)(strElement) = strExlValue
    End Sub

    ''' <summary>
    ''' The value of a fixed element as the workbook holds it, or its ExcelValue when no sheet does.
    ''' </summary>
    Private Function ElementValue(ByVal drRule As DataRow) As String
        If drRule("SheetName").ToString = "" Then Return drRule("ExcelValue").ToString
        Return dsExcel.Tables(drRule("SheetName").ToString).Rows(CInt(drRule("Row")) - 2).Item(CInt(drRule("Col")) - 1).ToString
    End Function

    ''' <summary>
    ''' Takes the error comments and colours of an earlier run off every sheet of SheetNames, marks
    ''' each cell that ITRMaster's ErrRows name with its ErrDesc, and saves the workbook.
    ''' </summary>
    Private Sub ResetCommentsAndColour()
        Dim oSheet As Object
        For Each drSheet As DataRow In dsDll.Tables("Sheet Names").Rows
            If drSheet.Item(0).ToString = "" Then Continue For
            oSheet = objWorkBook.Worksheets(drSheet.Item(0).ToString)
            oSheet.Unprotect(strWSheetPwd)
            oSheet.Cells.ClearComments()
            For intRow As Integer = 1 To CInt(drSheet.Item(1))
                For intCol As Integer = 1 To CInt(drSheet.Item(2))
                    If oSheet.Cells(intRow, intCol).Interior.ColorIndex = intErrorColorIndex Then oSheet.Cells(intRow, intCol).Interior.ColorIndex = xlNone
                Next
            Next
            oSheet.Protect(strWSheetPwd)
        Next
        For Each drRule As DataRow In dsDll.Tables("ITRMaster").Rows
            MarkErrorCells(drRule)
        Next
        objWorkBook.Save()
    End Sub

    ''' <summary>
    ''' Marks each cell of the rule's ErrRows (the rows of its column) with its ErrDesc.
    ''' </summary>
    Private Sub MarkErrorCells(ByVal drRule As DataRow)
        If drRule("ErrRows").ToString = "" Or drRule("SheetName").ToString = "" Then Exit Sub
        Dim oSheet As Object = objWorkBook.Worksheets(drRule("SheetName").ToString)
        oSheet.Unprotect(strWSheetPwd)
        For Each strRow As String In drRule("ErrRows").ToString.Split(","c)
            oSheet.Cells(CInt(strRow), CInt(drRule("Col"))).AddComment(drRule("ErrDesc").ToString)
            oSheet.Cells(CInt(strRow), CInt(drRule("Col"))).Interior.ColorIndex = intErrorColorIndex
        Next
        oSheet.Protect(strWSheetPwd)
    End Sub

    ''' <summary>
    ''' Records a failed check on the fixed element of the rule and marks its cell.
    ''' </summary>
    Private Sub MarkRuleError(ByVal drRule As DataRow, ByVal strMessage As String)
        drRule("ErrDesc") = strMessage
        drRule("ErrRows") = drRule("Row")
        MarkErrorCells(drRule)
    End Sub

    ''' <summary>
    ''' Applies the checks of SpecialValidation, group by group: UNIQUE (no two rows of a column of
    ''' a variable sheet alike, CheckUniqueValue) and EXPRESSION (a condition on the values of fixed
    ''' elements, each written {Srno}). A failed check marks the cells of element ErrSrno. Returns
    ''' True when a check failed.
    ''' </summary>
    Private Function SpecialValidation() As Boolean
        Dim blnError As Boolean = False
        Dim dvSpecial As New DataView(dsDll.Tables("SpecialValidation"))
        For intGroup As Integer = 1 To intMaxExpressionId
            dvSpecial.RowFilter = "ExpressionGroupId = " & intGroup
            For Each drv As DataRowView In dvSpecial
                Dim drRule As DataRow = dsDll.Tables("ITRMaster").Select("Srno = " & drv("ErrSrno").ToString)(0)
                If UCase(drv("ValidationType").ToString) = "UNIQUE" Then
                    If CheckUniqueValue(drv("SheetName").ToString, CInt(drv("Col")), CInt(drv("StartRow")), drv("ErrMessage").ToString) Then
                        blnError = True
                        MarkErrorCells(drRule)
                    End If
                Else
                    Dim strExpression As String = drv("Expression").ToString
                    For Each drElement As DataRow In dsDll.Tables("ITRFixed").Rows
                        strExpression = Replace(strExpression, "{" & drElement("Srno").ToString & "}", Val(ElementValue(drElement)).ToString(Globalization.CultureInfo.InvariantCulture))
                    Next
                    If Not CBool(New DataTable().Compute(strExpression, "")) Then
                        blnError = True
                        MarkRuleError(drRule, drv("ErrMessage").ToString)
                    End If
                End If
            Next
        Next
        If blnError Then objWorkBook.Save()
        Return blnError
    End Function

    ''' <summary>
    ''' Checks the figures of EvaluateFormula: Excel works out each Formula in the scratch cell
    ''' (constIntFormulaRow, constIntFormulaCol) of its sheet, and the cell of element TargetSrno
    ''' must hold the same figure, or it is marked. Returns True when a figure is wrong.
    ''' </summary>
    Private Function ExecuteFormula() As Boolean
        Dim blnError As Boolean = False
        Dim dblResult As Double
        Dim oSheet As Object
        For Each drFormula As DataRow In dsDll.Tables("EvaluateFormula").Rows
            oSheet = objWorkBook.Worksheets(drFormula("SheetName").ToString)
            oSheet.Unprotect(strWSheetPwd)
            oSheet.Cells(constIntFormulaRow, constIntFormulaCol).Formula = drFormula("Formula").ToString
            dblResult = Val(oSheet.Cells(constIntFormulaRow, constIntFormulaCol).Value)
            oSheet.Cells(constIntFormulaRow, constIntFormulaCol).ClearContents()
            oSheet.Protect(strWSheetPwd)
            Dim drRule As DataRow = dsDll.Tables("ITRMaster").Select("Srno = " & drFormula("TargetSrno").ToString)(0)
            If Val(ElementValue(drRule)) <> dblResult Then
                blnError = True
                MarkRuleError(drRule, drFormula("ErrMessage").ToString)
            End If
        Next
        If blnError Then objWorkBook.Save()
        Return blnError
    End Function

    Private Sub lblSupport_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblSupport.LinkClicked
        TabControl2.SelectedTab = TabPage9
    End Sub

End Class
