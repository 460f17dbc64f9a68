<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmError
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblDisplay As System.Windows.Forms.Label
    Friend WithEvents pnlError As System.Windows.Forms.Panel
    Friend WithEvents lvwError As System.Windows.Forms.ListView
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnFinish As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblDisplay = New System.Windows.Forms.Label
        Me.pnlError = New System.Windows.Forms.Panel
        Me.lvwError = New System.Windows.Forms.ListView
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnFinish = New System.Windows.Forms.Button
        Me.pnlError.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(212, 24)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "Reading and validating"
        '
        'lblDisplay
        '
        Me.lblDisplay.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDisplay.ForeColor = System.Drawing.Color.Teal
        Me.lblDisplay.Location = New System.Drawing.Point(8, 38)
        Me.lblDisplay.Name = "lblDisplay"
        Me.lblDisplay.Size = New System.Drawing.Size(564, 16)
        Me.lblDisplay.TabIndex = 26
        '
        'pnlError
        '
        Me.pnlError.Controls.Add(Me.lvwError)
        Me.pnlError.Controls.Add(Me.Label2)
        Me.pnlError.Location = New System.Drawing.Point(47, 64)
        Me.pnlError.Name = "pnlError"
        Me.pnlError.Size = New System.Drawing.Size(490, 258)
        Me.pnlError.TabIndex = 27
        Me.pnlError.Visible = False
        '
        'lvwError
        '
        Me.lvwError.FullRowSelect = True
        Me.lvwError.GridLines = True
        Me.lvwError.HideSelection = False
        Me.lvwError.Location = New System.Drawing.Point(61, 48)
        Me.lvwError.Name = "lvwError"
        Me.lvwError.Size = New System.Drawing.Size(367, 196)
        Me.lvwError.TabIndex = 31
        Me.lvwError.UseCompatibleStateImageBehavior = False
        Me.lvwError.View = System.Windows.Forms.View.Details
        Me.lvwError.Visible = False
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(66, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(364, 20)
        Me.Label2.TabIndex = 30
        Me.Label2.Text = "The Following Sheets have errors"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnFinish
        '
        Me.btnFinish.Enabled = False
        Me.btnFinish.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFinish.Location = New System.Drawing.Point(498, 328)
        Me.btnFinish.Name = "btnFinish"
        Me.btnFinish.Size = New System.Drawing.Size(74, 23)
        Me.btnFinish.TabIndex = 28
        Me.btnFinish.Text = "&Finish"
        '
        'frmError
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(584, 356)
        Me.Controls.Add(Me.btnFinish)
        Me.Controls.Add(Me.pnlError)
        Me.Controls.Add(Me.lblDisplay)
        Me.Controls.Add(Me.Label1)
        Me.MaximizeBox = False
        Me.Name = "frmError"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "GarraVan"
        Me.pnlError.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
