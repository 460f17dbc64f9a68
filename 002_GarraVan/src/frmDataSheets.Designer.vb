Partial Class frmDataSheets
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents btnTemplate As System.Windows.Forms.Button
    Friend WithEvents btnSample As System.Windows.Forms.Button
    Friend WithEvents OptNotReady As System.Windows.Forms.RadioButton
    Friend WithEvents btnDataSheet As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnBack As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents OptReady As System.Windows.Forms.RadioButton
    Friend WithEvents lblITR5Template As System.Windows.Forms.Label
    Friend WithEvents lblITR5Sample As System.Windows.Forms.Label
    Friend WithEvents lblDongle As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents lblITR6Sample As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents lblITR6Template As System.Windows.Forms.Label
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDataSheets))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Button2 = New System.Windows.Forms.Button
        Me.lblITR6Sample = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.lblITR6Template = New System.Windows.Forms.Label
        Me.OptReady = New System.Windows.Forms.RadioButton
        Me.OptNotReady = New System.Windows.Forms.RadioButton
        Me.btnSample = New System.Windows.Forms.Button
        Me.lblITR5Sample = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.btnTemplate = New System.Windows.Forms.Button
        Me.Label8 = New System.Windows.Forms.Label
        Me.lblITR5Template = New System.Windows.Forms.Label
        Me.btnDataSheet = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.btnBack = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblDongle = New System.Windows.Forms.Label
        Me.lblVersion = New System.Windows.Forms.Label
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Controls.Add(Me.lblITR6Sample)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.lblITR6Template)
        Me.Panel1.Controls.Add(Me.OptReady)
        Me.Panel1.Controls.Add(Me.OptNotReady)
        Me.Panel1.Controls.Add(Me.btnSample)
        Me.Panel1.Controls.Add(Me.lblITR5Sample)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.btnTemplate)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.lblITR5Template)
        Me.Panel1.Location = New System.Drawing.Point(10, 40)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(564, 270)
        Me.Panel1.TabIndex = 7
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(522, 167)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(24, 24)
        Me.Button2.TabIndex = 24
        Me.Button2.Text = "..."
        '
        'lblITR6Sample
        '
        Me.lblITR6Sample.BackColor = System.Drawing.Color.White
        Me.lblITR6Sample.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblITR6Sample.Location = New System.Drawing.Point(253, 167)
        Me.lblITR6Sample.Name = "lblITR6Sample"
        Me.lblITR6Sample.Size = New System.Drawing.Size(263, 24)
        Me.lblITR6Sample.TabIndex = 23
        Me.lblITR6Sample.Text = "Sample-ITR6-0910.xls"
        Me.lblITR6Sample.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(522, 69)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(24, 22)
        Me.Button1.TabIndex = 22
        Me.Button1.Text = "..."
        '
        'lblITR6Template
        '
        Me.lblITR6Template.BackColor = System.Drawing.Color.White
        Me.lblITR6Template.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblITR6Template.Location = New System.Drawing.Point(253, 72)
        Me.lblITR6Template.Name = "lblITR6Template"
        Me.lblITR6Template.Size = New System.Drawing.Size(263, 20)
        Me.lblITR6Template.TabIndex = 21
        Me.lblITR6Template.Text = "Template-ITR6-0910.xls"
        Me.lblITR6Template.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'OptReady
        '
        Me.OptReady.Checked = True
        Me.OptReady.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptReady.ForeColor = System.Drawing.Color.Green
        Me.OptReady.Location = New System.Drawing.Point(16, 219)
        Me.OptReady.Name = "OptReady"
        Me.OptReady.Size = New System.Drawing.Size(138, 24)
        Me.OptReady.TabIndex = 20
        Me.OptReady.TabStop = True
        Me.OptReady.Text = "My Data is Ready"
        '
        'OptNotReady
        '
        Me.OptNotReady.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptNotReady.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.OptNotReady.Location = New System.Drawing.Point(6, 3)
        Me.OptNotReady.Name = "OptNotReady"
        Me.OptNotReady.Size = New System.Drawing.Size(138, 24)
        Me.OptNotReady.TabIndex = 19
        Me.OptNotReady.Text = "Not Yet"
        '
        'btnSample
        '
        Me.btnSample.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSample.Location = New System.Drawing.Point(522, 134)
        Me.btnSample.Name = "btnSample"
        Me.btnSample.Size = New System.Drawing.Size(24, 24)
        Me.btnSample.TabIndex = 17
        Me.btnSample.Text = "..."
        '
        'lblITR5Sample
        '
        Me.lblITR5Sample.BackColor = System.Drawing.Color.White
        Me.lblITR5Sample.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblITR5Sample.Location = New System.Drawing.Point(253, 134)
        Me.lblITR5Sample.Name = "lblITR5Sample"
        Me.lblITR5Sample.Size = New System.Drawing.Size(263, 24)
        Me.lblITR5Sample.TabIndex = 16
        Me.lblITR5Sample.Text = "Sample-ITR5-0910.xls"
        Me.lblITR5Sample.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(13, 139)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(241, 24)
        Me.Label9.TabIndex = 15
        Me.Label9.Text = "View Sample file for better understanding"
        '
        'btnTemplate
        '
        Me.btnTemplate.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTemplate.Location = New System.Drawing.Point(522, 39)
        Me.btnTemplate.Name = "btnTemplate"
        Me.btnTemplate.Size = New System.Drawing.Size(24, 22)
        Me.btnTemplate.TabIndex = 14
        Me.btnTemplate.Text = "..."
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(13, 42)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(234, 22)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "Prepare your data in MS Excel Templates. "
        '
        'lblITR5Template
        '
        Me.lblITR5Template.BackColor = System.Drawing.Color.White
        Me.lblITR5Template.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblITR5Template.Location = New System.Drawing.Point(253, 42)
        Me.lblITR5Template.Name = "lblITR5Template"
        Me.lblITR5Template.Size = New System.Drawing.Size(263, 20)
        Me.lblITR5Template.TabIndex = 10
        Me.lblITR5Template.Text = "Template-ITR5-0910.xls"
        Me.lblITR5Template.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnDataSheet
        '
        Me.btnDataSheet.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDataSheet.Location = New System.Drawing.Point(500, 328)
        Me.btnDataSheet.Name = "btnDataSheet"
        Me.btnDataSheet.Size = New System.Drawing.Size(74, 23)
        Me.btnDataSheet.TabIndex = 0
        Me.btnDataSheet.Text = "&Next >>"
        '
        'btnExit
        '
        Me.btnExit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExit.Location = New System.Drawing.Point(344, 328)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(74, 23)
        Me.btnExit.TabIndex = 11
        Me.btnExit.Text = "&Cancel"
        '
        'btnBack
        '
        Me.btnBack.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBack.Location = New System.Drawing.Point(422, 328)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(74, 23)
        Me.btnBack.TabIndex = 1
        Me.btnBack.Text = "<< &Back"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label1.Location = New System.Drawing.Point(14, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(322, 28)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Have you prepared data ?"
        '
        'lblDongle
        '
        Me.lblDongle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDongle.ForeColor = System.Drawing.Color.Black
        Me.lblDongle.Location = New System.Drawing.Point(87, 336)
        Me.lblDongle.Name = "lblDongle"
        Me.lblDongle.Size = New System.Drawing.Size(283, 18)
        Me.lblDongle.TabIndex = 16
        Me.lblDongle.Text = "Dongle Not Found"
        '
        'lblVersion
        '
        Me.lblVersion.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersion.ForeColor = System.Drawing.Color.Black
        Me.lblVersion.Location = New System.Drawing.Point(2, 336)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(84, 18)
        Me.lblVersion.TabIndex = 15
        Me.lblVersion.Text = " Version"
        '
        'frmDataSheets
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(584, 356)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.lblDongle)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnDataSheet)
        Me.Controls.Add(Me.btnBack)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmDataSheets"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "GarraVan"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
