' Produces the final return XML. GenerateFinalXMl serialises dsMain with per-table prefixes and
' patches the declaration and namespaces as text. XMLOrdering then rearranges the lines of each
' schedule block according to rule rows, and the result goes to ReplaceDuplicateElements for a
' folder named after the company. The steps hand intermediate files in the application folder to
' each other by path. XMLOrdering works purely line by line, so it needs each schedule's start and
' end tags on lines of their own. Schedule and rule metadata come from tables in dsDll, and
' progress shows on ProgressBar1 and lblStatus.
Imports TextToExcel
Imports System.Math
Imports System.IO
Imports System.Xml
Imports System.Text
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Interop
Partial Public Class frmMainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rewrites strInputFile into strOutputFile with schedules emitted in the row order of dsDll's
    ''' Schedules table. Each schedule's lines may be reordered by rows of table strTableName whose
    ''' ScheduleId equals the schedule's SrNo. strScheduleColumn names the Schedules column holding
    ''' the tag name without angle brackets. Any exception shows a message and ends the whole
    ''' application.
    ''' </summary>
    Private Sub XMLOrdering(ByVal strInputFile As String, ByVal strOutputFile As String, ByVal strTableName As String, ByVal strScheduleColumn As String)
        Dim i, intfirst, intsecond, k, l As Integer
        Dim dvshiftall As DataView
        Dim hTable, hInnerTable, hChildTable, hSameElement As Hashtable
        Dim strshiftelement As String
        Dim sr As StreamReader
        Dim sw As StreamWriter

        Try
            sr = New StreamReader(strInputFile)
            sw = New StreamWriter(strOutputFile, False)
            hTable = New Hashtable
            hInnerTable = New Hashtable
            hSameElement = New Hashtable
            hChildTable = New Hashtable
            i = 0
            ' One view over the rule table serves every schedule; only its RowFilter and Sort
            ' change.
            dvshiftall = New DataView(dsDll.Tables(strTableName))
            Do While Not sr.EndOfStream
                ' Lines are keyed by zero-based index, so hTable.Item(n) is line n and
                ' hTable.Count is the line count.
                hTable.Add(i, sr.ReadLine)
                i = i + 1
            Loop
            sr.Close()

            i = 0

            ' Lines before the opening tag of the first schedule in the file are copied unchanged
            ' (all but the last two when there is none). For ITR4S and ITR1, the copy also stops at
            ' the single-line elements listed below.
            Dim colScheduleTags As New ArrayList
            For Each drSchedule As DataRow In dsDll.Tables("Schedules").Rows
                colScheduleTags.Add("<" & drSchedule.Item(strScheduleColumn).ToString & ">")
            Next
            Do Until i = hTable.Count - 2 OrElse colScheduleTags.Contains(Trim(hTable.Item(i)))
                If strFormNo = "ITR4S" And (InStr(hTable.Item(i), "<TaxExmpIntInc>", CompareMethod.Text) > 0 Or InStr(hTable.Item(i), "<ITR4SFORM:TaxExmpIntInc>", CompareMethod.Text) > 0) Then
                    Exit Do
                ElseIf strFormNo = "ITR4S" And (InStr(hTable.Item(i), "<TotalHeavyVehcl>", CompareMethod.Text) > 0 Or InStr(hTable.Item(i), "<ITR4SFORM:TotalHeavyVehcl>", CompareMethod.Text) > 0) Then
                    Exit Do
                ElseIf strFormNo = "ITR1" And (InStr(hTable.Item(i), "<TaxExmpIntInc>", CompareMethod.Text) > 0 Or InStr(hTable.Item(i), "<ITR1FORM:TaxExmpIntInc>", CompareMethod.Text) > 0) Then
                    Exit Do
                End If
                sw.WriteLine(hTable.Item(i))
                i = i + 1
            Loop

            ' One step per schedule, but only schedules with rules advance it; the bar is set to
            ' full after the loop.
            ProgressBar1.Maximum = dsDll.Tables("Schedules").Rows.Count

            ' A schedule whose tag never appears in the file writes nothing.
            For j = 0 To dsDll.Tables("Schedules").Rows.Count - 1
                i = 0
                Do Until Trim(hTable.Item(i)) = "<" & dsDll.Tables("Schedules").Rows(j).Item(strScheduleColumn).ToString & ">"
                    ' For these single-line elements, the first line containing the tag is written
                    ' as-is, and Continue For moves on to the next schedule.
                    If strFormNo = "ITR4S" And (dsDll.Tables("Schedules").Rows(j).Item(strScheduleColumn).ToString = "ITR4SFORM:TaxExmpIntInc" Or dsDll.Tables("Schedules").Rows(j).Item(strScheduleColumn).ToString = "TaxExmpIntInc") And (InStr(hTable.Item(i), "<TaxExmpIntInc>", CompareMethod.Text) > 0 Or InStr(hTable.Item(i), "<ITR4SFORM:TaxExmpIntInc>", CompareMethod.Text) > 0) Then
                        sw.WriteLine(hTable.Item(i))
                        Continue For
                    ElseIf strFormNo = "ITR4S" And (dsDll.Tables("Schedules").Rows(j).Item(strScheduleColumn).ToString = "ITR4SFORM:TotalHeavyVehcl" Or dsDll.Tables("Schedules").Rows(j).Item(strScheduleColumn).ToString = "TotalHeavyVehcl") And (InStr(hTable.Item(i), "<TotalHeavyVehcl>", CompareMethod.Text) > 0 Or InStr(hTable.Item(i), "<ITR4SFORM:TotalHeavyVehcl>", CompareMethod.Text) > 0) Then
                        sw.WriteLine(hTable.Item(i))
                        Continue For
                    ElseIf strFormNo = "ITR1" And (dsDll.Tables("Schedules").Rows(j).Item(strScheduleColumn).ToString = "ITR1FORM:TaxExmpIntInc" Or dsDll.Tables("Schedules").Rows(j).Item(strScheduleColumn).ToString = "TaxExmpIntInc") And (InStr(hTable.Item(i), "<TaxExmpIntInc>", CompareMethod.Text) > 0 Or InStr(hTable.Item(i), "<ITR1FORM:TaxExmpIntInc>", CompareMethod.Text) > 0) Then
                        sw.WriteLine(hTable.Item(i))
                        Continue For
                    End If
                    i = i + 1
                    ' Reaching the end without a match skips this schedule.
                    If i = hTable.Count Then Continue For
                Loop

                hInnerTable.Clear()
                l = 0
                ' Copies the block from the opening through the closing tag into hInnerTable,
                ' renumbered from 0. If the next line opens the same schedule again, that block is
                ' appended, so adjacent repeats are ordered as one unit:
                ' '<S>','<a/>','</S>','<S>','</S>' fill keys 0-4.
                Do
                    Do Until Trim(hTable.Item(i)) = "</" & dsDll.Tables("Schedules").Rows(j).Item(strScheduleColumn).ToString & ">"
                        hInnerTable.Add(l, hTable.Item(i))
                        l = l + 1
                        i = i + 1
                    Loop
                    hInnerTable.Add(l, hTable.Item(i))
                    If Trim(hTable.Item(i + 1)) <> "<" & dsDll.Tables("Schedules").Rows(j).Item(strScheduleColumn).ToString & ">" Then
                        Exit Do
                    End If
                    i = i + 1
                    l = l + 1
                Loop

                dvshiftall.RowFilter = "ScheduleId ='" & dsDll.Tables("Schedules").Rows(j).Item("SrNo").ToString & "'"
                ' With no rules the block is written unchanged.
                If dvshiftall.Count <= 0 Then
                    For k = 0 To hInnerTable.Count - 1
                        sw.WriteLine(hInnerTable.Item(k))
                    Next
                    hInnerTable.Clear()
                Else
                    ' Rules apply in SrNo order, each to the previous rule's output, because a
                    ' successful rule replaces hInnerTable with the rebuilt hSameElement.
                    dvshiftall.Sort = "SrNo ASC"
                    Dim addendum As Integer
                    hSameElement.Clear()
                    intfirst = 0
                    For intsecond = 0 To dvshiftall.Count - 1
                        l = 0
                        ' intfirst is how many earlier SeachInTo matches to skip; addendum grows
                        ' by one each time a MultipleRow rule is rerun, so each rerun works on the
                        ' next occurrence.
                        intfirst = addendum
                        Do
                            ' Lines before the target keep their own index in hSameElement.
                            Do Until InStr(hInnerTable.Item(l), dvshiftall.Item(intsecond)("SeachInTo").ToString) > 0
                                hSameElement.Add(l, hInnerTable.Item(l))
                                ' No further SeachInTo match: hSameElement now holds the whole
                                ' block unchanged, so it becomes hInnerTable, the counters reset
                                ' and the next rule runs.
                                If l = hInnerTable.Count - 1 Then
                                    addendum = 0
                                    intfirst = 0
                                    hInnerTable.Clear()
                                    For i = 0 To hSameElement.Count - 1
                                        hInnerTable.Add(i, hSameElement.Item(i))
                                    Next
                                    hSameElement.Clear()
                                    Continue For
                                End If
                                l = l + 1
                            Loop
                            ' Skips one earlier occurrence and keeps searching past it.
                            If intfirst > 0 Then
                                intfirst = intfirst - 1
                                hSameElement.Add(l, hInnerTable.Item(l))
                                l = l + 1
                            Else
                                Exit Do
                            End If
                        Loop

                        If InStr(hInnerTable.Item(l), dvshiftall.Item(intsecond)("SeachInTo").ToString) > 0 Then
                            Do Until InStr(hInnerTable.Item(l), dvshiftall.Item(intsecond)("ShiftElement").ToString) > 0
                                hSameElement.Add(l, hInnerTable.Item(l))
                                If l = hInnerTable.Count - 1 Then
                                    addendum = 0
                                    intfirst = 0
                                    hSameElement.Clear()
                                    Continue For
                                End If
                                ' The element's closing tag is built by inserting '/' after the
                                ' first character, so '<Row>' gives '</Row>'. Reaching it means
                                ' this element has no ShiftElement line, and the block stays
                                ' unchanged.
                                If InStr(hInnerTable.Item(l), "</" & Mid(dvshiftall.Item(intsecond)("SeachInTo").ToString, 2)) > 0 Then
                                    ' 'Y' reruns the same rule on the next occurrence:
                                    ' decrementing intsecond cancels the For increment, and
                                    ' addendum raises the skip count.
                                    If UCase(dvshiftall.Item(intsecond)("MultipleRow").ToString) = "Y" Then
                                        intsecond = intsecond - 1 ' Repeat of Column in case of DDT/BSITR6
                                        addendum = addendum + 1
                                    Else
                                        intfirst = 0
                                        addendum = 0
                                    End If
                                    hSameElement.Clear()
                                    Continue For
                                End If
                                l = l + 1
                            Loop

                            ' The ShiftElement line is held back and the lines after it are stored
                            ' one index lower up to the ShiftAfter line. That line takes the freed
                            ' index and the held line follows it. E.g.
                            ' '<Sch>','<Row>','<A>','<B>','<C>','</Row>','</Sch>' with SeachInTo
                            ' '<Row>', ShiftElement '<A>' and ShiftAfter '<C>' yields
                            ' '<Sch>','<Row>','<B>','<C>','<A>','</Row>','</Sch>'.
                            If InStr(hInnerTable.Item(l), dvshiftall.Item(intsecond)("ShiftElement").ToString) > 0 Then
                                strshiftelement = hInnerTable.Item(l)
                                l = l + 1
                                Do Until InStr(hInnerTable.Item(l), dvshiftall.Item(intsecond)("ShiftAfter").ToString) > 0
                                    hSameElement.Add(l - 1, hInnerTable.Item(l))
                                    If l = hInnerTable.Count - 1 Then
                                        addendum = 0
                                        intfirst = 0
                                        hSameElement.Clear()
                                        Continue For
                                    End If
                                    If InStr(hInnerTable.Item(l), "</" & Mid(dvshiftall.Item(intsecond)("SeachInTo").ToString, 2)) > 0 Then
                                        If UCase(dvshiftall.Item(intsecond)("MultipleRow").ToString) = "Y" Then
                                            intsecond = intsecond - 1 ' Repeat of Column in case of DDT/BSITR6
                                            addendum = addendum + 1
                                        Else
                                            intfirst = 0
                                            addendum = 0
                                        End If
                                        hSameElement.Clear()
                                        Continue For
                                    End If
                                    l = l + 1
                                Loop

                                If InStr(hInnerTable.Item(l), dvshiftall.Item(intsecond)("ShiftAfter").ToString) > 0 Then
                                    hSameElement.Add(l - 1, hInnerTable.Item(l))
                                    l = l + 1
                                    hSameElement.Add(l - 1, strshiftelement)
                                    l = l + 1
                                End If

                            End If
                        End If
                        ' Copies the remaining lines unshifted; l-1 is the next unfilled key after
                        ' the move. The last line is added after the loop because the loop stops
                        ' once l-1 reaches the final index.
                        Do Until l - 1 = hInnerTable.Count - 1
                            hSameElement.Add(l - 1, hInnerTable.Item(l - 1))
                            If l - 1 = hInnerTable.Count - 1 Then Exit Do
                            l = l + 1
                        Loop
                        hSameElement.Add(l - 1, hInnerTable.Item(l - 1))


                        ' A count mismatch means a line was lost or doubled. The output is closed
                        ' as written so far, and End terminates the application.
                        If hSameElement.Count <> hInnerTable.Count Then
                            MessageBox.Show("Error in XML Ordering for Schedule : " & dsDll.Tables("Schedules").Rows(j).Item(strScheduleColumn).ToString, strMessageboxCaption, MessageBoxButtons.OK, MessageBoxIcon.Stop)
                            sw.Flush()
                            sw.Close()
                            End
                        End If
                        hInnerTable.Clear()
                        For i = 0 To hSameElement.Count - 1
                            hInnerTable.Add(i, hSameElement.Item(i))
                        Next
                        hSameElement.Clear()

                        ' After a move, 'Y' reruns the rule for the next occurrence. Otherwise a
                        ' true Repeat column reruns it with the skip count at zero.
                        If UCase(dvshiftall.Item(intsecond)("MultipleRow").ToString) = "Y" Then
                            intsecond = intsecond - 1 ' Repeat of Column in case of DDT/BSITR6
                            addendum = addendum + 1
                        Else
                            intfirst = 0
                            addendum = 0
                            If dvshiftall.Item(intsecond)("Repeat") = True Then
                                intsecond = intsecond - 1
                            End If
                        End If
                    Next

                    ' Written only after every rule for the schedule has run.
                    For i = 0 To hInnerTable.Count - 1
                        sw.WriteLine(hInnerTable.Item(i))
                    Next
                    hInnerTable.Clear()
                    ProgressBar1.Value = ProgressBar1.Value + 1
                End If
            Next

            ' These are the two lines held back from the header copy; the very last is written
            ' without a line break.
            sw.WriteLine(hTable.Item(hTable.Count - 2))
            sw.Write(hTable.Item(hTable.Count - 1))

            sw.Flush()
            sw.Close()
            hTable.Clear()
            ProgressBar1.Value = ProgressBar1.Maximum
        Catch ex As Exception
            ' End stops the application here, so callers never continue after a failed ordering.
            MessageBox.Show("XML Ordering:" & ex.Message, strMessageboxCaption, MessageBoxButtons.OK, MessageBoxIcon.Stop)
            End
        End Try

    End Sub

    ''' <summary>
    ''' Serialises dsMain to Test.xml and patches it as text into TestMain.xml. It then orders that
    ''' into TestMainOrdering.xml and passes the result to ReplaceDuplicateElements for the final
    ''' PAN-named file in the company folder. TestMain.xml is deleted once ordered.
    ''' </summary>
    Private Sub GenerateFinalXMl()
        lblStatus.Visible = True
        lblStatus.Text = "Generating XML......."

        dsMain.DataSetName = "ITR"
        dsMain.Prefix = "ITRETURN"
        dsMain.Namespace = strNamespace

        Dim dvShifter As DataView
        dvShifter = New DataView(dsDll.Tables("TableNameSpace"))
        ' Each table and all its columns get the prefix from the TableNameSpace row whose
        ' ElementName equals the table name, else from the 'All' row, else empty. The prefix sits
        ' in that row's second column, and DBNull counts as empty.
        For i As Integer = 0 To dsMain.Tables.Count - 1
            dvShifter.RowFilter = "ElementName = '" & dsMain.Tables(i).ToString & "'"
            Dim strPrefix As String
            If dvShifter.Count > 0 Then
                strPrefix = IIf(IsDBNull(dvShifter(0).Item(1)) = True, "", dvShifter(0).Item(1).ToString)
            Else
                dvShifter.RowFilter = "ElementName = 'All'"
                If dvShifter.Count > 0 Then
                    strPrefix = IIf(IsDBNull(dvShifter(0).Item(1)) = True, "", dvShifter(0).Item(1).ToString)
                Else
                    strPrefix = ""
                End If
            End If
            dsMain.Tables(i).Prefix = strPrefix
            For j As Integer = 0 To dsMain.Tables(i).Columns.Count - 1
                dsMain.Tables(i).Columns(j).Prefix = strPrefix
            Next
            ' Clears the filter so the next table's lookup starts from the full view.
            dvShifter.RowFilter = ""
        Next

        ''Write the DataTable out as XML in the file specified
        Dim wr As New XmlTextWriter(strAppPath & "\Test.xml", System.Text.Encoding.Default)
        ' Indented output puts elements on separate lines, which the line-based ordering relies
        ' on.
        wr.Formatting = Formatting.Indented
        wr.WriteStartDocument()
        dsMain.WriteXml(wr)
        wr.Close()

        ' Read back with the same Encoding.Default used to write it.
        Dim sr As New StreamReader(strAppPath & "\Test.xml", System.Text.Encoding.Default)
        Dim sw As New StreamWriter(strAppPath & "\TestMain.xml", False)


        Dim strLine As String
        strLine = sr.ReadToEnd
        ' The declaration is matched literally as Windows-1252, the name Encoding.Default gives on
        ' systems with that code page; other declarations pass through unchanged. A StreamWriter
        ' opened without an encoding writes UTF-8, which matches the new declaration.
        strLine = Replace(strLine, "<?xml version=""1.0"" encoding=""Windows-1252""?>", "<?xml version=""1.0"" encoding=""UTF-8"" standalone=""no""?>", 1, -1, CompareMethod.Text)
        ' These replacements are plain, case-insensitive text substitutions over the whole
        ' document, not XML edits.
        strLine = Replace(strLine, strNamespaceToBeReplace1, "", 1, -1, CompareMethod.Text)
        strLine = Replace(strLine, strNamespaceToBeReplace2, "", 1, -1, CompareMethod.Text)
        strLine = Replace(strLine, "xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance""", "", 1, -1, CompareMethod.Text)
        strLine = Replace(strLine, strNamespaceToBeReplace, strNamespaceReplace, 1, -1, CompareMethod.Text)
        sw.Write(strLine)

        sw.Flush()
        sw.Close()
        sr.Close()
        lblStatus.Text = "Generating Final XML"
        Application.DoEvents()
        ProgressBar1.Value = 0

        ' Rules come from table XMLOrdering1 and schedule tags from the ScheduleFinal column.
        XMLOrdering(strAppPath & "\TestMain.xml", strAppPath & "\TestMainOrdering.xml", "XMLOrdering1", "ScheduleFinal")

        File.Delete(strAppPath & "\TestMain.xml")

        ' The set passed holds the characters Windows forbids in file names, since strCompName
        ' becomes a folder name.
        strCompName = ReplaceSpecialChar(strCompName, "\\/:*?""<>|", "")
        ' The year part is characters 3-4 of strFinYear followed by that number plus one, so '19'
        ' gives '1920' and '09' gives '0910'. + binds tighter than &, so the addition happens
        ' before joining.
        strFileName = strPAN & "_" & strFileNamePrefix & "_" & Mid(strFinYear, 3, 2) & CInt(Mid(strFinYear, 3, 2)) + 1 & ".xml"
        ' An empty name after stripping falls back to the file-name prefix, so the folder path
        ' never ends in a bare separator.
        If strCompName = "" Then
            strCompName = strFileNamePrefix
        End If
        strFilePath = strAppPath & "\" & strCompName
        If Directory.Exists(strFilePath) = False Then
            Directory.CreateDirectory(strFilePath)
        End If

        ' Test.xml is left in the application folder; only TestMain.xml was removed above.
        ReplaceDuplicateElements(strAppPath & "\TestMainOrdering.xml", strFilePath & "\" & strFileName, "DuplicateElement")
    End Sub

    ''' <summary>
    ''' Appends strData as one line, creating the file if absent. The writer is opened and closed on
    ''' every call, so each entry is on disk before the method returns.
    ''' </summary>
    Private Sub GenerateLog(ByVal strData As String)
        Dim sw As New StreamWriter(strAppPath & "\Interop.XMLSuccess.dll", True)
        sw.WriteLine(strData)
        sw.Flush()
        sw.Close()

    End Sub

    Private Sub ManupulateDDTBBSITR6()

    End Sub

    ''' <summary>
    ''' Stores the chosen path, trimmed, in strXMLPath. Cancelling the dialog leaves both the text
    ''' box and strXMLPath unchanged.
    ''' </summary>
    Private Sub btnBrowseXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseXML.Click
        Try
            Dim myfile As New OpenFileDialog
            myfile.Filter = "XML File (*.xml)|*.xml"
            If myfile.ShowDialog = Windows.Forms.DialogResult.OK Then
                Cursor = Cursors.WaitCursor
                txtXMLFilePath.Text = myfile.FileName
                strXMLPath = Trim(txtXMLFilePath.Text)
                Cursor = Cursors.Default
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, strMessageboxCaption, MessageBoxButtons.OK, MessageBoxIcon.Stop)
        End Try
    End Sub

End Class
