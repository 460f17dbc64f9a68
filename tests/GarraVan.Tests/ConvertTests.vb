' The tests turn a return XML into an .xls through the main form's Create Excel step and read
' cells of the result by address. Most start from the sample workbook, let Create XML write its
' return, copy that into the work folder and point CommonModule.strXMLPath at it before invoking
' the private click handler. The workbook is written beside the XML with the same name, so each
' test finds it with Path.ChangeExtension. Other cases cover an earlier year's return, an XML that
' is no return, the separate convert screen and moving an older workbook onto the current
' template.
Imports GarraVan
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel

Public Class ConvertTests
    Inherits WorkFolder

    ''' <summary>The main form, and the XML that Create XML wrote from the sample, copied to the work folder.</summary>
    Private Function ReturnFromSample(ByRef strXml As String) As frmMainForm
        Dim frm As frmMainForm = FormWithSample(strWork)
        WithDialogsAnswered(Sub() Invoke(frm, "btnCreateXML_Click", frm, EventArgs.Empty))
        strXml = Path.Combine(strWork, "Return.xml")
        ' Create XML writes into a folder named after the assessee under the startup path, as
        ' "PAN_form_year.xml"; copying it into the work folder makes the .xls land there too.
        File.Copy(Path.Combine(Windows.Forms.Application.StartupPath, "ACME TRADERS PRIVATE LIMITED", "AAACA1234F_ITR6_1516.xml"), strXml)
        Return frm
    End Function

    Private Function Cell(ByVal book As IWorkbook, ByVal strSheet As String, ByVal strAddress As String) As String
        Dim address As New NPOI.SS.Util.CellReference(strAddress)
        ' The ?. lets a missing row reach FormatCellValue as Nothing, which the assertions expect
        ' to read as "", as for Details B5 and General B11.
        Return New DataFormatter().FormatCellValue(book.GetSheet(strSheet).GetRow(address.Row)?.GetCell(address.Col))
    End Function

    Private Function OpenBook(ByVal strFile As String) As IWorkbook
        ' The stream is closed on return, so a later write to the same file is not blocked by this
        ' read.
        Using stream As New FileStream(strFile, FileMode.Open)
            Return New HSSFWorkbook(stream)
        End Using
    End Function

    <Fact>
    Public Sub TheWizardsXmlBecomesAWorkbookThatCreateXmlAcceptsAgain()
        Dim strXml As String = Nothing
        Dim frm As frmMainForm = ReturnFromSample(strXml)
        CommonModule.strXMLPath = strXml
        WithDialogsAnswered(Sub() Invoke(frm, "btnCreateExcel_Click", frm, EventArgs.Empty))

        Dim strExcel As String = Path.ChangeExtension(strXml, ".xls")
        Dim book As IWorkbook = OpenBook(strExcel)
        Assert.Equal({"1.0", "ACME TRADERS PRIVATE LIMITED", "AAACA1234F", "2015", "SURESH MEHTA", "950000"},
                     {Cell(book, "General", "B1"), Cell(book, "General", "B2"), Cell(book, "General", "B3"), Cell(book, "General", "B4"), Cell(book, "General", "B7"), Cell(book, "General", "B11")})
        ' An enum value gets its text for Excel (ValueInExcel); each repeated record gets a numbered row.
        Assert.Equal("11 - Voluntarily on or before the due date u/s 139(1)", Cell(book, "General", "B8"))
        ' Each shareholder gets its own row from row 3 with a running number in column A; the
        ' empty B5 shows that no third row follows the two records.
        Assert.Equal({"1", "RAVI KUMAR SHARMA", "ABCPS1234K", "60", "2", "ACME HOLDINGS LIMITED", "AAACH5678L", "40", ""},
                     {"A3", "B3", "C3", "D3", "A4", "B4", "C4", "D4", "B5"}.Select(Function(a) Cell(book, "Details", a)))
        Assert.Equal("Excel file: " & strExcel, frm.lblStatusConvertFile.Text)

        CommonModule.strExcelPath = strExcel
        ' Pointing strExcelPath at the produced workbook closes the round trip: the converted file
        ' must pass the same checks as the sample.
        Assert.True(ValidateWorkbook(frm))
    End Sub

    <Fact>
    Public Sub AnXmlOfAnEarlierYearConvertsOnlyWhenTicked()
        Dim strXml As String = Nothing
        Dim frm As frmMainForm = ReturnFromSample(strXml)
        ' Only the assessment year changes, to 2014, so this XML counts as one of an earlier year.
        File.WriteAllText(strXml, File.ReadAllText(strXml).Replace(">2015</ITRForm:AssessmentYear>", ">2014</ITRForm:AssessmentYear>"))
        CommonModule.strXMLPath = strXml
        Dim strExcel As String = Path.ChangeExtension(strXml, ".xls")

        WithDialogsAnswered(Sub() Invoke(frm, "btnCreateExcel_Click", frm, EventArgs.Empty))
        Assert.False(File.Exists(strExcel))

        frm.chkPrevYear.Checked = True
        WithDialogsAnswered(Sub() Invoke(frm, "btnCreateExcel_Click", frm, EventArgs.Empty))
        ' B4 still reads 2015 although the XML says 2014, so the ticked conversion fills the
        ' current year's template.
        Assert.Equal({"2015", "AAACA1234F"}, {Cell(OpenBook(strExcel), "General", "B4"), Cell(OpenBook(strExcel), "General", "B3")})
    End Sub

    <Fact>
    Public Sub AnXmlThatIsNotAReturnIsNotConverted()
        Dim frm As frmMainForm = LoadedMainForm()
        CommonModule.strXMLPath = Path.Combine(strWork, "Note.xml")
        ' The file is well-formed XML but holds no return, so the conversion must refuse it
        ' instead of writing Note.xls.
        File.WriteAllText(CommonModule.strXMLPath, "<Note><Text>Not a return</Text></Note>")
        WithDialogsAnswered(Sub() Invoke(frm, "btnCreateExcel_Click", frm, EventArgs.Empty))
        Assert.False(File.Exists(Path.Combine(strWork, "Note.xls")))
    End Sub

    <Fact>
    Public Sub TheConvertXmlScreenDoesTheSameConversion()
        Dim strXml As String = Nothing
        ReturnFromSample(strXml)
        Dim frmConvert As New frmXmltoXcel
        frmConvert.SetXMLFile(strXml)
        ' btnConvert_Click is called directly here, not through Invoke, because the test reaches
        ' it from outside the form.
        WithDialogsAnswered(Sub() frmConvert.btnConvert_Click(frmConvert, EventArgs.Empty))
        Dim book As IWorkbook = OpenBook(Path.ChangeExtension(strXml, ".xls"))
        Assert.Equal({"ITR6", "AAACA1234F"}, {frmConvert.lblFormName.Text, frmConvert.lblPan.Text})
        Assert.Equal({"ACME TRADERS PRIVATE LIMITED", "ACME HOLDINGS LIMITED"}, {Cell(book, "General", "B2"), Cell(book, "Details", "B4")})
    End Sub

    <Fact>
    Public Sub AWorkbookOfAnOlderVersionMovesOntoTheCurrentTemplate()
        Dim frm As frmMainForm = FormWithSample(strWork)
        ' B1 set to "0.9" marks the workbook as an older version, and the new Details name shows
        ' whether edited values are carried over.
        EditWorkbook({"General", "B1", "0.9"}, {"Details", "B4", "ACME HOLDINGS (INDIA) LIMITED"})
        frm.cmbAY2.Text = "2015-16"
        ' The year is chosen the way a user would, by setting the text and raising
        ' SelectionChangeCommitted, before the form number is picked.
        Invoke(frm, "cmbAY2_SelectionChangeCommitted", frm.cmbAY2, EventArgs.Empty)
        frm.cmbFormNo2.SelectedIndex = 0
        CommonModule.strOlderExcelPath = CommonModule.strExcelPath
        WithDialogsAnswered(Sub() Invoke(frm, "cmdGetNewExcel_Click", frm, EventArgs.Empty))

        CommonModule.strExcelPath = Path.Combine(strWork, "ITR6_New.xls")
        Dim book As IWorkbook = OpenBook(CommonModule.strExcelPath)
        ' B1 takes the template's version "1.0" while B2, B9 and the edited B4 keep the older
        ' workbook's values.
        Assert.Equal({"1.0", "ACME TRADERS PRIVATE LIMITED", "1000000", "ACME HOLDINGS (INDIA) LIMITED"},
                     {Cell(book, "General", "B1"), Cell(book, "General", "B2"), Cell(book, "General", "B9"), Cell(book, "Details", "B4")})
        Assert.True(ValidateWorkbook(frm))
    End Sub

    ''' <summary>A field that the return leaves out stays empty, whatever follows its block's closing tag.</summary>
    <Fact>
    Public Sub AFieldThatTheReturnLeavesOutStaysEmpty()
        Dim strXml As String = Nothing
        Dim frm As frmMainForm = ReturnFromSample(strXml)
        File.WriteAllLines(strXml, File.ReadAllLines(strXml).Where(Function(s) Not s.Contains("<ITRForm:TotalIncome>")).Select(Function(s) s.Replace("</ITRForm:PartB-TI>", "</ITRForm:PartB-TI> <!-- Part B -->")))
        CommonModule.strXMLPath = strXml
        WithDialogsAnswered(Sub() Invoke(frm, "btnCreateExcel_Click", frm, EventArgs.Empty))
        Dim book As IWorkbook = OpenBook(Path.ChangeExtension(strXml, ".xls"))
        ' With TotalIncome removed, B11 stays empty while B9 and the Details rows are still read
        ' from the same file.
        Assert.Equal({"1000000", "", "RAVI KUMAR SHARMA"}, {Cell(book, "General", "B9"), Cell(book, "General", "B11"), Cell(book, "Details", "B3")})
    End Sub
End Class
