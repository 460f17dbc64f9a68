<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCheckUpgrade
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
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnFinish As System.Windows.Forms.Button
    Friend WithEvents IntConnect As AxInetCtlsObjects.AxInet
    Friend WithEvents Inet1 As AxInetCtlsObjects.AxInet
    Friend WithEvents lblUpdate As System.Windows.Forms.Label
    Friend WithEvents lbldownload As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblFileName As System.Windows.Forms.Label
    Friend WithEvents lblFilesize As System.Windows.Forms.Label
    Friend WithEvents Pbr As System.Windows.Forms.ProgressBar
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblBalance As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblURL As System.Windows.Forms.Label
    Friend WithEvents AxInet1 As AxInetCtlsObjects.AxInet
    Friend WithEvents AxInet2 As AxInetCtlsObjects.AxInet

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCheckUpgrade))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblURL = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblBalance = New System.Windows.Forms.Label
        Me.lblFilesize = New System.Windows.Forms.Label
        Me.lblFileName = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lbldownload = New System.Windows.Forms.Label
        Me.Pbr = New System.Windows.Forms.ProgressBar
        Me.lblUpdate = New System.Windows.Forms.Label
        Me.btnFinish = New System.Windows.Forms.Button
        Me.AxInet2 = New AxInetCtlsObjects.AxInet
        Me.Panel1.SuspendLayout()
        CType(Me.AxInet2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.lblURL)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.lblBalance)
        Me.Panel1.Controls.Add(Me.lblFilesize)
        Me.Panel1.Controls.Add(Me.lblFileName)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.lbldownload)
        Me.Panel1.Controls.Add(Me.Pbr)
        Me.Panel1.Location = New System.Drawing.Point(10, 42)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(564, 270)
        Me.Panel1.TabIndex = 24
        '
        'lblURL
        '
        Me.lblURL.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblURL.Location = New System.Drawing.Point(140, 220)
        Me.lblURL.Name = "lblURL"
        Me.lblURL.Size = New System.Drawing.Size(378, 23)
        Me.lblURL.TabIndex = 47
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(32, 218)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 22)
        Me.Label5.TabIndex = 46
        Me.Label5.Text = "URL"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(278, 106)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 23)
        Me.Label4.TabIndex = 45
        Me.Label4.Text = "Bytes Received"
        '
        'lblBalance
        '
        Me.lblBalance.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBalance.Location = New System.Drawing.Point(382, 106)
        Me.lblBalance.Name = "lblBalance"
        Me.lblBalance.Size = New System.Drawing.Size(132, 23)
        Me.lblBalance.TabIndex = 44
        '
        'lblFilesize
        '
        Me.lblFilesize.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFilesize.Location = New System.Drawing.Point(136, 106)
        Me.lblFilesize.Name = "lblFilesize"
        Me.lblFilesize.Size = New System.Drawing.Size(132, 23)
        Me.lblFilesize.TabIndex = 43
        '
        'lblFileName
        '
        Me.lblFileName.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFileName.Location = New System.Drawing.Point(136, 78)
        Me.lblFileName.Name = "lblFileName"
        Me.lblFileName.Size = New System.Drawing.Size(378, 23)
        Me.lblFileName.TabIndex = 42
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(28, 106)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 23)
        Me.Label2.TabIndex = 41
        Me.Label2.Text = "File Size"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(28, 76)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 22)
        Me.Label1.TabIndex = 40
        Me.Label1.Text = "File Name"
        '
        'lbldownload
        '
        Me.lbldownload.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldownload.ForeColor = System.Drawing.Color.Navy
        Me.lbldownload.Location = New System.Drawing.Point(28, 22)
        Me.lbldownload.Name = "lbldownload"
        Me.lbldownload.Size = New System.Drawing.Size(486, 42)
        Me.lbldownload.TabIndex = 39
        Me.lbldownload.Text = "you are now downloading the latest GarraVan update file. When the download is co" & _
            "mplete your GarraVan will be updated automatically."
        '
        'Pbr
        '
        Me.Pbr.Location = New System.Drawing.Point(28, 154)
        Me.Pbr.Name = "Pbr"
        Me.Pbr.Size = New System.Drawing.Size(486, 24)
        Me.Pbr.TabIndex = 38
        '
        'lblUpdate
        '
        Me.lblUpdate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUpdate.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lblUpdate.Location = New System.Drawing.Point(18, 14)
        Me.lblUpdate.Name = "lblUpdate"
        Me.lblUpdate.Size = New System.Drawing.Size(446, 20)
        Me.lblUpdate.TabIndex = 23
        Me.lblUpdate.Text = "Upgrading GarraVan"
        '
        'btnFinish
        '
        Me.btnFinish.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFinish.Location = New System.Drawing.Point(490, 318)
        Me.btnFinish.Name = "btnFinish"
        Me.btnFinish.Size = New System.Drawing.Size(78, 24)
        Me.btnFinish.TabIndex = 25
        Me.btnFinish.Text = "E&xit"
        '
        'AxInet2
        '
        Me.AxInet2.Enabled = True
        Me.AxInet2.Location = New System.Drawing.Point(60, 326)
        Me.AxInet2.Name = "AxInet2"
        Me.AxInet2.OcxState = CType(resources.GetObject("AxInet2.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxInet2.Size = New System.Drawing.Size(38, 38)
        Me.AxInet2.TabIndex = 26
        '
        'frmCheckUpgrade
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(584, 356)
        Me.Controls.Add(Me.AxInet2)
        Me.Controls.Add(Me.btnFinish)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lblUpdate)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmCheckUpgrade"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "eForm1Wizard"
        Me.Panel1.ResumeLayout(False)
        CType(Me.AxInet2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
