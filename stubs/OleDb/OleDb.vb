' Stand-in for the OLE DB provider (System.Data.OleDb), which Mono does not have: the called members
' of its connection, command, parameters, reader and adapter. A Jet database (the program's .dll
' databases) is a SQLite file, reached through Mono.Data.Sqlite; Jet's "SELECT TOP n" is passed on
' as SQLite's LIMIT. OLE DB binds "?" by position and so does this stand-in. A connection whose
' Extended Properties name Excel reads a worksheet of an .xls as a table through NPOI, as Jet does:
' "SELECT * FROM [Sheet$]", the first row gives the column names, every value is text (IMEX=1): a
' formula's value, a number in full, a date as that date, as the program reads them.
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite
Imports NPOI.SS.UserModel

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection

        Friend Sqlite As SqliteConnection
        Friend Workbook As IWorkbook

        Public Sub New()
        End Sub

        Public Sub New(ByVal connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Public Property ConnectionString As String

        Public ReadOnly Property State As ConnectionState
            Get
                If Workbook IsNot Nothing Then Return ConnectionState.Open
                If Sqlite Is Nothing Then Return ConnectionState.Closed
                Return Sqlite.State
            End Get
        End Property

        ''' <summary>The file named by "Data Source=", with this machine's path separator.</summary>
        Friend ReadOnly Property DataSource As String
            Get
                Dim m As Match = Regex.Match(ConnectionString, "Data Source=([^;]*)", RegexOptions.IgnoreCase)
                Return m.Groups(1).Value.Trim().Replace("\"c, IO.Path.DirectorySeparatorChar)
            End Get
        End Property

        Public Sub Open()
            If Regex.IsMatch(ConnectionString, "Extended Properties\s*=\s*""?Excel", RegexOptions.IgnoreCase) Then
                Using stream As New IO.FileStream(DataSource, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite)
                    Workbook = New NPOI.HSSF.UserModel.HSSFWorkbook(stream)
                End Using
                Return
            End If
            Sqlite = New SqliteConnection("Data Source=" & DataSource & ";FailIfMissing=True")
            Sqlite.Open()
        End Sub

        Public Sub Close()
            Workbook = Nothing
            If Sqlite IsNot Nothing Then Sqlite.Close()
        End Sub

        ''' <summary>
        ''' The worksheet that "SELECT * FROM [name$]" names, as Jet reads it: one column per column
        ''' of the used range, named by the first row (F1, F2 ... where it is blank), then a row per
        ''' sheet row, values as CellValue gives them, empty cells as DBNull.
        ''' </summary>
        Friend Function ReadSheet(ByVal sql As String) As DataTable
            Dim strSheet As String = Regex.Match(sql, "\[(.*?)\$").Groups(1).Value
            Dim sheet As ISheet = Workbook.GetSheet(strSheet)
            If sheet Is Nothing Then Throw New InvalidOperationException("The Microsoft Jet database engine could not find the object '" & strSheet & "$'.")
            Dim formatter As New DataFormatter()
            Dim intCols As Integer = 0
            For Each r As IRow In sheet
                intCols = Math.Max(intCols, r.LastCellNum)
            Next
            Dim dt As New DataTable(strSheet)
            Dim header As IRow = sheet.GetRow(sheet.FirstRowNum)
            For c As Integer = 0 To intCols - 1
                Dim strName As String = If(header Is Nothing, "", formatter.FormatCellValue(header.GetCell(c)))
                If strName = "" Or dt.Columns.Contains(strName) Then strName = "F" & (c + 1)
                dt.Columns.Add(strName)
            Next
            For r As Integer = sheet.FirstRowNum + 1 To sheet.LastRowNum
                Dim dr As DataRow = dt.NewRow()
                Dim row As IRow = sheet.GetRow(r)
                For c As Integer = 0 To intCols - 1
                    Dim value As Object = If(row Is Nothing, Nothing, CellValue(row.GetCell(c)))
                    If value IsNot Nothing AndAlso value.ToString() <> "" Then dr(c) = value
                Next
                dt.Rows.Add(dr)
            Next
            Return dt
        End Function

        ''' <summary>
        ''' What Jet hands on for a cell: a formula's cached value, a number as a Double, a date cell
        ''' as a Date, text as text; Nothing for an empty or error cell. The text columns of the
        ''' table render a number in full and a date in the current culture.
        ''' </summary>
        Private Shared Function CellValue(ByVal cell As ICell) As Object
            If cell Is Nothing Then Return Nothing
            Dim type As CellType = If(cell.CellType = CellType.Formula, cell.CachedFormulaResultType, cell.CellType)
            Select Case type
                Case CellType.Numeric
                    If DateUtil.IsCellDateFormatted(cell) Then Return cell.DateCellValue
                    Return cell.NumericCellValue
                Case CellType.String
                    Return cell.StringCellValue
                Case CellType.Boolean
                    Return cell.BooleanCellValue
            End Select
            Return Nothing
        End Function
    End Class

    Public Class OleDbParameter
        Public Sub New(ByVal name As String, ByVal value As Object)
            ParameterName = name
            Me.Value = value
        End Sub

        Public Property ParameterName As String
        Public Property Value As Object
    End Class

    Public Class OleDbParameterCollection
        Inherits Collections.Generic.List(Of OleDbParameter)

        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As OleDbParameter
            Dim p As New OleDbParameter(parameterName, value)
            Add(p)
            Return p
        End Function
    End Class

    Public Class OleDbCommand
        Implements IDisposable

        Public Sub New()
        End Sub

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            CommandText = cmdText
            Me.Connection = connection
        End Sub

        Public Property CommandText As String
        Public Property Connection As OleDbConnection
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        ''' <summary>The SQLite command for this text and its parameters, in order.</summary>
        Friend Function ToSqlite() As SqliteCommand
            Dim sql As String = Regex.Replace(CommandText, "^(\s*select\s+(?:distinct\s+)?)top\s+(\d+)\s+(.*)$", "$1$3 LIMIT $2", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            Dim cmd As New SqliteCommand(sql, Connection.Sqlite)
            For Each p As OleDbParameter In Parameters
                cmd.Parameters.Add(New SqliteParameter With {.Value = p.Value})
            Next
            Return cmd
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(ToSqlite().ExecuteReader())
        End Function

        Public Function ExecuteNonQuery() As Integer
            Return ToSqlite().ExecuteNonQuery()
        End Function

        Public Function ExecuteScalar() As Object
            Return ToSqlite().ExecuteScalar()
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class OleDbDataReader

        Private ReadOnly reader As IDataReader
        Private ReadOnly blnHasRows As Boolean

        Friend Sub New(ByVal reader As SqliteDataReader)
            Me.reader = reader
            blnHasRows = reader.HasRows
        End Sub

        Public ReadOnly Property HasRows As Boolean
            Get
                Return blnHasRows
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return reader(name)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal ordinal As Integer) As Object
            Get
                Return reader(ordinal)
            End Get
        End Property

        Public Function Read() As Boolean
            Return reader.Read()
        End Function

        Public Sub Close()
            reader.Close()
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Implements IDisposable

        Public Sub New(ByVal selectCommand As OleDbCommand)
            Me.SelectCommand = selectCommand
        End Sub

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            SelectCommand = New OleDbCommand(selectCommandText, selectConnection)
        End Sub

        Public Property SelectCommand As OleDbCommand

        ''' <summary>
        ''' Adds the rows to the table named srcTable (made when absent); a closed connection is
        ''' opened for the read and closed again.
        ''' </summary>
        Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Dim connection As OleDbConnection = SelectCommand.Connection
            Dim blnOpened As Boolean = connection.State <> ConnectionState.Open
            If blnOpened Then connection.Open()
            Try
                If connection.Workbook IsNot Nothing Then
                    Dim dt As DataTable = connection.ReadSheet(SelectCommand.CommandText)
                    dt.TableName = srcTable
                    dataSet.Merge(dt, False, MissingSchemaAction.Add)
                    Return dt.Rows.Count
                End If
                Return New SqliteDataAdapter(SelectCommand.ToSqlite()).Fill(dataSet, srcTable)
            Finally
                If blnOpened Then connection.Close()
            End Try
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class
End Namespace
