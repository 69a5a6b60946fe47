<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainAutoRun
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainAutoRun))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.DirTb = New System.Windows.Forms.TextBox()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.NewDir = New System.Windows.Forms.Button()
        Me.DataLocBox = New System.Windows.Forms.GroupBox()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.DataClientPort = New System.Windows.Forms.TextBox()
        Me.lblPort = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.PortTxt = New System.Windows.Forms.TextBox()
        Me.MyIPCombo = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.IPTxt = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RegLabel = New System.Windows.Forms.Label()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.DataLocBox.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(441, 7)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(64, 64)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 2
        Me.PictureBox1.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Location = New System.Drawing.Point(-3, 1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(523, 77)
        Me.Panel1.TabIndex = 27
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(21, 27)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(261, 20)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "Standaard instellingen instellen"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'DirTb
        '
        Me.DirTb.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DirTb.Location = New System.Drawing.Point(12, 19)
        Me.DirTb.Name = "DirTb"
        Me.DirTb.Size = New System.Drawing.Size(435, 22)
        Me.DirTb.TabIndex = 36
        Me.DirTb.WordWrap = False
        '
        'OKButton
        '
        Me.OKButton.Location = New System.Drawing.Point(403, 151)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(102, 87)
        Me.OKButton.TabIndex = 35
        Me.OKButton.Text = "OK"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'NewDir
        '
        Me.NewDir.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.NewDir.Location = New System.Drawing.Point(450, 18)
        Me.NewDir.Margin = New System.Windows.Forms.Padding(0)
        Me.NewDir.Name = "NewDir"
        Me.NewDir.Size = New System.Drawing.Size(33, 22)
        Me.NewDir.TabIndex = 32
        Me.NewDir.Text = ChrW(&HF0A0) & ChrW(&HF0A0) & ChrW(&HF0A0)
        Me.NewDir.UseVisualStyleBackColor = True
        '
        'DataLocBox
        '
        Me.DataLocBox.Controls.Add(Me.DirTb)
        Me.DataLocBox.Controls.Add(Me.NewDir)
        Me.DataLocBox.Location = New System.Drawing.Point(8, 86)
        Me.DataLocBox.Name = "DataLocBox"
        Me.DataLocBox.Size = New System.Drawing.Size(497, 54)
        Me.DataLocBox.TabIndex = 39
        Me.DataLocBox.TabStop = False
        Me.DataLocBox.Text = "Database directory"
        '
        'DataClientPort
        '
        Me.DataClientPort.Location = New System.Drawing.Point(293, 41)
        Me.DataClientPort.MaxLength = 5
        Me.DataClientPort.Name = "DataClientPort"
        Me.DataClientPort.Size = New System.Drawing.Size(41, 20)
        Me.DataClientPort.TabIndex = 77
        Me.DataClientPort.Text = "43000"
        Me.DataClientPort.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblPort
        '
        Me.lblPort.AutoSize = True
        Me.lblPort.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblPort.Location = New System.Drawing.Point(234, 44)
        Me.lblPort.Name = "lblPort"
        Me.lblPort.Size = New System.Drawing.Size(63, 13)
        Me.lblPort.TabIndex = 78
        Me.lblPort.Text = "Client poort:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(9, 45)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(46, 13)
        Me.Label6.TabIndex = 76
        Me.Label6.Text = "Client IP"
        '
        'PortTxt
        '
        Me.PortTxt.Location = New System.Drawing.Point(294, 15)
        Me.PortTxt.MaxLength = 5
        Me.PortTxt.Name = "PortTxt"
        Me.PortTxt.Size = New System.Drawing.Size(40, 20)
        Me.PortTxt.TabIndex = 72
        Me.PortTxt.Tag = ""
        Me.PortTxt.Text = "42000"
        '
        'MyIPCombo
        '
        Me.MyIPCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MyIPCombo.FormattingEnabled = True
        Me.MyIPCombo.Location = New System.Drawing.Point(57, 41)
        Me.MyIPCombo.Name = "MyIPCombo"
        Me.MyIPCombo.Size = New System.Drawing.Size(110, 21)
        Me.MyIPCombo.TabIndex = 75
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(228, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(69, 13)
        Me.Label2.TabIndex = 74
        Me.Label2.Text = "Server Poort:"
        '
        'IPTxt
        '
        Me.IPTxt.Location = New System.Drawing.Point(57, 15)
        Me.IPTxt.Name = "IPTxt"
        Me.IPTxt.Size = New System.Drawing.Size(110, 20)
        Me.IPTxt.TabIndex = 71
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(54, 13)
        Me.Label1.TabIndex = 73
        Me.Label1.Text = "Server IP:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RegLabel)
        Me.GroupBox1.Controls.Add(Me.IPTxt)
        Me.GroupBox1.Controls.Add(Me.DataClientPort)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.lblPort)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.PortTxt)
        Me.GroupBox1.Controls.Add(Me.MyIPCombo)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 146)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(389, 92)
        Me.GroupBox1.TabIndex = 79
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Netwerk Instellingen"
        '
        'RegLabel
        '
        Me.RegLabel.Location = New System.Drawing.Point(10, 70)
        Me.RegLabel.Name = "RegLabel"
        Me.RegLabel.Size = New System.Drawing.Size(325, 19)
        Me.RegLabel.TabIndex = 82
        Me.RegLabel.Text = "Audio module : "
        '
        'MainAutoRun
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(516, 249)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.DataLocBox)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.OKButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(522, 278)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(522, 278)
        Me.Name = "MainAutoRun"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Programma initialiseren"
        Me.TopMost = True
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.DataLocBox.ResumeLayout(False)
        Me.DataLocBox.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label5 As Label
    Friend WithEvents DirTb As TextBox
    Friend WithEvents OKButton As Button
    Friend WithEvents NewDir As Button
    Friend WithEvents DataLocBox As GroupBox
    Friend WithEvents FolderBrowserDialog1 As FolderBrowserDialog
    Friend WithEvents SaveFileDialog1 As SaveFileDialog
    Friend WithEvents DataClientPort As TextBox
    Friend WithEvents lblPort As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents PortTxt As TextBox
    Friend WithEvents MyIPCombo As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents IPTxt As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents RegLabel As System.Windows.Forms.Label
End Class
