' Stand-in for the ActiveX Internet Transfer control (AxInetCtlsObjects.AxInet), a Windows control
' that this machine does not have: a plain control with the members that the designers and the code
' use. It transfers nothing; the program downloads through WebRequest.
Namespace Global.AxInetCtlsObjects
    Public Class AxInet
        Inherits System.Windows.Forms.Control
        Implements System.ComponentModel.ISupportInitialize

        Public Property OcxState As System.Windows.Forms.AxHost.State
        Public Property RequestTimeout As Integer

        Public Sub Cancel()
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
