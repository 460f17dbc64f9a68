' Checks a user-chosen Excel workbook against layout and validation metadata read through the
' OleDb connection conn into the dsDll dataset. ValidateExcelTemplate only confirms that each
' listed sheet exists and that one probe cell per sheet can be read. validateExcelData loads the
' metadata tables, then runs the validation passes and combines their error flags. Both methods
' start Excel through COM and call KillProcess and releaseObject on every exit path. SetData
' copies one metadata row into form-level fields, and Validation reads those fields together with
' strExlValue, so SetData must run for a row before Validation checks it.
Imports System.Data.OleDb

Partial Public Class frmMainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when every non-blank sheet named in SheetNames opens and its probe cell
    ''' can be read. A version mismatch or an unreadable workbook returns False early. Column 0 of
    ''' each SheetNames row holds the sheet name, column 2 the column number, column 3 an F or V
    ''' flag and column 5 the data start row.
    ''' </summary>
    Private Function ValidateExcelTemplate() As Boolean
        Dim oSheet As Object

        Dim strCellValue As String

        Dim da As OleDbDataAdapter
        ' blnError collects failures across all sheets and is never reset inside the loop, while
        ' blnFoundErr describes only the current sheet.
        Dim blnError, blnFoundErr As Boolean
        Dim strCellName As String
        Try
            conn.Open()
            da = New OleDbDataAdapter("Select * from [SheetNames]", conn)

            da.Fill(dsDll, "Sheet Names")

            da.Dispose()
            conn.Close()
            dvSheetName = New DataView(dsDll.Tables("Sheet Names"))

            ProgressBar1.Visible = True
            ' The maximum equals the row count, and the loop adds one per row, blank names
            ' included, so the bar ends exactly full.
            ProgressBar1.Maximum = dsDll.Tables("Sheet Names").Rows.Count
            ProgressBar1.Value = 0
            lblStatus.Visible = True
            lblStatus.Text = "Validating Excel Sheet"

            ' StoreExcelProcess runs before Excel is created and GetExcelProcess right after, so
            ' the Excel instance is bracketed by these two calls.
            StoreExcelProcess()


            objExcel = CreateObject("Excel.Application")

            GetExcelProcess()

            ' The Workbooks.Open arguments are file name, UpdateLinks = False and ReadOnly =
            ' False.
            objWorkBook = objExcel.Workbooks.Open(strExcelPath, False, False)

            Try
                ' A mismatched version, or any exception while reading it, jumps to the cleanup
                ' label. This skips the sheet loop and the second error message.
                If strExcelCurrentVersion <> GetExcelVersion(objWorkBook) Then
                    MessageBox.Show("Selected Excel file is not of current version which is Version :" & strExcelCurrentVersion & "." & vbCrLf & vbCrLf & "To migrate data onto new version of excel template use 'Convert Files'>>'Excel To Excel' feature.", strMessageboxCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    GoTo blnValiditionError
                End If
            Catch
                MessageBox.Show("Please select valid excel file.", strMessageboxCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)
                GoTo blnValiditionError
            End Try

            For i = 0 To dsDll.Tables("Sheet Names").Rows.Count - 1
                strSheetname = dsDll.Tables("Sheet Names").Rows(i)(0).ToString()
                strRows = dsDll.Tables("Sheet Names").Rows(i)(1).ToString()
                strColumns = dsDll.Tables("Sheet Names").Rows(i)(2).ToString()
                strFixedVar = dsDll.Tables("Sheet Names").Rows(i).Item(3).ToString()
                strstartRow = dsDll.Tables("Sheet Names").Rows(i).Item(5).ToString()

                ' A blank sheet name is skipped without setting an error, but the progress bar
                ' still advances.
                If strSheetname <> "" Then
                    Try
                        ' Worksheets(name) throws when the workbook has no sheet of that name, and
                        ' the Catch turns that into an error for this sheet.
                        oSheet = objWorkBook.Worksheets(strSheetname)
                        strYN = "Y"
                        blnFoundErr = False
                    Catch ex As Exception
                        blnError = True
                        blnFoundErr = True
                        strYN = "N"
                    End Try

                    If blnFoundErr = False Then
                        ' The probe cell is in column strColumns. For a fixed (F) sheet it is row
                        ' 1; for a variable (V) sheet with start row 6 it is row 5, the row just
                        ' above the data. With any other flag, strCellName keeps its earlier
                        ' value.
                        If strFixedVar = "F" Then
                            strCellName = getColumnName(CInt(strColumns)) & 1
                        ElseIf strFixedVar = "V" Then
                            strCellName = getColumnName(CInt(strColumns)) & (CInt(strstartRow) - 1)
                        End If

                        Try
                            ' The value is read only to prove the cell is reachable. Any exception
                            ' marks the template invalid.
                            strCellValue = oSheet.Range(strCellName).value
                        Catch ex As Exception
                            blnError = True
                        End Try
                    Else
                        blnError = True
                    End If

                End If

                ProgressBar1.Value = ProgressBar1.Value + 1
                lblStatus.Text = "Validating Excel Sheet : " & strSheetname
            Next
            If blnError = True Then
                MessageBox.Show("Please select Valid Excel File.", strMessageboxCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)
' The early GoTo exits also land here, so every failure path shares the same cleanup and returns
' False.
blnValiditionError:
                KillProcess()
                releaseObject(objWorkBook)
                releaseObject(objExcel)
                ValidateExcelTemplate = False
                ProgressBar1.Visible = False
                lblStatus.Text = ""
                lblStatus.Visible = False
            Else
                ValidateExcelTemplate = True
                KillProcess()
                releaseObject(objWorkBook)
                releaseObject(objExcel)
                ProgressBar1.Visible = False
                lblStatus.Text = ""
                lblStatus.Visible = False
            End If
        Catch ex As Exception
            ' Catches database and COM failures from any step above. It runs the same Excel
            ' cleanup before returning False.
            KillProcess()
            releaseObject(objWorkBook)
            releaseObject(objExcel)
            MessageBox.Show("Validate Excel Sheet :-" & ex.Message, strMessageboxCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ValidateExcelTemplate = False
            ProgressBar1.Visible = False
            lblStatus.Text = ""
            lblStatus.Visible = False
            Exit Function
        End Try
    End Function

    ''' <summary>
    ''' Returns True only when neither SetAndValidateData pass, SpecialValidation nor ExecuteFormula
    ''' reports an error, since each of them returns True on error. Before the passes, it opens the
    ''' workbook, resets ITRMaster values in the database and loads the metadata tables into dsDll.
    ''' </summary>
    Private Function validateExcelData() As Boolean
        Dim blnFailed, rslt1, blnComplexSheetError As Boolean

        Dim da As OleDbDataAdapter


        StoreExcelProcess()


        objExcel = CreateObject("Excel.Application")

        GetExcelProcess()

        Try
            ''Open Excel Sheet

            objWorkBook = objExcel.Workbooks.Open(strExcelPath, False, False)

            '''' commongPattern 
            da = New OleDbDataAdapter("select * from Pattern", conn)
            ' conn stays closed here, and OleDbDataAdapter.Fill opens and closes a closed
            ' connection by itself.
            da.Fill(dsDll, "Pattern")

            da.Dispose()

            da = New OleDbDataAdapter("Select * from Enum", conn)
            da.Fill(dsDll, "Enum")
            da.Dispose()

            da = New OleDbDataAdapter("Select * from EnumErrorMsg", conn)
            da.Fill(dsDll, "EnumErrorMsg")
            da.Dispose()


            cmdITR.Connection = conn
            ' Every ExcelValue is first reset to DefaultValue, and the next two updates then
            ' override the creation date and city. ITRMaster is read only after these updates, so
            ' the loaded tables carry those values.
            cmdITR.CommandText = "Update ITRMaster set ExcelValue =DefaultValue"
            conn.Open()
            cmdITR.ExecuteNonQuery()
            conn.Close()

            cmdITR.Connection = conn
            ' The picked date is stored as text in yyyy-MM-dd form.
            cmdITR.CommandText = "Update ITRMaster set ExcelValue ='" & Format(dtpDate.Value.Date, "yyyy-MM-dd") & "' where ElementName ='XMLCreationDate'"
            conn.Open()
            cmdITR.ExecuteNonQuery()
            conn.Close()

            cmdITR.Connection = conn
            ' OleDb binds ? placeholders by position, so the name @City has no effect. The
            ' parameters are cleared before and after, so the shared cmdITR carries none into
            ' later commands.
            cmdITR.CommandText = "Update ITRMaster set ExcelValue = ? where ElementName ='IntermediaryCity'"
            cmdITR.Parameters.Clear()
            cmdITR.Parameters.AddWithValue("@City", txtCity.Text)
            conn.Open()
            cmdITR.ExecuteNonQuery()
            conn.Close()
            cmdITR.Parameters.Clear()


            '' Main DAta
            da = New OleDbDataAdapter("Select * from ITRMaster order by OrderNo", conn)
            da.Fill(dsDll, "ITRMaster")
            ' Validation filters this view by Srno to write ErrDesc and ErrRows back into the
            ' loaded ITRMaster table.
            dtTempView = New DataView(dsDll.Tables("ITRMaster"))
            da.Dispose()

            da = New OleDbDataAdapter("Select * from ITRMaster where Row <> 'Details' order by OrderNo", conn)
            da.Fill(dsDll, "ITRFixed")
            da.Dispose()

            ' Parents are ordered by their highest OrderNo. For example, parent A with orders 1,
            ' 2, 5 and parent B with 3, 4 come out as B (4) then A (5).
            da = New OleDbDataAdapter("Select  ParentName, Max(OrderNo)  from ITRMaster where Row <> 'Details' Group by ParentName  Order by Max(OrderNo)", conn)
            da.Fill(dsDll, "ITRFixedDistinctParent")
            da.Dispose()

            da = New OleDbDataAdapter("Select  ParentName, Max(OrderNo)  from ITRMaster  Group by ParentName  Order by Max(OrderNo)", conn)
            da.Fill(dsDll, "ITRMasterDistinctParent")
            da.Dispose()

            da = New OleDbDataAdapter("Select * from ITRMaster where Row = 'Details' order by OrderNo", conn)
            da.Fill(dsDll, "ITRVariable")
            dvVariableSheet = New DataView(dsDll.Tables("ITRVariable"))
            da.Dispose()


            da = New OleDbDataAdapter("Select * from ParentMapping", conn)
            da.Fill(dsDll, "ParentMapping")
            da.Dispose()

            da = New OleDbDataAdapter("Select * from TableNameSpace", conn)
            da.Fill(dsDll, "TableNameSpace")
            da.Dispose()

            da = New OleDbDataAdapter("Select * from SpecialValidation order by ExpressionGroupId", conn)
            da.Fill(dsDll, "SpecialValidation")
            da.Dispose()

            da = New OleDbDataAdapter("Select * from Schedules order by SrNo", conn)
            da.Fill(dsDll, "Schedules")
            da.Dispose()

            da = New OleDbDataAdapter("Select * from XMLOrdering order by SrNo", conn)
            da.Fill(dsDll, "XMLOrdering")

            da.Dispose()

            da = New OleDbDataAdapter("Select * from XMLOrdering1 order by SrNo", conn)
            da.Fill(dsDll, "XMLOrdering1")

            da.Dispose()

            da = New OleDbDataAdapter("Select * from DuplicateElement order by SrNo", conn)
            da.Fill(dsDll, "DuplicateElement")

            da.Dispose()

            da = New OleDbDataAdapter("Select * from EvaluateFormula order by SrNo", conn)
            da.Fill(dsDll, "EvaluateFormula")

            da.Dispose()

            ' ComplexSheet is optional. If the query fails, the error is swallowed and
            ' dvComplexSheet is not assigned by this call.
            Try
                da = New OleDbDataAdapter("Select * from ComplexSheet order by SheetNo, ComplexSheetId", conn)
                da.Fill(dsDll, "ComplexSheet")
                da.Dispose()
                dvComplexSheet = New DataView(dsDll.Tables("ComplexSheet"))
            Catch
                'ComlexShee Table in not in Dll
            End Try

            cmdITR.Connection = conn
            cmdITR.CommandText = "Select MAX(ExpressionGroupId) from SpecialValidation"

            conn.Open()
            Dim intMaxId As Object = cmdITR.ExecuteScalar()
            ' MAX over an empty SpecialValidation table returns DBNull, which becomes 0 here.
            intMaxExpressionId = Convert.ToInt32(IIf(IsDBNull(intMaxId), 0, intMaxId))
            conn.Close()

            ' strFinYear is compared with the selected year only after this first pass.
            blnFailed = SetAndValidateData(False)

            ' Compares strFinYear with the first four characters of cmbAY.Text, and a blank
            ' strFinYear skips the check. In the message, + binds tighter than &, so with
            ' strFinYear "4321" the text is 4321 & "-" & (21 + 1), giving "4321-22".
            If strFinYear <> Mid(cmbAY.Text, 1, 4) And strFinYear <> "" Then

                MessageBox.Show("Selected Excel File is not of Assessment Year i.e. " & cmbAY.Text & ". Please Select valid excel file or Select Assessment year as " & strFinYear & "-" & CInt(Mid(strFinYear, 3, 2)) + 1 & ".", strMessageboxCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)
                cmbAY.Focus()
                Me.ProgressBar1.Visible = False
                Me.lblStatus.Text = ""
                Me.lblStatus.Visible = False
                ' Dispose alone leaves the tables in place, and the Reset calls are what empty
                ' every dataset for the next run.
                dsDll.Dispose()
                dsDllCopy.Dispose()
                dsExcel.Dispose()
                dsMain.Dispose()
                dsMain.Reset()
                dsDll.Reset()
                dsDllCopy.Reset()
                dsExcel.Reset()

                Me.Cursor = Cursors.Default
                KillProcess()
                releaseObject(objWorkBook)
                releaseObject(objExcel)
                validateExcelData = False
                Exit Function
            End If


            ' The second pass runs only after the year check, and its result is kept separately
            ' from the first pass.
            rslt1 = SetAndValidateData(True)

            ResetCommentsAndColour()

            blnComplexSheetError = SpecialValidation()

            ' ExecuteFormula can only raise the error flag, never clear one that SpecialValidation
            ' set.
            If ExecuteFormula() = True Then
                blnComplexSheetError = True
            End If


            KillProcess()
            releaseObject(objWorkBook)
            releaseObject(objExcel)

            If blnFailed = True Or rslt1 = True Or blnComplexSheetError = True Then
                validateExcelData = False
            Else
                validateExcelData = True
            End If
        Catch ex As Exception
            MessageBox.Show("Validate Excel Data :-" & ex.Message, strMessageboxCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)
            validateExcelData = False
            KillProcess()
            releaseObject(objWorkBook)
            releaseObject(objExcel)
            Exit Function
        End Try
    End Function

    ''' <summary>
    ''' Loads row i of table strTableName into the shared fields that Validation and ValidateFld
    ''' read. MaxVal may carry a fraction digit count after a comma: "10,2" gives MaxVal "10" and
    ''' FractionDigit "2", and any text after a second comma is ignored. Without a comma,
    ''' FractionDigit is empty.
    ''' </summary>
    Private Sub SetData(ByVal strTableName As String, ByVal i As Integer)
        mRowNo = dsDll.Tables(strTableName).Rows(i).Item("Row").ToString()
        mColNo = dsDll.Tables(strTableName).Rows(i).Item("Col").ToString()

        strDataType = dsDll.Tables(strTableName).Rows(i).Item("Validation").ToString()
        strMandatory = dsDll.Tables(strTableName).Rows(i).Item("Mandatory").ToString()

        MinVal = dsDll.Tables(strTableName).Rows(i).Item("MinVal").ToString()

        Dim arrSplitted() As String
        Dim blncheck As Boolean
        Dim strText As String

        blncheck = InStr(dsDll.Tables(strTableName).Rows(i).Item("MaxVal").ToString(), ",") > 0

        If blncheck = True Then
            strText = dsDll.Tables(strTableName).Rows(i).Item("MaxVal").ToString()
            arrSplitted = strText.Split(","c)
            MaxVal = arrSplitted(0)
            FractionDigit = arrSplitted(1)
        Else
            MaxVal = dsDll.Tables(strTableName).Rows(i).Item("MaxVal").ToString()
            FractionDigit = ""
        End If


        StrDvalue = dsDll.Tables(strTableName).Rows(i).Item("ExcelValue").ToString()

        strError = dsDll.Tables(strTableName).Rows(i).Item("ErrDesc").ToString()

        strSheetname = dsDll.Tables(strTableName).Rows(i).Item("SheetName").ToString()

        strPatternid = dsDll.Tables(strTableName).Rows(i).Item("Pattern").ToString
        streNumId = dsDll.Tables(strTableName).Rows(i).Item("Enum").ToString

        strOrderNo = dsDll.Tables(strTableName).Rows(i).Item("OrderNo").ToString

        strParentName = dsDll.Tables(strTableName).Rows(i).Item("ParentName").ToString

        strElement = dsDll.Tables(strTableName).Rows(i).Item("ElementName").ToString

        Dim blnSplitdata As String

        blnSplitdata = dsDll.Tables(strTableName).Rows(i).Item("SplitData").ToString

        ' SplitData is split only when it contains "~", so "a~b" gives {"a", "b"}. A value without
        ' "~", even a non-empty one, leaves a zero-length array, and Array.Resize creates that
        ' array even when strSplitData is Nothing.
        If InStr(blnSplitdata, "~", CompareMethod.Text) > 0 Then
            strSplitData = dsDll.Tables(strTableName).Rows(i).Item("SplitData").ToString().Split("~"c)
        Else
            Array.Resize(strSplitData, 0)
        End If

    End Sub

    ''' <summary>
    ''' Checks strExlValue against the fields set by SetData. When the check passes, only
    ''' strErrMessage is changed. On failure it sets blnErrorFound, builds strError and records the
    ''' message and intRowId on the ITRMaster row whose Srno is intSrno.
    ''' </summary>
    Private Sub Validation(ByVal intSrno As Integer, ByVal intRowId As Long)
        ' Cleared so that after ValidateFld an empty strErrMessage means no specific message was
        ' produced. When it is not empty, strError is left as loaded by SetData.
        strErrMessage = ""

        If ValidateFld(strExlValue, strDataType, strMandatory, MinVal, MaxVal, StrDvalue, strPatternid, streNumId) = False Then
            blnErrorFound = True

            If strErrMessage = "" Then
                ' A mandatory field replaces strError with this prefix. A non-mandatory field
                ' keeps the ErrDesc text from SetData, and the hints below are appended to it.
                If UCase(strMandatory) = "TRUE" Then
                    strError = "Mandatory : Yes.  "
                End If

                ' A pattern message is used in place of the data-type hint.
                If strWrongPattern <> "" Then
                    strError = strError + strWrongPattern
                End If

                If strWrongPattern = "" Then
                    If UCase(strDataType) = "STRING" Then
                        strError = strError & "Enter any of these characters " & Chr(34) & "A-Z, a-z, 0-9, '.,_!@#-/;$%^*()+=}{?&" & Chr(34)
                    ElseIf UCase(strDataType) = "DATE" Then
                        strError = strError + "Enter valid Date."
                    ElseIf UCase(strDataType) = "LONG" Then
                        strError = strError + "Enter non decimal numbers."
                    ElseIf UCase(strDataType) = "UNSIGNEDLONG" Then
                        strError = strError + "Enter non negative, non decimal numbers."
                    ElseIf UCase(strDataType) = "DECIMAL" Then
                        strError = strError + "Enter numeric value."
                    ElseIf UCase(strDataType) = "DOUBLE" Then
                        strError = strError + "Enter numeric value."
                    ElseIf UCase(strDataType) = "NCNAME" Then
                        strError = strError & "Enter any of these characters " & Chr(34) & "A-Z, a-z, 0-9,-,.,_" & Chr(34)
                    ElseIf UCase(strDataType) = "INTEGER" Then
                        strError = strError + "Enter non-decimal number."
                    ElseIf UCase(strDataType) = "FLOAT" Then
                        strError = strError + "Enter numeric value."
                    ElseIf UCase(strDataType) = "UNSIGNEDFLOAT" Then
                        strError = strError + "Enter non negative numeric value."
                    ElseIf UCase(strDataType) = "UNSIGNEDINT" Then
                        strError = strError + "Enter non negative,non decimal numeric value."
                    ElseIf UCase(strDataType) = "UNSIGNEDDEC" Then
                        strError = strError + "Enter non negative numeric value."
                    Else
                        strError = strErrMessage
                    End If
                End If

                ' Date bounds go through CDate, so they appear in the current culture's date
                ' format. For other types, MinVal and MaxVal are reported as lengths.
                If UCase(strDataType) = "DATE" Then
                    If MaxVal <> "" Then
                        strError = strError + " Date can not be after " & CDate(MaxVal) & "."
                    End If

                    If MinVal <> "" Then
                        strError = strError + " Date can not be before " & CDate(MinVal) & "."
                    End If
                Else
                    If MaxVal <> "" Then
                        strError = strError & " (Max length -" & MaxVal & ")"
                    End If

                    If MinVal <> "" Then
                        strError = strError & " (Min length -" & MinVal & ")"
                    End If
                End If
            End If

            ' Messages longer than 255 characters are cut to their first 255.
            If strError.Length > 255 Then
                strError = Mid(strError, 1, 255)
            End If

            ' The filter selects the row by Srno. Item(0) throws when no row has that Srno.
            dtTempView.RowFilter = "Srno = " & intSrno
            dtTempView.Item(0).Item("ErrDesc") = strError

            ' Row ids accumulate as a comma list, so "4,9" plus 15 gives "4,9,15". Once appending
            ' would exceed 255 characters, the new id is dropped and the earlier ones are kept.
            If dtTempView.Item(0).Item("ErrRows").ToString = "" Then
                dtTempView.Item(0).Item("ErrRows") = intRowId
            Else
                If Len(dtTempView.Item(0).Item("ErrRows") & "," & intRowId) <= 255 Then
                    dtTempView.Item(0).Item("ErrRows") = dtTempView.Item(0).Item("ErrRows") & "," & intRowId
                End If
            End If

            ' The filter is cleared so the view shows all rows again for the next call.
            dtTempView.RowFilter = ""
        End If
    End Sub


End Class
