' Tests both print routes by calling private handlers through reflection. On the main form's print
' tab, reading a return fills the labels with its form, year, PAN and name, and Print starts the
' separate report program with the return path, form, year and, for ITR-V, "ITRV" as arguments.
' ReportArguments finds that program by its command line, reads the arguments and kills it. The
' report program's shared fields are also set by hand so its report form loads a return in this
' process. The older frmPrintForm1 opens its report form here too, and files that are not returns
' must leave every form as it was.
Imports GarraVan

Public Class PrintTests
    ''' <summary>
    ''' Sample returns copied beside the test binaries; each name gives form and year, as
    ''' ITR6_1415.xml for ITR6 of 2014-15.
    ''' </summary>
    Private ReadOnly strReturns As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Returns")

    <Fact>
    Public Sub AReturnShowsWhoItIsAndPrintStartsTheReportProgramOnIt()
        Dim frm As frmMainForm = LoadedMainForm()
        Invoke(frm, "ReadPrintXML", Path.Combine(strReturns, "ITR6_1415.xml"))
        Assert.Equal({"Form No : ITR6", "Assessment Year : 2014-15", "PAN : AAAC61415F", "Company Name : ACME ITR6 1415 PVT LTD"},
                     {frm.lblPrintFormNo.Text, frm.lblPrintFinYear.Text, frm.lblPrintPAN.Text, frm.lblPrintCompName.Text})
        ' Reading the return also fills the sample PDF box, and the file it names must exist.
        Assert.True(File.Exists(frm.txtSamplePDF.Text))

        ' Choosing ITR-V adds a fourth argument; the first argument is a path in the temp folder
        ' with the return's file name, not the path in Returns.
        frm.rbPrintITRV.Checked = True
        Assert.Equal({Path.Combine(Path.GetTempPath(), "ITR6_1415.xml"), "ITR6", "2014-15", "ITRV"}, ReportArguments(frm))
    End Sub

    ''' <summary>
    ''' A return as Create XML writes it (with namespaces, its schedules inside ITR6, of 2015-16)
    ''' printed in full: the report program reads it into its tables.
    ''' </summary>
    <Fact>
    Public Sub TheWizardsOwnReturnPrintsInFull()
        Dim frm As frmMainForm = LoadedMainForm()
        Invoke(frm, "ReadPrintXML", Path.Combine(strReturns, "ITR6_1516.xml"))
        Dim args() As String = ReportArguments(frm)
        ' Exactly three arguments here: with no ITR-V choice, only the path, form and year are
        ' passed.
        Assert.Equal({"ITR6", "2015-16"}, args.Skip(1))

        Dim program As Type = GetType(ITR6XmlToPdf.frmReport).Assembly.GetType("ITR6XmlToPdf.Program")
        ' The report program's shared fields get the values Print passed on its command line, with
        ' an empty ITR-V choice, so frmReport reads them in this process.
        program.GetField("strXMLPath").SetValue(Nothing, args(0))
        program.GetField("strFormNo").SetValue(Nothing, args(1))
        program.GetField("strYear").SetValue(Nothing, args(2))
        program.GetField("strITRV").SetValue(Nothing, "")
        Try
            Using report As New ITR6XmlToPdf.frmReport
                ' The data is loaded in the Shown handler, so it is called directly; the title
                ' must be form and year, and the report must be bound to crDataSource.
                Invoke(report, "frmReport_Shown", report, EventArgs.Empty)
                Assert.Equal("ITR6 2015-16", report.Text)
                Assert.Same(report.crDataSource, report.Report.DataSource)
                Dim ds As DataSet = report.crDataSource
                Assert.Equal("AAACA1234F", ds.Tables("OrgFirmInfo").Rows(0)("PAN"))
                Assert.Equal({"ACME TRADERS PRIVATE LIMITED", "SURESH MEHTA"}, ds.Tables("AssesseeName").Rows.Cast(Of DataRow).Select(Function(r) r("SurNameOrOrgName")))
                ' The data set holds the amounts as strings, so they are compared as text.
                Assert.Equal({"1000000", "950000"}, {ds.Tables("PartB-TI").Rows(0)("GrossTotalIncome"), ds.Tables("PartB-TI").Rows(0)("TotalIncome")})
                Assert.Equal(2, ds.Tables("ShareHolderInfo").Rows.Count)
            End Using
        Finally
            ' frmPrintForm1's report form shares these; there they stay empty.
            program.GetField("strFormNo").SetValue(Nothing, "")
        End Try
    End Sub

    ''' <summary>Clicks Print and returns the arguments that the report program was started with.</summary>
    Private Function ReportArguments(ByVal frm As frmMainForm) As String()
        ' Polls up to 50 times at 100 ms, about five seconds, for a process whose command line
        ' names ITR6XmlToPdf.exe.
        Invoke(frm, "btnPrint_Click", frm, EventArgs.Empty)
        Dim report As Process = Nothing
        For intTry As Integer = 1 To 50
            report = Process.GetProcesses().FirstOrDefault(Function(p) CommandLine(p).Contains("ITR6XmlToPdf.exe"))
            If report IsNot Nothing Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Try
            ' The program must still be running after three seconds, so it did not quit at once on
            ' its arguments.
            Assert.False(report.WaitForExit(3000))
            ' Keeps what follows the program name:
            ' "host|/a/ITR6XmlToPdf.exe|/tmp/ITR6_1415.xml|ITR6|2014-15|ITRV" gives the last four
            ' items.
            Return CommandLine(report).Split("|"c).SkipWhile(Function(a) Not a.EndsWith("ITR6XmlToPdf.exe")).Skip(1).ToArray()
        Finally
            ' Killed in Finally so the report program is stopped even when an assertion above
            ' fails.
            report.Kill()
            report.WaitForExit()
        End Try
    End Function

    ''' <summary>The program and arguments of a process, joined by "|".</summary>
    Private Function CommandLine(ByVal p As Process) As String
        Try
            ' Linux's /proc cmdline separates arguments with NUL and ends with one; the trailing
            ' NUL is trimmed first so no empty last item appears. A process that cannot be read
            ' yields "" and so never matches.
            Return File.ReadAllText("/proc/" & p.Id & "/cmdline").TrimEnd(ChrW(0)).Replace(ChrW(0), "|")
        Catch ex As Exception
            Return ""
        End Try
    End Function

    <Fact>
    Public Sub AnXmlThatIsNotAReturnIsRefused()
        Dim frm As frmMainForm = LoadedMainForm()
        ' The config file is XML but not a return; its message box is answered, and the path box
        ' and form label must stay blank.
        WithDialogsAnswered(Sub() Invoke(frm, "ReadPrintXML", Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "GarraVan.exe.config")))
        Assert.Equal("", frm.txtPrintPath.Text)
        Assert.Equal("Form No :", frm.lblPrintFormNo.Text)
    End Sub

    <Theory>
    <InlineData(False, "ITR5_1415.xml", "crITR5.rpt")>
    <InlineData(True, "ITR6_1415.xml", "crITRV.rpt")>
    Public Sub TheOlderRouteCopiesTheReturnIntoTheReportSchema(ByVal blnFormV As Boolean, ByVal strFile As String, ByVal strReport As String)
        ' Verification chooses the ITR-V report with a FormNo parameter; without it the ITR5
        ' report has no parameters.
        CommonModule.blnVerification = blnFormV
        CommonModule.blnDemoVersion = True
        Dim frm As New frmPrintForm1
        Invoke(frm, "frmPrintForm1_Load", frm, EventArgs.Empty)
        frm.txtXMLPath.Text = Path.Combine(strReturns, strFile)
        Invoke(frm, "btnPrint_Click", frm, EventArgs.Empty)

        ' Last() takes the report form this click opened, as forms from earlier tests may still be
        ' open.
        Dim viewer = Windows.Forms.Application.OpenForms.OfType(Of ITR6XmlToPdf.frmReport).Last().crystalReportViewer1
        Dim report As CrystalDecisions.CrystalReports.Engine.ReportClass = viewer.ReportSource
        Dim ds As DataSet = report.DataSource
        Assert.Equal(strReport, report.ResourceName)
        Assert.Equal(If(blnFormV, New String() {"FormNo"}, {}), report.ParameterValues.Keys)
        ' Mid picks the form digit: "ITR5_1415.xml" gives "5", so "AAAC51415F", and Mid(…, 1, 4)
        ' gives "ITR5" for the name.
        Assert.Equal("AAAC" & Mid(strFile, 4, 1) & "1415F", ds.Tables("OrgFirmInfo").Rows(0)("PAN"))
        ' The name is reached through the OrgFirmInfo_AssesseeName relation, so the data set must
        ' keep its relations.
        Assert.Equal("ACME " & Mid(strFile, 1, 4) & " 1415 PVT LTD", ds.Tables("OrgFirmInfo").Rows(0).GetChildRows("OrgFirmInfo_AssesseeName")(0)("SurNameOrOrgName"))
        Assert.Equal(432, report.PrintOptions.PageMargins.topMargin)
        Assert.False(viewer.ShowPrintButton Or viewer.ShowExportButton)
    End Sub

    <Theory>
    <InlineData("GarraVan.exe.config")>
    <InlineData("Returns/26AS.txt")>
    Public Sub AFileThatIsNotAReturnIsRefusedByTheOlderRoute(ByVal strFile As String)
        Dim frm As New frmPrintForm1
        Invoke(frm, "frmPrintForm1_Load", frm, EventArgs.Empty)
        frm.txtXMLPath.Text = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, strFile)
        ' Open report forms are counted first; refusing the file must open none and re-enable both
        ' buttons.
        Dim intReports As Integer = Windows.Forms.Application.OpenForms.OfType(Of ITR6XmlToPdf.frmReport).Count()
        WithDialogsAnswered(Sub() Invoke(frm, "btnPrint_Click", frm, EventArgs.Empty))
        Assert.Equal(intReports, Windows.Forms.Application.OpenForms.OfType(Of ITR6XmlToPdf.frmReport).Count())
        Assert.True(frm.btnPrint.Enabled AndAlso frm.btnExit.Enabled)
    End Sub
End Class
