<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class About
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(About))
        Me.InfoPicture = New System.Windows.Forms.PictureBox()
        Me.OkButton = New System.Windows.Forms.PictureBox()
        CType(Me.InfoPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OkButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'InfoPicture
        '
        Me.InfoPicture.BackColor = System.Drawing.Color.Transparent
        Me.InfoPicture.BackgroundImage = CType(resources.GetObject("InfoPicture.BackgroundImage"), System.Drawing.Image)
        Me.InfoPicture.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.InfoPicture.Image = CType(resources.GetObject("InfoPicture.Image"), System.Drawing.Image)
        Me.InfoPicture.Location = New System.Drawing.Point(2, 1)
        Me.InfoPicture.Margin = New System.Windows.Forms.Padding(0)
        Me.InfoPicture.Name = "InfoPicture"
        Me.InfoPicture.Size = New System.Drawing.Size(510, 313)
        Me.InfoPicture.TabIndex = 0
        Me.InfoPicture.TabStop = False
        '
        'OkButton
        '
        Me.OkButton.BackColor = System.Drawing.Color.Silver
        Me.OkButton.BackgroundImage = CType(resources.GetObject("OkButton.BackgroundImage"), System.Drawing.Image)
        Me.OkButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.OkButton.Image = CType(resources.GetObject("OkButton.Image"), System.Drawing.Image)
        Me.OkButton.Location = New System.Drawing.Point(392, 188)
        Me.OkButton.Name = "OkButton"
        Me.OkButton.Size = New System.Drawing.Size(101, 63)
        Me.OkButton.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.OkButton.TabIndex = 5
        Me.OkButton.TabStop = False
        '
        'About
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Fuchsia
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(516, 316)
        Me.ControlBox = False
        Me.Controls.Add(Me.OkButton)
        Me.Controls.Add(Me.InfoPicture)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "About"
        Me.Padding = New System.Windows.Forms.Padding(9)
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.TopMost = True
        Me.TransparencyKey = System.Drawing.Color.Fuchsia
        CType(Me.InfoPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OkButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents InfoPicture As System.Windows.Forms.PictureBox
    Friend WithEvents OkButton As System.Windows.Forms.PictureBox

End Class
