' Checks start-up and the year and form choices on the main form, calling non-public members
' through reflection. MyApplication is made through its non-public constructor so the main form it
' picks can be read. Choosing a year through its SelectionChangeCommitted handler lists that
' year's forms. Choosing a form then sets the template, sample, database and schema values in
' CommonModule and the form's private root-element fields. A form not listed for the year leaves
' the template path empty and no connection.
Imports System.Reflection
Imports GarraVan

Public Class StartTests
    <Fact>
    Public Sub TheProgramStartsOnTheSplashScreen()
        Dim appType As Type = GetType(frmSplash).Assembly.GetType("GarraVan.My.MyApplication")
        Dim app As Object = Activator.CreateInstance(appType, True)
        Invoke(app, "OnCreateMainForm")
        ' MainForm is a non-public instance property, read after OnCreateMainForm has set it.
        Assert.IsType(Of frmSplash)(appType.GetProperty("MainForm", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(app))
    End Sub

    <Fact>
    Public Sub ChoosingAYearListsItsFormsAndChoosingAFormSetsItsFiles()
        Dim frm As frmMainForm = LoadedMainForm()
        Assert.Contains("2015-16", frm.cmbAY.Items.Cast(Of String)())
        Assert.Equal("Log", frm.TabPage2.Text)

        frm.cmbAY.Text = "2015-16"
        ' Setting Text does not raise this event, so the handler is called as a user's choice
        ' would.
        Invoke(frm, "cmbAY_SelectionChangeCommitted", frm.cmbAY, EventArgs.Empty)
        Assert.Equal({"ITR6"}, frm.cmbFormNo.Items.Cast(Of String)())

        frm.cmbFormNo.SelectedIndex = 0
        Dim strAppPath As String = Windows.Forms.Application.StartupPath
        ' Year "2015-16" becomes "1516" in file names, joined to the start-up path with
        ' backslashes.
        Assert.Equal(strAppPath & "\Template\ITR6_Template_1516.xls", CommonModule.strTemplatePath)
        Assert.Equal(strAppPath & "\Template\ITR6_Sample_1516.xls", frm.txtSamplePath.Text)
        Assert.True(File.Exists(CommonModule.strTemplatePath) And File.Exists(CommonModule.strSamplePath))
        Assert.Equal(strAppPath & "\ITR6_1516.dll", CommonModule.strDatabase)
        Assert.Equal("ITR6_1516.xsd", CommonModule.strSchemaName)
        Assert.Equal(New Object() {"ITR6", "ITR6_Id", "ITR6", "1.0"},
                     {Field(frm, "strRootElement"), Field(frm, "strRootElementId"), Field(frm, "strFileNamePrefix"), CommonModule.strExcelCurrentVersion})
    End Sub

    <Fact>
    Public Sub AFormThatITRDllDoesNotListLeavesNoPaths()
        Dim frm As frmMainForm = LoadedMainForm()
        frm.cmbAY.Text = "2015-16"
        frm.cmbFormNo.Text = "ITR1"
        ' ITR1 is not among the 2015-16 forms, which list only ITR6, so SetVariables is called for
        ' it directly.
        Invoke(frm, "SetVariables", "ITR1", "2015-16")
        Assert.Equal("", CommonModule.strTemplatePath)
        Assert.Null(CommonModule.conn)
    End Sub
End Class
