' Runs the main window's events: loading it opens connITR on ITR.dll and fills both year lists,
' committing a year in cmbAY relists that year's forms in cmbFormNo, and choosing a form runs
' SetVariables to fill shared fields such as strTemplatePath, strSamplePath and conn. The template
' and sample buttons read those fields through OpenFormFile. connITR is opened only around each
' query and is closed again between events. Tabs are drawn here, and switching tabs updates the
' header and, on the last two tabs, reloads the log or the support page. Closing this window ends
' the process.
Imports System.IO
Imports Microsoft.Office.Interop
Imports System.Data.OleDb
Imports System.Xml
Imports System.Xml.XPath
Imports System.Windows.Forms
Imports System.Text.RegularExpressions
Imports System.Data.SqlClient
Imports System.Security.Cryptography

Partial Public Class frmMainForm
    Inherits System.Windows.Forms.Form

    Public WithEvents btnBrowseText As System.Windows.Forms.Button
    Public WithEvents Button1 As System.Windows.Forms.Button
    Public WithEvents cmdLauncheFTA As System.Windows.Forms.Button
    Public WithEvents cmdSamplePDf As System.Windows.Forms.Button
    ''' <summary>
    ''' Shows the support page, loaded each time the last tab is selected.
    ''' </summary>
    Private WithEvents wbSupports As System.Windows.Forms.WebBrowser

#Region "Form Events"
    Private Sub TabControl2_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles TabControl2.SelectedIndexChanged
        ' Cases are tried in order, so the fixed indexes 0 to 2 win over the computed ones; with
        ' nine tabs, index 7 reads the log and index 8 shows the support page.
        Select Case TabControl2.SelectedIndex
            Case 0
                lblHeader.Text = "Validate Excel and Generate XML"
            Case 1
                lblHeader.Text = "XML to PDF"
            Case 2
                lblHeader.Text = "XML To Excel / Older Version Excel To Latest Version Excel"
            Case TabControl2.TabCount - 2
                ReadLog()
                lblHeader.Text = TabControl2.SelectedTab.Text

            Case TabControl2.TabCount - 1
                ' strAppPath is set in frmMainForm_Load, so the page is looked for under the
                ' program's own folder.
                wbSupports.Navigate(strAppPath & "\HTML\Support.htm")
                lblHeader.Text = TabControl2.SelectedTab.Text
            Case Else
                lblHeader.Text = TabControl2.SelectedTab.Text

        End Select
    End Sub
    ''' <summary>
    ''' Only the selected tab gets a white background and red text; the others keep the colour the
    ''' event supplies.
    ''' </summary>
    Private Sub TabControl2_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles TabControl2.DrawItem
        Dim gr As Graphics = e.Graphics
        Dim tp As TabPage = TabControl2.TabPages(e.Index)
        Dim br As Brush
        Dim r As Rectangle = TabControl2.GetTabRect(e.Index)
        If (e.State = DrawItemState.Selected) Then
            br = New SolidBrush(Color.Red)
            gr.FillRectangle(Brushes.White, e.Bounds)

        Else
            br = New SolidBrush(e.ForeColor)
        End If
        ' Pixel units keep the caption at 12 pixels whatever the display's DPI setting.
        Dim f As New Drawing.Font("Arial", 12, FontStyle.Bold, GraphicsUnit.Pixel)
        Dim sf As New StringFormat()
        sf.Alignment = StringAlignment.Center
        sf.LineAlignment = StringAlignment.Center
        ' The text is centred in the tab's own rectangle from GetTabRect, while the white fill
        ' uses the event bounds.
        gr.DrawString(tp.Text, f, br, r, sf)
        ' Each paint creates its own brush, font and format, so they are freed here; Brushes.White
        ' is a shared system brush and is left alone.
        br.Dispose()
        f.Dispose()
        sf.Dispose()
    End Sub
    Private Sub cmdBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBack.Click
        ' Hiding rather than closing keeps FormClosed, which ends the program, from firing.
        Me.Hide()
        frmWelcome.Show()
    End Sub
    ''' <summary>
    ''' End stops the whole process at once, so closing this window quits even while frmWelcome is
    ''' hidden.
    ''' </summary>
    Private Sub frmMainForm_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        End
    End Sub
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        ' Exits the application by closing its open forms.
        Application.Exit()
    End Sub
    Private Sub btnBrowseExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseExcel.Click

        Try
            Dim od As New OpenFileDialog
            od.Filter = "Excel File (*.xls)|*.xls"
            If od.ShowDialog = Windows.Forms.DialogResult.OK Then
                Me.Cursor = Cursors.WaitCursor
                txtExcelFilePath.Text = od.FileName
                ' strExcelPath keeps the chosen path without surrounding spaces.
                strExcelPath = Trim(txtExcelFilePath.Text)
                Me.Cursor = Cursors.Default

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, strMessageboxCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    Private Sub cmbFormNo_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cmbFormNo.SelectedIndexChanged
        strFormNo = ""
        strFormNo = cmbFormNo.Text

        ' The form's settings depend on the year already in cmbAY, so a form chosen before a year
        ' finds no row and leaves every setting empty.
        SetVariables(strFormNo, cmbAY.Text)


        ' An empty path means SetVariables found no DllName, so a placeholder is shown instead.
        If Not strSamplePath = "" Then
            txtSamplePath.Text = strSamplePath
        Else
            txtSamplePath.Text = "Path For Sample"
        End If
        If Not strTemplatePath = "" Then
            txtTemplatePath.Text = strTemplatePath
        Else
            txtTemplatePath.Text = "Path for Template"
        End If
        ' Processes pending messages so the new paths and description appear at once.
        Application.DoEvents()

    End Sub
    Private Sub cmbFormNo_TextChanged(sender As Object, e As System.EventArgs) Handles cmbFormNo.TextChanged
        ' Typing only tracks the text; settings are reloaded only when an item is selected.
        strFormNo = ""
        strFormNo = cmbFormNo.Text
    End Sub
    Private Sub cmbAY_SelectionChangeCommitted(sender As Object, e As System.EventArgs) Handles cmbAY.SelectionChangeCommitted
        ' SelectionChangeCommitted fires on a user's choice, not when code sets the selection, so
        ' loading the years does not list forms.
        ListForms(cmbAY, cmbFormNo)
    End Sub
    ''' <summary>
    ''' Lists in cmbForms the active forms of the year chosen in cmbYear.
    ''' </summary>
    Private Sub ListForms(ByVal cmbYear As ComboBox, ByVal cmbForms As ComboBox)
        Dim cmdSel As OleDbCommand
        Dim drSel As OleDbDataReader
        cmdSel = New OleDbCommand
        ' Grouping gives one entry per form, ordered by its highest SrNo; OleDb binds the ? by
        ' position, not by the parameter name.
        cmdSel.CommandText = "SELECT FormNo,MAX(SrNo) from ITR where Active =-1 and Assyear = ? group by FormNo order by MAX(SrNo)"
        cmdSel.Parameters.AddWithValue("@Assyear", cmbYear.Text)
        cmdSel.Connection = connITR
        ' A run that failed before its Close leaves the shared connection open.
        If connITR.State = ConnectionState.Closed Then connITR.Open()
        drSel = cmdSel.ExecuteReader()
        ' Clearing first drops the previous year's forms before the new ones are added.
        cmbForms.Items.Clear()
        If drSel.HasRows Then
            Do While drSel.Read()
                cmbForms.Items.Add(drSel("FormNo").ToString)
            Loop
        End If
        drSel.Close()
        connITR.Close()
        cmdSel.Dispose()


    End Sub
    ''' <summary>
    ''' Opens ITR.dll beside the program, lists its assessment years in both year lists and
    ''' captions the tabs, which the tab control draws itself.
    ''' </summary>
    Private Sub frmMainForm_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        strAppPath = Application.StartupPath
        ' The Jet 4.0 provider runs only in a 32-bit process.
        connITR = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & strAppPath & "\" & strITRDatabase)
        TabPage5.Text = "Generate XML"
        TabPage6.Text = "XML to PDF"
        TabPage7.Text = "Convert Files"
        TabPage8.Text = "26AS Import"
        TabPage4.Text = "Tax Audit"
        TabPage2.Text = "Log"
        TabPage9.Text = "Support"
        ' Jet stores True as -1, so only active rows are read; descending order puts the latest
        ' year first.
        Dim cmdSel As New OleDbCommand("SELECT DISTINCT Assyear from ITR where Active =-1 order by Assyear desc", connITR)
        ' Opened without a state check, as the connection is new at this point.
        connITR.Open()
        Dim drSel As OleDbDataReader = cmdSel.ExecuteReader()
        cmbAY.Items.Clear()
        cmbAY2.Items.Clear()
        Do While drSel.Read()
            cmbAY.Items.Add(drSel("Assyear").ToString)
            cmbAY2.Items.Add(drSel("Assyear").ToString)
        Loop
        drSel.Close()
        connITR.Close()
    End Sub
    ''' <summary>
    ''' Reads the settings of a form for an assessment year from ITR.dll: its template and sample,
    ''' its rules database (conn), schema, root element, namespaces, file-name prefix, Excel
    ''' version and description. A form that ITR.dll does not list leaves them all empty.
    ''' </summary>
    Private Sub SetVariables(ByVal strForm As String, ByVal strYear As String)
        ' Descending SrNo makes Rows(0) the latest entry when a form has several active rows for
        ' the year.
        Dim cmdSel As New OleDbCommand("SELECT * from ITR where Active =-1 and FormNo = ? and Assyear = ? order by SrNo desc", connITR)
        cmdSel.Parameters.AddWithValue("@FormNo", strForm)
        cmdSel.Parameters.AddWithValue("@Assyear", strYear)
        ' With no row for the form, every value reads as empty.
        Dim ds As New DataSet
        Dim da As New OleDbDataAdapter(cmdSel)
        da.Fill(ds, "ITR")
        ' A new row holds DBNull in every column, and DBNull.ToString gives an empty string.
        Dim drForm As DataRow = ds.Tables("ITR").NewRow()
        If ds.Tables("ITR").Rows.Count > 0 Then drForm = ds.Tables("ITR").Rows(0)
        strDllName = drForm("DllName").ToString
        strTemplatePath = ""
        strSamplePath = ""
        strDatabase = ""
        ' Clearing conn stops the previous form's rules database from staying in use.
        conn = Nothing
        If strDllName <> "" Then
            ' With startup folder D and DllName F, strDatabase becomes D\F, and the template and
            ' sample paths are built the same way from D.
            strTemplatePath = strAppPath & "\" & drForm("TemplateName").ToString
            strSamplePath = strAppPath & "\" & drForm("SampleName").ToString
            strDatabase = strAppPath & "\" & strDllName
            conn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & strDatabase)
        End If
        ' These fields are set even when DllName is empty.
        strSchemaName = drForm("SchemaName").ToString
        strRootElement = drForm("RootElement").ToString
        strRootElementId = drForm("RootElementId").ToString
        strNamespace = drForm("Namespace").ToString
        strNamespaceToBeReplace = drForm("NamespaceToBeReplace").ToString
        strNamespaceToBeReplace1 = drForm("NamespaceToBeReplace1").ToString
        strNamespaceToBeReplace2 = drForm("NamespaceToBeReplace2").ToString
        strNamespaceReplace = drForm("NamespaceReplace").ToString
        strFileNamePrefix = drForm("FileNamePrefix").ToString
        strExcelCurrentVersion = drForm("ExcelVersion").ToString
        lblDescription.Text = drForm("Description").ToString
    End Sub
    Private Sub btnOpenTemplate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenTemplate.Click
        OpenFormFile(strTemplatePath, "Template")
    End Sub
    Private Sub btnOpenSample_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenSample.Click
        OpenFormFile(strSamplePath, "Sample")
    End Sub
    ''' <summary>
    ''' Hands the file to the program associated with it. strWhat names it in the message shown
    ''' when no form is chosen or the file is missing.
    ''' </summary>
    Private Sub OpenFormFile(ByVal strPath As String, ByVal strWhat As String)
        ' File.Exists is false for an empty path, so the message also covers a form that is not
        ' chosen.
        If Not File.Exists(strPath) Then
            MessageBox.Show("Could not find " & strWhat & ". Please select Assessment Year and Form No.", strMessageboxCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Try
            ' Starting a document path opens it in the program associated with its extension.
            System.Diagnostics.Process.Start(strPath)
        Catch ex As Exception
            MessageBox.Show(ex.Message, strMessageboxCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

End Class
