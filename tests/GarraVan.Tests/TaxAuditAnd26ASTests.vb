' Exercises two main-form buttons. The 26AS import turns a text statement into an .xls workbook of
' the same name beside it and reports that path on its status label. The tax audit launcher must
' clear the registered flag and start no eFilingTaxAudit process when the activation file is
' missing or holds a key it does not accept.
Imports GarraVan

Public Class TaxAuditAnd26ASTests
    <Fact>
    Public Sub The26ASStatementBecomesAWorkbookBesideIt()
        Dim frm As frmMainForm = LoadedMainForm()
        ' A uniquely named copy in the temp folder, so the workbook written beside it can be
        ' deleted afterwards.
        Dim strText As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".txt")
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Returns", "26AS.txt"), strText)
        frm.txtTextFile.Text = strText
        Invoke(frm, "btn26ASImport_Click", frm, EventArgs.Empty)
        Dim strExcel As String = Path.ChangeExtension(strText, ".xls")
        Try
            Using stream As New FileStream(strExcel, FileMode.Open)
                Dim book As New NPOI.HSSF.UserModel.HSSFWorkbook(stream)
                Assert.Equal("BHARAT STEEL LTD", book.GetSheet("PartA").GetRow(1).GetCell(1).StringCellValue)
                ' LastRowNum is zero-based, so 2 means three rows in PartC.
                Assert.Equal(2, book.GetSheet("PartC").LastRowNum)
            End Using
            Assert.Equal("26AS details written to " & strExcel, frm.lblstatus26AS.Text)
        Finally
            File.Delete(strText)
            File.Delete(strExcel)
        End Try
    End Sub

    <Fact>
    Public Sub WithoutActivationTheTaxAuditApplicationDoesNotStart()
        Dim frm As frmMainForm = LoadedMainForm()
        Dim strActivation As String = Path.Combine(Windows.Forms.Application.StartupPath, "Interop.eTds.Config")
        ' Nothing removes the activation file; the string is written as its key.
        For Each strKey As String In {Nothing, "1516-GarraVan-eFTA-0000"}
            If strKey Is Nothing Then File.Delete(strActivation) Else File.WriteAllText(strActivation, strKey)
            ' The flag is set before each click so the assertion shows the click cleared it.
            CommonModule.blnIsProductRegistered = True
            WithDialogsAnswered(Sub() Invoke(frm, "cmdLauncheFTA_Click", frm, EventArgs.Empty))
            Assert.False(CommonModule.blnIsProductRegistered)
        Next
        File.Delete(strActivation)
        ' Neither case may leave the tax audit program running.
        Assert.Empty(Process.GetProcessesByName("eFilingTaxAudit"))
    End Sub
End Class
