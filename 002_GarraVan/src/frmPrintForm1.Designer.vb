<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrintForm1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents lblDongle As System.Windows.Forms.Label
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents btnBack As System.Windows.Forms.Button
    Friend WithEvents lblHead As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents txtXMLPath As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtRightM As System.Windows.Forms.TextBox
    Friend WithEvents txtLeftM As System.Windows.Forms.TextBox
    Friend WithEvents txtBottomM As System.Windows.Forms.TextBox
    Friend WithEvents txtTopM As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnSetup As System.Windows.Forms.Button
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents grpSetup As System.Windows.Forms.GroupBox
    Friend WithEvents pb1 As System.Windows.Forms.ProgressBar
    Friend WithEvents UpdatedTbl As System.Windows.Forms.ListBox
    Friend WithEvents lblCaption As System.Windows.Forms.Label
    Friend WithEvents chkQD As System.Windows.Forms.CheckBox
    Friend WithEvents lblWait As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnPrint = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.lblDongle = New System.Windows.Forms.Label
        Me.lblVersion = New System.Windows.Forms.Label
        Me.btnBack = New System.Windows.Forms.Button
        Me.lblHead = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblWait = New System.Windows.Forms.Label
        Me.chkQD = New System.Windows.Forms.CheckBox
        Me.lblCaption = New System.Windows.Forms.Label
        Me.btnSetup = New System.Windows.Forms.Button
        Me.grpSetup = New System.Windows.Forms.GroupBox
        Me.txtRightM = New System.Windows.Forms.TextBox
        Me.txtLeftM = New System.Windows.Forms.TextBox
        Me.txtBottomM = New System.Windows.Forms.TextBox
        Me.txtTopM = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.btnOk = New System.Windows.Forms.Button
        Me.btnBrowse = New System.Windows.Forms.Button
        Me.txtXMLPath = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.pb1 = New System.Windows.Forms.ProgressBar
        Me.UpdatedTbl = New System.Windows.Forms.ListBox
        Me.Panel1.SuspendLayout()
        Me.grpSetup.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnPrint
        '
        Me.btnPrint.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrint.Location = New System.Drawing.Point(420, 328)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(75, 23)
        Me.btnPrint.TabIndex = 3
        Me.btnPrint.Text = "&Print"
        '
        'btnExit
        '
        Me.btnExit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExit.Location = New System.Drawing.Point(500, 328)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(74, 23)
        Me.btnExit.TabIndex = 4
        Me.btnExit.Text = "&Finish"
        '
        'lblDongle
        '
        Me.lblDongle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDongle.ForeColor = System.Drawing.Color.Black
        Me.lblDongle.Location = New System.Drawing.Point(89, 334)
        Me.lblDongle.Name = "lblDongle"
        Me.lblDongle.Size = New System.Drawing.Size(279, 18)
        Me.lblDongle.TabIndex = 13
        Me.lblDongle.Text = "Dongle Not Found"
        '
        'lblVersion
        '
        Me.lblVersion.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersion.ForeColor = System.Drawing.Color.Black
        Me.lblVersion.Location = New System.Drawing.Point(4, 334)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(84, 18)
        Me.lblVersion.TabIndex = 12
        Me.lblVersion.Text = " Version"
        '
        'btnBack
        '
        Me.btnBack.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBack.Location = New System.Drawing.Point(340, 328)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(74, 23)
        Me.btnBack.TabIndex = 30
        Me.btnBack.Text = "<<Back"
        '
        'lblHead
        '
        Me.lblHead.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHead.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lblHead.Location = New System.Drawing.Point(10, 10)
        Me.lblHead.Name = "lblHead"
        Me.lblHead.Size = New System.Drawing.Size(446, 22)
        Me.lblHead.TabIndex = 31
        Me.lblHead.Text = "Print Paper Return"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.lblWait)
        Me.Panel1.Controls.Add(Me.chkQD)
        Me.Panel1.Controls.Add(Me.lblCaption)
        Me.Panel1.Controls.Add(Me.btnSetup)
        Me.Panel1.Controls.Add(Me.grpSetup)
        Me.Panel1.Controls.Add(Me.btnBrowse)
        Me.Panel1.Controls.Add(Me.txtXMLPath)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(10, 46)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(564, 253)
        Me.Panel1.TabIndex = 32
        '
        'lblWait
        '
        Me.lblWait.AllowDrop = True
        Me.lblWait.AutoSize = True
        Me.lblWait.Font = New System.Drawing.Font("Arial", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWait.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblWait.Location = New System.Drawing.Point(19, 107)
        Me.lblWait.Name = "lblWait"
        Me.lblWait.Size = New System.Drawing.Size(429, 23)
        Me.lblWait.TabIndex = 24
        Me.lblWait.Text = "             Please wait, while report is generating"
        Me.lblWait.Visible = False
        '
        'chkQD
        '
        Me.chkQD.AutoSize = True
        Me.chkQD.Location = New System.Drawing.Point(23, 112)
        Me.chkQD.Name = "chkQD"
        Me.chkQD.Size = New System.Drawing.Size(167, 18)
        Me.chkQD.TabIndex = 23
        Me.chkQD.Text = "Print Only Quantitative Details"
        Me.chkQD.UseVisualStyleBackColor = True
        '
        'lblCaption
        '
        Me.lblCaption.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCaption.ForeColor = System.Drawing.Color.DarkGreen
        Me.lblCaption.Location = New System.Drawing.Point(123, 55)
        Me.lblCaption.Name = "lblCaption"
        Me.lblCaption.Size = New System.Drawing.Size(259, 18)
        Me.lblCaption.TabIndex = 22
        '
        'btnSetup
        '
        Me.btnSetup.Location = New System.Drawing.Point(23, 212)
        Me.btnSetup.Name = "btnSetup"
        Me.btnSetup.Size = New System.Drawing.Size(75, 23)
        Me.btnSetup.TabIndex = 20
        Me.btnSetup.Text = "Page &Setup"
        '
        'grpSetup
        '
        Me.grpSetup.Controls.Add(Me.txtRightM)
        Me.grpSetup.Controls.Add(Me.txtLeftM)
        Me.grpSetup.Controls.Add(Me.txtBottomM)
        Me.grpSetup.Controls.Add(Me.txtTopM)
        Me.grpSetup.Controls.Add(Me.Label8)
        Me.grpSetup.Controls.Add(Me.Label7)
        Me.grpSetup.Controls.Add(Me.Label6)
        Me.grpSetup.Controls.Add(Me.Label5)
        Me.grpSetup.Controls.Add(Me.Label3)
        Me.grpSetup.Controls.Add(Me.btnOk)
        Me.grpSetup.Location = New System.Drawing.Point(266, 112)
        Me.grpSetup.Name = "grpSetup"
        Me.grpSetup.Size = New System.Drawing.Size(280, 128)
        Me.grpSetup.TabIndex = 19
        Me.grpSetup.TabStop = False
        Me.grpSetup.Text = "Page Setup"
        Me.grpSetup.Visible = False
        '
        'txtRightM
        '
        Me.txtRightM.Location = New System.Drawing.Point(230, 74)
        Me.txtRightM.Name = "txtRightM"
        Me.txtRightM.Size = New System.Drawing.Size(38, 20)
        Me.txtRightM.TabIndex = 8
        '
        'txtLeftM
        '
        Me.txtLeftM.Location = New System.Drawing.Point(230, 44)
        Me.txtLeftM.Name = "txtLeftM"
        Me.txtLeftM.Size = New System.Drawing.Size(38, 20)
        Me.txtLeftM.TabIndex = 7
        '
        'txtBottomM
        '
        Me.txtBottomM.Location = New System.Drawing.Point(98, 74)
        Me.txtBottomM.Name = "txtBottomM"
        Me.txtBottomM.Size = New System.Drawing.Size(38, 20)
        Me.txtBottomM.TabIndex = 6
        '
        'txtTopM
        '
        Me.txtTopM.Location = New System.Drawing.Point(98, 44)
        Me.txtTopM.Name = "txtTopM"
        Me.txtTopM.Size = New System.Drawing.Size(38, 20)
        Me.txtTopM.TabIndex = 5
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(156, 74)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(68, 18)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "Right Margin"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(156, 44)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(68, 18)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "Left Margin"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(10, 74)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(78, 18)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Bottom Margin"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(10, 44)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(80, 18)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "Top Margin"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 18)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(148, 18)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Set Page Margins in inches"
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(210, 100)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(60, 22)
        Me.btnOk.TabIndex = 21
        Me.btnOk.Text = "O&K"
        '
        'btnBrowse
        '
        Me.btnBrowse.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBrowse.Location = New System.Drawing.Point(388, 14)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(75, 20)
        Me.btnBrowse.TabIndex = 14
        Me.btnBrowse.Text = "&Browse"
        '
        'txtXMLPath
        '
        Me.txtXMLPath.Location = New System.Drawing.Point(126, 12)
        Me.txtXMLPath.Name = "txtXMLPath"
        Me.txtXMLPath.Size = New System.Drawing.Size(256, 20)
        Me.txtXMLPath.TabIndex = 13
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(20, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 18)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Select XML File"
        '
        'pb1
        '
        Me.pb1.Location = New System.Drawing.Point(10, 305)
        Me.pb1.Name = "pb1"
        Me.pb1.Size = New System.Drawing.Size(564, 12)
        Me.pb1.TabIndex = 21
        Me.pb1.Visible = False
        '
        'UpdatedTbl
        '
        Me.UpdatedTbl.FormattingEnabled = True
        Me.UpdatedTbl.ItemHeight = 14
        Me.UpdatedTbl.Location = New System.Drawing.Point(2, 1)
        Me.UpdatedTbl.Name = "UpdatedTbl"
        Me.UpdatedTbl.Size = New System.Drawing.Size(234, 410)
        Me.UpdatedTbl.TabIndex = 1
        Me.UpdatedTbl.Visible = False
        '
        'frmPrintForm1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(582, 354)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.pb1)
        Me.Controls.Add(Me.lblHead)
        Me.Controls.Add(Me.btnBack)
        Me.Controls.Add(Me.lblDongle)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.UpdatedTbl)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaximizeBox = False
        Me.Name = "frmPrintForm1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "GarraVan"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.grpSetup.ResumeLayout(False)
        Me.grpSetup.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
