' Checks spreadsheet data loaded in dsExcel for duplicate keys, validates an XML file against a
' schema, and rewrites XML files line by line using rule tables in dsDll. Duplicate findings go
' into the shared dtTempView error table as sheet row numbers. Schema messages pass through
' ValidationHandler into an error file by way of the shared srFile writer and blnValidateXML flag.
' InsertNillableElements and XMLOrderingOld each stream an input file to an output file, insert or
' move element lines as the rule rows direct, then delete the input. They match trimmed text
' prefixes and tag strings instead of parsing XML, so each element must sit on its own line in the
' layout the rules expect.
Imports System.IO
Imports System.Xml
Imports System.Xml.Schema

Partial Public Class frmMainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Replaces each occurrence of every single character in strspecalChar with strReplaceChar, one
    ''' character per pass. Order matters when strReplaceChar contains a later special character,
    ''' because a later pass replaces it again. Example: ("a/b\c", "/\", "_") gives "a_b_c". An
    ''' empty strspecalChar returns strData unchanged.
    ''' </summary>
    Private Function ReplaceSpecialChar(ByVal strData As String, ByVal strspecalChar As String, ByVal strReplaceChar As String) As String
        For i = 0 To Len(strspecalChar) - 1
            ' CompareMethod.Text makes the match case-insensitive, so "a" in strspecalChar also
            ' replaces "A".
            strData = Replace(strData, Mid(strspecalChar, i + 1, 1), strReplaceChar, 1, -1, CompareMethod.Text)
        Next
        Return strData
    End Function

    ''' <summary>
    ''' Returns True if any two rows of the dsExcel table strsheet hold equal values in one column,
    ''' or in both intColumn and intColumn1 when blnMoreThanoneCol is set. Columns are given
    ''' 1-based. Rows are sheet row numbers mapped to table index as row minus 2, so intstartRow 2
    ''' starts at index 0. dtTempView must already hold a row for this sheet and column, because
    ''' dtTempView(0) is read without a count check.
    ''' </summary>
    Private Function CheckUniqueValue(ByVal strsheet As String, ByVal intColumn As Integer, ByVal intstartRow As Integer, ByVal strErrMessage As String, Optional ByVal blnMoreThanoneCol As Boolean = False, Optional ByVal intColumn1 As Integer = 0, Optional ByVal intstartRow1 As Integer = 0) As Boolean
        CheckUniqueValue = False
        intColumn = intColumn - 1
        If blnMoreThanoneCol = False Then
            ' Each row is compared with every later row. Both loops stop at the first empty cell
            ' in the column, so values below a blank row are never checked. Example: sheet rows 2
            ' and 5 both "A" gives i = 0 and j = 3, and row 5 is recorded.
            For i = intstartRow - 2 To dsExcel.Tables(strsheet).Rows.Count - 2
                If dsExcel.Tables(strsheet).Rows(i).Item(intColumn).ToString = "" Then
                    Exit For
                End If

                For j = i + 1 To dsExcel.Tables(strsheet).Rows.Count - 1
                    If dsExcel.Tables(strsheet).Rows(j).Item(intColumn).ToString = "" Then
                        Exit For
                    End If

                    If dsExcel.Tables(strsheet).Rows(i).Item(intColumn) = dsExcel.Tables(strsheet).Rows(j).Item(intColumn) Then
                        ' The filter uses the 1-based column number, so error rows stay keyed the
                        ' way the caller numbered the column.
                        dtTempView.RowFilter = "SheetName = '" & strsheet & "' and Col = '" & intColumn + 1 & "'"
                        ' ErrRows starts again when it is empty or when the stored ErrDesc is a
                        ' different message; otherwise rows are appended, as in "5,7". A new
                        ' message therefore replaces the rows left by an earlier check on the same
                        ' column.
                        If IsDBNull(dtTempView(0).Item("ErrRows")) Then
                            dtTempView(0).Item("ErrRows") = j + 2
                        Else
                            If InStr(dtTempView(0).Item("ErrDesc"), strErrMessage, vbTextCompare) <= 0 Then
                                dtTempView(0).Item("ErrRows") = j + 2
                            Else
                                dtTempView(0).Item("ErrRows") = dtTempView(0).Item("ErrRows") & "," & j + 2
                            End If
                        End If
                        dtTempView(0).Item("ErrDesc") = strErrMessage
                        ' Clearing the filter restores the full view for the next lookup.
                        dtTempView.RowFilter = ""
                        CheckUniqueValue = True
                    End If
                Next
            Next
        Else
            ' The second column is also converted from 1-based. The empty-cell stop below looks
            ' only at the first column, and errors are stored under the first column.
            intColumn1 = intColumn1 - 1
            For i = intstartRow - 2 To dsExcel.Tables(strsheet).Rows.Count - 2
                If dsExcel.Tables(strsheet).Rows(i).Item(intColumn).ToString = "" Then
                    Exit For
                End If

                For j = i + 1 To dsExcel.Tables(strsheet).Rows.Count - 1
                    If dsExcel.Tables(strsheet).Rows(j).Item(intColumn).ToString = "" Then
                        Exit For
                    End If

                    If dsExcel.Tables(strsheet).Rows(i).Item(intColumn) = dsExcel.Tables(strsheet).Rows(j).Item(intColumn) And dsExcel.Tables(strsheet).Rows(i).Item(intColumn1) = dsExcel.Tables(strsheet).Rows(j).Item(intColumn1) Then
                        dtTempView.RowFilter = "SheetName = '" & strsheet & "' and Col = '" & intColumn + 1 & "'"
                        If IsDBNull(dtTempView(0).Item("ErrRows")) Then
                            dtTempView(0).Item("ErrRows") = j + 2
                        Else
                            If InStr(dtTempView(0).Item("ErrDesc"), strErrMessage, vbTextCompare) <= 0 Then
                                dtTempView(0).Item("ErrRows") = j + 2
                            Else
                                dtTempView(0).Item("ErrRows") = dtTempView(0).Item("ErrRows") & "," & j + 2
                            End If
                        End If
                        dtTempView(0).Item("ErrDesc") = strErrMessage
                        dtTempView.RowFilter = ""
                        CheckUniqueValue = True
                    End If
                Next
            Next
        End If
    End Function

    ''' <summary>
    ''' Validates strXMLFileName against strSchemaName in strAppPath and writes each schema message
    ''' to Error.txt there, replacing its earlier contents. The flag is reset before reading,
    ''' because ValidationHandler only ever sets it.
    ''' </summary>
    Private Sub ValidateXML(ByVal strXMLFileName As String)
        Dim strErrorFileName As String

        strErrorFileName = strAppPath & "\Error.txt"
        srFile = New StreamWriter(strErrorFileName)
        blnValidateXML = False

        Dim reader As XmlTextReader = New XmlTextReader(strXMLFileName)
        ' Under Mono a validating reader without a resolver skips the schema, so the default
        ' resolver stays.
        Dim XmlRead As XmlValidatingReader = New XmlValidatingReader(reader)
        XmlRead.ValidationType = ValidationType.Schema
        Dim xmlSchema As XmlSchemaCollection = New XmlSchemaCollection()
        xmlSchema.Add("", strAppPath & "\" & strSchemaName)
        XmlRead.Schemas.Add(xmlSchema)
        AddHandler XmlRead.ValidationEventHandler, AddressOf ValidationHandler

        Try
            'This call will result in ValidationHandler being called for each validation error encountered while reading the XML document.
            Do While (XmlRead.Read())
            Loop

            ' The writer is flushed before the shell opens the file, so the file is complete on
            ' disk while srFile is still open. The Finally closes srFile on every path, including
            ' the Exit Sub after No.
            If blnValidateXML = True Then
                srFile.Flush()
                If MessageBox.Show("Error found in XML File. Do you want to open the error File?", strMessageboxCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                Else
                    ' Process.Start opens the file with the program the system associates with
                    ' .txt files.
                    Process.Start(strErrorFileName)
                End If
            Else
                srFile.Close()
            End If

        Catch e As Exception
            ' A document that is not well-formed throws from Read instead of raising the handler,
            ' so that error shows here and not in Error.txt.
            MessageBox.Show("Validate XML :-" & e.Message, strMessageboxCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            reader.Close()
            ' Closing again after the close in the Else branch is harmless, because a StreamWriter
            ' can be closed more than once.
            srFile.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The validating reader calls this for each schema message; it needs srFile already opened by
    ''' ValidateXML.
    ''' </summary>
    Private Sub ValidationHandler(ByVal [sender] As Object, ByVal args As ValidationEventArgs)
        srFile.WriteLine(args.Message)
        blnValidateXML = True
    End Sub

    ''' <summary>
    ''' Copies strInputFile to strOutputFile, writing InsertElement text for elements that are
    ''' missing. In each rule row, LookUpafter is a parent opening tag such as "&lt;Parent&gt;",
    ''' whose closing tag is built as "&lt;/Parent&gt;". InsertAfter names an element, FindElement
    ''' names the element expected after it, and InsertElement is the line written when that element
    ''' is absent.
    ''' </summary>
    Private Sub InsertNillableElements(ByVal strInputFile As String, ByVal strOutputFile As String, ByVal strTableName As String)
        Dim strReadLine As String
        Dim dvModuleData As DataView
        Dim strFindElement As String

        Dim srxmlFile As New IO.StreamReader(strInputFile)
        Dim swxmlFile As New IO.StreamWriter(strOutputFile, False)

        strReadLine = srxmlFile.ReadLine
        ' A second view over the same rule table, used to find follow-on rules by InsertAfter
        ' while the outer loop walks rule rows by index.
        dvModuleData = New DataView(dsDll.Tables(strTableName))

        Do Until srxmlFile.EndOfStream = True
            ' Each rule is tested against the current line. After a rule consumes lines, later
            ' rules see the line it stopped on, not the original.
            For i = 0 To dsDll.Tables(strTableName).Rows.Count - 1
                If InStr(Trim(strReadLine), dsDll.Tables(strTableName).Rows(i).Item("LookUpafter").ToString) > 0 Then
                    ' Copies lines until one starts with InsertAfter, or to the end of the file,
                    ' which ends the rules.
                    Do Until strReadLine Is Nothing OrElse Not (Mid(Trim(strReadLine), 1, Trim(dsDll.Tables(strTableName).Rows(i).Item("InsertAfter").ToString).Length) <> Trim(dsDll.Tables(strTableName).Rows(i).Item("InsertAfter").ToString))
                        swxmlFile.WriteLine(strReadLine)
                        strReadLine = srxmlFile.ReadLine
                    Loop
                    ' At end of file no further rule is tried; the final writes after the loop
                    ' still run.
                    If strReadLine Is Nothing Then Exit For

                    ' The prefix is compared here with the untrimmed InsertAfter, unlike the
                    ' trimmed compare in the loop above.
                    If Mid(Trim(strReadLine), 1, Trim(dsDll.Tables(strTableName).Rows(i).Item("InsertAfter").ToString).Length) = dsDll.Tables(strTableName).Rows(i).Item("InsertAfter").ToString Then
                        swxmlFile.WriteLine(strReadLine)
                        strFindElement = Trim(strReadLine)
                        strReadLine = srxmlFile.ReadLine
                        If Mid(Trim(strReadLine), 1, Trim(dsDll.Tables(strTableName).Rows(i).Item("FindElement").ToString).Length) = Trim(dsDll.Tables(strTableName).Rows(i).Item("FindElement").ToString) Then
                            swxmlFile.WriteLine(strReadLine)
                            strFindElement = Trim(strReadLine)
                            strReadLine = srxmlFile.ReadLine
                            ' The parent closes straight after FindElement, so every element
                            ' chained after it is missing.
                            If Trim(strReadLine) = "</" & Mid(dsDll.Tables(strTableName).Rows(i).Item("LookUpafter").ToString, 2) Then
                                strFindElement = dsDll.Tables(strTableName).Rows(i).Item("FindElement").ToString
                                ' Each pass writes InsertElement for rules whose InsertAfter
                                ' equals the last FindElement, then follows that rule's
                                ' FindElement. The walk ends when no rule matches, so a parent's
                                ' rules must not form a cycle.
                                Do Until strFindElement = ""
                                    dvModuleData.RowFilter = "InsertAfter ='" & strFindElement & "' and LookUpafter = '" & dsDll.Tables(strTableName).Rows(i).Item("LookUpafter").ToString & "'"

                                    If dvModuleData.Count > 0 Then
                                        For j = 0 To dvModuleData.Count - 1
                                            swxmlFile.WriteLine(dvModuleData(j).Item("InsertElement").ToString)
                                            strFindElement = dvModuleData(j).Item("FindElement").ToString
                                        Next
                                    Else
                                        strFindElement = ""
                                    End If

                                    dvModuleData.RowFilter = ""
                                Loop
                            Else
                                strFindElement = dsDll.Tables(strTableName).Rows(i).Item("FindElement").ToString
                                Do Until Trim(strReadLine) = "</" & Mid(dsDll.Tables(strTableName).Rows(i).Item("LookUpafter").ToString, 2)
                                    ' Mid keeps the opening tag of the remembered line. Example:
                                    ' "<Name>abc</Name>" has ">" at position 6, so Mid from 2 for
                                    ' 5 characters gives "Name>", and the filter looks for
                                    ' "<Name>".
                                    dvModuleData.RowFilter = "InsertAfter ='<" & Mid(strFindElement, 2, InStr(strFindElement, ">") - 1) & "' and LookUpafter ='" & dsDll.Tables(strTableName).Rows(i).Item("LookUpafter").ToString & "'"

                                    If dvModuleData.Count > 0 Then
                                        For j = 0 To dvModuleData.Count - 1

                                            ' If the current line is not the expected element, the
                                            ' missing element is written and the chain moves on
                                            ' without reading; otherwise the existing line is
                                            ' copied and reading advances.
                                            If Mid(Trim(strReadLine), 1, Trim(dvModuleData(j).Item("FindElement").ToString).Length) <> dvModuleData(j).Item("FindElement").ToString Then
                                                swxmlFile.WriteLine(dvModuleData(j).Item("InsertElement").ToString)
                                                strFindElement = dvModuleData(j).Item("FindElement").ToString
                                            Else
                                                swxmlFile.WriteLine(strReadLine)
                                                strFindElement = Trim(strReadLine)
                                                strReadLine = srxmlFile.ReadLine
                                            End If
                                        Next
                                    Else
                                        ' No rule follows this element, so the line is copied
                                        ' unchanged.
                                        swxmlFile.WriteLine(strReadLine)
                                        strFindElement = Trim(strReadLine)
                                        strReadLine = srxmlFile.ReadLine
                                    End If

                                    dvModuleData.RowFilter = ""
                                Loop

                                ' At the closing tag, elements still missing after the last one
                                ' seen are appended before it.
                                If Trim(strReadLine) = "</" & Mid(dsDll.Tables(strTableName).Rows(i).Item("LookUpafter").ToString, 2) Then
                                    'Write remaining elements
                                    strFindElement = "<" & Mid(strFindElement, 2, InStr(strFindElement, ">") - 1)

                                    Do Until strFindElement = ""
                                        dvModuleData.RowFilter = "InsertAfter ='" & strFindElement & "' and LookUpafter = '" & dsDll.Tables(strTableName).Rows(i).Item("LookUpafter").ToString & "'"

                                        If dvModuleData.Count > 0 Then
                                            For j = 0 To dvModuleData.Count - 1
                                                swxmlFile.WriteLine(dvModuleData(j).Item("InsertElement").ToString)
                                                strFindElement = dvModuleData(j).Item("FindElement").ToString
                                            Next
                                        Else
                                            strFindElement = ""
                                        End If

                                        dvModuleData.RowFilter = ""
                                    Loop
                                End If
                            End If

                            ' This rule handled the whole parent, so the remaining rules are not
                            ' tried against this line.
                            Exit For
                        Else
                            ' FindElement is absent right after InsertAfter. This walks to the
                            ' closing tag, inserting the element each matching rule names after
                            ' the tag last written, and copying lines that no rule follows.
                            Do Until Trim(strReadLine) = "</" & Mid(dsDll.Tables(strTableName).Rows(i).Item("LookUpafter").ToString, 2)
                                strFindElement = "<" & Mid(strFindElement, 2, InStr(strFindElement, ">") - 1)

                                dvModuleData.RowFilter = "InsertAfter ='" & strFindElement & "' and LookUpafter = '" & dsDll.Tables(strTableName).Rows(i).Item("LookUpafter").ToString & "'"

                                If dvModuleData.Count > 0 Then
                                    For j = 0 To dvModuleData.Count - 1
                                        swxmlFile.WriteLine(dvModuleData(j).Item("InsertElement").ToString)
                                        strFindElement = dvModuleData(j).Item("FindElement").ToString
                                    Next
                                Else
                                    swxmlFile.WriteLine(strReadLine)
                                    strFindElement = Trim(strReadLine)
                                    strReadLine = srxmlFile.ReadLine
                                End If

                                dvModuleData.RowFilter = ""
                            Loop
                        End If

                        ' At the closing tag, a rule's element is inserted unless the last element
                        ' already starts with that rule's FindElement. From the second rule on,
                        ' this stops once the last element no longer starts with the rule's
                        ' InsertAfter.
                        If Trim(strReadLine) = "</" & Mid(dsDll.Tables(strTableName).Rows(i).Item("LookUpafter").ToString, 2) Then
                            strFindElement = "<" & Mid(strFindElement, 2, InStr(strFindElement, ">") - 1)

                            dvModuleData.RowFilter = "InsertAfter ='" & strFindElement & "' and LookUpafter ='" & dsDll.Tables(strTableName).Rows(i).Item("LookUpafter").ToString & "'"

                            For j = 0 To dvModuleData.Count - 1
                                If j > 0 Then
                                    If Mid(Trim(strFindElement), 1, Trim(dvModuleData(j).Item("InsertAfter").ToString).Length) <> dvModuleData(j).Item("InsertAfter").ToString Then
                                        Exit For
                                    End If
                                End If

                                If Mid(Trim(strFindElement), 1, Trim(dvModuleData(j).Item("FindElement").ToString).Length) <> dvModuleData(j).Item("FindElement").ToString Then
                                    swxmlFile.WriteLine(dvModuleData(j).Item("InsertElement").ToString)
                                    strFindElement = dvModuleData(j).Item("FindElement").ToString
                                End If
                            Next

                            strFindElement = ""
                            dvModuleData.RowFilter = ""
                        End If
                    End If
                End If

            Next

            ' Writes the current line, possibly the closing tag reached above, then advances.
            swxmlFile.WriteLine(strReadLine)
            strReadLine = srxmlFile.ReadLine
        Loop

        ' The loop ends when EndOfStream turns true after a read, so the last line read is still
        ' pending and is written here.
        swxmlFile.WriteLine(strReadLine)
        swxmlFile.Flush()
        swxmlFile.Close()
        srxmlFile.Close()
        ' The input is deleted only after both streams close, leaving the output as the only copy.
        IO.File.Delete(strInputFile)
    End Sub

    ''' <summary>
    ''' Moves the element block from ElementStart to ElementEnd ahead of the lines that run from the
    ''' InsertBefore line up to it, then hands the buffered rest of the file to XMLOrderingExtra.
    ''' Only the first match is handled here.
    ''' </summary>
    Private Sub XMLOrderingOld(ByVal strInputFile As String, ByVal strOutputFile As String, ByVal strTableName As String)
        Dim strReadLine As String
        Dim strWriteContent, strPrevReadContent As String
        Dim srxmlFile As New IO.StreamReader(strInputFile)
        Dim swxmlFile As New IO.StreamWriter(strOutputFile, False)
        Dim v() As String
        Dim Index As Integer

        strReadLine = srxmlFile.ReadLine

        Do While srxmlFile.EndOfStream = False
            For i = 0 To dsDll.Tables(strTableName).Rows.Count - 1
                If InStr(Trim(strReadLine), dsDll.Tables(strTableName).Rows(i).Item("InsertBefore").ToString) > 0 Then
                    ' Lines up to ElementStart are held in strWriteContent instead of being
                    ' written, which is what moves the element ahead of them.
                    Do Until Not (Trim(strReadLine) <> dsDll.Tables(strTableName).Rows(i).Item("ElementStart").ToString)
                        strWriteContent = strWriteContent & vbNewLine & strReadLine
                        strReadLine = srxmlFile.ReadLine
                    Loop

                    ' Lines from ElementStart up to ElementEnd go straight to the output.
                    Do Until Not (Trim(strReadLine) <> dsDll.Tables(strTableName).Rows(i).Item("ElementEnd").ToString)
                        swxmlFile.WriteLine(strReadLine)
                        strReadLine = srxmlFile.ReadLine
                    Loop

                    swxmlFile.WriteLine(strReadLine)
                    strReadLine = srxmlFile.ReadLine

                    ' The rest of the file is buffered, and strPrevReadContent keeps the last line
                    ' added. The final line stays in strReadLine and is written after the main
                    ' loop.
                    Do While srxmlFile.EndOfStream <> True
                        strPrevReadContent = strReadLine
                        strWriteContent = strWriteContent & vbNewLine & strReadLine
                        strReadLine = srxmlFile.ReadLine
                    Loop

                    v = strWriteContent.Split(vbNewLine)

                    ' strWriteContent starts empty and every line is prefixed with vbNewLine, so
                    ' the first split element is normally blank and the first buffered line sits
                    ' at index 1.
                    If v(0) = "" Then
                        Index = 1
                    Else
                        Index = 0
                    End If

                    ' If the buffered content starts with another ElementStart, i is decremented,
                    ' so XMLOrderingExtra receives i + 1, the same rule, again. Otherwise it
                    ' continues from the next rule.
                    If InStr(Trim(v(Index)), dsDll.Tables(strTableName).Rows(i).Item("ElementStart").ToString) > 0 Then
                        i = i - 1
                    Else
                        ' When MultipleRow is "Y", lines are copied straight through until the
                        ' Parent line.
                        If dsDll.Tables(strTableName).Rows(i).Item("MultipleRow").ToString = "Y" Then
                            Do Until Not (strReadLine.Trim <> dsDll.Tables(strTableName).Rows(i).Item("Parent").ToString)
                                swxmlFile.WriteLine(strReadLine)
                                strReadLine = srxmlFile.ReadLine
                                j = j + 1
                            Loop
                        End If
                    End If

                    ' Passes the buffered lines, the open writer, the rule index to start from and
                    ' the table name.
                    XMLOrderingExtra(strWriteContent.Split(vbNewLine), swxmlFile, i + 1, strTableName)
                    swxmlFile.WriteLine(strPrevReadContent)
                    ' Exit Do skips the copy at the bottom of the loop, so after the first match
                    ' only the final line is written below.
                    Exit Do
                End If
            Next

            swxmlFile.WriteLine(strReadLine)
            strReadLine = srxmlFile.ReadLine
        Loop

        swxmlFile.WriteLine(strReadLine)
        swxmlFile.Flush()
        swxmlFile.Close()
        srxmlFile.Close()
        IO.File.Delete(strInputFile)
    End Sub

End Class
