<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RestoreConfig
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RestoreConfig))
        Me.LokalenCheck = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.AudioStreamingCheck = New System.Windows.Forms.CheckBox()
        Me.UsersCheck = New System.Windows.Forms.CheckBox()
        Me.ConfigCheck = New System.Windows.Forms.CheckBox()
        Me.LocalCheck = New System.Windows.Forms.CheckBox()
        Me.ClientsCheck = New System.Windows.Forms.CheckBox()
        Me.CallGrpCheck = New System.Windows.Forms.CheckBox()
        Me.LestijdenCheck = New System.Windows.Forms.CheckBox()
        Me.InputsCheck = New System.Windows.Forms.CheckBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'LokalenCheck
        '
        Me.LokalenCheck.AutoSize = True
        Me.LokalenCheck.Checked = True
        Me.LokalenCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.LokalenCheck.Location = New System.Drawing.Point(12, 21)
        Me.LokalenCheck.Name = "LokalenCheck"
        Me.LokalenCheck.Size = New System.Drawing.Size(75, 20)
        Me.LokalenCheck.TabIndex = 0
        Me.LokalenCheck.Text = "Lokalen"
        Me.LokalenCheck.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.AudioStreamingCheck)
        Me.GroupBox1.Controls.Add(Me.UsersCheck)
        Me.GroupBox1.Controls.Add(Me.ConfigCheck)
        Me.GroupBox1.Controls.Add(Me.LocalCheck)
        Me.GroupBox1.Controls.Add(Me.ClientsCheck)
        Me.GroupBox1.Controls.Add(Me.CallGrpCheck)
        Me.GroupBox1.Controls.Add(Me.LokalenCheck)
        Me.GroupBox1.Controls.Add(Me.LestijdenCheck)
        Me.GroupBox1.Controls.Add(Me.InputsCheck)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(10, 7)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(212, 223)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Welke items wilt herstellen."
        '
        'AudioStreamingCheck
        '
        Me.AudioStreamingCheck.AutoSize = True
        Me.AudioStreamingCheck.Checked = True
        Me.AudioStreamingCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.AudioStreamingCheck.Location = New System.Drawing.Point(12, 197)
        Me.AudioStreamingCheck.Name = "AudioStreamingCheck"
        Me.AudioStreamingCheck.Size = New System.Drawing.Size(150, 20)
        Me.AudioStreamingCheck.TabIndex = 14
        Me.AudioStreamingCheck.Text = "Interface configuratie"
        Me.AudioStreamingCheck.UseVisualStyleBackColor = True
        '
        'UsersCheck
        '
        Me.UsersCheck.AutoSize = True
        Me.UsersCheck.Checked = True
        Me.UsersCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.UsersCheck.Location = New System.Drawing.Point(12, 175)
        Me.UsersCheck.Name = "UsersCheck"
        Me.UsersCheck.Size = New System.Drawing.Size(93, 20)
        Me.UsersCheck.TabIndex = 13
        Me.UsersCheck.Text = "Gebruikers"
        Me.UsersCheck.UseVisualStyleBackColor = True
        '
        'ConfigCheck
        '
        Me.ConfigCheck.AutoSize = True
        Me.ConfigCheck.Checked = True
        Me.ConfigCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ConfigCheck.Location = New System.Drawing.Point(12, 65)
        Me.ConfigCheck.Name = "ConfigCheck"
        Me.ConfigCheck.Size = New System.Drawing.Size(98, 20)
        Me.ConfigCheck.TabIndex = 8
        Me.ConfigCheck.Text = "Configuratie"
        Me.ConfigCheck.UseVisualStyleBackColor = True
        '
        'LocalCheck
        '
        Me.LocalCheck.AutoSize = True
        Me.LocalCheck.Checked = True
        Me.LocalCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.LocalCheck.Location = New System.Drawing.Point(12, 153)
        Me.LocalCheck.Name = "LocalCheck"
        Me.LocalCheck.Size = New System.Drawing.Size(138, 20)
        Me.LocalCheck.TabIndex = 12
        Me.LocalCheck.Text = "Lokale instellingen"
        Me.LocalCheck.UseVisualStyleBackColor = True
        '
        'ClientsCheck
        '
        Me.ClientsCheck.AutoSize = True
        Me.ClientsCheck.Checked = True
        Me.ClientsCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ClientsCheck.Location = New System.Drawing.Point(12, 43)
        Me.ClientsCheck.Name = "ClientsCheck"
        Me.ClientsCheck.Size = New System.Drawing.Size(126, 20)
        Me.ClientsCheck.TabIndex = 5
        Me.ClientsCheck.Text = "Client computers"
        Me.ClientsCheck.UseVisualStyleBackColor = True
        '
        'CallGrpCheck
        '
        Me.CallGrpCheck.AutoSize = True
        Me.CallGrpCheck.Checked = True
        Me.CallGrpCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CallGrpCheck.Location = New System.Drawing.Point(12, 131)
        Me.CallGrpCheck.Name = "CallGrpCheck"
        Me.CallGrpCheck.Size = New System.Drawing.Size(127, 20)
        Me.CallGrpCheck.TabIndex = 11
        Me.CallGrpCheck.Text = "Omroepgroepen"
        Me.CallGrpCheck.UseVisualStyleBackColor = True
        '
        'LestijdenCheck
        '
        Me.LestijdenCheck.AutoSize = True
        Me.LestijdenCheck.Checked = True
        Me.LestijdenCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.LestijdenCheck.Location = New System.Drawing.Point(12, 109)
        Me.LestijdenCheck.Name = "LestijdenCheck"
        Me.LestijdenCheck.Size = New System.Drawing.Size(117, 20)
        Me.LestijdenCheck.TabIndex = 10
        Me.LestijdenCheck.Text = "Lestijd tabellen"
        Me.LestijdenCheck.UseVisualStyleBackColor = True
        '
        'InputsCheck
        '
        Me.InputsCheck.AutoSize = True
        Me.InputsCheck.Checked = True
        Me.InputsCheck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.InputsCheck.Location = New System.Drawing.Point(12, 87)
        Me.InputsCheck.Name = "InputsCheck"
        Me.InputsCheck.Size = New System.Drawing.Size(155, 20)
        Me.InputsCheck.TabIndex = 9
        Me.InputsCheck.Text = "Ingangen configuratie"
        Me.InputsCheck.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(147, 234)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "OK"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(70, 234)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 3
        Me.Button2.Text = "Annuleren"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'RestoreConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(234, 267)
        Me.ControlBox = False
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(240, 273)
        Me.Name = "RestoreConfig"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Herstel keuze"
        Me.TopMost = True
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LokalenCheck As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ClientsCheck As System.Windows.Forms.CheckBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents ConfigCheck As System.Windows.Forms.CheckBox
    Friend WithEvents UsersCheck As System.Windows.Forms.CheckBox
    Friend WithEvents LocalCheck As System.Windows.Forms.CheckBox
    Friend WithEvents CallGrpCheck As System.Windows.Forms.CheckBox
    Friend WithEvents LestijdenCheck As System.Windows.Forms.CheckBox
    Friend WithEvents InputsCheck As System.Windows.Forms.CheckBox
    Friend WithEvents AudioStreamingCheck As System.Windows.Forms.CheckBox
End Class
