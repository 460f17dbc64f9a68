Imports GarraVan

Public Class PrintTests
    Private ReadOnly strReturns As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Returns")

    <Fact>
    Public Sub AReturnShowsWhoItIsAndPrintStartsTheReportProgramOnIt()
        Dim frm As frmMainForm = LoadedMainForm()
        Dim strReturn As String = Path.Combine(strReturns, "ITR6_1415.xml")
        Invoke(frm, "ReadPrintXML", strReturn)
        Assert.Equal({"Form No : ITR6", "Assessment Year : 2014-15", "PAN : AAAC61415F", "Company Name : ACME ITR6 1415 PVT LTD"},
                     {frm.lblPrintFormNo.Text, frm.lblPrintFinYear.Text, frm.lblPrintPAN.Text, frm.lblPrintCompName.Text})
        Assert.True(File.Exists(frm.txtSamplePDF.Text))

        frm.rbPrintITRV.Checked = True
        Invoke(frm, "btnPrint_Click", frm, EventArgs.Empty)
        Dim report As Process = Nothing
        For intTry As Integer = 1 To 50
            report = Process.GetProcesses().FirstOrDefault(Function(p) CommandLine(p).Contains("ITR6XmlToPdf.exe"))
            If report IsNot Nothing Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Try
            Assert.EndsWith("ITR6XmlToPdf.exe|" & strReturn & "|ITR6|2014-15|ITRV", CommandLine(report))
            Assert.False(report.WaitForExit(3000))
        Finally
            report.Kill()
        End Try
    End Sub

    ''' <summary>The program and arguments of a process, joined by "|".</summary>
    Private Function CommandLine(ByVal p As Process) As String
        Try
            Return File.ReadAllText("/proc/" & p.Id & "/cmdline").TrimEnd(ChrW(0)).Replace(ChrW(0), "|")
        Catch ex As Exception
            Return ""
        End Try
    End Function

    <Fact>
    Public Sub AnXmlThatIsNotAReturnIsRefused()
        Dim frm As frmMainForm = LoadedMainForm()
        WithDialogsAnswered(Sub() Invoke(frm, "ReadPrintXML", Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "GarraVan.exe.config")))
        Assert.Equal("", frm.txtPrintPath.Text)
        Assert.Equal("Form No :", frm.lblPrintFormNo.Text)
    End Sub

    <Theory>
    <InlineData(False, "ITR5_1415.xml", "crITR5.rpt")>
    <InlineData(True, "ITR6_1415.xml", "crITRV.rpt")>
    Public Sub TheOlderRouteCopiesTheReturnIntoTheReportSchema(ByVal blnFormV As Boolean, ByVal strFile As String, ByVal strReport As String)
        CommonModule.blnVerification = blnFormV
        CommonModule.blnDemoVersion = True
        Dim frm As New frmPrintForm1
        Invoke(frm, "frmPrintForm1_Load", frm, EventArgs.Empty)
        frm.txtXMLPath.Text = Path.Combine(strReturns, strFile)
        Invoke(frm, "btnPrint_Click", frm, EventArgs.Empty)

        Dim viewer = Windows.Forms.Application.OpenForms.OfType(Of ITR6XmlToPdf.frmReport).Last().crystalReportViewer1
        Dim report As CrystalDecisions.CrystalReports.Engine.ReportClass = viewer.ReportSource
        Dim ds As DataSet = report.DataSource
        Assert.Equal(strReport, report.ResourceName)
        Assert.Equal(If(blnFormV, New String() {"FormNo"}, {}), report.ParameterValues.Keys)
        Assert.Equal("AAAC" & Mid(strFile, 4, 1) & "1415F", ds.Tables("OrgFirmInfo").Rows(0)("PAN"))
        Assert.Equal("ACME " & Mid(strFile, 1, 4) & " 1415 PVT LTD", ds.Tables("OrgFirmInfo").Rows(0).GetChildRows("OrgFirmInfo_AssesseeName")(0)("SurNameOrOrgName"))
        Assert.Equal(432, report.PrintOptions.PageMargins.topMargin)
        Assert.False(viewer.ShowPrintButton Or viewer.ShowExportButton)
    End Sub
End Class
