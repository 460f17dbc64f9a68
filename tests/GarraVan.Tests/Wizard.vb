Imports System.Reflection
Imports GarraVan
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel

' Forms and the module's shared values are not for two tests at once.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the wizard's own members as its events would: private ones through reflection.
''' </summary>
Module Wizard
    Public Function Invoke(ByVal target As Object, ByVal name As String, ParamArray args() As Object) As Object
        Return target.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(target, args)
    End Function

    Public Function Field(ByVal target As Object, ByVal name As String) As Object
        Return target.GetType().GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(target)
    End Function

    ''' <summary>The main form with 2015-16 and ITR6 chosen, and a copy of the sample as its workbook.</summary>
    Public Function FormWithSample(ByVal strWork As String) As frmMainForm
        Dim frm As frmMainForm = LoadedMainForm()
        frm.cmbAY.Text = "2015-16"
        Invoke(frm, "cmbAY_SelectionChangeCommitted", frm.cmbAY, EventArgs.Empty)
        frm.cmbFormNo.SelectedIndex = 0
        frm.txtCity.Text = "Mumbai"
        CommonModule.strExcelPath = Path.Combine(strWork, "ITR6.xls")
        File.Copy(CommonModule.strSamplePath, CommonModule.strExcelPath)
        Return frm
    End Function

    ''' <summary>
    ''' The sample with some cells changed (sheet, cell, value; Nothing empties the cell, "=..." is a
    ''' formula, a Date is a date cell). Formulas keep their values, as a spreadsheet saves them.
    ''' </summary>
    Public Sub EditWorkbook(ByVal ParamArray edits()() As Object)
        Dim book As IWorkbook
        Using stream As New FileStream(CommonModule.strExcelPath, FileMode.Open)
            book = New HSSFWorkbook(stream)
        End Using
        For Each edit() As Object In edits
            Dim address As New NPOI.SS.Util.CellReference(CStr(edit(1)))
            Dim row As IRow = If(book.GetSheet(CStr(edit(0))).GetRow(address.Row), book.GetSheet(CStr(edit(0))).CreateRow(address.Row))
            Dim cell As ICell = If(row.GetCell(address.Col), row.CreateCell(address.Col))
            If edit(2) Is Nothing Then
                cell.SetBlank()
            ElseIf TypeOf edit(2) Is Date Then
                cell.SetCellValue(CDate(edit(2)))
                cell.CellStyle = book.CreateCellStyle()
                cell.CellStyle.DataFormat = 14
            ElseIf CStr(edit(2)).StartsWith("=") Then
                cell.SetCellFormula(Mid(CStr(edit(2)), 2))
            ElseIf TypeOf edit(2) Is String Then
                cell.SetCellValue(CStr(edit(2)))
            Else
                cell.SetCellValue(CDbl(edit(2)))
            End If
        Next
        book.GetCreationHelper().CreateFormulaEvaluator().EvaluateAll()
        Using stream As New FileStream(CommonModule.strExcelPath, FileMode.Create)
            book.Write(stream)
        End Using
    End Sub

    ''' <summary>Runs the template and data checks of Create XML, as its button does.</summary>
    Public Function ValidateWorkbook(ByVal frm As frmMainForm) As Boolean
        CommonModule.dsDll.Reset()
        CommonModule.dsDllCopy.Reset()
        CommonModule.dsExcel.Reset()
        CommonModule.dsMain.Reset()
        Dim blnValid As Boolean
        WithDialogsAnswered(Sub() blnValid = CBool(Invoke(frm, "ValidateExcelTemplate")) AndAlso CBool(Invoke(frm, "validateExcelData")))
        Return blnValid
    End Function

    ''' <summary>The main form after its Load, as the user first sees it.</summary>
    Public Function LoadedMainForm() As frmMainForm
        Dim frm As New frmMainForm
        Invoke(frm, "frmMainForm_Load", frm, EventArgs.Empty)
        Return frm
    End Function
End Module

''' <summary>
''' A test's own folder for its workbooks, made for it and deleted after it.
''' </summary>
Public MustInherit Class WorkFolder
    Implements IDisposable

    Protected ReadOnly strWork As String = Path.Combine(Path.GetTempPath(), "gv-" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(strWork)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(strWork, True)
    End Sub
End Class

''' <summary>
''' Answers the message boxes that a step shows (Enter, the default button) while it runs.
''' </summary>
Module Dialogs
    Public Sub WithDialogsAnswered(ByVal action As Action)
        Dim blnDone As Boolean = False
        Dim answerer As New Threading.Thread(
            Sub()
                Do Until blnDone
                    Threading.Thread.Sleep(700)
                    Process.Start("xdotool", "key Return").WaitForExit()
                Loop
            End Sub)
        answerer.Start()
        Try
            action()
        Finally
            blnDone = True
            answerer.Join()
        End Try
    End Sub
End Module
