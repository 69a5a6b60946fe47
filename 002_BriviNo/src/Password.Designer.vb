<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Password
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Password))
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Knop1 = New System.Windows.Forms.Button()
        Me.Knop2 = New System.Windows.Forms.Button()
        Me.Knop3 = New System.Windows.Forms.Button()
        Me.Knop4 = New System.Windows.Forms.Button()
        Me.Knop5 = New System.Windows.Forms.Button()
        Me.Knop6 = New System.Windows.Forms.Button()
        Me.Knop7 = New System.Windows.Forms.Button()
        Me.Knop8 = New System.Windows.Forms.Button()
        Me.Knop9 = New System.Windows.Forms.Button()
        Me.KnopBcksp = New System.Windows.Forms.Button()
        Me.Knop0 = New System.Windows.Forms.Button()
        Me.KnopEnter = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.Black
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextBox1.Location = New System.Drawing.Point(10, 13)
        Me.TextBox1.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox1.MaxLength = 10
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(272, 40)
        Me.TextBox1.TabIndex = 62
        Me.TextBox1.TabStop = False
        Me.TextBox1.Text = "PIN"
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(86, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 13)
        Me.Label1.TabIndex = 63
        Me.Label1.Text = "Label1"
        '
        'Knop1
        '
        Me.Knop1.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Knop1.Location = New System.Drawing.Point(10, 56)
        Me.Knop1.Name = "Knop1"
        Me.Knop1.Size = New System.Drawing.Size(90, 70)
        Me.Knop1.TabIndex = 64
        Me.Knop1.Text = "1"
        Me.Knop1.UseVisualStyleBackColor = True
        '
        'Knop2
        '
        Me.Knop2.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Knop2.Location = New System.Drawing.Point(101, 56)
        Me.Knop2.Name = "Knop2"
        Me.Knop2.Size = New System.Drawing.Size(90, 70)
        Me.Knop2.TabIndex = 65
        Me.Knop2.Text = "2"
        Me.Knop2.UseVisualStyleBackColor = True
        '
        'Knop3
        '
        Me.Knop3.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Knop3.Location = New System.Drawing.Point(192, 56)
        Me.Knop3.Name = "Knop3"
        Me.Knop3.Size = New System.Drawing.Size(90, 70)
        Me.Knop3.TabIndex = 66
        Me.Knop3.Text = "3"
        Me.Knop3.UseVisualStyleBackColor = True
        '
        'Knop4
        '
        Me.Knop4.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Knop4.Location = New System.Drawing.Point(10, 128)
        Me.Knop4.Name = "Knop4"
        Me.Knop4.Size = New System.Drawing.Size(90, 70)
        Me.Knop4.TabIndex = 67
        Me.Knop4.Text = "4"
        Me.Knop4.UseVisualStyleBackColor = True
        '
        'Knop5
        '
        Me.Knop5.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Knop5.Location = New System.Drawing.Point(101, 128)
        Me.Knop5.Name = "Knop5"
        Me.Knop5.Size = New System.Drawing.Size(90, 70)
        Me.Knop5.TabIndex = 68
        Me.Knop5.Text = "5"
        Me.Knop5.UseVisualStyleBackColor = True
        '
        'Knop6
        '
        Me.Knop6.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Knop6.Location = New System.Drawing.Point(192, 128)
        Me.Knop6.Name = "Knop6"
        Me.Knop6.Size = New System.Drawing.Size(90, 70)
        Me.Knop6.TabIndex = 69
        Me.Knop6.Text = "6"
        Me.Knop6.UseVisualStyleBackColor = True
        '
        'Knop7
        '
        Me.Knop7.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Knop7.Location = New System.Drawing.Point(10, 200)
        Me.Knop7.Name = "Knop7"
        Me.Knop7.Size = New System.Drawing.Size(90, 70)
        Me.Knop7.TabIndex = 70
        Me.Knop7.Text = "7"
        Me.Knop7.UseVisualStyleBackColor = True
        '
        'Knop8
        '
        Me.Knop8.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Knop8.Location = New System.Drawing.Point(101, 200)
        Me.Knop8.Name = "Knop8"
        Me.Knop8.Size = New System.Drawing.Size(90, 70)
        Me.Knop8.TabIndex = 71
        Me.Knop8.Text = "8"
        Me.Knop8.UseVisualStyleBackColor = True
        '
        'Knop9
        '
        Me.Knop9.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Knop9.Location = New System.Drawing.Point(192, 200)
        Me.Knop9.Name = "Knop9"
        Me.Knop9.Size = New System.Drawing.Size(90, 70)
        Me.Knop9.TabIndex = 72
        Me.Knop9.Text = "9"
        Me.Knop9.UseVisualStyleBackColor = True
        '
        'KnopBcksp
        '
        Me.KnopBcksp.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KnopBcksp.Location = New System.Drawing.Point(10, 272)
        Me.KnopBcksp.Name = "KnopBcksp"
        Me.KnopBcksp.Size = New System.Drawing.Size(90, 70)
        Me.KnopBcksp.TabIndex = 73
        Me.KnopBcksp.Text = "TERUG"
        Me.KnopBcksp.UseVisualStyleBackColor = True
        '
        'Knop0
        '
        Me.Knop0.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Knop0.Location = New System.Drawing.Point(101, 272)
        Me.Knop0.Name = "Knop0"
        Me.Knop0.Size = New System.Drawing.Size(90, 70)
        Me.Knop0.TabIndex = 74
        Me.Knop0.Text = "0"
        Me.Knop0.UseVisualStyleBackColor = True
        '
        'KnopEnter
        '
        Me.KnopEnter.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KnopEnter.Location = New System.Drawing.Point(192, 272)
        Me.KnopEnter.Name = "KnopEnter"
        Me.KnopEnter.Size = New System.Drawing.Size(90, 70)
        Me.KnopEnter.TabIndex = 75
        Me.KnopEnter.Text = "ENTER"
        Me.KnopEnter.UseVisualStyleBackColor = True
        '
        'Password
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(294, 351)
        Me.ControlBox = False
        Me.Controls.Add(Me.KnopEnter)
        Me.Controls.Add(Me.Knop0)
        Me.Controls.Add(Me.KnopBcksp)
        Me.Controls.Add(Me.Knop9)
        Me.Controls.Add(Me.Knop8)
        Me.Controls.Add(Me.Knop7)
        Me.Controls.Add(Me.Knop6)
        Me.Controls.Add(Me.Knop5)
        Me.Controls.Add(Me.Knop4)
        Me.Controls.Add(Me.Knop3)
        Me.Controls.Add(Me.Knop2)
        Me.Controls.Add(Me.Knop1)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(300, 357)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(300, 357)
        Me.Name = "Password"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.TopMost = True
        Me.TransparencyKey = System.Drawing.Color.Fuchsia
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Knop1 As System.Windows.Forms.Button
    Friend WithEvents Knop2 As System.Windows.Forms.Button
    Friend WithEvents Knop3 As System.Windows.Forms.Button
    Friend WithEvents Knop4 As System.Windows.Forms.Button
    Friend WithEvents Knop5 As System.Windows.Forms.Button
    Friend WithEvents Knop6 As System.Windows.Forms.Button
    Friend WithEvents Knop7 As System.Windows.Forms.Button
    Friend WithEvents Knop8 As System.Windows.Forms.Button
    Friend WithEvents Knop9 As System.Windows.Forms.Button
    Friend WithEvents KnopBcksp As System.Windows.Forms.Button
    Friend WithEvents Knop0 As System.Windows.Forms.Button
    Friend WithEvents KnopEnter As System.Windows.Forms.Button
End Class
