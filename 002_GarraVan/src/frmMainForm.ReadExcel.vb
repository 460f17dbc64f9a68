' Builds in-memory data for the form. UpdateParentTable uses the ParentMapping configuration in
' dsDllCopy to add rows to parent tables in dsMain for a child element, so that child rows have a
' parent row to point at. ReadExcelData loads the worksheets named in a table into dsExcel through
' the Jet OLE DB provider. Any read error it cannot recover from shows a message, releases the
' Excel objects and ends the application.
Imports System
Imports System.Data
Imports System.Drawing
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.IO.File
Imports System.Data.OleDb
Imports System.Security.AccessControl
Imports System.Security.Principal


Partial Public Class frmMainForm
    Inherits System.Windows.Forms.Form

#Region "To update Parent table for normal mode"
    ''' <summary>
    ''' Returns the name of the last parent mapped to strElementName, or an empty string when no
    ''' mapping exists or an error occurs. blnMultiRow and intCount decide whether a parent table
    ''' that already has rows gets another one.
    ''' </summary>
    Private Function UpdateParentTable(ByVal strElementName As String, ByVal blnMultiRow As Boolean, ByVal intCount As Integer) As String
        Try
            Dim drMain As DataRow
            Dim dvConfig As New DataView(dsDllCopy.Tables("ParentMapping"))
            ' Selects every mapping row whose child is this element, so one child can have several
            ' parents.
            dvConfig.RowFilter = "ChildName = '" & strElementName & "'"
            If dvConfig.Count > 0 Then
                For i As Integer = 0 To dvConfig.Count - 1
                    If dsMain.Tables(strElementName).Columns.Contains(dvConfig(i)("ParentName").ToString & "_Id") Then
                        If dsMain.Tables(strElementName).Rows.Count > 0 Then
                            ' Only the child's most recent row is checked; a null parent key there
                            ' is set to "0" after CheckPrimaryKeyofParent runs.
                            If IsDBNull(dsMain.Tables(strElementName).Rows(dsMain.Tables(strElementName).Rows.Count - 1)(dvConfig(i)("ParentName").ToString & "_Id")) Then
                                CheckPrimaryKeyofParent(strElementName)
                                dsMain.Tables(strElementName).Rows(dsMain.Tables(strElementName).Rows.Count - 1)(dvConfig(i)("ParentName").ToString & "_Id") = "0"
                            End If
                        End If
                    End If

                    ' An empty parent table gets its first row, with both its own key and the root
                    ' key set to "0".
                    If dsMain.Tables(dvConfig(i)("ParentName").ToString).Rows.Count = 0 Then
                        drMain = dsMain.Tables(dvConfig(i)("ParentName").ToString).NewRow()
                        If drMain.Table.Columns.Contains(dvConfig(i)("ParentName").ToString & "_Id") Then drMain(dvConfig(i)("ParentName").ToString & "_Id") = "0"
                        If drMain.Table.Columns.Contains(strRootElementId) Then drMain(strRootElementId) = "0"
                        dsMain.Tables(dvConfig(i)("ParentName").ToString).Rows.Add(drMain)
                    Else
                        If blnMultiRow = True And dsMain.Tables(dvConfig(i)("ParentName").ToString).Rows.Count = intCount Then
                            ' Inside this branch the parent already has rows, so this only stops
                            ' extra rows from being added to the root element's table.
                            If Not (dvConfig(i)("ParentName").ToString = strRootElement And dsMain.Tables(dvConfig(i)("ParentName").ToString).Rows.Count > 0) Then
                                drMain = dsMain.Tables(dvConfig(i)("ParentName").ToString).NewRow()
                                ' The new key equals the existing row count, so keys run 0, 1, 2
                                ' and so on; with 2 rows and intCount 2, the added row gets key 2.
                                If drMain.Table.Columns.Contains(dvConfig(i)("ParentName").ToString & "_Id") Then drMain(dvConfig(i)("ParentName").ToString & "_Id") = dsMain.Tables(dvConfig(i)("ParentName").ToString).Rows.Count
                                If drMain.Table.Columns.Contains(strRootElementId) Then drMain(strRootElementId) = "0"
                                dsMain.Tables(dvConfig(i)("ParentName").ToString).Rows.Add(drMain)
                            End If
                        End If
                    End If

                    ' Overwritten on each pass, so with several parents only the last one is
                    ' returned.
                    UpdateParentTable = dvConfig(i)("ParentName").ToString
                Next
            Else
                UpdateParentTable = ""
            End If
            dvConfig.RowFilter = ""
        Catch ex As Exception
            MessageBox.Show("Update Parent Table :- " & ex.Message, strMessageboxCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return ""
        End Try
    End Function
#End Region
    'Getting the data From the excel
    Private Sub ReadExcelData(ByVal strTempExcelPath As String, ByVal datatable As DataTable)
        Dim oleadapter As OleDbDataAdapter
        Dim oleconn As OleDbConnection
        Dim strExcelSheetName As String
        Dim strSourceConnection As String
        Dim SqlQuery As Object
        Dim SqlQueryRetry As Object
        Dim intCounter As Integer

        oleconn = New OleDbConnection
        intCounter = 0

        Try
            ' Excel 8.0 means the workbook is read in the older .xls format. IMEX=1 makes the
            ' provider read columns with mixed data types as text.
            strSourceConnection = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & strTempExcelPath & ";Extended Properties=""Excel 8.0;IMEX=1"""
            oleconn = New OleDbConnection(strSourceConnection)
            oleconn.Open()
            For i = 0 To datatable.Rows.Count - 1
                Try
                    strExcelSheetName = datatable.Rows(i)(0).ToString
                    ' The trailing $ points the query at the whole worksheet; each sheet fills a
                    ' dsExcel table with the same name.
                    SqlQuery = "SELECT * FROM [" & datatable.Rows(i)(0) & "$]"
                    oleadapter = New OleDbDataAdapter(SqlQuery, oleconn)
                    oleadapter.Fill(dsExcel, datatable.Rows(i)(0))
                    oleadapter.Dispose()
                Catch exp As Exception
                    ' When the sheet has too many fields, it is read again using only columns A
                    ' through CZ.
                    If exp.Message = "Too many fields defined." Then

                        strExcelSheetName = datatable.Rows(i)(0).ToString
                        SqlQueryRetry = "SELECT * FROM [" & datatable.Rows(i)(0) & "$A1:CZ]"
                        oleadapter = New OleDbDataAdapter(SqlQueryRetry, oleconn)
                        ' This retry is outside the inner Try, so any failure here goes to the
                        ' outer handler, which ends the application.
                        oleadapter.Fill(dsExcel, datatable.Rows(i)(0))
                        oleadapter.Dispose()

                    Else
                        If oleconn.State = ConnectionState.Open Then oleconn.Close()
                        MessageBox.Show("Reading Excel sheet- " & strExcelSheetName & ". Error Description-" & exp.Message, strMessageboxCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ' End stops the whole application right away, so the caller never gets
                        ' control back after an error here.
                        KillProcess()
                        releaseObject(objWorkBook)
                        releaseObject(objExcel)
                        End
                    End If
                End Try
            Next
            oleconn.Close()
        Catch ex As Exception
            If oleconn.State = ConnectionState.Open Then oleconn.Close()
            ' If the failure happened before the first sheet was read, the message shows no sheet
            ' name.
            MessageBox.Show("Reading Excel sheet- " & strExcelSheetName & ". Error Description-" & ex.Message, strMessageboxCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)
            KillProcess()
            releaseObject(objWorkBook)
            releaseObject(objExcel)
            End
        End Try

    End Sub
End Class
