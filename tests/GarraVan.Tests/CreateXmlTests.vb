' The tests drive Create XML and workbook validation on the main form. A valid sample must become
' a return whose schedules and fields follow the schema's order and a line in the success log. A
' broken workbook must give no XML and mark each broken cell with a comment and a fill colour. A
' workbook of another version or year, or one that is locked or missing, must be refused before
' any cell is marked. The last tests call the private rule checks and XMLOrdering directly on
' hand-built dsDll tables.
Imports System.Xml.Linq
Imports GarraVan
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel

Public Class CreateXmlTests
    Inherits WorkFolder

    Private ReadOnly strAppPath As String = Windows.Forms.Application.StartupPath

    <Fact>
    Public Sub TheSampleBecomesAReturnInTheSchemasOrderAndIsLogged()
        Dim frm As frmMainForm = FormWithSample(strWork)
        Dim strLog As String = Path.Combine(strAppPath, "Interop.XMLSuccess.dll")
        ' The log is deleted first, so that after one Create XML it holds exactly one line and
        ' ReadLog can be expected to count 1.
        If File.Exists(strLog) Then File.Delete(strLog)

        WithDialogsAnswered(Sub() Invoke(frm, "btnCreateXML_Click", frm, EventArgs.Empty))

        Dim strXml As String = Path.Combine(strAppPath, "ACME TRADERS PRIVATE LIMITED", "AAACA1234F_ITR6_1516.xml")
        Dim ITRForm As XNamespace = "http://incometaxindiaefiling.gov.in/master"
        Dim doc As XDocument = XDocument.Load(strXml)
        ' The root holds a single ITR6 element in the form's own namespace, while the fields under
        ' it are in the master namespace held by ITRForm.
        Assert.Equal("{http://incometaxindiaefiling.gov.in/ITR6}ITR6", doc.Root.Elements().Single().Name.ToString)
        Assert.Equal({"CreationInfo", "Form_ITR6", "PartA_GEN1", "ShareHolderDtls", "PartB-TI"}, doc.Root.Elements().Single().Elements().Select(Function(x) x.Name.LocalName))
        Assert.Equal({"GrossTotalIncome", "DeductionsUndSchVIA", "TotalIncome"}, doc.Descendants(ITRForm + "PartB-TI").Single().Elements().Select(Function(x) x.Name.LocalName))
        Assert.Equal("950000", doc.Descendants(ITRForm + "TotalIncome").Single().Value)
        Assert.Equal("SURESH MEHTA", doc.Descendants(ITRForm + "PrincipalOfficer").Elements(ITRForm + "AssesseeName").Single().Value)
        Assert.Equal({"RAVI KUMAR SHARMA|ABCPS1234K|60", "ACME HOLDINGS LIMITED|AAACH5678L|40"},
                     doc.Descendants(ITRForm + "ShareHolderInfo").Select(Function(x) String.Join("|", x.Elements().Select(Function(v) v.Value))))
        Assert.Equal("Mumbai", doc.Descendants(ITRForm + "IntermediaryCity").Single().Value)
        ' The log line ends with PAN, name, assessment year and form number, comma-separated.
        Assert.EndsWith(",AAACA1234F,ACME TRADERS PRIVATE LIMITED,2015-16,ITR6", File.ReadAllLines(strLog).Single())
        Invoke(frm, "ReadLog")
        Assert.Equal("1", frm.lblTotatLogCount.Text)
    End Sub

    ''' <summary>The comment of each marked cell of a sheet, by address; marked cells are yellow.</summary>
    Private Function MarkedCells(ByVal strSheet As String) As Dictionary(Of String, String)
        Dim colMarked As New Dictionary(Of String, String)
        ' The workbook is opened afresh on each call, so marks written by the latest validation
        ' are the ones read.
        Using stream As New FileStream(CommonModule.strExcelPath, FileMode.Open)
            For Each row As IRow In New HSSFWorkbook(stream).GetSheet(strSheet)
                For Each cell As ICell In row.Cells
                    If cell.CellComment IsNot Nothing Then
                        ' Every commented cell must also carry fill colour 13; a comment without
                        ' it fails the test here.
                        Assert.Equal(13, cell.CellStyle.FillForegroundColor)
                        colMarked(New NPOI.SS.Util.CellReference(cell.RowIndex, cell.ColumnIndex).FormatAsString()) = cell.CellComment.String.String
                    End If
                Next
            Next
        End Using
        Return colMarked
    End Function

    <Fact>
    Public Sub EachBrokenRuleMarksItsCellAndGivesNoXml()
        Dim frm As frmMainForm = FormWithSample(strWork)
        ' Each edit breaks one rule: a blank name, a 9-character PAN, state code 99, deductions
        ' above gross income, a repeat of row 3's PAN in row 4 and a percentage of 100.5.
        EditWorkbook({"General", "B2", Nothing}, {"General", "B3", "AAACA1234"}, {"General", "B6", "99"}, {"General", "B10", 2000000.0},
                     {"Details", "C4", "ABCPS1234K"}, {"Details", "D3", 100.5})

        Assert.False(ValidateWorkbook(frm))

        Dim general As Dictionary(Of String, String) = MarkedCells("General")
        ' Keys are sorted as strings, so "B10" and "B11" come before "B2". B11 is marked without
        ' being edited: with B10 at 2000000, B9's 1000000 less deductions is -1000000, not the
        ' 950000 that B11 still holds.
        Assert.Equal({"B10", "B11", "B2", "B3", "B6"}, general.Keys.OrderBy(Function(k) k))
        Assert.StartsWith("Mandatory : Yes.  Enter a valid name.", general("B2"))
        Assert.Contains("Enter a valid PAN", general("B3"))
        Assert.Contains("Select a valid state code", general("B6"))
        Assert.Equal("Deductions under Chapter VI-A cannot be more than Gross Total Income.", general("B10"))
        Assert.Equal("Total Income must be Gross Total Income less Deductions under Chapter VI-A.", general("B11"))
        Dim details As Dictionary(Of String, String) = MarkedCells("Details")
        Assert.Equal({"C4", "D3"}, details.Keys.OrderBy(Function(k) k))
        Assert.Equal("PAN of each shareholder must be different.", details("C4"))
        Assert.Contains("percentage up to 100", details("D3"))

        ' Once corrected, the workbook passes and loses its marks.
        File.Copy(CommonModule.strSamplePath, CommonModule.strExcelPath, True)
        Assert.True(ValidateWorkbook(frm))
        Assert.Empty(MarkedCells("General"))
    End Sub

    ''' <summary>Cells are read as their values: a formula's result, a long number in full, a date as that date.</summary>
    <Fact>
    Public Sub CellsAreReadAsTheirValues()
        Dim frm As frmMainForm = FormWithSample(strWork)
        ' B11 becomes a formula, so its value only exists as the formula's result.
        EditWorkbook({"General", "B5", New Date(2001, 4, 3)}, {"General", "B9", 123456789012.0}, {"General", "B11", "=B9-B10"})

        WithDialogsAnswered(Sub() Invoke(frm, "btnCreateXML_Click", frm, EventArgs.Empty))

        Dim doc As XDocument = XDocument.Load(Path.Combine(strAppPath, "ACME TRADERS PRIVATE LIMITED", "AAACA1234F_ITR6_1516.xml"))
        ' The date comes out as yyyy-MM-dd, the 12-digit number without an exponent, and the
        ' formula as 123456789012 - 50000 = 123456739012, 50000 being the sample's B10.
        Assert.Equal({"2001-04-03", "123456789012", "123456739012"},
                     {"DOI", "GrossTotalIncome", "TotalIncome"}.Select(Function(strName) doc.Descendants().Single(Function(x) x.Name.LocalName = strName).Value))
    End Sub

    <Theory>
    <InlineData("B1", "0.9")>
    <InlineData("B4", 2014.0)>
    Public Sub AWorkbookOfAnotherVersionOrYearIsRefused(ByVal strCell As String, ByVal value As Object)
        Dim frm As frmMainForm = FormWithSample(strWork)
        EditWorkbook({"General", strCell, value})
        Assert.False(ValidateWorkbook(frm))
        ' No marks means the refusal comes before any per-cell rule runs.
        Assert.Empty(MarkedCells("General"))
    End Sub

    <Fact>
    Public Sub AnOpenWorkbookIsRefusedBeforeTheChecksStart()
        Dim frm As frmMainForm = FormWithSample(strWork)
        CommonModule.dsDll.Reset()
        ' A marker table in dsDll shows afterwards whether the checks reached the point where
        ' dsDll is reset or reloaded.
        CommonModule.dsDll.Tables.Add("Untouched")
        ' FileShare.None keeps the workbook locked while Create XML runs, so it cannot open it.
        Using stream As New FileStream(CommonModule.strExcelPath, FileMode.Open, FileAccess.ReadWrite, FileShare.None)
            WithDialogsAnswered(Sub() Invoke(frm, "btnCreateXML_Click", frm, EventArgs.Empty))
        End Using
        Assert.True(CommonModule.dsDll.Tables.Contains("Untouched"))
    End Sub

    <Fact>
    Public Sub AWorkbookThatWillNotOpenIsRefusedAndTheWizardGoesOn()
        Dim frm As frmMainForm = FormWithSample(strWork)
        File.Delete(CommonModule.strExcelPath)
        Assert.False(ValidateWorkbook(frm))
        ' validateExcelData must return False rather than throw, so the wizard stays usable after
        ' a missing workbook.
        WithDialogsAnswered(Sub() Assert.False(CBool(Invoke(frm, "validateExcelData"))))
    End Sub

    ''' <summary>A number or percentage rule refuses text that is not a number, with its message.</summary>
    <Fact>
    Public Sub TextThatIsNotANumberFailsItsNumberRule()
        Dim frm As frmMainForm = LoadedMainForm()
        CommonModule.dsDll.Reset()
        Dim pattern As DataTable = CommonModule.dsDll.Tables.Add("Pattern")
        pattern.Columns.Add("PatternId")
        pattern.Columns.Add("Pattern")
        pattern.Columns.Add("IsEnum", GetType(Boolean))
        pattern.Columns.Add("ErrMessages")
        pattern.Rows.Add("PCT", "Percentage", False, "Enter a whole percentage.")
        ' Pattern id PCT picks the hand-built row, so the message that comes back must be that
        ' row's ErrMessages.
        Assert.False(CBool(Invoke(frm, "ValidateFld", "50%", "", "FALSE", "", "", "", "PCT", "")))
        Assert.Equal("Enter a whole percentage.", Field(frm, "strWrongPattern"))

        ' MinVal is a private field, set through reflection so that ValidateData has a lower bound
        ' to compare against.
        frm.GetType().GetField("MinVal", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).SetValue(frm, "0")
        ' "-" and "1-2" are not numbers and fail the DOUBLE rule, while "12.5" passes with MinVal
        ' at "0".
        Assert.Equal({False, False, True}, {"-", "1-2", "12.5"}.Select(Function(strValue) CBool(Invoke(frm, "ValidateData", strValue, "DOUBLE", "", ""))))
    End Sub

    ''' <summary>
    ''' Ordering starts at the first schedule that the file holds, and a repeated rule that runs out
    ''' of blocks leaves the next rule to start at the first block.
    ''' </summary>
    <Fact>
    Public Sub OrderingSkipsAnAbsentScheduleAndStartsEachRuleAtTheFirstBlock()
        Dim frm As New frmMainForm
        CommonModule.dsDll.Reset()
        CommonModule.strFormNo = "ITR6"
        Dim schedules As DataTable = CommonModule.dsDll.Tables.Add("Schedules")
        schedules.Columns.Add("SrNo", GetType(Integer))
        schedules.Columns.Add("ScheduleFinal")
        ' Schedule 1, "A", has no block in the input, so ordering must skip it and begin at
        ' schedule 2, "B".
        schedules.Rows.Add(1, "A")
        schedules.Rows.Add(2, "B")
        Dim rules As DataTable = CommonModule.dsDll.Tables.Add("XMLOrdering1")
        For Each strColumn As String In {"SrNo", "ScheduleId", "SeachInTo", "ShiftElement", "ShiftAfter", "MultipleRow", "Repeat"}
            rules.Columns.Add(strColumn, If(strColumn = "SrNo" OrElse strColumn = "Repeat", GetType(Integer), GetType(String)))
        Next
        ' Both rules belong to schedule "2" and search inside <B>. Rule 1 moves <x> after <y>,
        ' giving y, x, w; rule 2 then moves <y> after <w>, giving x, w, y. Rule 1 is marked
        ' MultipleRow and so also looks in the second <B>, which has neither element.
        rules.Rows.Add(1, "2", "<B>", "<x>", "<y>", "Y", 0)
        rules.Rows.Add(2, "2", "<B>", "<y>", "<w>", "N", 0)
        Dim strInput As String = Path.Combine(strWork, "in.xml"), strOutput As String = Path.Combine(strWork, "out.xml")
        File.WriteAllLines(strInput, {"<R>", "<F>", "<B>", "<x>1</x>", "<y>2</y>", "<w>3</w>", "</B>", "<B>", "<z>4</z>", "</B>", "</F>", "</R>"})

        Invoke(frm, "XMLOrdering", strInput, strOutput, "XMLOrdering1", "ScheduleFinal")

        ' The second <B> stays as it was, since neither rule finds its elements there.
        Assert.Equal({"<R>", "<F>", "<B>", "<x>1</x>", "<w>3</w>", "<y>2</y>", "</B>", "<B>", "<z>4</z>", "</B>", "</F>", "</R>"}, File.ReadAllLines(strOutput))
    End Sub
End Class
