' A Windows form that checks the temporary XML file against the schema for the current form
' number. Load reads the ITRMaster table into dsForm1. During validation, ValidationHandler writes
' each schema message to Error.txt and passes it to DisplayError, which looks the field up in that
' table and adds a row to lvwError. The Next button is enabled only when a run finishes with no
' messages, and it opens frmValidateIT.
Option Strict Off
Option Explicit On

Imports System.Xml
Imports System.Xml.Schema
Public Class frmValidateXSD

    Private strXmlFile As String
    Private strXsdFile As String
    Private strErrFile As String
    ''' <summary>
    ''' Opened in ValidateXML and written by ValidationHandler while the reader runs, so it must
    ''' exist before the first Read.
    ''' </summary>
    Private srFile As System.IO.StreamWriter
    Private blnErrorFound As Boolean
    Private dsForm1 As New DataSet
    ''' <summary>
    ''' Counts only the messages that DisplayError does not skip.
    ''' </summary>
    Private nErrors As Integer
    Dim aryError As New ArrayList

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' End terminates the whole application, not just this form.
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        End
    End Sub


    Private Sub frmValidateXSD_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblVersion.Text = strVersion
        lblDongle.Text = strDongleStatus
        lblFilePath.Text = strXMLFileName
        lblDisplay.Text = "PAN: " & strPan & " Co. Name: " & strCoName
        lblDisplay.Refresh()
        ' Fills the single table that DisplayError later reads as Tables(0).
        Dim dataAdapter As New System.Data.OleDb.OleDbDataAdapter("Select * from ITRMaster", conITR)
        dataAdapter.Fill(dsForm1, "FieldNames")
        ' The four columns line up with the item text and the three subitems added in
        ' DisplayError.
        With lvwError
            .Columns.Add("Rows", 50, HorizontalAlignment.Right)
            .Columns.Add("Columns", 50, HorizontalAlignment.Right)
            .Columns.Add("Sheet Name", 200, HorizontalAlignment.Left)
            .Columns.Add("Error", 200, HorizontalAlignment.Left)
        End With

    End Sub

    Private Sub ValidateXML()
        strErrFile = Application.StartupPath & "\Error.txt"
        strXmlFile = strTempXML
        strXsdFile = Application.StartupPath & "\" & strFormNo & ".xsd"


        ' Creating the StreamWriter on this path replaces any Error.txt left by an earlier run.
        srFile = New IO.StreamWriter(strErrFile)
        blnErrorFound = False
        Dim xtr As New XmlTextReader(strXmlFile)
        xtr.XmlResolver = Nothing
        Dim vr As New XmlValidatingReader(xtr)
        vr.XmlResolver = Nothing
        vr.ValidationType = ValidationType.Schema
        Dim xsc As New XmlSchemaCollection
        xsc.Add("", strXsdFile)
        vr.Schemas.Add(xsc)
        ' With a handler attached, schema errors arrive through this event instead of being
        ' thrown, so one pass collects every message.
        AddHandler vr.ValidationEventHandler, _
        New System.Xml.Schema.ValidationEventHandler(AddressOf _
        Me.ValidationHandler)
        Me.btnValidate.Enabled = False
        Try
            ' Reading every node is what drives validation; the loop body is empty on purpose.
            Do While (vr.Read)
            Loop
            If blnErrorFound = True Then
                ' The Finally block still closes the writer after either Exit Sub below.
                srFile.Flush()
                lvwError.Visible = True
                If MsgBox("Error found in XML File. Do you want to open the error File", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    Exit Sub
                Else
                    'opens the error file using the default editor
                    System.Diagnostics.Process.Start(strErrFile)
                    Exit Sub
                End If
            Else
                srFile.Close()
                MsgBox("Validation Successfully Completed")
                Me.btnNext.Enabled = True
                Me.AcceptButton = Me.btnNext
                Me.btnNext.Focus()
            End If

        Catch ex As Exception
            ' Exceptions such as malformed XML or a missing schema file land here, and btnNext
            ' stays disabled.
            MsgBox(ex.Message)
        Finally
            vr.Close()
            srFile.Close()
        End Try
    End Sub


    ''' <summary>
    ''' Called by the validating reader during Read for each schema message.
    ''' </summary>
    Private Sub ValidationHandler(ByVal sender As Object, ByVal args _
    As ValidationEventArgs)
        srFile.WriteLine(args.Message)
        DisplayError(args.Message)
        blnErrorFound = True

    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnValidate.Click
        ValidateXML()
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        Dim objValidateIT As New frmValidateIT
        objValidateIT.Show()
        ' Disposing this form closes it without raising Closing, which would otherwise End the
        ' application.
        Me.Dispose()
    End Sub

    Private Sub frmValidateXSD_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        End
    End Sub

    Public Sub DisplayError(ByVal strError As String)
        Try
            Dim sheetName As String
            Dim rowIndex As Integer
            Dim colomn As String
            Dim errinan As String
            Dim strErrMssg As String
            Dim remarks As String

            Dim nCount As Integer
            nCount = 0
            ' Messages beginning "The element" are still written to the file and still set
            ' blnErrorFound, but they get no list row.
            If Mid(strError, 1, 11) <> "The element" Then
                nErrors = nErrors + 1
                Dim schemaField As String
                ' Takes the text between the first and last single quote, e.g. "The 'Amt'
                ' attribute..." gives 6, 8-1-4=3, so "Amt". A message with no quote gives "".
                schemaField = Mid(strError, strError.IndexOf("'") + 2, Math.Max(0, strError.LastIndexOf("'") - 1 - strError.IndexOf("'")))
                Dim i As Integer
                ' A row matches if its Name equals the field as written or upper-cased. With
                ' several matches, errinan keeps the last one's Error text. With none, it stays
                ' Nothing and the Error column is empty.
                For i = 0 To dsForm1.Tables(0).Rows.Count - 1
                    If dsForm1.Tables(0).Rows(i)("Name") = schemaField Or _
                    dsForm1.Tables(0).Rows(i)("Name") = UCase(schemaField) Then
                        nCount = nCount + 1
                        errinan = dsForm1.Tables(0).Rows(i)("Error")
                        If nCount <= 1 Then
                        End If
                    End If
                Next
                Dim item As New ListViewItem(remarks)
                item.Text = remarks
                item.SubItems.Add(colomn)
                item.SubItems.Add(sheetName)
                item.SubItems.Add(errinan)
                lvwError.Items.AddRange(New ListViewItem() {item})

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
            MsgBox(ex.StackTrace)
        End Try
    End Sub

    Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint

    End Sub
End Class
