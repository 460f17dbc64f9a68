Imports System.Reflection
Imports GarraVan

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

    ''' <summary>The main form after its Load, as the user first sees it.</summary>
    Public Function LoadedMainForm() As frmMainForm
        Dim frm As New frmMainForm
        Invoke(frm, "frmMainForm_Load", frm, EventArgs.Empty)
        Return frm
    End Function
End Module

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
