<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrintCreate
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnProceed As System.Windows.Forms.Button
    Friend WithEvents btnBack As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents optReadXML As System.Windows.Forms.RadioButton
    Friend WithEvents optPrintPaper As System.Windows.Forms.RadioButton
    Friend WithEvents optCreateXML As System.Windows.Forms.RadioButton
    Friend WithEvents lblDongle As System.Windows.Forms.Label
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents optPrintVer As System.Windows.Forms.RadioButton
    Friend WithEvents optConvertXML As System.Windows.Forms.RadioButton
    Friend WithEvents optAuditReport As System.Windows.Forms.RadioButton

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrintCreate))
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnProceed = New System.Windows.Forms.Button
        Me.btnBack = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.btnExit = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.optConvertXML = New System.Windows.Forms.RadioButton
        Me.optPrintVer = New System.Windows.Forms.RadioButton
        Me.optAuditReport = New System.Windows.Forms.RadioButton
        Me.optReadXML = New System.Windows.Forms.RadioButton
        Me.optPrintPaper = New System.Windows.Forms.RadioButton
        Me.optCreateXML = New System.Windows.Forms.RadioButton
        Me.lblDongle = New System.Windows.Forms.Label
        Me.lblVersion = New System.Windows.Forms.Label
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label1.Location = New System.Drawing.Point(14, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(368, 24)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Select "
        '
        'btnProceed
        '
        Me.btnProceed.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnProceed.Location = New System.Drawing.Point(500, 328)
        Me.btnProceed.Name = "btnProceed"
        Me.btnProceed.Size = New System.Drawing.Size(74, 23)
        Me.btnProceed.TabIndex = 0
        Me.btnProceed.Text = "&Next >>"
        '
        'btnBack
        '
        Me.btnBack.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBack.Location = New System.Drawing.Point(422, 328)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(74, 23)
        Me.btnBack.TabIndex = 0
        Me.btnBack.Text = "<< &Back"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label5.Location = New System.Drawing.Point(8, 365)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(572, 2)
        Me.Label5.TabIndex = 14
        '
        'btnExit
        '
        Me.btnExit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExit.Location = New System.Drawing.Point(344, 328)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(74, 23)
        Me.btnExit.TabIndex = 15
        Me.btnExit.Text = "&Cancel"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.optConvertXML)
        Me.Panel1.Controls.Add(Me.optPrintVer)
        Me.Panel1.Controls.Add(Me.optAuditReport)
        Me.Panel1.Controls.Add(Me.optReadXML)
        Me.Panel1.Controls.Add(Me.optPrintPaper)
        Me.Panel1.Controls.Add(Me.optCreateXML)
        Me.Panel1.Location = New System.Drawing.Point(10, 40)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(564, 270)
        Me.Panel1.TabIndex = 17
        '
        'optConvertXML
        '
        Me.optConvertXML.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optConvertXML.Location = New System.Drawing.Point(176, 164)
        Me.optConvertXML.Name = "optConvertXML"
        Me.optConvertXML.Size = New System.Drawing.Size(250, 20)
        Me.optConvertXML.TabIndex = 16
        Me.optConvertXML.Text = "Convert XML to Excel"
        '
        'optPrintVer
        '
        Me.optPrintVer.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPrintVer.Location = New System.Drawing.Point(176, 112)
        Me.optPrintVer.Name = "optPrintVer"
        Me.optPrintVer.Size = New System.Drawing.Size(212, 20)
        Me.optPrintVer.TabIndex = 15
        Me.optPrintVer.Text = "Print Form-V"
        '
        'optAuditReport
        '
        Me.optAuditReport.Location = New System.Drawing.Point(176, 191)
        Me.optAuditReport.Name = "optAuditReport"
        Me.optAuditReport.Size = New System.Drawing.Size(212, 20)
        Me.optAuditReport.TabIndex = 14
        Me.optAuditReport.Text = "Checklist"
        Me.optAuditReport.Visible = False
        '
        'optReadXML
        '
        Me.optReadXML.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optReadXML.Location = New System.Drawing.Point(176, 138)
        Me.optReadXML.Name = "optReadXML"
        Me.optReadXML.Size = New System.Drawing.Size(212, 20)
        Me.optReadXML.TabIndex = 13
        Me.optReadXML.Text = "Read XML"
        '
        'optPrintPaper
        '
        Me.optPrintPaper.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPrintPaper.Location = New System.Drawing.Point(176, 86)
        Me.optPrintPaper.Name = "optPrintPaper"
        Me.optPrintPaper.Size = New System.Drawing.Size(212, 20)
        Me.optPrintPaper.TabIndex = 12
        Me.optPrintPaper.Text = "Print Paper Return"
        '
        'optCreateXML
        '
        Me.optCreateXML.Checked = True
        Me.optCreateXML.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optCreateXML.Location = New System.Drawing.Point(176, 56)
        Me.optCreateXML.Name = "optCreateXML"
        Me.optCreateXML.Size = New System.Drawing.Size(212, 20)
        Me.optCreateXML.TabIndex = 11
        Me.optCreateXML.TabStop = True
        Me.optCreateXML.Text = "Create XML"
        '
        'lblDongle
        '
        Me.lblDongle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDongle.ForeColor = System.Drawing.Color.Black
        Me.lblDongle.Location = New System.Drawing.Point(87, 336)
        Me.lblDongle.Name = "lblDongle"
        Me.lblDongle.Size = New System.Drawing.Size(278, 18)
        Me.lblDongle.TabIndex = 19
        Me.lblDongle.Text = "Dongle Not Found"
        '
        'lblVersion
        '
        Me.lblVersion.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersion.ForeColor = System.Drawing.Color.Black
        Me.lblVersion.Location = New System.Drawing.Point(2, 336)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(84, 18)
        Me.lblVersion.TabIndex = 18
        Me.lblVersion.Text = " Version"
        '
        'frmPrintCreate
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(584, 356)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.lblDongle)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.btnProceed)
        Me.Controls.Add(Me.btnBack)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(486, 328)
        Me.MaximizeBox = False
        Me.Name = "frmPrintCreate"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "GarraVan"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
