<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmXmltoXcel
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmXmltoXcel))
        Me.btnConvert = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblFormName = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.LstUpdatedField = New System.Windows.Forms.ListBox
        Me.LstFields = New System.Windows.Forms.ListBox
        Me.lblCompName = New System.Windows.Forms.Label
        Me.lblPan = New System.Windows.Forms.Label
        Me.lblAsstYear = New System.Windows.Forms.Label
        Me.lblFormNo = New System.Windows.Forms.Label
        Me.chkView = New System.Windows.Forms.CheckBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtXMLPath = New System.Windows.Forms.TextBox
        Me.btnBrowse = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblDongle = New System.Windows.Forms.Label
        Me.lblVersion = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.btnBack = New System.Windows.Forms.Button
        Me.pb1 = New System.Windows.Forms.ProgressBar
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnConvert
        '
        Me.btnConvert.Location = New System.Drawing.Point(424, 328)
        Me.btnConvert.Name = "btnConvert"
        Me.btnConvert.Size = New System.Drawing.Size(74, 23)
        Me.btnConvert.TabIndex = 13
        Me.btnConvert.Text = "Con&vert"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.lblFormName)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.LstUpdatedField)
        Me.Panel1.Controls.Add(Me.LstFields)
        Me.Panel1.Controls.Add(Me.lblCompName)
        Me.Panel1.Controls.Add(Me.lblPan)
        Me.Panel1.Controls.Add(Me.lblAsstYear)
        Me.Panel1.Controls.Add(Me.lblFormNo)
        Me.Panel1.Controls.Add(Me.chkView)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.txtXMLPath)
        Me.Panel1.Controls.Add(Me.btnBrowse)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(6, 52)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(564, 253)
        Me.Panel1.TabIndex = 25
        '
        'lblFormName
        '
        Me.lblFormName.ForeColor = System.Drawing.Color.Teal
        Me.lblFormName.Location = New System.Drawing.Point(143, 47)
        Me.lblFormName.Name = "lblFormName"
        Me.lblFormName.Size = New System.Drawing.Size(186, 21)
        Me.lblFormName.TabIndex = 36
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(40, 47)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 18)
        Me.Label2.TabIndex = 35
        Me.Label2.Text = "Form No."
        '
        'LstUpdatedField
        '
        Me.LstUpdatedField.FormattingEnabled = True
        Me.LstUpdatedField.ItemHeight = 15
        Me.LstUpdatedField.Location = New System.Drawing.Point(466, 28)
        Me.LstUpdatedField.Name = "LstUpdatedField"
        Me.LstUpdatedField.Size = New System.Drawing.Size(91, 19)
        Me.LstUpdatedField.TabIndex = 32
        Me.LstUpdatedField.Visible = False
        '
        'LstFields
        '
        Me.LstFields.FormattingEnabled = True
        Me.LstFields.ItemHeight = 15
        Me.LstFields.Location = New System.Drawing.Point(466, 3)
        Me.LstFields.Name = "LstFields"
        Me.LstFields.Size = New System.Drawing.Size(91, 19)
        Me.LstFields.TabIndex = 33
        Me.LstFields.Visible = False
        '
        'lblCompName
        '
        Me.lblCompName.ForeColor = System.Drawing.Color.Teal
        Me.lblCompName.Location = New System.Drawing.Point(146, 75)
        Me.lblCompName.Name = "lblCompName"
        Me.lblCompName.Size = New System.Drawing.Size(400, 31)
        Me.lblCompName.TabIndex = 34
        '
        'lblPan
        '
        Me.lblPan.ForeColor = System.Drawing.Color.Teal
        Me.lblPan.Location = New System.Drawing.Point(146, 106)
        Me.lblPan.Name = "lblPan"
        Me.lblPan.Size = New System.Drawing.Size(270, 21)
        Me.lblPan.TabIndex = 33
        '
        'lblAsstYear
        '
        Me.lblAsstYear.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAsstYear.Location = New System.Drawing.Point(40, 75)
        Me.lblAsstYear.Name = "lblAsstYear"
        Me.lblAsstYear.Size = New System.Drawing.Size(100, 18)
        Me.lblAsstYear.TabIndex = 28
        Me.lblAsstYear.Text = "Company Name"
        '
        'lblFormNo
        '
        Me.lblFormNo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFormNo.Location = New System.Drawing.Point(40, 106)
        Me.lblFormNo.Name = "lblFormNo"
        Me.lblFormNo.Size = New System.Drawing.Size(120, 18)
        Me.lblFormNo.TabIndex = 27
        Me.lblFormNo.Text = "Pan No"
        '
        'chkView
        '
        Me.chkView.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkView.Location = New System.Drawing.Point(42, 170)
        Me.chkView.Name = "chkView"
        Me.chkView.Size = New System.Drawing.Size(362, 20)
        Me.chkView.TabIndex = 23
        Me.chkView.Text = "Open Excel while reading the File"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(39, 7)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(420, 40)
        Me.Label6.TabIndex = 21
        Me.Label6.Text = "The contents of selected XML file will be read and values will be inserted into the Excel File "
        '
        'txtXMLPath
        '
        Me.txtXMLPath.Location = New System.Drawing.Point(146, 132)
        Me.txtXMLPath.Name = "txtXMLPath"
        Me.txtXMLPath.Size = New System.Drawing.Size(328, 21)
        Me.txtXMLPath.TabIndex = 11
        '
        'btnBrowse
        '
        Me.btnBrowse.Location = New System.Drawing.Point(476, 132)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(75, 23)
        Me.btnBrowse.TabIndex = 12
        Me.btnBrowse.Text = "&Browse"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(40, 138)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 18)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Select XML File"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label4.Location = New System.Drawing.Point(8, 12)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(446, 22)
        Me.Label4.TabIndex = 26
        Me.Label4.Text = "Convert XML to Excel "
        '
        'lblDongle
        '
        Me.lblDongle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDongle.ForeColor = System.Drawing.Color.Black
        Me.lblDongle.Location = New System.Drawing.Point(93, 336)
        Me.lblDongle.Name = "lblDongle"
        Me.lblDongle.Size = New System.Drawing.Size(286, 18)
        Me.lblDongle.TabIndex = 31
        Me.lblDongle.Text = "Dongle Not Found"
        '
        'lblVersion
        '
        Me.lblVersion.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersion.ForeColor = System.Drawing.Color.Black
        Me.lblVersion.Location = New System.Drawing.Point(8, 336)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(84, 18)
        Me.lblVersion.TabIndex = 30
        Me.lblVersion.Text = " Version"
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(504, 328)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(74, 23)
        Me.Button1.TabIndex = 29
        Me.Button1.Text = "&Finish"
        '
        'btnBack
        '
        Me.btnBack.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBack.Location = New System.Drawing.Point(344, 328)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(74, 23)
        Me.btnBack.TabIndex = 28
        Me.btnBack.Text = "<< &Back"
        '
        'pb1
        '
        Me.pb1.Location = New System.Drawing.Point(6, 310)
        Me.pb1.Name = "pb1"
        Me.pb1.Size = New System.Drawing.Size(564, 12)
        Me.pb1.TabIndex = 35
        Me.pb1.Visible = False
        '
        'frmXmltoXcel
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(584, 356)
        Me.Controls.Add(Me.btnBack)
        Me.Controls.Add(Me.pb1)
        Me.Controls.Add(Me.lblDongle)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnConvert)
        Me.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmXmltoXcel"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "GarraVan"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnConvert As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblAsstYear As System.Windows.Forms.Label
    Friend WithEvents lblFormNo As System.Windows.Forms.Label
    Friend WithEvents chkView As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtXMLPath As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblDongle As System.Windows.Forms.Label
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents btnBack As System.Windows.Forms.Button
    Friend WithEvents lblPan As System.Windows.Forms.Label
    Friend WithEvents LstFields As System.Windows.Forms.ListBox
    Friend WithEvents LstUpdatedField As System.Windows.Forms.ListBox
    Friend WithEvents pb1 As System.Windows.Forms.ProgressBar
    Friend WithEvents lblFormName As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblCompName As System.Windows.Forms.Label
End Class
