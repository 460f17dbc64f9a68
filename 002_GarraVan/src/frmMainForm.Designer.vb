Partial Class frmMainForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMainForm))
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnOpenTemplate = New System.Windows.Forms.Button()
        Me.btnOpenSample = New System.Windows.Forms.Button()
        Me.txtTemplatePath = New System.Windows.Forms.TextBox()
        Me.txtSamplePath = New System.Windows.Forms.TextBox()
        Me.grpCreateXML = New System.Windows.Forms.GroupBox()
        Me.btnCreateXML = New System.Windows.Forms.Button()
        Me.btnBrowseExcel = New System.Windows.Forms.Button()
        Me.txtExcelFilePath = New System.Windows.Forms.TextBox()
        Me.lblExcelPath = New System.Windows.Forms.Label()
        Me.txtCity = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.dtpDate = New System.Windows.Forms.DateTimePicker()
        Me.cmbFormNo = New System.Windows.Forms.ComboBox()
        Me.lblFormNo = New System.Windows.Forms.Label()
        Me.grpDesc = New System.Windows.Forms.GroupBox()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.lblAY = New System.Windows.Forms.Label()
        Me.cmbAY = New System.Windows.Forms.ComboBox()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.lblStatusPrint = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.lblPrintPAN = New System.Windows.Forms.Label()
        Me.lblPrintFinYear = New System.Windows.Forms.Label()
        Me.lblPrintCompName = New System.Windows.Forms.Label()
        Me.lblPrintFormNo = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.rbPrintITRV = New System.Windows.Forms.RadioButton()
        Me.rbPrintForms = New System.Windows.Forms.RadioButton()
        Me.cmdSamplePDf = New System.Windows.Forms.Button()
        Me.txtSamplePDF = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnBrowsePrint = New System.Windows.Forms.Button()
        Me.txtPrintPath = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.lblStatusConvertFile = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.chkPrevYear = New System.Windows.Forms.CheckBox()
        Me.btnCreateExcel = New System.Windows.Forms.Button()
        Me.btnBrowseXML = New System.Windows.Forms.Button()
        Me.txtXMLFilePath = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.cmbFormNo2 = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cmbAY2 = New System.Windows.Forms.ComboBox()
        Me.cmdGetNewExcel = New System.Windows.Forms.Button()
        Me.cmdBrowseOldExcel = New System.Windows.Forms.Button()
        Me.txtOlderExcelFile = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.btn26ASImport = New System.Windows.Forms.Button()
        Me.btnBrowseText = New System.Windows.Forms.Button()
        Me.txtTextFile = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblstatus26AS = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.GroupBox20 = New System.Windows.Forms.GroupBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.cmdLauncheFTA = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.lblTotatLogCount = New System.Windows.Forms.Label()
        Me.label67 = New System.Windows.Forms.Label()
        Me.dgSummary = New System.Windows.Forms.DataGridView()
        Me.TabPage9 = New System.Windows.Forms.TabPage()
        Me.GroupBox17 = New System.Windows.Forms.GroupBox()
        Me.wbSupports = New System.Windows.Forms.WebBrowser()
        Me.lblHeader = New System.Windows.Forms.Label()
        Me.pbMISAZO = New System.Windows.Forms.PictureBox()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.cmdBack = New System.Windows.Forms.Button()
        Me.cmdExit = New System.Windows.Forms.Button()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.lblReleaseNotes = New System.Windows.Forms.LinkLabel()
        Me.lblSupport = New System.Windows.Forms.LinkLabel()
        Me.Userstatus1 = New GarraVan.Userstatus()
        Me.TabControl2.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.grpCreateXML.SuspendLayout()
        Me.grpDesc.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox20.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.dgSummary, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage9.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        CType(Me.pbMISAZO, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl2
        '
        Me.TabControl2.Alignment = System.Windows.Forms.TabAlignment.Left
        Me.TabControl2.Controls.Add(Me.TabPage5)
        Me.TabControl2.Controls.Add(Me.TabPage6)
        Me.TabControl2.Controls.Add(Me.TabPage7)
        Me.TabControl2.Controls.Add(Me.TabPage8)
        Me.TabControl2.Controls.Add(Me.TabPage4)
        Me.TabControl2.Controls.Add(Me.TabPage2)
        Me.TabControl2.Controls.Add(Me.TabPage9)
        Me.TabControl2.DrawMode = System.Windows.Forms.TabDrawMode.OwnerDrawFixed
        Me.TabControl2.ItemSize = New System.Drawing.Size(50, 150)
        Me.TabControl2.Location = New System.Drawing.Point(4, 148)
        Me.TabControl2.Multiline = True
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(973, 464)
        Me.TabControl2.TabIndex = 1
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.Color.White
        Me.TabPage5.Controls.Add(Me.lblStatus)
        Me.TabPage5.Controls.Add(Me.GroupBox7)
        Me.TabPage5.Location = New System.Drawing.Point(154, 4)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(815, 456)
        Me.TabPage5.TabIndex = 0
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.lblStatus.Location = New System.Drawing.Point(12, 422)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(41, 15)
        Me.lblStatus.TabIndex = 239
        Me.lblStatus.Text = "status"
        Me.lblStatus.Visible = False
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.GroupBox9)
        Me.GroupBox7.Controls.Add(Me.grpCreateXML)
        Me.GroupBox7.Controls.Add(Me.txtCity)
        Me.GroupBox7.Controls.Add(Me.Label6)
        Me.GroupBox7.Controls.Add(Me.Label5)
        Me.GroupBox7.Controls.Add(Me.dtpDate)
        Me.GroupBox7.Controls.Add(Me.cmbFormNo)
        Me.GroupBox7.Controls.Add(Me.lblFormNo)
        Me.GroupBox7.Controls.Add(Me.grpDesc)
        Me.GroupBox7.Controls.Add(Me.lblAY)
        Me.GroupBox7.Controls.Add(Me.cmbAY)
        Me.GroupBox7.Location = New System.Drawing.Point(11, 8)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(796, 411)
        Me.GroupBox7.TabIndex = 231
        Me.GroupBox7.TabStop = False
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.Label4)
        Me.GroupBox9.Controls.Add(Me.Label3)
        Me.GroupBox9.Controls.Add(Me.btnOpenTemplate)
        Me.GroupBox9.Controls.Add(Me.btnOpenSample)
        Me.GroupBox9.Controls.Add(Me.txtTemplatePath)
        Me.GroupBox9.Controls.Add(Me.txtSamplePath)
        Me.GroupBox9.Location = New System.Drawing.Point(15, 195)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(764, 114)
        Me.GroupBox9.TabIndex = 237
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Template && Sample"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(9, 77)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(58, 15)
        Me.Label4.TabIndex = 233
        Me.Label4.Text = "Template"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(9, 30)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(50, 15)
        Me.Label3.TabIndex = 232
        Me.Label3.Text = "Sample"
        '
        'btnOpenTemplate
        '
        Me.btnOpenTemplate.BackColor = System.Drawing.Color.Transparent
        Me.btnOpenTemplate.BackgroundImage = CType(resources.GetObject("btnOpenTemplate.BackgroundImage"), System.Drawing.Image)
        Me.btnOpenTemplate.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnOpenTemplate.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnOpenTemplate.FlatAppearance.BorderSize = 0
        Me.btnOpenTemplate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOpenTemplate.ForeColor = System.Drawing.Color.Black
        Me.btnOpenTemplate.Location = New System.Drawing.Point(661, 67)
        Me.btnOpenTemplate.Name = "btnOpenTemplate"
        Me.btnOpenTemplate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnOpenTemplate.Size = New System.Drawing.Size(86, 34)
        Me.btnOpenTemplate.TabIndex = 211
        Me.btnOpenTemplate.Text = "Open"
        Me.btnOpenTemplate.UseVisualStyleBackColor = False
        '
        'btnOpenSample
        '
        Me.btnOpenSample.BackColor = System.Drawing.Color.Transparent
        Me.btnOpenSample.BackgroundImage = CType(resources.GetObject("btnOpenSample.BackgroundImage"), System.Drawing.Image)
        Me.btnOpenSample.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnOpenSample.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnOpenSample.FlatAppearance.BorderSize = 0
        Me.btnOpenSample.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOpenSample.ForeColor = System.Drawing.Color.Black
        Me.btnOpenSample.Location = New System.Drawing.Point(661, 20)
        Me.btnOpenSample.Name = "btnOpenSample"
        Me.btnOpenSample.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnOpenSample.Size = New System.Drawing.Size(86, 34)
        Me.btnOpenSample.TabIndex = 210
        Me.btnOpenSample.Text = "Open"
        Me.btnOpenSample.UseVisualStyleBackColor = False
        '
        'txtTemplatePath
        '
        Me.txtTemplatePath.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtTemplatePath.Enabled = False
        Me.txtTemplatePath.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTemplatePath.Location = New System.Drawing.Point(76, 74)
        Me.txtTemplatePath.Name = "txtTemplatePath"
        Me.txtTemplatePath.Size = New System.Drawing.Size(566, 21)
        Me.txtTemplatePath.TabIndex = 207
        Me.txtTemplatePath.Text = "Path for Template"
        '
        'txtSamplePath
        '
        Me.txtSamplePath.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtSamplePath.Enabled = False
        Me.txtSamplePath.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSamplePath.Location = New System.Drawing.Point(76, 27)
        Me.txtSamplePath.Name = "txtSamplePath"
        Me.txtSamplePath.Size = New System.Drawing.Size(568, 21)
        Me.txtSamplePath.TabIndex = 206
        Me.txtSamplePath.Text = "Path For Sample"
        '
        'grpCreateXML
        '
        Me.grpCreateXML.Controls.Add(Me.btnCreateXML)
        Me.grpCreateXML.Controls.Add(Me.btnBrowseExcel)
        Me.grpCreateXML.Controls.Add(Me.txtExcelFilePath)
        Me.grpCreateXML.Controls.Add(Me.lblExcelPath)
        Me.grpCreateXML.Location = New System.Drawing.Point(15, 325)
        Me.grpCreateXML.Name = "grpCreateXML"
        Me.grpCreateXML.Size = New System.Drawing.Size(764, 70)
        Me.grpCreateXML.TabIndex = 236
        Me.grpCreateXML.TabStop = False
        Me.grpCreateXML.Text = "Create XML"
        '
        'btnCreateXML
        '
        Me.btnCreateXML.BackColor = System.Drawing.Color.Transparent
        Me.btnCreateXML.BackgroundImage = CType(resources.GetObject("btnCreateXML.BackgroundImage"), System.Drawing.Image)
        Me.btnCreateXML.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnCreateXML.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnCreateXML.FlatAppearance.BorderSize = 0
        Me.btnCreateXML.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCreateXML.ForeColor = System.Drawing.Color.Black
        Me.btnCreateXML.Location = New System.Drawing.Point(661, 19)
        Me.btnCreateXML.Name = "btnCreateXML"
        Me.btnCreateXML.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnCreateXML.Size = New System.Drawing.Size(86, 34)
        Me.btnCreateXML.TabIndex = 208
        Me.btnCreateXML.Text = "Create XML"
        Me.btnCreateXML.UseVisualStyleBackColor = False
        '
        'btnBrowseExcel
        '
        Me.btnBrowseExcel.BackColor = System.Drawing.Color.Transparent
        Me.btnBrowseExcel.BackgroundImage = CType(resources.GetObject("btnBrowseExcel.BackgroundImage"), System.Drawing.Image)
        Me.btnBrowseExcel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnBrowseExcel.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnBrowseExcel.FlatAppearance.BorderSize = 0
        Me.btnBrowseExcel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBrowseExcel.ForeColor = System.Drawing.Color.Black
        Me.btnBrowseExcel.Location = New System.Drawing.Point(571, 19)
        Me.btnBrowseExcel.Name = "btnBrowseExcel"
        Me.btnBrowseExcel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnBrowseExcel.Size = New System.Drawing.Size(86, 34)
        Me.btnBrowseExcel.TabIndex = 207
        Me.btnBrowseExcel.Text = "Browse"
        Me.btnBrowseExcel.UseVisualStyleBackColor = False
        '
        'txtExcelFilePath
        '
        Me.txtExcelFilePath.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtExcelFilePath.Enabled = False
        Me.txtExcelFilePath.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtExcelFilePath.Location = New System.Drawing.Point(127, 25)
        Me.txtExcelFilePath.Name = "txtExcelFilePath"
        Me.txtExcelFilePath.Size = New System.Drawing.Size(438, 21)
        Me.txtExcelFilePath.TabIndex = 206
        '
        'lblExcelPath
        '
        Me.lblExcelPath.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExcelPath.Location = New System.Drawing.Point(9, 28)
        Me.lblExcelPath.Name = "lblExcelPath"
        Me.lblExcelPath.Size = New System.Drawing.Size(120, 18)
        Me.lblExcelPath.TabIndex = 205
        Me.lblExcelPath.Text = "Select MS Excel File  "
        '
        'txtCity
        '
        Me.txtCity.Location = New System.Drawing.Point(141, 153)
        Me.txtCity.MaxLength = 25
        Me.txtCity.Name = "txtCity"
        Me.txtCity.Size = New System.Drawing.Size(229, 20)
        Me.txtCity.TabIndex = 232
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(12, 152)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(98, 15)
        Me.Label6.TabIndex = 231
        Me.Label6.Text = "Intermediary City"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(12, 114)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(109, 15)
        Me.Label5.TabIndex = 230
        Me.Label5.Text = "XML Creation Date"
        '
        'dtpDate
        '
        Me.dtpDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDate.Location = New System.Drawing.Point(142, 114)
        Me.dtpDate.Name = "dtpDate"
        Me.dtpDate.Size = New System.Drawing.Size(101, 20)
        Me.dtpDate.TabIndex = 229
        '
        'cmbFormNo
        '
        Me.cmbFormNo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFormNo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbFormNo.Location = New System.Drawing.Point(142, 68)
        Me.cmbFormNo.Name = "cmbFormNo"
        Me.cmbFormNo.Size = New System.Drawing.Size(101, 23)
        Me.cmbFormNo.TabIndex = 227
        '
        'lblFormNo
        '
        Me.lblFormNo.AutoSize = True
        Me.lblFormNo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFormNo.Location = New System.Drawing.Point(12, 69)
        Me.lblFormNo.Name = "lblFormNo"
        Me.lblFormNo.Size = New System.Drawing.Size(58, 15)
        Me.lblFormNo.TabIndex = 228
        Me.lblFormNo.Text = "Form No."
        '
        'grpDesc
        '
        Me.grpDesc.BackColor = System.Drawing.Color.WhiteSmoke
        Me.grpDesc.Controls.Add(Me.lblDescription)
        Me.grpDesc.Location = New System.Drawing.Point(262, 19)
        Me.grpDesc.Name = "grpDesc"
        Me.grpDesc.Size = New System.Drawing.Size(509, 121)
        Me.grpDesc.TabIndex = 233
        Me.grpDesc.TabStop = False
        Me.grpDesc.Text = "Description"
        '
        'lblDescription
        '
        Me.lblDescription.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescription.ForeColor = System.Drawing.Color.Black
        Me.lblDescription.Location = New System.Drawing.Point(13, 20)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(487, 89)
        Me.lblDescription.TabIndex = 209
        '
        'lblAY
        '
        Me.lblAY.AutoSize = True
        Me.lblAY.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAY.Location = New System.Drawing.Point(12, 32)
        Me.lblAY.Name = "lblAY"
        Me.lblAY.Size = New System.Drawing.Size(104, 15)
        Me.lblAY.TabIndex = 235
        Me.lblAY.Text = "Assessment Year"
        '
        'cmbAY
        '
        Me.cmbAY.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAY.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAY.Location = New System.Drawing.Point(142, 29)
        Me.cmbAY.Name = "cmbAY"
        Me.cmbAY.Size = New System.Drawing.Size(101, 23)
        Me.cmbAY.TabIndex = 234
        '
        'TabPage6
        '
        Me.TabPage6.BackColor = System.Drawing.Color.White
        Me.TabPage6.Controls.Add(Me.lblStatusPrint)
        Me.TabPage6.Controls.Add(Me.GroupBox1)
        Me.TabPage6.Location = New System.Drawing.Point(154, 4)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(815, 456)
        Me.TabPage6.TabIndex = 1
        '
        'lblStatusPrint
        '
        Me.lblStatusPrint.AutoSize = True
        Me.lblStatusPrint.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.lblStatusPrint.Location = New System.Drawing.Point(8, 429)
        Me.lblStatusPrint.Name = "lblStatusPrint"
        Me.lblStatusPrint.Size = New System.Drawing.Size(41, 15)
        Me.lblStatusPrint.TabIndex = 242
        Me.lblStatusPrint.Text = "status"
        Me.lblStatusPrint.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label33)
        Me.GroupBox1.Controls.Add(Me.GroupBox14)
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Location = New System.Drawing.Point(11, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(796, 411)
        Me.GroupBox1.TabIndex = 227
        Me.GroupBox1.TabStop = False
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(12, 16)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(771, 15)
        Me.Label33.TabIndex = 235
        Me.Label33.Text = "Currently Print forms and Print ITR-V available for ITR1, ITR 4S, ITR 4, ITR5, IT" & _
    "R6 for 2014-15 and ITR1, ITR4S, ITR4, ITR5, ITR6 for 2015-16"
        '
        'GroupBox14
        '
        Me.GroupBox14.BackColor = System.Drawing.Color.WhiteSmoke
        Me.GroupBox14.Controls.Add(Me.lblPrintPAN)
        Me.GroupBox14.Controls.Add(Me.lblPrintFinYear)
        Me.GroupBox14.Controls.Add(Me.lblPrintCompName)
        Me.GroupBox14.Controls.Add(Me.lblPrintFormNo)
        Me.GroupBox14.Location = New System.Drawing.Point(15, 170)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(764, 227)
        Me.GroupBox14.TabIndex = 234
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "Description"
        '
        'lblPrintPAN
        '
        Me.lblPrintPAN.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrintPAN.ForeColor = System.Drawing.Color.Black
        Me.lblPrintPAN.Location = New System.Drawing.Point(13, 180)
        Me.lblPrintPAN.Name = "lblPrintPAN"
        Me.lblPrintPAN.Size = New System.Drawing.Size(735, 24)
        Me.lblPrintPAN.TabIndex = 212
        Me.lblPrintPAN.Text = "PAN :" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'lblPrintFinYear
        '
        Me.lblPrintFinYear.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrintFinYear.ForeColor = System.Drawing.Color.Black
        Me.lblPrintFinYear.Location = New System.Drawing.Point(13, 129)
        Me.lblPrintFinYear.Name = "lblPrintFinYear"
        Me.lblPrintFinYear.Size = New System.Drawing.Size(735, 24)
        Me.lblPrintFinYear.TabIndex = 211
        Me.lblPrintFinYear.Text = "Assessment Year :"
        '
        'lblPrintCompName
        '
        Me.lblPrintCompName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrintCompName.ForeColor = System.Drawing.Color.Black
        Me.lblPrintCompName.Location = New System.Drawing.Point(13, 78)
        Me.lblPrintCompName.Name = "lblPrintCompName"
        Me.lblPrintCompName.Size = New System.Drawing.Size(735, 24)
        Me.lblPrintCompName.TabIndex = 210
        Me.lblPrintCompName.Text = "Company Name :"
        '
        'lblPrintFormNo
        '
        Me.lblPrintFormNo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrintFormNo.ForeColor = System.Drawing.Color.Black
        Me.lblPrintFormNo.Location = New System.Drawing.Point(13, 27)
        Me.lblPrintFormNo.Name = "lblPrintFormNo"
        Me.lblPrintFormNo.Size = New System.Drawing.Size(735, 24)
        Me.lblPrintFormNo.TabIndex = 209
        Me.lblPrintFormNo.Text = "Form No :"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label34)
        Me.GroupBox3.Controls.Add(Me.Label17)
        Me.GroupBox3.Controls.Add(Me.rbPrintITRV)
        Me.GroupBox3.Controls.Add(Me.rbPrintForms)
        Me.GroupBox3.Controls.Add(Me.cmdSamplePDf)
        Me.GroupBox3.Controls.Add(Me.txtSamplePDF)
        Me.GroupBox3.Controls.Add(Me.Label16)
        Me.GroupBox3.Controls.Add(Me.btnPrint)
        Me.GroupBox3.Controls.Add(Me.btnBrowsePrint)
        Me.GroupBox3.Controls.Add(Me.txtPrintPath)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Location = New System.Drawing.Point(15, 32)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(764, 126)
        Me.GroupBox3.TabIndex = 205
        Me.GroupBox3.TabStop = False
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(305, 19)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(407, 15)
        Me.Label34.TabIndex = 236
        Me.Label34.Text = "[Currently Print ITRV available for ITR1, ITR4S, ITR5  && ITR6 for 2014-15]"
        Me.Label34.Visible = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(9, 17)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(32, 15)
        Me.Label17.TabIndex = 214
        Me.Label17.Text = "Type"
        '
        'rbPrintITRV
        '
        Me.rbPrintITRV.AutoSize = True
        Me.rbPrintITRV.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbPrintITRV.Location = New System.Drawing.Point(220, 17)
        Me.rbPrintITRV.Name = "rbPrintITRV"
        Me.rbPrintITRV.Size = New System.Drawing.Size(83, 19)
        Me.rbPrintITRV.TabIndex = 213
        Me.rbPrintITRV.Text = "Print ITR-V"
        Me.rbPrintITRV.UseVisualStyleBackColor = True
        '
        'rbPrintForms
        '
        Me.rbPrintForms.AutoSize = True
        Me.rbPrintForms.Checked = True
        Me.rbPrintForms.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbPrintForms.Location = New System.Drawing.Point(108, 17)
        Me.rbPrintForms.Name = "rbPrintForms"
        Me.rbPrintForms.Size = New System.Drawing.Size(89, 19)
        Me.rbPrintForms.TabIndex = 212
        Me.rbPrintForms.TabStop = True
        Me.rbPrintForms.Text = "Print Forms"
        Me.rbPrintForms.UseVisualStyleBackColor = True
        '
        'cmdSamplePDf
        '
        Me.cmdSamplePDf.BackColor = System.Drawing.Color.Transparent
        Me.cmdSamplePDf.BackgroundImage = CType(resources.GetObject("cmdSamplePDf.BackgroundImage"), System.Drawing.Image)
        Me.cmdSamplePDf.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmdSamplePDf.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSamplePDf.FlatAppearance.BorderSize = 0
        Me.cmdSamplePDf.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSamplePDf.ForeColor = System.Drawing.Color.Black
        Me.cmdSamplePDf.Location = New System.Drawing.Point(571, 81)
        Me.cmdSamplePDf.Name = "cmdSamplePDf"
        Me.cmdSamplePDf.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSamplePDf.Size = New System.Drawing.Size(87, 34)
        Me.cmdSamplePDf.TabIndex = 211
        Me.cmdSamplePDf.Text = "Sample PDF"
        Me.cmdSamplePDf.UseVisualStyleBackColor = False
        '
        'txtSamplePDF
        '
        Me.txtSamplePDF.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtSamplePDF.Enabled = False
        Me.txtSamplePDF.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSamplePDF.Location = New System.Drawing.Point(108, 88)
        Me.txtSamplePDF.Name = "txtSamplePDF"
        Me.txtSamplePDF.Size = New System.Drawing.Size(457, 21)
        Me.txtSamplePDF.TabIndex = 210
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(9, 89)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(77, 15)
        Me.Label16.TabIndex = 209
        Me.Label16.Text = "Sample PDF"
        '
        'btnPrint
        '
        Me.btnPrint.BackColor = System.Drawing.Color.Transparent
        Me.btnPrint.BackgroundImage = CType(resources.GetObject("btnPrint.BackgroundImage"), System.Drawing.Image)
        Me.btnPrint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnPrint.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnPrint.FlatAppearance.BorderSize = 0
        Me.btnPrint.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrint.ForeColor = System.Drawing.Color.Black
        Me.btnPrint.Location = New System.Drawing.Point(661, 42)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnPrint.Size = New System.Drawing.Size(87, 34)
        Me.btnPrint.TabIndex = 208
        Me.btnPrint.Text = "Print"
        Me.btnPrint.UseVisualStyleBackColor = False
        '
        'btnBrowsePrint
        '
        Me.btnBrowsePrint.BackColor = System.Drawing.Color.Transparent
        Me.btnBrowsePrint.BackgroundImage = CType(resources.GetObject("btnBrowsePrint.BackgroundImage"), System.Drawing.Image)
        Me.btnBrowsePrint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnBrowsePrint.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnBrowsePrint.FlatAppearance.BorderSize = 0
        Me.btnBrowsePrint.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBrowsePrint.ForeColor = System.Drawing.Color.Black
        Me.btnBrowsePrint.Location = New System.Drawing.Point(571, 42)
        Me.btnBrowsePrint.Name = "btnBrowsePrint"
        Me.btnBrowsePrint.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnBrowsePrint.Size = New System.Drawing.Size(87, 34)
        Me.btnBrowsePrint.TabIndex = 207
        Me.btnBrowsePrint.Text = "Browse"
        Me.btnBrowsePrint.UseVisualStyleBackColor = False
        '
        'txtPrintPath
        '
        Me.txtPrintPath.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtPrintPath.Enabled = False
        Me.txtPrintPath.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPrintPath.Location = New System.Drawing.Point(108, 49)
        Me.txtPrintPath.Name = "txtPrintPath"
        Me.txtPrintPath.Size = New System.Drawing.Size(457, 21)
        Me.txtPrintPath.TabIndex = 206
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(9, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(96, 15)
        Me.Label2.TabIndex = 205
        Me.Label2.Text = "Select XML File  "
        '
        'TabPage7
        '
        Me.TabPage7.BackColor = System.Drawing.Color.White
        Me.TabPage7.Controls.Add(Me.lblStatusConvertFile)
        Me.TabPage7.Controls.Add(Me.GroupBox5)
        Me.TabPage7.Location = New System.Drawing.Point(154, 4)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(815, 456)
        Me.TabPage7.TabIndex = 2
        '
        'lblStatusConvertFile
        '
        Me.lblStatusConvertFile.AutoSize = True
        Me.lblStatusConvertFile.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.lblStatusConvertFile.Location = New System.Drawing.Point(8, 422)
        Me.lblStatusConvertFile.Name = "lblStatusConvertFile"
        Me.lblStatusConvertFile.Size = New System.Drawing.Size(41, 15)
        Me.lblStatusConvertFile.TabIndex = 242
        Me.lblStatusConvertFile.Text = "status"
        Me.lblStatusConvertFile.Visible = False
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.GroupBox13)
        Me.GroupBox5.Controls.Add(Me.GroupBox12)
        Me.GroupBox5.Controls.Add(Me.GroupBox2)
        Me.GroupBox5.Controls.Add(Me.GroupBox10)
        Me.GroupBox5.Location = New System.Drawing.Point(11, 8)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(796, 411)
        Me.GroupBox5.TabIndex = 228
        Me.GroupBox5.TabStop = False
        '
        'GroupBox13
        '
        Me.GroupBox13.BackColor = System.Drawing.Color.WhiteSmoke
        Me.GroupBox13.Controls.Add(Me.Label10)
        Me.GroupBox13.Location = New System.Drawing.Point(16, 236)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(764, 63)
        Me.GroupBox13.TabIndex = 248
        Me.GroupBox13.TabStop = False
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(12, 17)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(735, 48)
        Me.Label10.TabIndex = 209
        Me.Label10.Text = "> In case of any change in Excel Template, by using this option you can copy your" & _
    " existing older version of excel data onto the latest " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "   excel Template."
        '
        'GroupBox12
        '
        Me.GroupBox12.BackColor = System.Drawing.Color.WhiteSmoke
        Me.GroupBox12.Controls.Add(Me.Label8)
        Me.GroupBox12.Location = New System.Drawing.Point(15, 13)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(764, 92)
        Me.GroupBox12.TabIndex = 247
        Me.GroupBox12.TabStop = False
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(13, 16)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(735, 72)
        Me.Label8.TabIndex = 209
        Me.Label8.Text = resources.GetString("Label8.Text")
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkPrevYear)
        Me.GroupBox2.Controls.Add(Me.btnCreateExcel)
        Me.GroupBox2.Controls.Add(Me.btnBrowseXML)
        Me.GroupBox2.Controls.Add(Me.txtXMLFilePath)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(15, 111)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(764, 96)
        Me.GroupBox2.TabIndex = 246
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "XML To Excel"
        '
        'chkPrevYear
        '
        Me.chkPrevYear.AutoSize = True
        Me.chkPrevYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPrevYear.Location = New System.Drawing.Point(448, 66)
        Me.chkPrevYear.Name = "chkPrevYear"
        Me.chkPrevYear.Size = New System.Drawing.Size(293, 17)
        Me.chkPrevYear.TabIndex = 247
        Me.chkPrevYear.Text = "Convert Previous Year XML file to Latest Excel Template"
        Me.chkPrevYear.UseVisualStyleBackColor = True
        '
        'btnCreateExcel
        '
        Me.btnCreateExcel.BackColor = System.Drawing.Color.Transparent
        Me.btnCreateExcel.BackgroundImage = CType(resources.GetObject("btnCreateExcel.BackgroundImage"), System.Drawing.Image)
        Me.btnCreateExcel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnCreateExcel.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnCreateExcel.FlatAppearance.BorderSize = 0
        Me.btnCreateExcel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCreateExcel.ForeColor = System.Drawing.Color.Black
        Me.btnCreateExcel.Location = New System.Drawing.Point(661, 19)
        Me.btnCreateExcel.Name = "btnCreateExcel"
        Me.btnCreateExcel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnCreateExcel.Size = New System.Drawing.Size(87, 34)
        Me.btnCreateExcel.TabIndex = 209
        Me.btnCreateExcel.Text = "Create Excel"
        Me.btnCreateExcel.UseVisualStyleBackColor = False
        '
        'btnBrowseXML
        '
        Me.btnBrowseXML.BackColor = System.Drawing.Color.Transparent
        Me.btnBrowseXML.BackgroundImage = CType(resources.GetObject("btnBrowseXML.BackgroundImage"), System.Drawing.Image)
        Me.btnBrowseXML.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnBrowseXML.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnBrowseXML.FlatAppearance.BorderSize = 0
        Me.btnBrowseXML.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBrowseXML.ForeColor = System.Drawing.Color.Black
        Me.btnBrowseXML.Location = New System.Drawing.Point(571, 19)
        Me.btnBrowseXML.Name = "btnBrowseXML"
        Me.btnBrowseXML.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnBrowseXML.Size = New System.Drawing.Size(87, 34)
        Me.btnBrowseXML.TabIndex = 207
        Me.btnBrowseXML.Text = "Browse"
        Me.btnBrowseXML.UseVisualStyleBackColor = False
        '
        'txtXMLFilePath
        '
        Me.txtXMLFilePath.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtXMLFilePath.Enabled = False
        Me.txtXMLFilePath.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtXMLFilePath.Location = New System.Drawing.Point(108, 26)
        Me.txtXMLFilePath.Name = "txtXMLFilePath"
        Me.txtXMLFilePath.Size = New System.Drawing.Size(457, 21)
        Me.txtXMLFilePath.TabIndex = 206
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(9, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 15)
        Me.Label1.TabIndex = 205
        Me.Label1.Text = "Select XML File  "
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.cmbFormNo2)
        Me.GroupBox10.Controls.Add(Me.Label13)
        Me.GroupBox10.Controls.Add(Me.Label14)
        Me.GroupBox10.Controls.Add(Me.cmbAY2)
        Me.GroupBox10.Controls.Add(Me.cmdGetNewExcel)
        Me.GroupBox10.Controls.Add(Me.cmdBrowseOldExcel)
        Me.GroupBox10.Controls.Add(Me.txtOlderExcelFile)
        Me.GroupBox10.Controls.Add(Me.Label12)
        Me.GroupBox10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox10.Location = New System.Drawing.Point(15, 306)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(764, 94)
        Me.GroupBox10.TabIndex = 245
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Excel To Excel"
        '
        'cmbFormNo2
        '
        Me.cmbFormNo2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFormNo2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbFormNo2.Location = New System.Drawing.Point(323, 27)
        Me.cmbFormNo2.Name = "cmbFormNo2"
        Me.cmbFormNo2.Size = New System.Drawing.Size(101, 23)
        Me.cmbFormNo2.TabIndex = 236
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(255, 31)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(58, 15)
        Me.Label13.TabIndex = 237
        Me.Label13.Text = "Form No."
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(7, 31)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(104, 15)
        Me.Label14.TabIndex = 239
        Me.Label14.Text = "Assessment Year"
        '
        'cmbAY2
        '
        Me.cmbAY2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAY2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAY2.Location = New System.Drawing.Point(111, 27)
        Me.cmbAY2.Name = "cmbAY2"
        Me.cmbAY2.Size = New System.Drawing.Size(101, 23)
        Me.cmbAY2.TabIndex = 238
        '
        'cmdGetNewExcel
        '
        Me.cmdGetNewExcel.BackColor = System.Drawing.Color.Transparent
        Me.cmdGetNewExcel.BackgroundImage = CType(resources.GetObject("cmdGetNewExcel.BackgroundImage"), System.Drawing.Image)
        Me.cmdGetNewExcel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmdGetNewExcel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdGetNewExcel.FlatAppearance.BorderSize = 0
        Me.cmdGetNewExcel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGetNewExcel.ForeColor = System.Drawing.Color.Black
        Me.cmdGetNewExcel.Location = New System.Drawing.Point(661, 50)
        Me.cmdGetNewExcel.Name = "cmdGetNewExcel"
        Me.cmdGetNewExcel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdGetNewExcel.Size = New System.Drawing.Size(90, 34)
        Me.cmdGetNewExcel.TabIndex = 208
        Me.cmdGetNewExcel.Text = "Get Excel"
        Me.cmdGetNewExcel.UseVisualStyleBackColor = False
        '
        'cmdBrowseOldExcel
        '
        Me.cmdBrowseOldExcel.BackColor = System.Drawing.Color.Transparent
        Me.cmdBrowseOldExcel.BackgroundImage = CType(resources.GetObject("cmdBrowseOldExcel.BackgroundImage"), System.Drawing.Image)
        Me.cmdBrowseOldExcel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmdBrowseOldExcel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdBrowseOldExcel.FlatAppearance.BorderSize = 0
        Me.cmdBrowseOldExcel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBrowseOldExcel.ForeColor = System.Drawing.Color.Black
        Me.cmdBrowseOldExcel.Location = New System.Drawing.Point(571, 50)
        Me.cmdBrowseOldExcel.Name = "cmdBrowseOldExcel"
        Me.cmdBrowseOldExcel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdBrowseOldExcel.Size = New System.Drawing.Size(86, 34)
        Me.cmdBrowseOldExcel.TabIndex = 207
        Me.cmdBrowseOldExcel.Text = "Browse"
        Me.cmdBrowseOldExcel.UseVisualStyleBackColor = False
        '
        'txtOlderExcelFile
        '
        Me.txtOlderExcelFile.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtOlderExcelFile.Enabled = False
        Me.txtOlderExcelFile.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOlderExcelFile.Location = New System.Drawing.Point(108, 57)
        Me.txtOlderExcelFile.Name = "txtOlderExcelFile"
        Me.txtOlderExcelFile.Size = New System.Drawing.Size(457, 21)
        Me.txtOlderExcelFile.TabIndex = 206
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(6, 60)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(102, 15)
        Me.Label12.TabIndex = 205
        Me.Label12.Text = "Select Excel File  "
        '
        'TabPage8
        '
        Me.TabPage8.BackColor = System.Drawing.Color.White
        Me.TabPage8.Controls.Add(Me.GroupBox6)
        Me.TabPage8.Controls.Add(Me.lblstatus26AS)
        Me.TabPage8.Location = New System.Drawing.Point(154, 4)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage8.Size = New System.Drawing.Size(815, 456)
        Me.TabPage8.TabIndex = 3
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.GroupBox15)
        Me.GroupBox6.Controls.Add(Me.GroupBox4)
        Me.GroupBox6.Location = New System.Drawing.Point(11, 8)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(796, 411)
        Me.GroupBox6.TabIndex = 243
        Me.GroupBox6.TabStop = False
        '
        'GroupBox15
        '
        Me.GroupBox15.BackColor = System.Drawing.Color.WhiteSmoke
        Me.GroupBox15.Controls.Add(Me.Label15)
        Me.GroupBox15.Location = New System.Drawing.Point(15, 139)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(764, 266)
        Me.GroupBox15.TabIndex = 235
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "Description"
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(13, 48)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(735, 176)
        Me.Label15.TabIndex = 209
        Me.Label15.Text = resources.GetString("Label15.Text")
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.btn26ASImport)
        Me.GroupBox4.Controls.Add(Me.btnBrowseText)
        Me.GroupBox4.Controls.Add(Me.txtTextFile)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Location = New System.Drawing.Point(15, 32)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(764, 82)
        Me.GroupBox4.TabIndex = 209
        Me.GroupBox4.TabStop = False
        '
        'btn26ASImport
        '
        Me.btn26ASImport.BackColor = System.Drawing.Color.Transparent
        Me.btn26ASImport.BackgroundImage = CType(resources.GetObject("btn26ASImport.BackgroundImage"), System.Drawing.Image)
        Me.btn26ASImport.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn26ASImport.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn26ASImport.FlatAppearance.BorderSize = 0
        Me.btn26ASImport.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn26ASImport.ForeColor = System.Drawing.Color.Black
        Me.btn26ASImport.Location = New System.Drawing.Point(661, 25)
        Me.btn26ASImport.Name = "btn26ASImport"
        Me.btn26ASImport.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btn26ASImport.Size = New System.Drawing.Size(87, 34)
        Me.btn26ASImport.TabIndex = 212
        Me.btn26ASImport.Text = "Read"
        Me.btn26ASImport.UseVisualStyleBackColor = False
        '
        'btnBrowseText
        '
        Me.btnBrowseText.BackColor = System.Drawing.Color.Transparent
        Me.btnBrowseText.BackgroundImage = CType(resources.GetObject("btnBrowseText.BackgroundImage"), System.Drawing.Image)
        Me.btnBrowseText.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btnBrowseText.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnBrowseText.FlatAppearance.BorderSize = 0
        Me.btnBrowseText.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBrowseText.ForeColor = System.Drawing.Color.Black
        Me.btnBrowseText.Location = New System.Drawing.Point(571, 25)
        Me.btnBrowseText.Name = "btnBrowseText"
        Me.btnBrowseText.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnBrowseText.Size = New System.Drawing.Size(87, 34)
        Me.btnBrowseText.TabIndex = 211
        Me.btnBrowseText.Text = "Browse"
        Me.btnBrowseText.UseVisualStyleBackColor = False
        '
        'txtTextFile
        '
        Me.txtTextFile.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtTextFile.Enabled = False
        Me.txtTextFile.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTextFile.Location = New System.Drawing.Point(108, 32)
        Me.txtTextFile.Name = "txtTextFile"
        Me.txtTextFile.Size = New System.Drawing.Size(457, 21)
        Me.txtTextFile.TabIndex = 210
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(5, 35)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(83, 15)
        Me.Label7.TabIndex = 209
        Me.Label7.Text = "26AS Text File"
        '
        'lblstatus26AS
        '
        Me.lblstatus26AS.AutoSize = True
        Me.lblstatus26AS.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.lblstatus26AS.Location = New System.Drawing.Point(6, 422)
        Me.lblstatus26AS.Name = "lblstatus26AS"
        Me.lblstatus26AS.Size = New System.Drawing.Size(41, 15)
        Me.lblstatus26AS.TabIndex = 242
        Me.lblstatus26AS.Text = "status"
        Me.lblstatus26AS.Visible = False
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.White
        Me.TabPage4.Controls.Add(Me.GroupBox16)
        Me.TabPage4.Location = New System.Drawing.Point(154, 4)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(815, 456)
        Me.TabPage4.TabIndex = 7
        Me.TabPage4.Text = "TabPage4"
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.GroupBox20)
        Me.GroupBox16.Controls.Add(Me.Label23)
        Me.GroupBox16.Controls.Add(Me.Button1)
        Me.GroupBox16.Controls.Add(Me.cmdLauncheFTA)
        Me.GroupBox16.Location = New System.Drawing.Point(11, 8)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(796, 411)
        Me.GroupBox16.TabIndex = 212
        Me.GroupBox16.TabStop = False
        '
        'GroupBox20
        '
        Me.GroupBox20.BackColor = System.Drawing.Color.WhiteSmoke
        Me.GroupBox20.Controls.Add(Me.Label31)
        Me.GroupBox20.Controls.Add(Me.Label32)
        Me.GroupBox20.Controls.Add(Me.Label29)
        Me.GroupBox20.Controls.Add(Me.Label30)
        Me.GroupBox20.Controls.Add(Me.Label27)
        Me.GroupBox20.Controls.Add(Me.Label28)
        Me.GroupBox20.Controls.Add(Me.Label26)
        Me.GroupBox20.Controls.Add(Me.Label25)
        Me.GroupBox20.Controls.Add(Me.Label24)
        Me.GroupBox20.Location = New System.Drawing.Point(19, 19)
        Me.GroupBox20.Name = "GroupBox20"
        Me.GroupBox20.Size = New System.Drawing.Size(764, 336)
        Me.GroupBox20.TabIndex = 236
        Me.GroupBox20.TabStop = False
        Me.GroupBox20.Text = "Description"
        '
        'Label31
        '
        Me.Label31.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.Black
        Me.Label31.Location = New System.Drawing.Point(23, 298)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(735, 21)
        Me.Label31.TabIndex = 217
        Me.Label31.Text = "Report from an accountant to be furnished under section 92E relating to internati" & _
    "onal transaction(s)"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.Black
        Me.Label32.Location = New System.Drawing.Point(6, 275)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(56, 15)
        Me.Label32.TabIndex = 216
        Me.Label32.Text = ">> 3CEB"
        '
        'Label29
        '
        Me.Label29.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Black
        Me.Label29.Location = New System.Drawing.Point(23, 227)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(735, 21)
        Me.Label29.TabIndex = 215
        Me.Label29.Text = "Report under section 115JB of the Income-tax Act, 1961 for computing the book pro" & _
    "fits of the company"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Black
        Me.Label30.Location = New System.Drawing.Point(6, 204)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(46, 15)
        Me.Label30.TabIndex = 214
        Me.Label30.Text = ">> 29B"
        '
        'Label27
        '
        Me.Label27.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.Black
        Me.Label27.Location = New System.Drawing.Point(23, 161)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(735, 21)
        Me.Label27.TabIndex = 213
        Me.Label27.Text = "Audit report under section 44AB of the Income-tax Act, 1961 in the case of a pers" & _
    "on referred to in clause (b) of sub-rule (1) of rule 6G"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.Black
        Me.Label28.Location = New System.Drawing.Point(6, 138)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(83, 15)
        Me.Label28.TabIndex = 212
        Me.Label28.Text = ">> 3CB - 3CD"
        '
        'Label26
        '
        Me.Label26.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Location = New System.Drawing.Point(23, 78)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(735, 33)
        Me.Label26.TabIndex = 211
        Me.Label26.Text = "Audit report under section 44AB of the Income-tax Act, 1961, in a case where the " & _
    "accounts of the business or profession of a person have been audited under any o" & _
    "ther law"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Location = New System.Drawing.Point(6, 55)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(81, 15)
        Me.Label25.TabIndex = 210
        Me.Label25.Text = ">> 3CA - 3CD"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Black
        Me.Label24.Location = New System.Drawing.Point(6, 27)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(49, 15)
        Me.Label24.TabIndex = 209
        Me.Label24.Text = "Forms :"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(341, 371)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(325, 15)
        Me.Label23.TabIndex = 214
        Me.Label23.Text = ">>  Click on ""Launch"" to run eFiling Tax Audit Application" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.BackgroundImage = CType(resources.GetObject("Button1.BackgroundImage"), System.Drawing.Image)
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(19, 361)
        Me.Button1.Name = "Button1"
        Me.Button1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button1.Size = New System.Drawing.Size(86, 34)
        Me.Button1.TabIndex = 213
        Me.Button1.Text = "ITR to eFTA"
        Me.Button1.UseVisualStyleBackColor = False
        Me.Button1.Visible = False
        '
        'cmdLauncheFTA
        '
        Me.cmdLauncheFTA.BackColor = System.Drawing.Color.Transparent
        Me.cmdLauncheFTA.BackgroundImage = CType(resources.GetObject("cmdLauncheFTA.BackgroundImage"), System.Drawing.Image)
        Me.cmdLauncheFTA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmdLauncheFTA.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdLauncheFTA.FlatAppearance.BorderSize = 0
        Me.cmdLauncheFTA.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdLauncheFTA.ForeColor = System.Drawing.Color.Black
        Me.cmdLauncheFTA.Location = New System.Drawing.Point(697, 361)
        Me.cmdLauncheFTA.Name = "cmdLauncheFTA"
        Me.cmdLauncheFTA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdLauncheFTA.Size = New System.Drawing.Size(86, 34)
        Me.cmdLauncheFTA.TabIndex = 212
        Me.cmdLauncheFTA.Text = "Launch"
        Me.cmdLauncheFTA.UseVisualStyleBackColor = False
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.White
        Me.TabPage2.Controls.Add(Me.lblTotatLogCount)
        Me.TabPage2.Controls.Add(Me.label67)
        Me.TabPage2.Controls.Add(Me.dgSummary)
        Me.TabPage2.Location = New System.Drawing.Point(154, 4)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(815, 456)
        Me.TabPage2.TabIndex = 5
        '
        'lblTotatLogCount
        '
        Me.lblTotatLogCount.AutoSize = True
        Me.lblTotatLogCount.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotatLogCount.Location = New System.Drawing.Point(91, 428)
        Me.lblTotatLogCount.Name = "lblTotatLogCount"
        Me.lblTotatLogCount.Size = New System.Drawing.Size(54, 15)
        Me.lblTotatLogCount.TabIndex = 251
        Me.lblTotatLogCount.Text = "<Count>"
        '
        'label67
        '
        Me.label67.AutoSize = True
        Me.label67.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label67.Location = New System.Drawing.Point(10, 428)
        Me.label67.Name = "label67"
        Me.label67.Size = New System.Drawing.Size(76, 15)
        Me.label67.TabIndex = 250
        Me.label67.Text = "Total Count :"
        '
        'dgSummary
        '
        Me.dgSummary.AllowUserToAddRows = False
        Me.dgSummary.AllowUserToDeleteRows = False
        Me.dgSummary.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgSummary.Location = New System.Drawing.Point(12, 10)
        Me.dgSummary.Name = "dgSummary"
        Me.dgSummary.ReadOnly = True
        Me.dgSummary.Size = New System.Drawing.Size(789, 411)
        Me.dgSummary.TabIndex = 0
        '
        'TabPage9
        '
        Me.TabPage9.BackColor = System.Drawing.Color.White
        Me.TabPage9.Controls.Add(Me.GroupBox17)
        Me.TabPage9.Location = New System.Drawing.Point(154, 4)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Size = New System.Drawing.Size(815, 456)
        Me.TabPage9.TabIndex = 8
        Me.TabPage9.Text = "TabPage9"
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.wbSupports)
        Me.GroupBox17.Location = New System.Drawing.Point(11, 8)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(796, 411)
        Me.GroupBox17.TabIndex = 213
        Me.GroupBox17.TabStop = False
        '
        'wbSupports
        '
        Me.wbSupports.Dock = System.Windows.Forms.DockStyle.Fill
        Me.wbSupports.IsWebBrowserContextMenuEnabled = False
        Me.wbSupports.Location = New System.Drawing.Point(3, 16)
        Me.wbSupports.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wbSupports.Name = "wbSupports"
        Me.wbSupports.Size = New System.Drawing.Size(790, 392)
        Me.wbSupports.TabIndex = 2
        Me.wbSupports.WebBrowserShortcutsEnabled = False
        '
        'lblHeader
        '
        Me.lblHeader.BackColor = System.Drawing.Color.Transparent
        Me.lblHeader.Font = New System.Drawing.Font("Arial", 12.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeader.ForeColor = System.Drawing.Color.Black
        Me.lblHeader.Location = New System.Drawing.Point(3, 9)
        Me.lblHeader.Name = "lblHeader"
        Me.lblHeader.Size = New System.Drawing.Size(963, 26)
        Me.lblHeader.TabIndex = 0
        Me.lblHeader.Text = "Validate Excel and Generate XML "
        Me.lblHeader.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pbMISAZO
        '
        Me.pbMISAZO.BackColor = System.Drawing.Color.White
        Me.pbMISAZO.BackgroundImage = CType(resources.GetObject("pbMISAZO.BackgroundImage"), System.Drawing.Image)
        Me.pbMISAZO.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pbMISAZO.Location = New System.Drawing.Point(4, 4)
        Me.pbMISAZO.Name = "pbMISAZO"
        Me.pbMISAZO.Size = New System.Drawing.Size(973, 93)
        Me.pbMISAZO.TabIndex = 165
        Me.pbMISAZO.TabStop = False
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(158, 599)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(821, 13)
        Me.ProgressBar1.TabIndex = 205
        Me.ProgressBar1.Visible = False
        '
        'cmdBack
        '
        Me.cmdBack.BackColor = System.Drawing.Color.Transparent
        Me.cmdBack.BackgroundImage = CType(resources.GetObject("cmdBack.BackgroundImage"), System.Drawing.Image)
        Me.cmdBack.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmdBack.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdBack.FlatAppearance.BorderSize = 0
        Me.cmdBack.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBack.ForeColor = System.Drawing.Color.Black
        Me.cmdBack.Location = New System.Drawing.Point(790, 618)
        Me.cmdBack.Name = "cmdBack"
        Me.cmdBack.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdBack.Size = New System.Drawing.Size(87, 34)
        Me.cmdBack.TabIndex = 208
        Me.cmdBack.Text = "&Back"
        Me.cmdBack.UseVisualStyleBackColor = False
        '
        'cmdExit
        '
        Me.cmdExit.BackColor = System.Drawing.Color.Transparent
        Me.cmdExit.BackgroundImage = CType(resources.GetObject("cmdExit.BackgroundImage"), System.Drawing.Image)
        Me.cmdExit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmdExit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdExit.FlatAppearance.BorderSize = 0
        Me.cmdExit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExit.ForeColor = System.Drawing.Color.Black
        Me.cmdExit.Location = New System.Drawing.Point(884, 618)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdExit.Size = New System.Drawing.Size(81, 34)
        Me.cmdExit.TabIndex = 209
        Me.cmdExit.Text = "E&xit"
        Me.cmdExit.UseVisualStyleBackColor = False
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.LightGray
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel4.Controls.Add(Me.lblReleaseNotes)
        Me.Panel4.Controls.Add(Me.lblSupport)
        Me.Panel4.Controls.Add(Me.lblHeader)
        Me.Panel4.Location = New System.Drawing.Point(4, 98)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(973, 73)
        Me.Panel4.TabIndex = 207
        '
        'lblReleaseNotes
        '
        Me.lblReleaseNotes.AutoSize = True
        Me.lblReleaseNotes.Location = New System.Drawing.Point(4, 9)
        Me.lblReleaseNotes.Name = "lblReleaseNotes"
        Me.lblReleaseNotes.Size = New System.Drawing.Size(77, 13)
        Me.lblReleaseNotes.TabIndex = 216
        Me.lblReleaseNotes.TabStop = True
        Me.lblReleaseNotes.Text = "Release Notes"
        '
        'lblSupport
        '
        Me.lblSupport.AutoSize = True
        Me.lblSupport.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSupport.LinkColor = System.Drawing.Color.Red
        Me.lblSupport.Location = New System.Drawing.Point(897, 14)
        Me.lblSupport.Name = "lblSupport"
        Me.lblSupport.Size = New System.Drawing.Size(62, 16)
        Me.lblSupport.TabIndex = 1
        Me.lblSupport.TabStop = True
        Me.lblSupport.Text = "Support"
        '
        'Userstatus1
        '
        Me.Userstatus1.BackgroundImage = CType(resources.GetObject("Userstatus1.BackgroundImage"), System.Drawing.Image)
        Me.Userstatus1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Userstatus1.Location = New System.Drawing.Point(-1, 613)
        Me.Userstatus1.Name = "Userstatus1"
        Me.Userstatus1.Size = New System.Drawing.Size(991, 43)
        Me.Userstatus1.TabIndex = 206
        '
        'frmMainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(981, 657)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.cmdExit)
        Me.Controls.Add(Me.cmdBack)
        Me.Controls.Add(Me.TabControl2)
        Me.Controls.Add(Me.pbMISAZO)
        Me.Controls.Add(Me.Userstatus1)
        Me.Controls.Add(Me.Panel4)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmMainForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ITR Wizard"
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.grpCreateXML.ResumeLayout(False)
        Me.grpCreateXML.PerformLayout()
        Me.grpDesc.ResumeLayout(False)
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage7.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.TabPage8.ResumeLayout(False)
        Me.TabPage8.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        Me.GroupBox20.ResumeLayout(False)
        Me.GroupBox20.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.dgSummary, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage9.ResumeLayout(False)
        Me.GroupBox17.ResumeLayout(False)
        CType(Me.pbMISAZO, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
