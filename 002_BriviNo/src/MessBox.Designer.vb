<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MessBox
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MessBox))
    Me.PictureBox1 = New System.Windows.Forms.PictureBox()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.NoButton = New System.Windows.Forms.PictureBox()
    Me.JaButton = New System.Windows.Forms.PictureBox()
    Me.OkButton = New System.Windows.Forms.PictureBox()
    CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.NoButton, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.JaButton, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.OkButton, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'PictureBox1
    '
    Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
    Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
    Me.PictureBox1.Location = New System.Drawing.Point(5, 4)
    Me.PictureBox1.Name = "PictureBox1"
    Me.PictureBox1.Size = New System.Drawing.Size(486, 244)
    Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
    Me.PictureBox1.TabIndex = 0
    Me.PictureBox1.TabStop = False
    '
    'Label1
    '
    Me.Label1.BackColor = System.Drawing.Color.Black
    Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
    Me.Label1.Location = New System.Drawing.Point(24, 24)
    Me.Label1.MinimumSize = New System.Drawing.Size(314, 77)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(445, 119)
    Me.Label1.TabIndex = 1
    Me.Label1.Text = "Er is een fout opgetreden." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Wilt u doorgaan?"
    Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'NoButton
    '
    Me.NoButton.BackColor = System.Drawing.Color.Silver
    Me.NoButton.Image = CType(resources.GetObject("NoButton.Image"), System.Drawing.Image)
    Me.NoButton.Location = New System.Drawing.Point(71, 158)
    Me.NoButton.Name = "NoButton"
    Me.NoButton.Size = New System.Drawing.Size(107, 69)
    Me.NoButton.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
    Me.NoButton.TabIndex = 2
    Me.NoButton.TabStop = False
    Me.NoButton.Visible = False
    '
    'JaButton
    '
    Me.JaButton.BackColor = System.Drawing.Color.Silver
    Me.JaButton.Image = CType(resources.GetObject("JaButton.Image"), System.Drawing.Image)
    Me.JaButton.Location = New System.Drawing.Point(317, 158)
    Me.JaButton.Name = "JaButton"
    Me.JaButton.Size = New System.Drawing.Size(107, 69)
    Me.JaButton.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
    Me.JaButton.TabIndex = 3
    Me.JaButton.TabStop = False
    Me.JaButton.Visible = False
    '
    'OkButton
    '
    Me.OkButton.BackColor = System.Drawing.Color.Silver
    Me.OkButton.Image = CType(resources.GetObject("OkButton.Image"), System.Drawing.Image)
    Me.OkButton.Location = New System.Drawing.Point(194, 158)
    Me.OkButton.Name = "OkButton"
    Me.OkButton.Size = New System.Drawing.Size(107, 69)
    Me.OkButton.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
    Me.OkButton.TabIndex = 4
    Me.OkButton.TabStop = False
    Me.OkButton.Visible = False
    '
    'MessBox
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.Color.Fuchsia
    Me.ClientSize = New System.Drawing.Size(494, 252)
    Me.ControlBox = False
    Me.Controls.Add(Me.OkButton)
    Me.Controls.Add(Me.JaButton)
    Me.Controls.Add(Me.NoButton)
    Me.Controls.Add(Me.Label1)
    Me.Controls.Add(Me.PictureBox1)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
    Me.HelpButton = True
    Me.Name = "MessBox"
    Me.ShowIcon = False
    Me.ShowInTaskbar = False
    Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.TopMost = True
    Me.TransparencyKey = System.Drawing.Color.Fuchsia
    CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.NoButton, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.JaButton, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.OkButton, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents NoButton As System.Windows.Forms.PictureBox
  Friend WithEvents JaButton As System.Windows.Forms.PictureBox
  Friend WithEvents OkButton As System.Windows.Forms.PictureBox
End Class
