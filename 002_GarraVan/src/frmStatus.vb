''' <summary>
''' A small window that tells the user what a long step is doing, e.g. "Connecting....".
''' </summary>
Public Class frmStatus
    Inherits System.Windows.Forms.Form

    Private ReadOnly lblMessage As New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter, .Font = New Font("Arial", 9.75!, FontStyle.Bold)}

    Public Sub New()
        Text = strMessageboxCaption
        FormBorderStyle = FormBorderStyle.FixedToolWindow
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(320, 70)
        ControlBox = False
        ShowInTaskbar = False
        Controls.Add(lblMessage)
    End Sub

    ''' <summary>
    ''' Shows the window with the message and paints it at once.
    ''' </summary>
    Public Overloads Sub Show(ByVal strMessage As String)
        lblMessage.Text = strMessage
        MyBase.Show()
        Refresh()
    End Sub
End Class
