' Turns a chosen XML return file into a Crystal Reports preview. The print button reads the XML
' into DsXml and picks ITR5 or ITR6 from the table names. It loads the matching XSD into dsSchema,
' and UpdateXml copies DsXml into it one table at a time, parent tables first, through
' UpdateFields. dsSchema then becomes the data source for the chosen report and each of its
' subreports. Margin text boxes, in inches, are applied before the viewer form opens.
Imports System.IO
Imports System.Data.SqlClient
Imports System.Xml
Imports System.Xml.XPath
Imports System.Xml.Schema
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports CrystalDecisions.Windows.Forms
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Xml.Serialization

Public Class frmPrintForm1
    ''' <summary>
    ''' Set to True by ValidationHandler whenever ValidateXML meets a schema error.
    ''' </summary>
    Dim blnErrorFound As Boolean
    ''' <summary>
    ''' Path returned by strNewXmlFile for the selected file; it is the file btnPrint_Click reads
    ''' into DsXml.
    ''' </summary>
    Dim strXmlFile As String
    ''' <summary>
    ''' Read by SupTable and PValue; nothing in this form fills it.
    ''' </summary>
    Dim ds As New DataSet
    ''' <summary>
    ''' Tables inferred from the selected XML; recreated on every print.
    ''' </summary>
    Dim DsXml As New DataSet
    ''' <summary>
    ''' Built from the form's XSD and filled from DsXml by UpdateXml; every report and subreport
    ''' binds to it.
    ''' </summary>
    Dim dsSchema As New DataSet
    ''' <summary>
    ''' Shared return slot for SupTable and PValue, so each call overwrites the last result.
    ''' </summary>
    Dim obj As Object
    Dim crSections As Sections
    Dim crSection As Section
    Dim crReportObjs As ReportObjects
    Dim crReportObj As ReportObject
    Dim crSubreportObj As SubreportObject
    Dim crSubReportDoc As ReportDocument

    ''' <summary>
    ''' Sets the path text box from the file dialog. A cancelled dialog leaves FileName empty, so
    ''' the earlier path is kept.
    ''' </summary>
    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim frm As New OpenFileDialog
        frm.Filter = "*.xml|*.xml"
        frm.ShowDialog()
        If frm.FileName <> "" Then
            txtXMLPath.Text = frm.FileName
        End If
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        ' An empty path stops here, before any button is disabled.
        If txtXMLPath.Text = "" Then
            MsgBox("Please Select XML File", MsgBoxStyle.Information)
            txtXMLPath.Focus()
            Exit Sub
        End If
        Try
            ' If strNewXmlFile throws, its message is shown and nothing else on the form changes.
            strXmlFile = strNewXmlFile(txtXMLPath.Text)
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        btnPrint.Enabled = False
        btnExit.Enabled = False
        blnErrorFound = False
        If blnErrorFound = True Then
            MsgBox("Error found in XML File.Select valid XML File.")
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        lblWait.Visible = True
        lblWait.Refresh()
        DsXml = New DataSet
        Dim xmlReader As New XmlTextReader(strXmlFile)
        ' With no resolver, ReadXml does not fetch external DTDs or entities named in the file.
        xmlReader.XmlResolver = Nothing
        DsXml.ReadXml(xmlReader)
        xmlReader.Close()
        ' A file holding both Form_ITR5 and Form_ITR6 tables is treated as ITR5, because that test
        ' comes first.
        If DsXml.Tables.Contains("Form_ITR5") Then
            strFormNo = "ITR5"
        ElseIf DsXml.Tables.Contains("Form_ITR6") Then
            strFormNo = "ITR6"
        Else
            MsgBox("Invalid XML File")
            btnPrint.Enabled = True
            btnExit.Enabled = True
            Me.Cursor = Cursors.Default
            lblWait.Visible = False
            Exit Sub
        End If
        lblHead.Text = "Print Paper Return" & " - Selected Form: " & strFormNo
        If blnVerification = True Then
            lblHead.Text = "Print Form-V" & " - Selected Form: " & strFormNo
        End If
        lblHead.Refresh()
        dsSchema = Nothing
        dsSchema = New DataSet
        ' Loads the schema from the startup folder, e.g. ITR5R.xsd, so dsSchema has the report's
        ' tables and columns but no rows until UpdateXml runs.
        dsSchema.ReadXmlSchema(Application.StartupPath & "\" & strFormNo & "R.xsd")
        UpdateXml()
        Dim frmRpt As New ITR6XmlToPdf.frmReport
        Dim rptdoc As ReportDocument
        Dim pf As New ParameterField
        Dim pgMargins As CrystalDecisions.Shared.PageMargins
        pgMargins = New CrystalDecisions.Shared.PageMargins
        ' Verification mode overrides the chkQD choice, and chkQD overrides the form number.
        If blnVerification = True Then
            rptdoc = New ITR6XmlToPdf.crITRV
        Else
            If chkQD.Checked Then
                rptdoc = New QuatitDet
            ElseIf strFormNo = "ITR5" Then
                rptdoc = New ITR6XmlToPdf.crITR5
            Else
                rptdoc = New ITR6XmlToPdf.crITR6
            End If
        End If
        rptdoc.SetDataSource(dsSchema)
        rptdoc.VerifyDatabase()
        pb1.Value = 0
        pb1.Maximum = rptdoc.Subreports.Count
        ' Subreports do not take the main report's data source, so each one is bound to dsSchema
        ' separately; pb1 steps once per subreport.
        For i As Integer = 0 To rptdoc.Subreports.Count - 1
            rptdoc.Subreports.Item(i).SetDataSource(dsSchema)
            rptdoc.Subreports.Item(i).VerifyDatabase()
            pb1.Value = pb1.Value + 1
        Next
        ' The FormNo parameter is set only for the verification report.
        If blnVerification = True Then
            If strFormNo = "ITR5" Then
                rptdoc.SetParameterValue("FormNo", "ITR5")
            Else
                rptdoc.SetParameterValue("FormNo", "ITR6")
            End If
        End If
        pb1.Visible = False
        ' The report's own margins are taken and then overwritten. Each text box holds inches and
        ' is multiplied by 1440 (twips per inch): "0.45" gives 648, and text Val cannot parse
        ' gives 0.
        pgMargins = rptdoc.PrintOptions.PageMargins
        pgMargins.bottomMargin = Val(txtBottomM.Text) * 1440
        pgMargins.leftMargin = Val(txtLeftM.Text) * 1440
        pgMargins.rightMargin = Val(txtRightM.Text) * 1440
        pgMargins.topMargin = Val(txtTopM.Text) * 1440
        rptdoc.PrintOptions.ApplyPageMargins(pgMargins)
        frmRpt.CrystalReportViewer1.ReportSource = rptdoc
        frmRpt.CrystalReportViewer1.ShowRefreshButton = False
        frmRpt.CrystalReportViewer1.Zoom(1)
        ' When blnDemoVersion is set, the preview stays viewable, but its print and export buttons
        ' are hidden.
        If blnDemoVersion = True Then
            frmRpt.CrystalReportViewer1.ShowPrintButton = False
            frmRpt.CrystalReportViewer1.ShowExportButton = False
        End If
        frmRpt.Show()
        btnPrint.Enabled = True
        btnExit.Enabled = True
        Me.Cursor = Cursors.Default
        lblWait.Visible = False
    End Sub

    ''' <summary>
    ''' Returns "Y" if ds holds a table with this name and "N" otherwise.
    ''' </summary>
    Public Function SupTable(ByVal sTableName As String)
        If ds.Tables.Contains(sTableName) = False Then
            obj = "N"
        Else
            obj = "Y"
        End If
        Return obj
    End Function

    ''' <summary>
    ''' Returns "N" when the column is absent, or else that column's value from the first row only.
    ''' The table must exist in ds and have at least one row; otherwise the lookup throws.
    ''' </summary>
    Public Function PValue(ByVal sTableName As String, ByVal sFieldName As String)
        If ds.Tables(sTableName).Columns.Contains(sFieldName) = False Then
            obj = "N"
        Else
            obj = ds.Tables(sTableName).Rows(0).Item(sFieldName)
        End If
        Return obj

    End Function

    ''' <summary>
    ''' Reads the whole file against eReturn.xsd from the startup folder. Schema errors do not
    ''' throw: they reach ValidationHandler and set blnErrorFound. Malformed XML throws out of Read
    ''' and is shown in a message box.
    ''' </summary>
    Private Sub ValidateXML(ByVal strXmlFile As String)
        Dim strXsdFile As String
        strXsdFile = Application.StartupPath & "\eReturn.xsd"
        Dim sc As XmlSchemaCollection
        Dim tr As XmlTextReader
        Dim val As XmlValidatingReader
        blnErrorFound = False
        tr = New XmlTextReader(strXmlFile)
        val = New XmlValidatingReader(tr)
        val.XmlResolver = Nothing
        val.ValidationType = ValidationType.Schema
        sc = New XmlSchemaCollection
        sc.Add("", strXsdFile)
        val.Schemas.Add(sc)
        AddHandler val.ValidationEventHandler, AddressOf ValidationHandler
        Try
            Do While (val.Read())
            Loop
        Catch ex As Exception
            MsgBox(ex.Message())
        End Try

    End Sub
    Private Sub ValidationHandler(ByVal sender As Object, ByVal args As ValidationEventArgs)
        blnErrorFound = True
    End Sub

    ''' <summary>
    ''' Verification mode hides the chkQD box, since btnPrint_Click ignores that box in that mode.
    ''' </summary>
    Private Sub frmPrintForm1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblVersion.Text = strVersion
        lblDongle.Text = strDongleStatus
        LoadDefaultMargins()
        If blnVerification Then
            chkQD.Visible = False
            lblHead.Text = "Print Form-V"
        End If
    End Sub
    ''' <summary>
    ''' Default margins in inches, converted to twips when printing.
    ''' </summary>
    Sub LoadDefaultMargins()
        txtTopM.Text = 0.3
        txtBottomM.Text = 0.28
        txtLeftM.Text = 0.45
        txtRightM.Text = 0.1
    End Sub

    ''' <summary>
    ''' Closing this form ends the whole application (through Application.Exit, as the other
    ''' forms do: under Mono, End does not finish while Application.Exit closes the forms).
    ''' </summary>
    Private Sub frmPrintForm1_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ExitApplication()
    End Sub

    ''' <summary>
    ''' Quits with End rather than through ExitApplication, which closing the window uses.
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        End
    End Sub

    Private Sub optSch_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        LoadDefaultMargins()
    End Sub
    Private Sub optFull_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        LoadDefaultMargins()
    End Sub
    ''' <summary>
    ''' The form is hidden rather than closed, so frmPrintForm1_Closing and its application exit are
    ''' not triggered.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        Dim frm As New frmPrintCreate
        frm.Show()
        Me.Hide()
    End Sub
    Private Sub btnBrowse_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Dim frm As New OpenFileDialog
        frm.Filter = "*.xml|*.xml"
        frm.ShowDialog()
        If frm.FileName <> "" Then
            txtXMLPath.Text = frm.FileName
        End If

    End Sub

    Private Sub btnSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetup.Click
        grpSetup.Visible = True
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        grpSetup.Visible = False
    End Sub

    ''' <summary>
    ''' For each source row of table Tbl, a new destination row is built from the destination's
    ''' columns that also exist in the source. DBNull and empty-string values are skipped, so those
    ''' columns keep their defaults: a source row with Name="A" and Amt="" gives Name "A" and Amt
    ''' left at its default. If Des lacks Tbl, nothing happens. A row that breaks a constraint is
    ''' reported and skipped, and the loop continues.
    ''' </summary>
    Public Function UpdateFields(ByVal Tbl As String, ByVal Src As DataSet, ByVal Des As DataSet)
        If Des.Tables.Contains(Tbl) = True Then
            For m = 0 To Src.Tables(Tbl).Rows.Count - 1
                Dim dr As DataRow = Des.Tables(Tbl).NewRow()

                For n = 0 To Des.Tables(Tbl).Columns.Count - 1
                    Dim ColName As String
                    ColName = Des.Tables(Tbl).Columns(n).ColumnName
                    If Src.Tables(Tbl).Columns.Contains(ColName) = True Then
                        If IsDBNull(Src.Tables(Tbl).Rows(m).Item(ColName)) = False Then
                            If Src.Tables(Tbl).Rows(m).Item(ColName).ToString <> "" Then
                                dr(ColName) = Src.Tables(Tbl).Rows(m).Item(ColName)
                            End If
                        End If
                    End If
                Next
                Try
                    Des.Tables(Tbl).Rows.Add(dr)
                Catch ex As Exception
                    MsgBox("Error found in XML File")
                End Try

            Next
            ' Steps pb1 once per copied table, only while Value stays below Maximum - 1. With
            ' Maximum 10 and Value 9, it stays at 9.
            If pb1.Maximum > pb1.Value + 1 Then
                pb1.Value = pb1.Value + 1
            End If
            Exit Function
        End If
    End Function

    ''' <summary>
    ''' Scans every item and compares with =. It returns True if any item equals Str2, and it does
    ''' not stop at the first match.
    ''' </summary>
    Public Function FindList(ByVal Lst As ListBox, ByVal Str2 As String) As Boolean
        Dim Tmp As Boolean
        Tmp = False
        For i = 0 To Lst.Items.Count - 1
            If Lst.Items(i) = Str2 Then
                Tmp = True
            End If
        Next
        Return Tmp
    End Function

    ''' <summary>
    ''' For each table, the loop walks up to four levels of parent relations and copies the furthest
    ''' ancestors first. Where dsSchema carries parent-child constraints from its XSD, parent rows
    ''' are then present before child rows arrive. UpdatedTbl records copied tables, so a table
    ''' reached by several paths is copied once.
    ''' </summary>
    Public Sub UpdateXml()
        UpdatedTbl.Items.Clear()
        ' The "Tbls" entry is already in the list, so a table with that exact name would never be
        ' copied.
        UpdatedTbl.Items.Add("Tbls")
        pb1.Visible = True
        pb1.Value = 0
        pb1.Maximum = DsXml.Tables.Count - 1
        For i = 0 To DsXml.Tables.Count - 1
            Dim Tbl1 As String
            Tbl1 = DsXml.Tables(i).TableName

            ' Ancestors more than four levels up are not walked here; they are copied when the
            ' outer loop reaches them as Tbl1.
            If DsXml.Tables(Tbl1).ParentRelations.Count > 0 Then
                For y1 = 0 To DsXml.Tables(Tbl1).ParentRelations.Count - 1
                    Dim Tbl2 As String
                    Tbl2 = DsXml.Tables(Tbl1).ParentRelations(y1).ParentTable.TableName
                    If DsXml.Tables(Tbl2).ParentRelations.Count > 0 Then
                        For y2 = 0 To DsXml.Tables(Tbl2).ParentRelations.Count - 1
                            Dim Tbl3 As String
                            Tbl3 = DsXml.Tables(Tbl2).ParentRelations(y2).ParentTable.TableName
                            If DsXml.Tables(Tbl3).ParentRelations.Count > 0 Then
                                For y3 = 0 To DsXml.Tables(Tbl3).ParentRelations.Count - 1
                                    Dim Tbl4 As String
                                    Tbl4 = DsXml.Tables(Tbl3).ParentRelations(y3).ParentTable.TableName
                                    If DsXml.Tables(Tbl4).ParentRelations.Count > 0 Then
                                        For y4 = 0 To DsXml.Tables(Tbl4).ParentRelations.Count - 1
                                            Dim Tbl5 As String
                                            Tbl5 = DsXml.Tables(Tbl4).ParentRelations(y4).ParentTable.TableName
                                            If FindList(UpdatedTbl, Tbl5) = False Then
                                                UpdateFields(Tbl5, DsXml, dsSchema)
                                                UpdatedTbl.Items.Add(Tbl5)
                                            End If
                                        Next
                                    End If
                                    If FindList(UpdatedTbl, Tbl4) = False Then
                                        UpdateFields(Tbl4, DsXml, dsSchema)
                                        UpdatedTbl.Items.Add(Tbl4)
                                    End If
                                Next
                            End If
                            If FindList(UpdatedTbl, Tbl3) = False Then
                                UpdateFields(Tbl3, DsXml, dsSchema)
                                UpdatedTbl.Items.Add(Tbl3)
                            End If
                        Next
                    End If
                    If FindList(UpdatedTbl, Tbl2) = False Then
                        UpdateFields(Tbl2, DsXml, dsSchema)
                        UpdatedTbl.Items.Add(Tbl2)
                    End If
                Next
            End If

            ' The table itself is copied last, after all the ancestors the nested loops reached.
            If FindList(UpdatedTbl, Tbl1) = False Then
                UpdateFields(Tbl1, DsXml, dsSchema)
                UpdatedTbl.Items.Add(Tbl1)
            End If
        Next
    End Sub

End Class
