' These helpers prepare form data for XML output, driven by rule tables in CommonModule.dsDll and
' the data set CommonModule.dsMain. XMLOrderingExtra reorders XML text lines and writes them to a
' StreamWriter. ReplaceDuplicateElements then renames placeholder tags in a written file and
' deletes the input. ManupulateTable and CheckPrimaryKeyofParent shape dsMain into nested
' parent/child tables with hidden integer keys. getColumnName turns a 1-based column number into
' spreadsheet letters, and releaseObject frees COM wrappers.
Imports System.IO
Imports SoftLicensingService
Imports TextToExcel.Lib
Partial Public Class frmMainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Moves elements within XML text lines. For each rule row from intCount on, lines from the one
    ''' containing InsertBefore are held back until the ElementStart line. The element is written at
    ''' once through ElementEnd, and the held lines follow it, so the element lands ahead of
    ''' InsertBefore. The tail is then handed recursively to the next rule with index i + 1. Rules
    ''' run in table order, so earlier rows act first.
    ''' </summary>
    Private Sub XMLOrderingExtra(ByVal strText() As String, ByRef strWriter As System.IO.StreamWriter, ByVal intCount As Integer, ByVal strTableName As String)

        Dim bolSkipLoop As Boolean
        Dim strRow As String
        Dim tempStr As String
        ' Index 0 is skipped because recursive callers pass a split of a newline-prefixed buffer,
        ' whose first item is empty. j always indexes the line after strRow.
        strRow = strText(1)
        j = 2
        While (j <= strText.Length - 1)
            For i = intCount To CommonModule.dsDll.Tables(strTableName).Rows.Count - 1
                ' InStr matches a substring, so InsertBefore can be part of a longer line, such as
                ' an opening tag with attributes.
                If InStr(Trim(strRow), CommonModule.dsDll.Tables(strTableName).Rows(i)("InsertBefore").ToString) > 0 Then ' Checking for the start of new element
                    ' Lines from InsertBefore up to, but not including, ElementStart go into
                    ' tempStr; they are written only after the moved element.
                    While strRow.Trim <> CommonModule.dsDll.Tables(strTableName).Rows(i)("ElementStart").ToString
                        tempStr = tempStr + vbNewLine + strRow

                        strRow = strText(j)
                        ' The input ran out before ElementStart. If only the form's closing tag is
                        ' left, the held text is passed on to the next row; else it is written
                        ' ahead of the last line.
                        If j = strText.Length - 1 Then 'Temp Parent Node for the child which is previously written
                            If strRow.Trim() = "</" + CommonModule.strFormNo + ">" Then
                                tempStr = tempStr + vbNewLine + strRow
                                XMLOrderingExtra(tempStr.Split(vbNewLine), strWriter, i + 1, strTableName)
                                bolSkipLoop = True
                            Else
                                strWriter.WriteLine(Mid(tempStr, Len(vbNewLine) + 1))
                            End If
                            Exit For
                        Else
                            j = j + 1
                        End If
                    End While
                    ' The element is written straight out from ElementStart through ElementEnd,
                    ' ahead of the held text.
                    While strRow.Trim <> CommonModule.dsDll.Tables(strTableName).Rows(i)("ElementEnd").ToString
                        strWriter.WriteLine(strRow)
                        strRow = strText(j)
                        j = j + 1
                    End While
                    strWriter.WriteLine(strRow)
                    ' The rest of the input is appended to the held text so the recursive call
                    ' sees everything still unwritten.
                    While j <> strText.Length
                        strRow = strText(j)
                        tempStr = tempStr + vbNewLine + strRow
                        j = j + 1
                    End While

                    Do
                        ' With MultipleRow "Y", the same rule is applied again to later
                        ' occurrences inside further Parent blocks held in tempStr.
                        If CommonModule.dsDll.Tables(strTableName).Rows(i)("MultipleRow").ToString = "Y" Then 'Checking for the existence of muultiple Rows
                            If InStr(Trim(tempStr), CommonModule.dsDll.Tables(strTableName).Rows(i)("Parent").ToString) > 0 Then
                                Dim arrayRows As String()
                                arrayRows = tempStr.Split(vbNewLine)
                                Dim count As Integer
                                tempStr = ""

                                ' Restarting count at 1 skips the empty first piece, as at the top
                                ' of the method.
                                If arrayRows(0) = "" Then 'FOR CHECKING THE EMPTY ROW IN BEGINING. THIS IS DUE TO SPLITING WITH vbnewline
                                    count = 1
                                Else
                                    count = 0
                                End If
                                While arrayRows(count).Trim <> CommonModule.dsDll.Tables(strTableName).Rows(i)("Parent").ToString
                                    strWriter.WriteLine(arrayRows(count))
                                    count = count + 1
                                End While
                                strRow = arrayRows(count)
                                count = count + 1
                                ' Lines between Parent and the next InsertBefore are written
                                ' unchanged, since only text after InsertBefore is held back.
                                While InStr(Trim(strRow), CommonModule.dsDll.Tables(strTableName).Rows(i)("InsertBefore").ToString) <= 0 'Checking for the start of new element
                                    strWriter.WriteLine(strRow)
                                    strRow = arrayRows(count)
                                    count = count + 1
                                End While
                                While strRow.Trim <> CommonModule.dsDll.Tables(strTableName).Rows(i)("ElementStart").ToString
                                    tempStr = tempStr + vbNewLine + strRow

                                    strRow = arrayRows(count)
                                    If count = arrayRows.Length - 1 Then 'Temp Parent Node for the child which is previously written
                                        If strRow.Trim() = "</" + CommonModule.strFormNo + ">" Then
                                            tempStr = tempStr + vbNewLine + strRow

                                            XMLOrderingExtra(tempStr.Split(vbNewLine), strWriter, i + 1, strTableName)
                                            bolSkipLoop = True
                                        Else
                                            strWriter.WriteLine(Mid(tempStr, Len(vbNewLine) + 1))
                                            strWriter.WriteLine(strRow)
                                            bolSkipLoop = True
                                        End If
                                        Exit For
                                    Else
                                        count = count + 1
                                    End If
                                End While
                                While strRow.Trim <> CommonModule.dsDll.Tables(strTableName).Rows(i)("ElementEnd").ToString
                                    strWriter.WriteLine(strRow)
                                    strRow = arrayRows(count)
                                    count = count + 1
                                End While
                                strWriter.WriteLine(strRow)
                                While count <> arrayRows.Length
                                    strRow = arrayRows(count)
                                    tempStr = tempStr + vbNewLine + strRow
                                    count = count + 1
                                End While
                            ElseIf InStr(Trim(tempStr), "</" + Mid(CommonModule.dsDll.Tables(strTableName).Rows(i)("Parent").ToString, 2)) > 0 Then
                                Dim arrayRows As String()
                                arrayRows = tempStr.Split(vbNewLine)
                                Dim count As Integer
                                tempStr = ""

                                If arrayRows(0) = "" Then 'FOR CHECKING THE EMPTY ROW IN BEGINING. THIS IS DUE TO SPLITING WITH vbnewline
                                    count = 1
                                Else
                                    count = 0
                                End If
                                While arrayRows(count).Trim <> "</" + Mid(CommonModule.dsDll.Tables(strTableName).Rows(i)("Parent").ToString, 2)
                                    strWriter.WriteLine(arrayRows(count))
                                    count = count + 1
                                End While
                                strRow = arrayRows(count)
                                strWriter.WriteLine(strRow)
                                count = count + 1
                                tempStr = ""
                                While count <> arrayRows.Length
                                    strRow = arrayRows(count)
                                    tempStr = tempStr + vbNewLine + strRow
                                    count = count + 1
                                End While
                                Exit Do

                            End If
                        End If
                        Dim arrayRows1 As String()
                        arrayRows1 = tempStr.Split(vbNewLine)
                        Dim count1 As Integer
                        If arrayRows1(0) = "" Then 'FOR CHECKING THE EMPTY ROW IN BEGINING. THIS IS DUE TO SPLITING WITH vbnewline
                            count1 = 1
                        Else
                            count1 = 0
                        End If
                        ' If the held text now begins with ElementStart, i is lowered so the
                        ' recursive call, which adds 1, applies this same rule again.
                        If InStr(Trim(arrayRows1(count1)), CommonModule.dsDll.Tables(strTableName).Rows(i)("ElementStart").ToString) > 0 Then
                            i = i - 1
                        ElseIf CommonModule.dsDll.Tables(strTableName).Rows(i)("MultipleRow").ToString = "Y" AndAlso InStr(Trim(tempStr), Mid(CommonModule.dsDll.Tables(strTableName).Rows(i)("Parent").ToString, 2)) > 0 Then
                            Continue Do
                        End If
                        Exit Do
                    Loop

                    ' The held text goes to the next rule. The recursive call writes it, so this
                    ' call must not write those lines itself.
                    XMLOrderingExtra(tempStr.Split(vbNewLine), strWriter, i + 1, strTableName)
                    bolSkipLoop = True
                End If
            Next

            ' Once a recursive call has taken the remaining lines, writing further here would
            ' output them twice.
            If (bolSkipLoop = True) Then Exit While
            ' No rule matched this line, so it is copied unchanged and the next line is read.
            strWriter.WriteLine(strRow)
            strRow = strText(j)
            j = j + 1

        End While
    End Sub
    ''' <summary>
    ''' Replaces column strTableNewName of table strTableName with a nested child table of the same
    ''' name. The child holds the text as simple content and links to the parent through a hidden
    ''' auto-increment key named strTableName + "_Id".
    ''' </summary>
    Private Sub ManupulateTable(ByVal strTableName As String, ByVal strTableNewName As String, ByVal intColumnindex As Integer)
        Dim columnMove As New DataColumn
        Dim newColumn1 As New DataColumn, newColumn2 As New DataColumn
        Dim dsMainBack As New DataTable, dsMainCopyBack As New DataTable
        columnMove = CommonModule.dsMain.Tables(strTableName).Columns(strTableNewName)
        ' Removal is by intColumnindex, so the caller must pass the ordinal of the column being
        ' replaced.
        CommonModule.dsMain.Tables(strTableName).Columns.RemoveAt(intColumnindex)
        newColumn1.ColumnName = strTableName + "_Id"
        newColumn1.DataType = Type.GetType("System.Int32")
        newColumn1.AutoIncrement = True
        ' Hidden mapping keeps the key out of the written XML, while the nested relation still
        ' places child elements under their parent.
        newColumn1.ColumnMapping = MappingType.Hidden
        CommonModule.dsMain.Tables(strTableName).Columns.Add(newColumn1)

        Dim primarykey2(1) As DataColumn
        primarykey2(0) = CommonModule.dsMain.Tables(strTableName).Columns(strTableName + "_Id")
        CommonModule.dsMain.Tables(strTableName).PrimaryKey = primarykey2

        ' After Add, the new key is the last column; this moves it to second-last, one place
        ' before the former last column.
        CommonModule.dsMain.Tables(strTableName).Columns(strTableName + "_Id").SetOrdinal(CommonModule.dsMain.Tables(strTableName).Columns.Count - 2)

        Dim mainTableBack As New DataTable(strTableNewName)

        newColumn2.ColumnName = strTableNewName + "_Text"
        newColumn2.DataType = Type.GetType("System.String")
        ' SimpleContent makes the column's value the text of the child element rather than a
        ' sub-element.
        newColumn2.ColumnMapping = MappingType.SimpleContent

        Dim newColumn4 As New DataColumn
        newColumn4.ColumnName = strTableName + "_Id"
        newColumn4.DataType = Type.GetType("System.Int32")
        newColumn4.ColumnMapping = MappingType.Hidden

        mainTableBack.Columns.Add(newColumn2)
        mainTableBack.Columns.Add(newColumn4)
        CommonModule.dsMain.Tables.Add(mainTableBack)

        Dim foreKey As New ForeignKeyConstraint(CommonModule.dsMain.Tables(strTableName).Columns(strTableName & "_Id"), CommonModule.dsMain.Tables(strTableNewName).Columns(strTableName & "_Id"))
        CommonModule.dsMain.Tables(strTableNewName).Constraints.Add(foreKey)

        Dim relationName As String = strTableName & "_" & strTableNewName
        Dim ParentColumn As DataColumn = CommonModule.dsMain.Tables(strTableName).Columns(strTableName & "_Id")
        Dim ChildColumn As DataColumn = CommonModule.dsMain.Tables(strTableNewName).Columns(strTableName & "_Id")
        ' The fourth argument creates constraints, and Nested = True makes WriteXml write child
        ' rows inside their parent row's element.
        Dim myDataRelation As New DataRelation(relationName, ParentColumn, ChildColumn, True)
        CommonModule.dsMain.Tables(strTableNewName).ParentRelations.Add(myDataRelation)
        CommonModule.dsMain.Tables(strTableNewName).ParentRelations(strTableName + "_" + strTableNewName).Nested = True

    End Sub
    ''' <summary>
    ''' Releases a COM runtime wrapper and forces a garbage collection. Errors from the release are
    ''' swallowed so cleanup can continue.
    ''' </summary>
    Private Sub releaseObject(ByVal obj As Object)
        Try
            System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            GC.Collect()
        End Try
    End Sub

    ''' <summary>
    ''' Reads the whole input file and swaps each DummyElement tag for its ActualElement tag. It
    ''' writes the result to strOutputFile and then deletes the input file.
    ''' </summary>
    Private Sub ReplaceDuplicateElements(ByVal strInputFile As String, ByVal strOutputFile As String, ByVal strTableName As String)

        Dim sr As New StreamReader(strInputFile)
        Dim sw As New StreamWriter(strOutputFile, False)
        Dim content As String = sr.ReadToEnd
        For i = 0 To CommonModule.dsDll.Tables(strTableName).Rows.Count - 1
            ' Start 1 and count -1 replace every occurrence, and CompareMethod.Text ignores case.
            ' Only bare tags without attributes match, because the search includes ">".
            content = Replace(content, "<" + CommonModule.dsDll.Tables(strTableName).Rows(i)("DummyElement").ToString + ">", "<" + CommonModule.dsDll.Tables(strTableName).Rows(i)("ActualElement").ToString + ">", 1, -1, CompareMethod.Text)
            content = Replace(content, "</" + CommonModule.dsDll.Tables(strTableName).Rows(i)("DummyElement").ToString + ">", "</" + CommonModule.dsDll.Tables(strTableName).Rows(i)("ActualElement").ToString + ">", 1, -1, CompareMethod.Text)
        Next
        sw.Write(content)
        sw.Flush()
        sw.Close()
        sr.Close()
        ' The input is deleted only after both streams are closed. If any step before fails, the
        ' input file remains.
        File.Delete(strInputFile)
    End Sub
    ''' <summary>
    ''' Converts a 1-based column number to letters. For example, 28 gives Multiplier = Truncate(27
    ''' / 26) = 1, so "A", and SingleChar = 27 Mod 26 + 1 = 2, so "B", making "AB". The value 702
    ''' gives "ZZ", and 0 gives an empty string.
    ''' </summary>
    Private Function getColumnName(ByVal intcolumnindex As Integer) As String
        Dim MultiplierStr, SingleCharStr As String
        Dim Multiplier As Integer
        Dim SingleChar As Integer
        Multiplier = Math.Truncate((intcolumnindex - 1) / 26)
        SingleChar = ((intcolumnindex - 1) Mod 26) + 1
        If Multiplier > 0 Then
            MultiplierStr = Chr(Multiplier + 64)
        Else
            MultiplierStr = ""
        End If

        If SingleChar > 0 Then
            SingleCharStr = Chr(SingleChar + 64)
        Else
            SingleCharStr = ""
        End If
        Return (MultiplierStr + SingleCharStr)
    End Function
    ''' <summary>
    ''' Looks up the parent of strElementName in ParentMapping. Only the first match is used. If
    ''' that parent table in dsMain has no rows, it adds one row whose key columns hold 0, giving
    ''' child rows with key 0 a parent row to point to.
    ''' </summary>
    Private Sub CheckPrimaryKeyofParent(ByVal strElementName As String)
        Dim dv As New DataView(CommonModule.dsDllCopy.Tables("ParentMapping"))
        ' Single quotes are doubled so element names containing an apostrophe do not break the
        ' RowFilter expression.
        dv.RowFilter = "ChildName = '" + Replace(strElementName, "'", "''") + "'"
        If dv.Count > 0 Then
            If CommonModule.dsMain.Tables(dv.Item(0)("ParentName").ToString).Rows.Count = 0 Then

                Dim dr As DataRow
                dr = CommonModule.dsMain.Tables(dv.Item(0)("ParentName").ToString).NewRow
                If dr.Table.Columns.Contains(dv.Item(0)("ParentName").ToString + "_Id") = True Then
                    dr.Item(dv.Item(0)("ParentName").ToString + "_Id") = "0"
                End If
                ' Only tables that carry the root id column get it filled, so parents lacking
                ' either column still receive a row.
                If dr.Table.Columns.Contains(strRootElementId) = True Then
                    dr.Item(strRootElementId) = "0"
                End If
                CommonModule.dsMain.Tables(dv.Item(0)("ParentName").ToString).Rows.Add(dr)


            End If
        End If
    End Sub
End Class
