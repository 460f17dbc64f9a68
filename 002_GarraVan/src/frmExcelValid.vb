' Builds a tax-return XML file from rows of the ITRMaster table and keeps cells in an open Excel
' workbook marked with validation errors. XMLCreation walks the rows in OrderNo order and uses the
' dot depth of each row's PValue to open and close elements on the shared writer. The loop index i
' is a class field, so CheckChildValues, MoveToNext and the sheet helpers move the cursor forward
' before control jumps back to ProcessRow. SetValues loads one row's rules into fields, and
' ValidData, SaveError and SaveWarnError then colour and comment cells and count errors per sheet.
' Their flags blnErrorFound and blnWarnError decide whether XMLCreation goes on to write the final
' file.
Imports System.Text
Imports System.Xml
Imports System.Data.OleDb
Imports System.IO
Imports Microsoft.Office.Interop
Imports System.Runtime.InteropServices

Partial Public Class frmExcelValid
    'Declarations for Excel

    Dim mMstExlFile, mExlFile As String
    ''' <summary>
    ''' Holds a SheetsMaster table, which CheckChildValues reads to find whether a sheet has a fixed
    ''' ("F") or variable layout.
    ''' </summary>
    Dim dsMst As New DataSet("TestExcel")
    Dim strPrevCir As String = "" 'previous circle
    Dim strTdsCircle As String = ""
    ''' <summary>
    ''' Set by every error-marking routine; once True, XMLCreation stops writing end elements and
    ''' leaves before the final file is written.
    ''' </summary>
    Dim blnErrorFound As Boolean = False
    Dim strSql As String
    Dim cmdITRMaster As New OleDbCommand
    Dim dsForXML As New DataSet
    Dim blnBlankChild As Boolean
    Dim blnOnce As Boolean
    ''' <summary>
    ''' Index of the row where a skipped block began, or 0 when no skip is pending; XMLCreation
    ''' reads the previous depth from the row just before it.
    ''' </summary>
    Dim intPreviousRow As Int16
    Dim strXMLPrefix As String
    Dim blnDed As Boolean
    Dim blnFromITR As Boolean
    Dim blnDataFoundOI As Boolean = False
    ''' <summary>
    ''' Dot-part counts of PValue for the previous, current and next rows; for example "1.2.3"
    ''' counts 3.
    ''' </summary>
    Dim intPrevousCount, intCurrentCount, intNextCount As Int16
    Dim strCurValue, strNextValue, strPrevValue As String
    Dim strPreviousSheet As String = ""
    Dim strCurrentSheet As String
    Dim strSpecific As String
    Dim mXMLFilePath As String
    Dim blnError As Boolean
    Dim dsXml As DataSet
    ''' <summary>
    ''' Excel cell range currently being validated; the marking routines colour it and attach a
    ''' comment to it.
    ''' </summary>
    Dim ExlRange As Object
    ''' <summary>
    ''' When True, ValidData stores each checked value back into ITRMaster.ExcelValue.
    ''' </summary>
    Dim blnFixed As Boolean
    Dim FoundRows() As DataRow
    Dim mFixedRows() As Data.DataRow
    ''' <summary>
    ''' i is the shared row cursor of XMLCreation, and the helper routines advance it.
    ''' </summary>
    Dim i, j, k As Long
    Dim mRowCnt, mRowInt, mColCnt, mColInt As Long
    Dim mRowNo, mColNo As String
    Dim StrExlVal, strDataType As String, strTblName, mTblType, strColName, strColFlg, strMandatory, StrLenVal, StrDvalue As String
    Dim mTblNo As Int16
    Dim mRow(100) As DataRow
    Dim blnProceed As Boolean = False
    Dim blnRowError(100) As Boolean
    Dim strSheetName, strPrevSheetName As String
    Dim blnMandatory, blnSpecificValidation As Boolean
    Dim strWriter As StreamWriter
    Dim strReader As StreamReader
    Dim mFile(4) As StreamReader
    Dim intFileNo As Int16
    Dim strLine As String
    Dim line As String, strTempFile As String
    ''' <summary>
    ''' Shared, so every instance of the form writes through this single writer.
    ''' </summary>
    Private Shared writer As XmlWriter = Nothing
    Dim ExlWbook As Object
    ''' <summary>
    ''' ExlLsheet, ExlLRange and strLSheetName are the sheet, cell and sheet name that SaveWarnError
    ''' marks, kept apart from the error cell fields.
    ''' </summary>
    Dim Exlsheet As Object, ExlLsheet As Object, strCodeValue, strLSheetName As String

    Dim ExlLRange As Object
    ''' <summary>
    ''' blnWarnError is set only by SaveWarnError; blnNatComp makes XMLCreation rename the first
    ''' SubsidiaryCompDetail element.
    ''' </summary>
    Dim blnWarnError, blnNatComp As Boolean

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub XMLCreation()
        strTempFile = Application.StartupPath
        strTempXML = strTempFile & "\TFile.xml"
        strXMLPrefix = "ITRForm:"

        ' The row order from orderno drives everything below: nesting is read from consecutive
        ' rows, so a different order would produce different XML.
        Dim AdpForXML As New OleDbDataAdapter("Select * from ITRMaster order by orderno", conITR)
        AdpForXML.Fill(dsForXML, "ITR")
        pb1.Value = 0

        ' Writes to TFile.xml under the startup folder; this temp file is wrapped and cleaned
        ' further down.
        writer = New XmlTextWriter(strTempXML, System.Text.Encoding.UTF8)
        Dim xmldoc As XmlDocument


        Dim RowCnt As Int16 = dsForXML.Tables(0).Rows.Count - 1
        intPreviousRow = 0
        pb1.Maximum = dsForXML.Tables(0).Rows.Count - 1
        For i = 0 To RowCnt
' Skip routines change i and jump back here, which runs the body again on the new row without the
' For step adding 1.
ProcessRow:
            pb1.Value = i
            ' Every row but the last is processed in full; the last row only closes one element.
            If i <> RowCnt Then
                blnOnce = False
                strCurrentSheet = dsForXML.Tables(0).Rows(i).Item("ExcelSheet").ToString
                strCurValue = dsForXML.Tables(0).Rows(i).Item("PValue").ToString
                strNextValue = dsForXML.Tables(0).Rows(i + 1).Item("PValue").ToString


                ' The first row has no predecessor, so its previous depth is 0.
                If i = 0 Then
                    strPrevValue = 0
                    intPrevousCount = 0
                Else
                    ' After a skip, the previous depth comes from the row before the skipped block
                    ' rather than the row just before i. The reset at the end of the body is
                    ' bypassed by GoTo, so the skip start survives the jump.
                    If intPreviousRow = 0 Then
                        strPrevValue = dsForXML.Tables(0).Rows(i - 1).Item("PValue").ToString
                    Else
                        strPrevValue = dsForXML.Tables(0).Rows(intPreviousRow - 1).Item("PValue").ToString
                    End If
                    intPrevousCount = strPrevValue.Split(".").Length
                End If


                ' While blnDataFoundOI is False, rows from PARTA_OI up to the row named PARTA_QD
                ' are stepped over, and intPreviousRow records where the skip began.
                If dsForXML.Tables(0).Rows(i).Item("Name").ToString = "PARTA_OI" Then
                    intPreviousRow = i
                    If blnDataFoundOI = False Then
                        Dim previousVal As String = dsForXML.Tables(0).Rows(i).Item("PValue")
                        Do Until dsForXML.Tables(0).Rows(i).Item("Name").ToString = "PARTA_QD"
                            i = i + 1
                        Loop
                    End If
                End If
                ' Rows with a SpecialValidation are handed to dedicated writers. A "Blank"
                ' ExcelValue skips the row's subtree through MoveToNext. The Schedule10 variants
                ' go to WriteSch10, and the listed detail kinds go to BlankSheet and then
                ' WriteITR6Det. Each branch re-enters at ProcessRow with whatever i those routines
                ' leave.
                blnSpecificValidation = False
                If Not IsDBNull(dsForXML.Tables(0).Rows(i).Item("SpecialValidation")) Then
                    blnSpecificValidation = True
                    If dsForXML.Tables(0).Rows(i).Item("ExcelValue").ToString = "Blank" Then
                        If intPreviousRow = 0 Then
                            intPreviousRow = i
                        End If
                        MoveToNext()
                        GoTo ProcessRow
                    ElseIf dsForXML.Tables(0).Rows(i).Item("SpecialValidation") = "Schedule10A" _
                                     Or dsForXML.Tables(0).Rows(i).Item("SpecialValidation") = "Schedule10AA" _
                                     Or dsForXML.Tables(0).Rows(i).Item("SpecialValidation") = "Schedule10B" _
                                     Or dsForXML.Tables(0).Rows(i).Item("SpecialValidation") = "Schedule10BA" Then
                        WriteSch10()
                        GoTo ProcessRow
                    ElseIf dsForXML.Tables(0).Rows(i).Item("SpecialValidation") = "Holding" _
                    Or dsForXML.Tables(0).Rows(i).Item("SpecialValidation") = "KeyPersons" _
                                                 Or dsForXML.Tables(0).Rows(i).Item("SpecialValidation") = "Shareholders Info" _
   Or dsForXML.Tables(0).Rows(i).Item("SpecialValidation") = "HP" _
   Or dsForXML.Tables(0).Rows(i).Item("SpecialValidation") = "DDT" Then
                        If BlankSheet() Then
                            GoTo ProcessRow
                        End If
                        WriteITR6Det()
                        GoTo ProcessRow
                    End If
                ElseIf strCurrentSheet <> strPreviousSheet Then

                    If BlankSheet() Then
                        GoTo ProcessRow
                    End If
                End If


                intCurrentCount = strCurValue.Split(".").Length
                intNextCount = strNextValue.Split(".").Length
                ' Rows whose PValue equals this row's Code are its children; none means this row
                ' is a leaf value.
                Dim FoundRows() As DataRow = dsForXML.Tables(0).Select("PValue='" & dsForXML.Tables(0).Rows(i).Item("Code").ToString & "'")
                If FoundRows.Length = 0 Then
                    ' Going up the tree closes one element per lost level; for example, previous
                    ' "1.2.3" (3) and current "1.4" (2) give one WriteEndElement.
                    If intCurrentCount < intPrevousCount Then
                        For intJ As Int16 = 1 To intPrevousCount - intCurrentCount
                            If blnErrorFound = False Then writer.WriteEndElement()
                        Next
                    End If
                    ' A leaf becomes an element only when it has a non-empty ExcelValue, so empty
                    ' cells add nothing to the XML.
                    If Not IsDBNull(dsForXML.Tables(0).Rows(i).Item("ExcelValue")) Then
                        If dsForXML.Tables(0).Rows(i).Item("ExcelValue").ToString <> "" Then
                            writer.WriteElementString(strXMLPrefix & dsForXML.Tables(0).Rows(i).Item("Name").ToString, dsForXML.Tables(0).Rows(i).Item("ExcelValue").ToString)
                        End If
                    End If
                Else
                    ' Going deeper opens a container for this row; blnOnce keeps the check at the
                    ' next-row step from opening it a second time.
                    If intCurrentCount > intPrevousCount Then

                        If (strCurrentSheet <> strPreviousSheet) And Not blnSpecificValidation Then
                            If BlankSheet() Then
                                GoTo ProcessRow
                            End If

                        End If

                        ' Optional rows and rows with a DetailSrNo are checked for filled children
                        ' first, and an empty section is skipped without opening an element.
                        If dsForXML.Tables("ITR").Rows(i).Item("Mandatory").ToString = "No" Or Not IsDBNull(dsForXML.Tables("ITR").Rows(i).Item("DetailSrNo")) Then
                            CheckChildValues()
                            If blnBlankChild Then
                                GoTo ProcessRow
                            End If
                        End If

                        writer.WriteStartElement(strXMLPrefix & dsForXML.Tables(0).Rows(i).Item("Name").ToString)
                        blnOnce = True
                    ElseIf intCurrentCount < intPrevousCount Then

                        For intJ As Int16 = 1 To intPrevousCount - intCurrentCount
                            If blnErrorFound = False Then writer.WriteEndElement()
                        Next
                    End If

                    ' The next row is deeper but no element was opened above (same or shallower
                    ' depth), so the container is opened here.
                    If intNextCount > intCurrentCount And blnOnce = False Then

                        If dsForXML.Tables("ITR").Rows(i).Item("Mandatory").ToString = "No" Or Not IsDBNull(dsForXML.Tables("ITR").Rows(i).Item("DetailSrNo")) Then
                            CheckChildValues()
                            If blnBlankChild Then
                                GoTo ProcessRow
                            End If
                        End If

                        writer.WriteStartElement(strXMLPrefix & dsForXML.Tables(0).Rows(i).Item("Name").ToString)
                    End If
                End If
                ' Only rows that reach this point update the previous sheet, so a skipped row does
                ' not count as a sheet change.
                strPreviousSheet = strCurrentSheet
            Else
                If Not blnErrorFound Then writer.WriteEndElement()
            End If

            ' Clears any pending skip start once a row has run through the body without a jump.
            intPreviousRow = 0
        Next


        ' Runs while the writer is still open, so anything it writes lands in the temp file after
        ' the rows.
        HoldingCompDetails()

        writer.Flush()
        writer.Close()

        ' Errors stop the process here, leaving only the temp file; warnings let the user choose.
        If blnErrorFound Then
            Exit Sub
        End If

        If blnWarnError Then
            If MsgBox("Few warning errors found in Excel Sheet. Do you want to continue with errors ?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        pb1.Visible = False
        ' End terminates the whole application, not just this routine.
        If blnDemoVersion Then
            MsgBox("Cannot Create XML in Demo Version", MsgBoxStyle.Exclamation)
            End
        End If
        ' The workbook is saved with its error marks before KillProcess runs.
        UpdateErrorInExcel()
        ExlWbook.Save()

        KillProcess()


        ' Final path is <startup>\<strFinYr>\<strPan><strFormNo>.xml; the folder is created when
        ' missing.
        strXMLFilePath = Application.StartupPath & "\" & strFinYr
        strXMLFileName = strXMLFilePath & "\" & strPan & strFormNo & ".xml"
        If Not Directory.Exists(strXMLFilePath) Then Directory.CreateDirectory(strXMLFilePath)
        btnNext.Enabled = False
        ' Declining to overwrite returns with btnNext still disabled.
        If Directory.Exists(strXMLFilePath) Then
            If File.Exists(strXMLFileName) Then
                If MsgBox(strXMLFileName & " File is already present. Do you want to overwrite this file?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    Exit Sub
                Else
                    File.Delete(strXMLFileName)
                End If
            End If
        End If

        ' T.xml gets an XML declaration and an ITRETURN:ITR root that declares every prefix. The
        ' form root element is renamed from ITRForm: to ITR6FORM: for ITR6 and to ITR5FORM: for
        ' any other form.
        Dim strNewFile As String = Application.StartupPath & "\T.xml"
        Dim mStreamReader As StreamReader = New StreamReader(strTempXML)
        Dim mStreamWriter As StreamWriter = New StreamWriter(strNewFile, False)

        mStreamWriter.WriteLine("<?xml version=""1.0"" encoding=""UTF-8""?>")
        mStreamWriter.WriteLine("<ITRETURN:ITR xsi:schemaLocation=""http://incometaxindiaefiling.gov.in/main CorpITRMain.xsd"" xmlns:ITRForm=""http://incometaxindiaefiling.gov.in/Corpmaster"" xmlns:ITR5FORM=""http://incometaxindiaefiling.gov.in/ITR5"" xmlns:ITR6FORM=""http://incometaxindiaefiling.gov.in/ITR6"" xmlns:ITR8FORM=""http://incometaxindiaefiling.gov.in/ITR8"" xmlns:ITRETURN=""http://incometaxindiaefiling.gov.in/main"" xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"">")
        Dim str As String
        ' Reading stops when ReadLine reaches the end of the temp file; the value read at that
        ' point is still passed to WriteLine once.
        Do
            If strFormNo = "ITR6" Then
                str = Replace(mStreamReader.ReadLine, "ITRForm:ITR6", "ITR6FORM:ITR6")
            Else
                str = Replace(mStreamReader.ReadLine, "ITRForm:ITR5", "ITR5FORM:ITR5")
            End If
            mStreamWriter.WriteLine(str)
        Loop Until str Is Nothing
        mStreamReader.Close()
        mStreamWriter.WriteLine("</ITRETURN:ITR>")
        mStreamWriter.Flush()
        mStreamWriter.Close()
        ' Valid5.xml is a copy of T.xml with the root wrapper and the three prefixes removed;
        ' after this, strTempXML points at Valid5.xml instead of TFile.xml.
        Dim mStreamReader2 As StreamReader = New StreamReader(strNewFile)
        Dim st = mStreamReader2.ReadToEnd()
        mStreamReader2.Close()
        st = st.Replace("<ITRETURN:ITR xsi:schemaLocation=""http://incometaxindiaefiling.gov.in/main CorpITRMain.xsd"" xmlns:ITRForm=""http://incometaxindiaefiling.gov.in/Corpmaster"" xmlns:ITR5FORM=""http://incometaxindiaefiling.gov.in/ITR5"" xmlns:ITR6FORM=""http://incometaxindiaefiling.gov.in/ITR6"" xmlns:ITR8FORM=""http://incometaxindiaefiling.gov.in/ITR8"" xmlns:ITRETURN=""http://incometaxindiaefiling.gov.in/main"" xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"">", "")
        st = st.Replace("ITRForm:", "")
        st = st.Replace("ITR6FORM:", "")
        st = st.Replace("ITR5FORM:", "")
        st = st.Replace("</ITRETURN:ITR>", "")

        strTempXML = strTempXML.Replace("TFile.xml", "Valid5.xml")
        Dim mStreamWriter2 As StreamWriter = New StreamWriter(strTempXML)
        mStreamWriter2.Write(st)
        mStreamWriter2.Flush()
        mStreamWriter2.Close()

        ' Loading parses T.xml, so badly formed output raises an exception here before the final
        ' file is saved.
        xmldoc = New XmlDocument
        xmldoc.Load(strNewFile)
        xmldoc.Save(strXMLFileName)

        Dim sr As StreamReader = New StreamReader(strXMLFileName)
        str = sr.ReadToEnd
        ' Start 1 and Count 1 rename only the first SubsidiaryCompDetail open and close tags to
        ' HoldingCompDetail.
        If blnNatComp Then
            str = Replace(str, "<ITRForm:SubsidiaryCompDetail>", "<ITRForm:HoldingCompDetail>", 1, 1)
            str = Replace(str, "</ITRForm:SubsidiaryCompDetail>", "</ITRForm:HoldingCompDetail>", 1, 1)
        End If
        sr.Close()
        sr.Dispose()

        Dim mSw As StreamWriter = New StreamWriter(strXMLFileName)
        mSw.Write(str)
        mSw.Flush()
        mSw.Close()

        MsgBox("File created in " & strXMLFileName)
        ' The warning flag is cleared so the next run asks again only if new warnings are found.
        blnWarnError = False
        btnNext.Enabled = True
        btnNext.Focus()
    End Sub

    ''' <summary>
    ''' Sets blnBlankChild and moves i past a section of a fixed-layout sheet when the database
    ''' holds no filled child values for it. It uses the ExcelValue data that ValidData stores with
    ''' blnFixed set, not dsForXML. Rows with a special validation and sheets missing from
    ''' SheetsMaster return not blank, and variable sheets go to DetailTables.
    ''' </summary>
    Private Sub CheckChildValues()

        blnBlankChild = False
        If blnSpecificValidation Then
            Exit Sub
        End If
        Dim FoundRows() As DataRow = dsMst.Tables("SheetsMaster").Select("SheetName ='" & dsForXML.Tables(0).Rows(i).Item("ExcelSheet") & "'")
        If FoundRows.Length > 0 Then
            If FoundRows(0)("FixedVariable") = "F" Then
                ' Rows with an index above 600 are always treated as not blank.
                If i > 600 Then
                    blnBlankChild = False
                    Exit Sub
                End If

                Dim strCode As String = dsForXML.Tables(0).Rows(i).Item("Code")
                ' Counts children of this row's Code that sit in a column, are not on the Details
                ' row and hold a non-empty value.
                strSql = "select count(code) from ITRMaster where PValue = ? and ColumnNo is not null and RowNo <>'Details' and ( excelvalue <>'')"

                cmdITRMaster.CommandText = strSql
                ' OleDb parameters are positional, so the single value binds to the one ? whatever
                ' its name.
                cmdITRMaster.Parameters.Clear()
                cmdITRMaster.Parameters.AddWithValue("@PValue", strCode)
                Dim objChildCount As Object = cmdITRMaster.ExecuteScalar
                cmdITRMaster.Parameters.Clear()

                ' For an empty section, the skip start is recorded: i-3 for a dotted OrderNo when
                ' no start is pending, otherwise i (or 64 when i is 83).
                If objChildCount = 0 Then
                    If dsForXML.Tables(0).Rows(i).Item("OrderNo").ToString.Contains(".") Then
                        If intPreviousRow = 0 Then
                            intPreviousRow = i - 3
                        End If
                    Else
                        If i = 83 Then
                            intPreviousRow = 64
                        Else
                            intPreviousRow = i
                        End If

                    End If

                    Dim strPParentvalue As String = dsForXML.Tables(0).Rows(i).Item("PValue")
                    Dim strPChildvalue As String
                    Dim j As Int16
                    ' Moves i forward until a row has the same PValue as this row (a sibling) or a
                    ' shallower one. For example, i=10 with PValue "2", rows 11–12 with "2.1" and
                    ' row 13 with "2" leave i=13. If no such row exists, i ends on the last row
                    ' and blnBlankChild stays False.
                    For j = i + 1 To dsForXML.Tables(0).Rows.Count - 1

                        strPChildvalue = dsForXML.Tables(0).Rows(j).Item("PValue")

                        If strPParentvalue = strPChildvalue Or (strPChildvalue.Split(".").Length()) < (strPParentvalue.Split(".").Length()) Then
                            i = i + 1
                            blnBlankChild = True
                            Exit Sub
                        End If
                        i = i + 1
                    Next
                Else
                    blnBlankChild = False
                End If
            Else
                DetailTables(dsForXML.Tables(0).Rows(i).Item("ExcelSheet"))

            End If
        Else
            blnBlankChild = False
        End If

    End Sub

    ''' <summary>
    ''' Disabled first so validation cannot be started again while it runs.
    ''' </summary>
    Private Sub btnRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRead.Click
        btnRead.Enabled = False

        ValidatingExcelSheet()

    End Sub

    ''' <summary>
    ''' Fills lvwError with one line per sheet whose error count is above zero, numbered in
    ''' sequence, and shows the error panel.
    ''' </summary>
    Private Sub UpdateError()
        Dim iCount As Int16
        Dim intSeq As Int16
        With lvwError
            .Columns.Add("Sr. No", 50, HorizontalAlignment.Left)
            .Columns.Add("Sheet Name", 200, HorizontalAlignment.Left)
            .Columns.Add("Count", 50, HorizontalAlignment.Left)
            Dim objReg As System.Windows.Forms.ListViewItem
            For iCount = 0 To strErrorSheet.GetUpperBound(0)
                If strErrorNo(iCount) > 0 Then

                    intSeq = intSeq + 1
                    objReg = New ListViewItem(intSeq.ToString)
                    objReg.Text = intSeq.ToString
                    objReg.SubItems.Add(strErrorSheet(iCount))
                    objReg.SubItems.Add(strErrorNo(iCount))
                    .Items.AddRange(New System.Windows.Forms.ListViewItem() {objReg})
                End If
            Next
            lvwError.Visible = True
        End With
        pnlError.Visible = True

    End Sub
    ''' <summary>
    ''' Marks ExlRange as a group error with fill 40 and a "Group Error" comment, sets blnErrorFound
    ''' and adds one to the sheet's count. strSheetName must appear in strErrorSheet, because
    ''' IndexOf returns -1 otherwise and the index then fails. The sheet is unprotected with
    ''' strWSheetPwd or a second password and reprotected with strWSheetPwd.
    ''' </summary>
    Private Sub UpdateErrorExcel()
        ExlRange.Activate()
        Try
            Exlsheet.Unprotect(strWSheetPwd)
        Catch ex As Exception
            Exlsheet.Unprotect("<FALLBACK_SHEET_PASSWORD>")
        End Try
        ExlRange.ClearComments()
        ExlRange.AddComment()
        ExlRange.Interior.ColorIndex = 40
        ExlRange.Comment.Text("Group Error")

        Exlsheet.Protect(strWSheetPwd)
        blnErrorFound = True
        Dim iSheetIndex As Int16 = Array.IndexOf(strErrorSheet, strSheetName)
        strErrorNo(iSheetIndex) = strErrorNo(iSheetIndex) + 1

    End Sub
    ''' <summary>
    ''' Checks mValue against the rules that SetValues loaded, using ValidateFld. Rows with a
    ''' special validation are treated as not mandatory. On failure, it marks the cell with fill 38
    ''' and an error comment, counts the error and returns False without storing the value. On
    ''' success, it clears an earlier fill of 38 or 40 and, when blnFixed is set, stores the value
    ''' in ITRMaster.
    ''' </summary>
    Private Function ValidData(ByVal rData As DataRow, Optional ByRef mValue As String = "") As Boolean

        If strSpecific <> "" Then strMandatory = "No"
        strErrMessage = ""
        blnError = Not ValidateFld(mValue, strDataType, strMandatory, MinVal, MaxVal, StrLenVal, StrDvalue)
        If blnError Then
            ' With no message from ValidateFld, the text is built on top of the row's own
            ' ErrorMessage, which SetValues placed in strError. A mandatory failure replaces that
            ' text, and a type-specific detail is then added.
            If strErrMessage = "" Then
                If strWrongPattern <> "" Then
                    strError = strError & " Pattern Error:" & strWrongPattern
                ElseIf strMandatory = "Yes" Then
                    strError = "Mandatory : " & "Yes"
                End If

                If UCase(strDataType) = "STRING" Then
                    strError = strError & " Data Type " & strDataType & "-Alphanumeric" & "Limit Error: " & "Max -" & MaxVal & " Min-" & MinVal
                ElseIf UCase(strDataType) = "DATE" Then
                    strError = strError & " Data Type " & strDataType & "-Date" & "Limit Error: " & "Max -" & MaxVal & " Min-" & MinVal
                ElseIf UCase(strDataType) = "LONG" Then
                    strError = strError & " Data Type " & strDataType & "-Numeric value"
                ElseIf UCase(strDataType) = "UNSIGNEDLONG" Then
                    strError = strError & " Data Type " & strDataType & "-Non-Negative Numeric value" & "Limit Error: " & "Max -" & MaxVal & " Min-" & MinVal
                ElseIf strEnum <> "" Then
                    strError = strError & " Enumeration Error" & strDataType & " -Not as per Drop-Down list"
                End If
            Else
                strError = strErrMessage
            End If

            Dim iSheetIndex As Int16 = Array.IndexOf(strErrorSheet, strSheetName)
            strErrorNo(iSheetIndex) = strErrorNo(iSheetIndex) + 1

            ExlRange.Activate()
            Try
                Exlsheet.Unprotect(strWSheetPwd)
            Catch ex As Exception
                Exlsheet.Unprotect("<FALLBACK_SHEET_PASSWORD>")
            End Try
            ExlRange.ClearComments()
            ExlRange.AddComment()
            ExlRange.Interior.ColorIndex = 38

            ' A failure to set the comment text is ignored, so the cell still keeps its colour and
            ' the error still counts.
            Try
                ExlRange.Comment.Text(strError)
            Catch ex As Exception
            End Try

            Exlsheet.Protect(strWSheetPwd)
            blnErrorFound = True
            Return False
        Else
            ' Only cells that carry an error fill (38 or 40) are cleared. A PhoneNo field keeps
            ' its existing mark.
            If ExlRange.Interior.ColorIndex = 38 Or ExlRange.Interior.ColorIndex = 40 Then
                ExlRange.Activate()
                Try
                    Exlsheet.Unprotect(strWSheetPwd)
                Catch ex As Exception
                    Try
                        Exlsheet.Unprotect("<FALLBACK_SHEET_PASSWORD>")
                    Catch ex1 As Exception
                        MsgBox("Wrong Password: " & strSheetName)
                        Exlsheet.Unprotect("<ALTERNATE_SHEET_PASSWORD>")
                    End Try
                End Try
                If strFieldName <> "PhoneNo" Then
                    ExlRange.ClearComments()
                    ExlRange.Interior.ColorIndex = -4142
                    Exlsheet.Protect(strWSheetPwd)
                End If
            End If
        End If
        ' Single quotes are removed before storing; rows are matched by OrderNo, and parameter
        ' order follows the ? order.
        If blnFixed Then
            strSql = "Update ITRMaster set ExcelValue = ? where OrderNo = ?"
            cmdITRMaster.CommandText = strSql
            cmdITRMaster.Parameters.Clear()
            cmdITRMaster.Parameters.AddWithValue("@ExcelValue", Replace(mValue, "'", "") & "")
            cmdITRMaster.Parameters.AddWithValue("@OrderNo", rData("OrderNo"))
            cmdITRMaster.ExecuteNonQuery()
            cmdITRMaster.Parameters.Clear()
        End If

        Return True
    End Function
    ''' <summary>
    ''' Copies one ITRMaster row's rules into the fields that ValidData and the marking routines
    ''' read. Missing values default to "", to "String" for the data type and to "No" for Mandatory.
    ''' The length limit is the same as MaxVal.
    ''' </summary>
    Private Sub SetValues(ByVal FoundRows As DataRow)
        strCodeValue = FoundRows("OrderNo")
        mRowNo = IIf(IsDBNull(FoundRows("RowNo")), "", FoundRows("RowNo").ToString)
        mColNo = IIf(IsDBNull(FoundRows("ColumnNo")), "", FoundRows("ColumnNo"))
        strDataType = IIf(IsDBNull(FoundRows("ValidationValue")), "String", FoundRows("ValidationValue"))
        strMandatory = IIf(IsDBNull(FoundRows("Mandatory")), "No", FoundRows("Mandatory"))
        MinVal = IIf(IsDBNull(FoundRows("MinVal")), "", FoundRows("MinVal"))
        MaxVal = IIf(IsDBNull(FoundRows("MaxVal")), "", FoundRows("MaxVal"))
        StrLenVal = MaxVal
        StrDvalue = IIf(IsDBNull(FoundRows("DefaultValue")), "", FoundRows("DefaultValue"))
        strError = IIf(IsDBNull(FoundRows("ErrorMessage")), "", FoundRows("ErrorMessage"))
        strSheetName = IIf(IsDBNull(FoundRows("ExcelSheet")), "", FoundRows("ExcelSheet"))
        strSpecific = IIf(IsDBNull(FoundRows("SpecialValidation")), "", FoundRows("SpecialValidation"))
        strFieldName = IIf(IsDBNull(FoundRows("Name")), "", FoundRows("Name"))
    End Sub

    Private Sub frmExcelValid_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblVersion.Text = strVersion
        lblDongle.Text = strDongleStatus
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        End
        Application.Exit()
    End Sub

    ''' <summary>
    ''' Opens frmValidateXSD and hides this form rather than closing it.
    ''' </summary>
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        Dim ofrmMaxValidator As frmValidateXSD = New frmValidateXSD
        ofrmMaxValidator.Show()
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Advances i past the subtree of the current row, stopping on the first later row with the
    ''' same PValue or a shallower one; same walk as in CheckChildValues, without setting any flags.
    ''' </summary>
    Private Sub MoveToNext()

        Dim strPParentvalue As String = dsForXML.Tables(0).Rows(i).Item("PValue")
        Dim strPChildvalue As String
        Dim j As Int16
        For j = i + 1 To dsForXML.Tables(0).Rows.Count - 1

            strPChildvalue = dsForXML.Tables(0).Rows(j).Item("PValue")

            If strPParentvalue = strPChildvalue Or (strPChildvalue.Split(".").Length()) < (strPParentvalue.Split(".").Length()) Then
                i = i + 1
                Exit Sub
            End If
            i = i + 1
        Next
    End Sub
    ''' <summary>
    ''' Marks ExlRange with fill 38 and strErr when strV equals ErrorType, otherwise removes an
    ''' earlier 38 or 40 fill. Both default to "", so a call with an empty value records "This sheet
    ''' cannot be blank". Unlike ValidData, it does not activate the range first.
    ''' </summary>
    Private Sub SaveError(Optional ByVal strV As String = "", Optional ByVal strErr As String = "This sheet cannot be blank", Optional ByVal ErrorType As String = "")
        If strV = ErrorType Then

            Dim iSheetIndex As Int16 = Array.IndexOf(strErrorSheet, strSheetName)
            strErrorNo(iSheetIndex) = strErrorNo(iSheetIndex) + 1
            Try
                Exlsheet.Unprotect(strWSheetPwd)
            Catch ex As Exception
                Exlsheet.Unprotect("<FALLBACK_SHEET_PASSWORD>")
            End Try
            ExlRange.ClearComments()
            ExlRange.AddComment()
            ExlRange.Interior.ColorIndex = 38
            Try
                ExlRange.Comment.Text(strErr)
            Catch ex As Exception
            End Try

            Exlsheet.Protect(strWSheetPwd)
            blnErrorFound = True
        Else
            If ExlRange.Interior.ColorIndex = 38 Or ExlRange.Interior.ColorIndex = 40 Then
                Try
                    Exlsheet.Unprotect(strWSheetPwd)
                Catch ex As Exception
                    Exlsheet.Unprotect("<FALLBACK_SHEET_PASSWORD>")
                End Try
                ExlRange.ClearComments()
                ExlRange.Interior.ColorIndex = -4142
                Exlsheet.Protect(strWSheetPwd)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Warning version of SaveError that works on ExlLsheet, ExlLRange and strLSheetName with fill
    ''' 37. It sets blnWarnError, which makes XMLCreation ask before continuing. Only a fill of 37
    ''' is cleared, so error marks of 38 or 40 stay.
    ''' </summary>
    Private Sub SaveWarnError(Optional ByVal strV As String = "", Optional ByVal strErr As String = "This sheet cannot be blank", Optional ByVal ErrorType As String = "")
        If strV = ErrorType Then
            Dim iSheetIndex As Int16 = Array.IndexOf(strErrorSheet, strLSheetName)
            strErrorNo(iSheetIndex) = strErrorNo(iSheetIndex) + 1
            Try
                ExlLsheet.Unprotect(strWSheetPwd)
            Catch ex As Exception
                ExlLsheet.Unprotect("<FALLBACK_SHEET_PASSWORD>")
            End Try
            ExlLRange.ClearComments()
            ExlLRange.AddComment()
            ExlLRange.Interior.ColorIndex = 37
            Try
                ExlLRange.Comment.Text(strErr)
            Catch ex As Exception
            End Try

            ExlLsheet.Protect(strWSheetPwd)
            blnWarnError = True
        Else
            If ExlLRange.Interior.ColorIndex = 37 Then 'Blue color 
                Try
                    ExlLsheet.Unprotect(strWSheetPwd)
                Catch ex As Exception
                    ExlLsheet.Unprotect("<FALLBACK_SHEET_PASSWORD>")
                End Try
                ExlLRange.ClearComments()
                ExlLRange.Interior.ColorIndex = -4142
                ExlLsheet.Protect(strWSheetPwd)
            End If
        End If
    End Sub

End Class
