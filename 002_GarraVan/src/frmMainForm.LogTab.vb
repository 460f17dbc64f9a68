' Serves the log tab. One handler opens the bundled release-note PDF after checking it exists and
' asking whether a PDF reader is installed. ReadLog parses the comma-separated success log into a
' DataTable, binds it to dgSummary newest-first and shows how many rows were kept.
Imports System.IO
Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports System.Runtime.InteropServices.Marshal
Imports System.Xml

Partial Public Class frmMainForm
    Inherits System.Windows.Forms.Form

    Private Sub lblReleaseNotes_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblReleaseNotes.LinkClicked

        ' A missing file stops here with an error, so the user is never asked about a reader for a
        ' note that cannot be opened.
        If Not (IO.File.Exists(Application.StartupPath & "\ReleaseNote.pdf")) Then
            MessageBox.Show("Could not find Release Note.", CommonModule.strMessageboxCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If DialogResult.Yes = MessageBox.Show("This Release Note requires Adobe Reader. Do you have the required application on your machine?", CommonModule.strMessageboxCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) Then
            ' Process.Start on a document path opens it with whatever application the shell
            ' associates with PDF files.
            System.Diagnostics.Process.Start(Application.StartupPath & "\ReleaseNote.pdf")
        Else
            If DialogResult.Yes = MessageBox.Show("Do you want to download Adobe Reader?", CommonModule.strMessageboxCaption, MessageBoxButtons.YesNo, MessageBoxIcon.Question) Then
                System.Diagnostics.Process.Start("http://www.adobe.com")
            Else
                Exit Sub
            End If
        End If

    End Sub

    'Reads the Interop.XMLSuccess.dll file and summarizes the data in the log file
    Private Sub ReadLog()

        ' If the log is absent, only the count label is reset, so the grid keeps whatever it
        ' showed before.
        If Not (File.Exists(strAppPath & "\Interop.XMLSuccess.dll")) Then
            MessageBox.Show("XML has not been generated yet.", CommonModule.strMessageboxCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
            lblTotatLogCount.Text = "0"
            Exit Sub
        End If
        ' Unbinding before rebuilding means the grid is emptied even when the new table ends up
        ' with no rows.
        dgSummary.DataSource = Nothing
        Dim Row As String()
        Dim logTable As New DataTable
        Dim dt As New DataColumn
        dt.ColumnName = "Date"
        dt.Caption = "Date"
        ' Typing this column as DateTime converts each date string as the row is added. The later
        ' descending sort then orders by actual time rather than alphabetically; the other columns
        ' stay strings.
        dt.DataType = System.Type.GetType("System.DateTime")

        Dim frm As New DataColumn
        frm.ColumnName = "Form No"
        frm.Caption = "Form No"

        Dim name As New DataColumn
        name.ColumnName = "Name"
        name.Caption = "Name"

        Dim pan As New DataColumn
        pan.ColumnName = "PAN"
        pan.Caption = "PAN"

        Dim assyr As New DataColumn
        assyr.ColumnName = "AssessmentYr"
        assyr.Caption = "AssessmentYr"

        logTable.Columns.Add(dt)
        logTable.Columns.Add(frm)
        logTable.Columns.Add(name)
        logTable.Columns.Add(pan)
        logTable.Columns.Add(assyr)

        Dim objReader As New StreamReader(strAppPath & "\Interop.XMLSuccess.dll")
        Dim sLine As String = ""

        Do Until objReader.EndOfStream
            sLine = objReader.ReadLine()

            ' The split has no quoting, so every comma in a line starts a new field.
            Row = sLine.Split(",")
            ' Fields are stored as date, PAN, name, assessment year, form number, and reordered
            ' here to match the column order. A line with fewer than five fields, or whose first
            ' is not a date, is skipped.
            If Row.Length >= 5 AndAlso IsDate(Row(0)) Then logTable.Rows.Add(Row(0), Row(4), Row(2), Row(1), Row(3))

        Loop

        objReader.Close()
        dgSummary.DataSource = logTable

        ' Column 0 is Date, so the newest entries appear first.
        dgSummary.Sort(dgSummary.Columns(0), System.ComponentModel.ListSortDirection.Descending)
        dgSummary.ScrollBars = ScrollBars.Both
        dgSummary.AutoResizeColumns()
        ' The count covers only lines that passed the length and date check, not every line in the
        ' file.
        lblTotatLogCount.Text = dgSummary.RowCount.ToString()

    End Sub

    Private Sub TabPage2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage2.Click

    End Sub

End Class
