''' <summary>
''' The status strip along the bottom of the main form: the version and the dongle status.
''' </summary>
Public Class Userstatus
    Inherits System.Windows.Forms.UserControl

    Private ReadOnly lblStatus As New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleLeft}

    Public Sub New()
        Controls.Add(lblStatus)
    End Sub

    Private Sub Userstatus_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        lblStatus.Text = "  " & strVersion & "    " & strDongleStatus
    End Sub
End Class
