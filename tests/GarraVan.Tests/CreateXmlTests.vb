Imports System.Xml.Linq
Imports GarraVan

Public Class CreateXmlTests
    Implements IDisposable

    Private ReadOnly strAppPath As String = Windows.Forms.Application.StartupPath
    Private ReadOnly strWork As String = Path.Combine(Path.GetTempPath(), "gv-" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(strWork)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(strWork, True)
    End Sub

    ''' <summary>The main form with 2015-16 and ITR6 chosen, and a copy of the sample as its workbook.</summary>
    Private Function FormWithSample() As frmMainForm
        Dim frm As frmMainForm = LoadedMainForm()
        frm.cmbAY.Text = "2015-16"
        Invoke(frm, "cmbAY_SelectionChangeCommitted", frm.cmbAY, EventArgs.Empty)
        frm.cmbFormNo.SelectedIndex = 0
        frm.txtCity.Text = "Mumbai"
        CommonModule.strExcelPath = Path.Combine(strWork, "ITR6.xls")
        File.Copy(CommonModule.strSamplePath, CommonModule.strExcelPath)
        Return frm
    End Function

    <Fact>
    Public Sub TheSampleBecomesAReturnInTheSchemasOrderAndIsLogged()
        Dim frm As frmMainForm = FormWithSample()
        Dim strLog As String = Path.Combine(strAppPath, "Interop.XMLSuccess.dll")
        If File.Exists(strLog) Then File.Delete(strLog)

        WithDialogsAnswered(Sub() Invoke(frm, "btnCreateXML_Click", frm, EventArgs.Empty))

        Dim strXml As String = Path.Combine(strAppPath, "ACME TRADERS PRIVATE LIMITED", "AAACA1234F_ITR6_1516.xml")
        Dim ITRForm As XNamespace = "http://incometaxindiaefiling.gov.in/master"
        Dim doc As XDocument = XDocument.Load(strXml)
        Assert.Equal("{http://incometaxindiaefiling.gov.in/ITR6}ITR6", doc.Root.Elements().Single().Name.ToString)
        Assert.Equal({"CreationInfo", "Form_ITR6", "PartA_GEN1", "ShareHolderDtls", "PartB-TI"}, doc.Root.Elements().Single().Elements().Select(Function(x) x.Name.LocalName))
        Assert.Equal({"GrossTotalIncome", "DeductionsUndSchVIA", "TotalIncome"}, doc.Descendants(ITRForm + "PartB-TI").Single().Elements().Select(Function(x) x.Name.LocalName))
        Assert.Equal("950000", doc.Descendants(ITRForm + "TotalIncome").Single().Value)
        Assert.Equal("SURESH MEHTA", doc.Descendants(ITRForm + "PrincipalOfficer").Elements(ITRForm + "AssesseeName").Single().Value)
        Assert.Equal({"RAVI KUMAR SHARMA|ABCPS1234K|60", "ACME HOLDINGS LIMITED|AAACH5678L|40"},
                     doc.Descendants(ITRForm + "ShareHolderInfo").Select(Function(x) String.Join("|", x.Elements().Select(Function(v) v.Value))))
        Assert.Equal("Mumbai", doc.Descendants(ITRForm + "IntermediaryCity").Single().Value)
        Assert.EndsWith(",AAACA1234F,ACME TRADERS PRIVATE LIMITED,2015-16,ITR6", File.ReadAllLines(strLog).Single())
    End Sub
End Class
