<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AlarmChoice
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AlarmChoice))
        Me.LtPanel = New System.Windows.Forms.PictureBox()
        Me.ExitButton = New System.Windows.Forms.Button()
        Me.BHV3Button = New System.Windows.Forms.Button()
        Me.BHV2Button = New System.Windows.Forms.Button()
        Me.BHV1Button = New System.Windows.Forms.Button()
        Me.OnruimingButton = New System.Windows.Forms.Button()
        CType(Me.LtPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LtPanel
        '
        Me.LtPanel.BackColor = System.Drawing.Color.Fuchsia
        Me.LtPanel.Image = CType(resources.GetObject("LtPanel.Image"), System.Drawing.Image)
        Me.LtPanel.Location = New System.Drawing.Point(4, 3)
        Me.LtPanel.Name = "LtPanel"
        Me.LtPanel.Size = New System.Drawing.Size(264, 382)
        Me.LtPanel.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.LtPanel.TabIndex = 1
        Me.LtPanel.TabStop = False
        '
        'ExitButton
        '
        Me.ExitButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(52, Byte), Integer), CType(CType(52, Byte), Integer), CType(CType(52, Byte), Integer))
        Me.ExitButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ExitButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExitButton.Image = CType(resources.GetObject("ExitButton.Image"), System.Drawing.Image)
        Me.ExitButton.Location = New System.Drawing.Point(28, 297)
        Me.ExitButton.Margin = New System.Windows.Forms.Padding(0)
        Me.ExitButton.Name = "ExitButton"
        Me.ExitButton.Size = New System.Drawing.Size(216, 68)
        Me.ExitButton.TabIndex = 8
        Me.ExitButton.Text = "Annuleren"
        Me.ExitButton.UseVisualStyleBackColor = False
        '
        'BHV3Button
        '
        Me.BHV3Button.BackColor = System.Drawing.Color.FromArgb(CType(CType(52, Byte), Integer), CType(CType(52, Byte), Integer), CType(CType(52, Byte), Integer))
        Me.BHV3Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BHV3Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BHV3Button.Image = CType(resources.GetObject("BHV3Button.Image"), System.Drawing.Image)
        Me.BHV3Button.Location = New System.Drawing.Point(28, 229)
        Me.BHV3Button.Margin = New System.Windows.Forms.Padding(0)
        Me.BHV3Button.Name = "BHV3Button"
        Me.BHV3Button.Size = New System.Drawing.Size(216, 68)
        Me.BHV3Button.TabIndex = 12
        Me.BHV3Button.Text = "BHV 3"
        Me.BHV3Button.UseVisualStyleBackColor = False
        '
        'BHV2Button
        '
        Me.BHV2Button.BackColor = System.Drawing.Color.FromArgb(CType(CType(52, Byte), Integer), CType(CType(52, Byte), Integer), CType(CType(52, Byte), Integer))
        Me.BHV2Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BHV2Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BHV2Button.Image = CType(resources.GetObject("BHV2Button.Image"), System.Drawing.Image)
        Me.BHV2Button.Location = New System.Drawing.Point(28, 161)
        Me.BHV2Button.Margin = New System.Windows.Forms.Padding(0)
        Me.BHV2Button.Name = "BHV2Button"
        Me.BHV2Button.Size = New System.Drawing.Size(216, 68)
        Me.BHV2Button.TabIndex = 11
        Me.BHV2Button.Text = "BHV 2"
        Me.BHV2Button.UseVisualStyleBackColor = False
        '
        'BHV1Button
        '
        Me.BHV1Button.BackColor = System.Drawing.Color.FromArgb(CType(CType(52, Byte), Integer), CType(CType(52, Byte), Integer), CType(CType(52, Byte), Integer))
        Me.BHV1Button.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BHV1Button.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BHV1Button.Image = CType(resources.GetObject("BHV1Button.Image"), System.Drawing.Image)
        Me.BHV1Button.Location = New System.Drawing.Point(28, 93)
        Me.BHV1Button.Margin = New System.Windows.Forms.Padding(0)
        Me.BHV1Button.Name = "BHV1Button"
        Me.BHV1Button.Size = New System.Drawing.Size(216, 68)
        Me.BHV1Button.TabIndex = 10
        Me.BHV1Button.Text = "BHV 1"
        Me.BHV1Button.UseVisualStyleBackColor = False
        '
        'OnruimingButton
        '
        Me.OnruimingButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(52, Byte), Integer), CType(CType(52, Byte), Integer), CType(CType(52, Byte), Integer))
        Me.OnruimingButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OnruimingButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OnruimingButton.Image = CType(resources.GetObject("OnruimingButton.Image"), System.Drawing.Image)
        Me.OnruimingButton.Location = New System.Drawing.Point(28, 25)
        Me.OnruimingButton.Margin = New System.Windows.Forms.Padding(0)
        Me.OnruimingButton.Name = "OnruimingButton"
        Me.OnruimingButton.Size = New System.Drawing.Size(216, 68)
        Me.OnruimingButton.TabIndex = 9
        Me.OnruimingButton.Text = "Ontruiming"
        Me.OnruimingButton.UseVisualStyleBackColor = False
        '
        'AlarmChoice
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Fuchsia
        Me.ClientSize = New System.Drawing.Size(273, 390)
        Me.ControlBox = False
        Me.Controls.Add(Me.BHV3Button)
        Me.Controls.Add(Me.BHV2Button)
        Me.Controls.Add(Me.BHV1Button)
        Me.Controls.Add(Me.OnruimingButton)
        Me.Controls.Add(Me.ExitButton)
        Me.Controls.Add(Me.LtPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "AlarmChoice"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TopMost = True
        Me.TransparencyKey = System.Drawing.Color.Fuchsia
        CType(Me.LtPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LtPanel As System.Windows.Forms.PictureBox
    Friend WithEvents ExitButton As System.Windows.Forms.Button
    Friend WithEvents BHV3Button As System.Windows.Forms.Button
    Friend WithEvents BHV2Button As System.Windows.Forms.Button
    Friend WithEvents BHV1Button As System.Windows.Forms.Button
    Friend WithEvents OnruimingButton As System.Windows.Forms.Button
End Class
