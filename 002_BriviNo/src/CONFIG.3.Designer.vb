Partial Class Config
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Config))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.OtherSoundsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.OtherSounddescription, Me.OtherSoundCombo, Me.OtherSoundDir, Me.OtherSoundPlay, Me.OtherSoundFolder, Me.OtherSoundVolume})
        Me.OtherSoundsGrid.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.OtherSoundsGrid.EnableHeadersVisualStyles = False
        Me.OtherSoundsGrid.Location = New System.Drawing.Point(0, 434)
        Me.OtherSoundsGrid.Name = "OtherSoundsGrid"
        Me.OtherSoundsGrid.RowHeadersVisible = False
        Me.OtherSoundsGrid.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.OtherSoundsGrid.RowTemplate.Height = 20
        Me.OtherSoundsGrid.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.OtherSoundsGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.OtherSoundsGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.OtherSoundsGrid.Size = New System.Drawing.Size(674, 186)
        Me.OtherSoundsGrid.TabIndex = 348
        '
        'OtherSounddescription
        '
        Me.OtherSounddescription.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.Black
        Me.OtherSounddescription.DefaultCellStyle = DataGridViewCellStyle1
        Me.OtherSounddescription.HeaderText = "Omschrijving"
        Me.OtherSounddescription.Name = "OtherSoundDescription"
        Me.OtherSounddescription.ReadOnly = True
        Me.OtherSounddescription.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.OtherSounddescription.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'OtherSoundCombo
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Black
        Me.OtherSoundCombo.DefaultCellStyle = DataGridViewCellStyle2
        Me.OtherSoundCombo.HeaderText = "LT Geluid"
        Me.OtherSoundCombo.Name = "OtherSoundCombo"
        Me.OtherSoundCombo.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.OtherSoundCombo.Width = 85
        '
        'OtherSoundDir
        '
        Me.OtherSoundDir.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.Black
        Me.OtherSoundDir.DefaultCellStyle = DataGridViewCellStyle3
        Me.OtherSoundDir.HeaderText = "Directory"
        Me.OtherSoundDir.Name = "OtherSoundDir"
        Me.OtherSoundDir.ReadOnly = True
        Me.OtherSoundDir.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.OtherSoundDir.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.OtherSoundDir.Visible = False
        '
        'OtherSoundPlay
        '
        Me.OtherSoundPlay.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle4.NullValue = Nothing
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.Black
        Me.OtherSoundPlay.DefaultCellStyle = DataGridViewCellStyle4
        Me.OtherSoundPlay.HeaderText = "Play"
        Me.OtherSoundPlay.Image = My.Resources.Resources.Loudspreker
        Me.OtherSoundPlay.Name = "OtherSoundPlay"
        Me.OtherSoundPlay.ReadOnly = True
        Me.OtherSoundPlay.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.OtherSoundPlay.Width = 41
        '
        'OtherSoundFolder
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle5.NullValue = Nothing
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.Color.Black
        Me.OtherSoundFolder.DefaultCellStyle = DataGridViewCellStyle5
        Me.OtherSoundFolder.HeaderText = "Dir"
        Me.OtherSoundFolder.Name = "OtherSoundFolder"
        Me.OtherSoundFolder.ReadOnly = True
        Me.OtherSoundFolder.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.OtherSoundFolder.Visible = False
        Me.OtherSoundFolder.Width = 33
        '
        'OtherSoundVolume
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.Color.Black
        Me.OtherSoundVolume.DefaultCellStyle = DataGridViewCellStyle6
        Me.OtherSoundVolume.HeaderText = "Volume"
        Me.OtherSoundVolume.Name = "OtherSoundVolume"
        Me.OtherSoundVolume.ReadOnly = True
        Me.OtherSoundVolume.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.OtherSoundVolume.Width = 200
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(6, 411)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(127, 16)
        Me.Label14.TabIndex = 349
        Me.Label14.Text = "Geluiden Algemeen"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(8, 30)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(59, 16)
        Me.Label23.TabIndex = 226
        Me.Label23.Text = "Groep 1:"
        '
        'SoundsGrid
        '
        Me.SoundsGrid.AllowUserToAddRows = False
        Me.SoundsGrid.AllowUserToDeleteRows = False
        Me.SoundsGrid.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.Blue
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.Color.Blue
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SoundsGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.SoundsGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.SoundsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.LTGrpNmb, Me.SoundDescryption, Me.SoundsCombo, Me.SoundDirectory, Me.PrePlay, Me.ChangeDirectory, Me.RS232Volume})
        Me.SoundsGrid.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.SoundsGrid.EnableHeadersVisualStyles = False
        Me.SoundsGrid.Location = New System.Drawing.Point(0, 212)
        Me.SoundsGrid.Name = "SoundsGrid"
        Me.SoundsGrid.RowHeadersVisible = False
        Me.SoundsGrid.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.SoundsGrid.RowTemplate.Height = 20
        Me.SoundsGrid.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.SoundsGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.SoundsGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.SoundsGrid.Size = New System.Drawing.Size(674, 186)
        Me.SoundsGrid.TabIndex = 252
        '
        'LTGrpNmb
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.Color.Black
        Me.LTGrpNmb.DefaultCellStyle = DataGridViewCellStyle8
        Me.LTGrpNmb.HeaderText = "#"
        Me.LTGrpNmb.Name = "LTGrpNmb"
        Me.LTGrpNmb.ReadOnly = True
        Me.LTGrpNmb.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.LTGrpNmb.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.LTGrpNmb.Width = 25
        '
        'SoundDescryption
        '
        Me.SoundDescryption.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.Color.Black
        Me.SoundDescryption.DefaultCellStyle = DataGridViewCellStyle9
        Me.SoundDescryption.HeaderText = "Omschrijving"
        Me.SoundDescryption.Name = "SoundDescryption"
        Me.SoundDescryption.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.SoundDescryption.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'SoundsCombo
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.Color.Black
        Me.SoundsCombo.DefaultCellStyle = DataGridViewCellStyle10
        Me.SoundsCombo.HeaderText = "LT Geluid"
        Me.SoundsCombo.Name = "SoundsCombo"
        Me.SoundsCombo.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.SoundsCombo.Width = 85
        '
        'SoundDirectory
        '
        Me.SoundDirectory.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle11.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.Color.Black
        Me.SoundDirectory.DefaultCellStyle = DataGridViewCellStyle11
        Me.SoundDirectory.HeaderText = "Directory"
        Me.SoundDirectory.Name = "SoundDirectory"
        Me.SoundDirectory.ReadOnly = True
        Me.SoundDirectory.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.SoundDirectory.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.SoundDirectory.Visible = False
        '
        'PrePlay
        '
        Me.PrePlay.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle12.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle12.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle12.NullValue = Nothing
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.Color.Black
        Me.PrePlay.DefaultCellStyle = DataGridViewCellStyle12
        Me.PrePlay.HeaderText = "Play"
        Me.PrePlay.Image = My.Resources.Resources.Loudspreker
        Me.PrePlay.Name = "PrePlay"
        Me.PrePlay.ReadOnly = True
        Me.PrePlay.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.PrePlay.Width = 41
        '
        'ChangeDirectory
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle13.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle13.NullValue = Nothing
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.Color.Black
        Me.ChangeDirectory.DefaultCellStyle = DataGridViewCellStyle13
        Me.ChangeDirectory.HeaderText = "Dir"
        Me.ChangeDirectory.Name = "ChangeDirectory"
        Me.ChangeDirectory.ReadOnly = True
        Me.ChangeDirectory.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ChangeDirectory.Visible = False
        Me.ChangeDirectory.Width = 33
        '
        'RS232Volume
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle14.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle14.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.Color.Black
        Me.RS232Volume.DefaultCellStyle = DataGridViewCellStyle14
        Me.RS232Volume.HeaderText = "Volume"
        Me.RS232Volume.Name = "RS232Volume"
        Me.RS232Volume.ReadOnly = True
        Me.RS232Volume.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.RS232Volume.Width = 200
        '
        'LTDescr8
        '
        Me.LTDescr8.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LTDescr8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LTDescr8.Location = New System.Drawing.Point(423, 160)
        Me.LTDescr8.Multiline = True
        Me.LTDescr8.Name = "LTDescr8"
        Me.LTDescr8.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.LTDescr8.Size = New System.Drawing.Size(251, 33)
        Me.LTDescr8.TabIndex = 248
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(363, 167)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(56, 16)
        Me.Label38.TabIndex = 249
        Me.Label38.Text = "Groep 8"
        '
        'LTDescr7
        '
        Me.LTDescr7.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LTDescr7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LTDescr7.Location = New System.Drawing.Point(423, 115)
        Me.LTDescr7.Multiline = True
        Me.LTDescr7.Name = "LTDescr7"
        Me.LTDescr7.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.LTDescr7.Size = New System.Drawing.Size(251, 33)
        Me.LTDescr7.TabIndex = 244
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(364, 125)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(56, 16)
        Me.Label36.TabIndex = 245
        Me.Label36.Text = "Groep 7"
        '
        'LTDescr1
        '
        Me.LTDescr1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LTDescr1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LTDescr1.Location = New System.Drawing.Point(69, 25)
        Me.LTDescr1.Multiline = True
        Me.LTDescr1.Name = "LTDescr1"
        Me.LTDescr1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.LTDescr1.Size = New System.Drawing.Size(251, 33)
        Me.LTDescr1.TabIndex = 220
        '
        'LTDescr6
        '
        Me.LTDescr6.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LTDescr6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LTDescr6.Location = New System.Drawing.Point(423, 70)
        Me.LTDescr6.Multiline = True
        Me.LTDescr6.Name = "LTDescr6"
        Me.LTDescr6.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.LTDescr6.Size = New System.Drawing.Size(251, 33)
        Me.LTDescr6.TabIndex = 225
        '
        'LTDescr5
        '
        Me.LTDescr5.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LTDescr5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LTDescr5.Location = New System.Drawing.Point(423, 25)
        Me.LTDescr5.Multiline = True
        Me.LTDescr5.Name = "LTDescr5"
        Me.LTDescr5.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.LTDescr5.Size = New System.Drawing.Size(251, 33)
        Me.LTDescr5.TabIndex = 224
        '
        'LTDescr4
        '
        Me.LTDescr4.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LTDescr4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LTDescr4.Location = New System.Drawing.Point(69, 160)
        Me.LTDescr4.Multiline = True
        Me.LTDescr4.Name = "LTDescr4"
        Me.LTDescr4.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.LTDescr4.Size = New System.Drawing.Size(251, 33)
        Me.LTDescr4.TabIndex = 223
        '
        'LTDescr3
        '
        Me.LTDescr3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LTDescr3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LTDescr3.Location = New System.Drawing.Point(69, 115)
        Me.LTDescr3.Multiline = True
        Me.LTDescr3.Name = "LTDescr3"
        Me.LTDescr3.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.LTDescr3.Size = New System.Drawing.Size(251, 33)
        Me.LTDescr3.TabIndex = 222
        '
        'LTDescr2
        '
        Me.LTDescr2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LTDescr2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LTDescr2.Location = New System.Drawing.Point(69, 70)
        Me.LTDescr2.Multiline = True
        Me.LTDescr2.Name = "LTDescr2"
        Me.LTDescr2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.LTDescr2.Size = New System.Drawing.Size(251, 33)
        Me.LTDescr2.TabIndex = 221
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(364, 77)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(56, 16)
        Me.Label7.TabIndex = 231
        Me.Label7.Text = "Groep 6"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(363, 29)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 16)
        Me.Label4.TabIndex = 230
        Me.Label4.Text = "Groep 5"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(8, 166)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(56, 16)
        Me.Label6.TabIndex = 229
        Me.Label6.Text = "Groep 4"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(8, 124)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(56, 16)
        Me.Label19.TabIndex = 228
        Me.Label19.Text = "Groep 3"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(8, 76)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(56, 16)
        Me.Label22.TabIndex = 227
        Me.Label22.Text = "Groep 2"
        '
        'LRGrp2
        '
        Me.LRGrp2.AutoSize = True
        Me.LRGrp2.ContextMenuStrip = Me.RMGrpCopy
        Me.LRGrp2.Location = New System.Drawing.Point(119, 7)
        Me.LRGrp2.Name = "LRGrp2"
        Me.LRGrp2.Size = New System.Drawing.Size(33, 20)
        Me.LRGrp2.TabIndex = 218
        Me.LRGrp2.Text = "2"
        Me.LRGrp2.UseVisualStyleBackColor = True
        '
        'LRGrp6
        '
        Me.LRGrp6.AutoSize = True
        Me.LRGrp6.ContextMenuStrip = Me.RMGrpCopy
        Me.LRGrp6.Location = New System.Drawing.Point(355, 7)
        Me.LRGrp6.Name = "LRGrp6"
        Me.LRGrp6.Size = New System.Drawing.Size(33, 20)
        Me.LRGrp6.TabIndex = 217
        Me.LRGrp6.Text = "6"
        Me.LRGrp6.UseVisualStyleBackColor = True
        '
        'LRGrp5
        '
        Me.LRGrp5.AutoSize = True
        Me.LRGrp5.ContextMenuStrip = Me.RMGrpCopy
        Me.LRGrp5.Location = New System.Drawing.Point(296, 7)
        Me.LRGrp5.Name = "LRGrp5"
        Me.LRGrp5.Size = New System.Drawing.Size(33, 20)
        Me.LRGrp5.TabIndex = 216
        Me.LRGrp5.Text = "5"
        Me.LRGrp5.UseVisualStyleBackColor = True
        '
        'LRGrp4
        '
        Me.LRGrp4.AutoSize = True
        Me.LRGrp4.ContextMenuStrip = Me.RMGrpCopy
        Me.LRGrp4.Location = New System.Drawing.Point(237, 7)
        Me.LRGrp4.Name = "LRGrp4"
        Me.LRGrp4.Size = New System.Drawing.Size(33, 20)
        Me.LRGrp4.TabIndex = 215
        Me.LRGrp4.Text = "4"
        Me.LRGrp4.UseVisualStyleBackColor = True
        '
        'LRGrp3
        '
        Me.LRGrp3.AutoSize = True
        Me.LRGrp3.ContextMenuStrip = Me.RMGrpCopy
        Me.LRGrp3.Location = New System.Drawing.Point(178, 7)
        Me.LRGrp3.Name = "LRGrp3"
        Me.LRGrp3.Size = New System.Drawing.Size(33, 20)
        Me.LRGrp3.TabIndex = 214
        Me.LRGrp3.Text = "3"
        Me.LRGrp3.UseVisualStyleBackColor = True
        '
        'LRGrp1
        '
        Me.LRGrp1.AutoSize = True
        Me.LRGrp1.Checked = True
        Me.LRGrp1.ContextMenuStrip = Me.RMGrpCopy
        Me.LRGrp1.Location = New System.Drawing.Point(60, 7)
        Me.LRGrp1.Name = "LRGrp1"
        Me.LRGrp1.Size = New System.Drawing.Size(33, 20)
        Me.LRGrp1.TabIndex = 213
        Me.LRGrp1.TabStop = True
        Me.LRGrp1.Text = "1"
        Me.LRGrp1.UseVisualStyleBackColor = True
        '
        'Tijdpakker
        '
        Me.Tijdpakker.CustomFormat = "HH:mm"
        Me.Tijdpakker.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tijdpakker.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Tijdpakker.Location = New System.Drawing.Point(296, 78)
        Me.Tijdpakker.Name = "Tijdpakker"
        Me.Tijdpakker.ShowUpDown = True
        Me.Tijdpakker.Size = New System.Drawing.Size(73, 25)
        Me.Tijdpakker.TabIndex = 211
        Me.Tijdpakker.Value = New Date(2006, 11, 24, 0, 0, 0, 0)
        Me.Tijdpakker.Visible = False
        '
        'LestijdGrid
        '
        Me.LestijdGrid.AllowUserToDeleteRows = False
        Me.LestijdGrid.AllowUserToResizeColumns = False
        Me.LestijdGrid.AllowUserToResizeRows = False
        Me.LestijdGrid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle15.BackColor = System.Drawing.Color.Blue
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.Color.Blue
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.LestijdGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle15
        Me.LestijdGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.LestijdGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.LTMaandag, Me.LTDinsdag, Me.LTWoensdag, Me.LTDonderdag, Me.LTVrijdag, Me.LTZaterdag, Me.LTZondag})
        Me.LestijdGrid.ContextMenuStrip = Me.RMLestijd
        Me.LestijdGrid.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.LestijdGrid.EnableHeadersVisualStyles = False
        Me.LestijdGrid.Location = New System.Drawing.Point(15, 32)
        Me.LestijdGrid.MultiSelect = False
        Me.LestijdGrid.Name = "LestijdGrid"
        Me.LestijdGrid.ReadOnly = True
        Me.LestijdGrid.RowHeadersVisible = False
        Me.LestijdGrid.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.Color.Black
        Me.LestijdGrid.RowsDefaultCellStyle = DataGridViewCellStyle16
        Me.LestijdGrid.RowTemplate.ReadOnly = True
        Me.LestijdGrid.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.LestijdGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.LestijdGrid.Size = New System.Drawing.Size(527, 598)
        Me.LestijdGrid.TabIndex = 212
        '
        'LTMaandag
        '
        Me.LTMaandag.HeaderText = "Maandag"
        Me.LTMaandag.Name = "LTMaandag"
        Me.LTMaandag.ReadOnly = True
        Me.LTMaandag.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.LTMaandag.Width = 75
        '
        'LTDinsdag
        '
        Me.LTDinsdag.HeaderText = "Dinsdag"
        Me.LTDinsdag.Name = "LTDinsdag"
        Me.LTDinsdag.ReadOnly = True
        Me.LTDinsdag.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.LTDinsdag.Width = 75
        '
        'LTWoensdag
        '
        Me.LTWoensdag.HeaderText = "Woensdag"
        Me.LTWoensdag.Name = "LTWoensdag"
        Me.LTWoensdag.ReadOnly = True
        Me.LTWoensdag.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.LTWoensdag.Width = 75
        '
        'LTDonderdag
        '
        Me.LTDonderdag.HeaderText = "Donderdag"
        Me.LTDonderdag.Name = "LTDonderdag"
        Me.LTDonderdag.ReadOnly = True
        Me.LTDonderdag.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.LTDonderdag.Width = 75
        '
        'LTVrijdag
        '
        Me.LTVrijdag.HeaderText = "Vrijdag"
        Me.LTVrijdag.Name = "LTVrijdag"
        Me.LTVrijdag.ReadOnly = True
        Me.LTVrijdag.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.LTVrijdag.Width = 75
        '
        'LTZaterdag
        '
        Me.LTZaterdag.HeaderText = "Zaterdag"
        Me.LTZaterdag.Name = "LTZaterdag"
        Me.LTZaterdag.ReadOnly = True
        Me.LTZaterdag.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.LTZaterdag.Width = 75
        '
        'LTZondag
        '
        Me.LTZondag.HeaderText = "Zondag"
        Me.LTZondag.Name = "LTZondag"
        Me.LTZondag.ReadOnly = True
        Me.LTZondag.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.LTZondag.Width = 75
        '
        'RMLestijd
        '
        Me.RMLestijd.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LTKnippen, Me.LTKopieren, Me.LTPlakken, Me.ToolStripMenuItem6, Me.LTWijzigen, Me.ToolStripMenuItem7, Me.DagKnippen, Me.DagKopieren, Me.DagPlakken})
        Me.RMLestijd.Name = "RMLestijd"
        Me.RMLestijd.Size = New System.Drawing.Size(145, 170)
        '
        'LTKnippen
        '
        Me.LTKnippen.Name = "LTKnippen"
        Me.LTKnippen.Size = New System.Drawing.Size(144, 22)
        Me.LTKnippen.Text = "Knippen"
        '
        'LTKopieren
        '
        Me.LTKopieren.Name = "LTKopieren"
        Me.LTKopieren.Size = New System.Drawing.Size(144, 22)
        Me.LTKopieren.Text = "Kopieren"
        '
        'LTPlakken
        '
        Me.LTPlakken.Name = "LTPlakken"
        Me.LTPlakken.Size = New System.Drawing.Size(144, 22)
        Me.LTPlakken.Text = "Plakken"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(141, 6)
        '
        'LTWijzigen
        '
        Me.LTWijzigen.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.IntervalToolStripMenuItem1})
        Me.LTWijzigen.Name = "LTWijzigen"
        Me.LTWijzigen.Size = New System.Drawing.Size(144, 22)
        Me.LTWijzigen.Text = "Wijzigen"
        '
        'IntervalToolStripMenuItem1
        '
        Me.IntervalToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LTIntervalCombo})
        Me.IntervalToolStripMenuItem1.Name = "IntervalToolStripMenuItem1"
        Me.IntervalToolStripMenuItem1.Size = New System.Drawing.Size(113, 22)
        Me.IntervalToolStripMenuItem1.Text = "Interval"
        '
        'LTIntervalCombo
        '
        Me.LTIntervalCombo.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.LTIntervalCombo.DropDownWidth = 75
        Me.LTIntervalCombo.Items.AddRange(New Object() {"5", "10", "15", "20", "25", "30", "35", "40", "45", "50", "55", "60"})
        Me.LTIntervalCombo.Name = "LTIntervalCombo"
        Me.LTIntervalCombo.Size = New System.Drawing.Size(75, 23)
        Me.LTIntervalCombo.Text = "50"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(141, 6)
        '
        'DagKnippen
        '
        Me.DagKnippen.Name = "DagKnippen"
        Me.DagKnippen.Size = New System.Drawing.Size(144, 22)
        Me.DagKnippen.Text = "Dag knippen"
        '
        'DagKopieren
        '
        Me.DagKopieren.Name = "DagKopieren"
        Me.DagKopieren.Size = New System.Drawing.Size(144, 22)
        Me.DagKopieren.Text = "Dag kopieren"
        '
        'DagPlakken
        '
        Me.DagPlakken.Name = "DagPlakken"
        Me.DagPlakken.Size = New System.Drawing.Size(144, 22)
        Me.DagPlakken.Text = "Dag plakken"
        '
        'InputsTab
        '
        Me.InputsTab.BackColor = System.Drawing.SystemColors.Control
        Me.InputsTab.Controls.Add(Me.Label16)
        Me.InputsTab.Controls.Add(Me.Label15)
        Me.InputsTab.Controls.Add(Me.Int2InputsGrid)
        Me.InputsTab.Controls.Add(Me.Int1InputsGrid)
        Me.InputsTab.Location = New System.Drawing.Point(4, 25)
        Me.InputsTab.Name = "InputsTab"
        Me.InputsTab.Padding = New System.Windows.Forms.Padding(3)
        Me.InputsTab.Size = New System.Drawing.Size(1240, 639)
        Me.InputsTab.TabIndex = 6
        Me.InputsTab.Text = "Inputs"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(13, 256)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(107, 16)
        Me.Label16.TabIndex = 346
        Me.Label16.Text = "Inputs Interface 2"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(13, 14)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(107, 16)
        Me.Label15.TabIndex = 345
        Me.Label15.Text = "Inputs Interface 1"
        '
        'Int2InputsGrid
        '
        Me.Int2InputsGrid.AllowUserToAddRows = False
        Me.Int2InputsGrid.AllowUserToDeleteRows = False
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle17.BackColor = System.Drawing.Color.Blue
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.Color.Blue
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Int2InputsGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle17
        Me.Int2InputsGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.Int2InputsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.LTNum2, Me.Int2InputActive, Me.Int2Description, Me.Int2InputFunction, Me.Int2ContactType, Me.Int2InputStatus})
        Me.Int2InputsGrid.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.Int2InputsGrid.EnableHeadersVisualStyles = False
        Me.Int2InputsGrid.Location = New System.Drawing.Point(15, 275)
        Me.Int2InputsGrid.Name = "Int2InputsGrid"
        Me.Int2InputsGrid.RowHeadersVisible = False
        Me.Int2InputsGrid.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.Int2InputsGrid.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Int2InputsGrid.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.Int2InputsGrid.Size = New System.Drawing.Size(751, 201)
        Me.Int2InputsGrid.TabIndex = 344
        '
        'LTNum2
        '
        Me.LTNum2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.LTNum2.DefaultCellStyle = DataGridViewCellStyle18
        Me.LTNum2.HeaderText = "#"
        Me.LTNum2.Name = "LTNum2"
        Me.LTNum2.ReadOnly = True
        Me.LTNum2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.LTNum2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.LTNum2.Width = 21
        '
        'Int2InputActive
        '
        Me.Int2InputActive.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle19.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle19.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle19.NullValue = False
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.Color.Black
        Me.Int2InputActive.DefaultCellStyle = DataGridViewCellStyle19
        Me.Int2InputActive.HeaderText = "Actief"
        Me.Int2InputActive.Name = "Int2InputActive"
        Me.Int2InputActive.Width = 47
        '
        'Int2Description
        '
        Me.Int2Description.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle20.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle20.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.Color.Black
        Me.Int2Description.DefaultCellStyle = DataGridViewCellStyle20
        Me.Int2Description.HeaderText = "Omschrijving"
        Me.Int2Description.Name = "Int2Description"
        Me.Int2Description.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Int2InputFunction
        '
        Me.Int2InputFunction.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle21.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle21.ForeColor = System.Drawing.Color.Black
        Me.Int2InputFunction.DefaultCellStyle = DataGridViewCellStyle21
        Me.Int2InputFunction.DropDownWidth = 350
        Me.Int2InputFunction.HeaderText = "Functie"
        Me.Int2InputFunction.Items.AddRange(New Object() {"", "Muziek", "Omroep", "Calamiteiten omroep", "Ontruiming", "Stil alarm", "BHV 1", "BHV 2", "BHV 3", "Lestijd 1", "Lestijd 2", "Lestijd 3", "Lestijd 4", "Lestijd 5", "Lestijd 6", "Lestijd 7", "Lestijd 8"})
        Me.Int2InputFunction.Name = "Int2InputFunction"
        Me.Int2InputFunction.Width = 57
        '
        'Int2ContactType
        '
        Me.Int2ContactType.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Int2ContactType.DefaultCellStyle = DataGridViewCellStyle22
        Me.Int2ContactType.HeaderText = "Contact"
        Me.Int2ContactType.Items.AddRange(New Object() {"NC", "NO"})
        Me.Int2ContactType.Name = "Int2ContactType"
        Me.Int2ContactType.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Int2ContactType.Width = 59
        '
        'Int2InputStatus
        '
        Me.Int2InputStatus.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.Int2InputStatus.HeaderText = "Stat"
        Me.Int2InputStatus.Image = CType(resources.GetObject("Int2InputStatus.Image"), System.Drawing.Image)
        Me.Int2InputStatus.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Stretch
        Me.Int2InputStatus.Name = "Int2InputStatus"
        Me.Int2InputStatus.ReadOnly = True
        Me.Int2InputStatus.Width = 37
        '
        'Int1InputsGrid
        '
        Me.Int1InputsGrid.AllowUserToAddRows = False
        Me.Int1InputsGrid.AllowUserToDeleteRows = False
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle23.BackColor = System.Drawing.Color.Blue
        DataGridViewCellStyle23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle23.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle23.SelectionBackColor = System.Drawing.Color.Blue
        DataGridViewCellStyle23.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle23.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Int1InputsGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle23
        Me.Int1InputsGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.Int1InputsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.LTNum, Me.Int1InputActive, Me.Int1Description, Me.Int1InputFunction, Me.Int1ContactType, Me.Int1InputStatus})
        Me.Int1InputsGrid.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.Int1InputsGrid.EnableHeadersVisualStyles = False
        Me.Int1InputsGrid.Location = New System.Drawing.Point(15, 33)
        Me.Int1InputsGrid.Name = "Int1InputsGrid"
        Me.Int1InputsGrid.RowHeadersVisible = False
        Me.Int1InputsGrid.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.Int1InputsGrid.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Int1InputsGrid.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.Int1InputsGrid.Size = New System.Drawing.Size(751, 201)
        Me.Int1InputsGrid.TabIndex = 343
        '
        'LTNum
        '
        Me.LTNum.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.LTNum.DefaultCellStyle = DataGridViewCellStyle24
        Me.LTNum.HeaderText = "#"
        Me.LTNum.Name = "LTNum"
        Me.LTNum.ReadOnly = True
        Me.LTNum.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.LTNum.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.LTNum.Width = 21
        '
        'Int1InputActive
        '
        Me.Int1InputActive.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle25.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle25.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle25.NullValue = False
        DataGridViewCellStyle25.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle25.SelectionForeColor = System.Drawing.Color.Black
        Me.Int1InputActive.DefaultCellStyle = DataGridViewCellStyle25
        Me.Int1InputActive.HeaderText = "Actief"
        Me.Int1InputActive.Name = "Int1InputActive"
        Me.Int1InputActive.Width = 47
        '
        'Int1Description
        '
        Me.Int1Description.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle26.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle26.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle26.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle26.SelectionForeColor = System.Drawing.Color.Black
        Me.Int1Description.DefaultCellStyle = DataGridViewCellStyle26
        Me.Int1Description.HeaderText = "Omschrijving"
        Me.Int1Description.Name = "Int1Description"
        Me.Int1Description.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Int1InputFunction
        '
        Me.Int1InputFunction.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle27.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle27.ForeColor = System.Drawing.Color.Black
        Me.Int1InputFunction.DefaultCellStyle = DataGridViewCellStyle27
        Me.Int1InputFunction.DropDownWidth = 350
        Me.Int1InputFunction.HeaderText = "Functie"
        Me.Int1InputFunction.Items.AddRange(New Object() {"", "Muziek", "Omroep", "Calamiteiten omroep", "Ontruiming", "Stil alarm", "BHV 1", "BHV 2", "BHV 3", "Lestijd 1", "Lestijd 2", "Lestijd 3", "Lestijd 4", "Lestijd 5", "Lestijd 6", "Lestijd 7", "Lestijd 8"})
        Me.Int1InputFunction.MinimumWidth = 100
        Me.Int1InputFunction.Name = "Int1InputFunction"
        '
        'Int1ContactType
        '
        Me.Int1ContactType.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Int1ContactType.DefaultCellStyle = DataGridViewCellStyle28
        Me.Int1ContactType.HeaderText = "Contact"
        Me.Int1ContactType.Items.AddRange(New Object() {"NC", "NO"})
        Me.Int1ContactType.Name = "Int1ContactType"
        Me.Int1ContactType.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Int1ContactType.Width = 59
        '
        'Int1InputStatus
        '
        Me.Int1InputStatus.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.Int1InputStatus.HeaderText = "Stat"
        Me.Int1InputStatus.Image = CType(resources.GetObject("Int1InputStatus.Image"), System.Drawing.Image)
        Me.Int1InputStatus.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Stretch
        Me.Int1InputStatus.Name = "Int1InputStatus"
        Me.Int1InputStatus.ReadOnly = True
        Me.Int1InputStatus.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Int1InputStatus.Width = 37
        '
        'AudioTab
        '
        Me.AudioTab.BackColor = System.Drawing.SystemColors.Control
        Me.AudioTab.Controls.Add(Me.USBComMic)
        Me.AudioTab.Controls.Add(Me.Label1)
        Me.AudioTab.Controls.Add(Me.ClrDataText)
        Me.AudioTab.Controls.Add(Me.MyIPCombo)
        Me.AudioTab.Controls.Add(Me.Label5)
        Me.AudioTab.Controls.Add(Me.lstConnections)
        Me.AudioTab.Controls.Add(Me.DataServerAbort)
        Me.AudioTab.Controls.Add(Me.DataServerStart)
        Me.AudioTab.Controls.Add(Me.lblStatus)
        Me.AudioTab.Controls.Add(Me.DataServerPort)
        Me.AudioTab.Controls.Add(Me.DataRecieveTxt)
        Me.AudioTab.Controls.Add(Me.lblPort)
        Me.AudioTab.Controls.Add(Me.AudioCodec)
        Me.AudioTab.Controls.Add(Me.AudioRate)
        Me.AudioTab.Controls.Add(Me.Label20)
        Me.AudioTab.Controls.Add(Me.Label21)
        Me.AudioTab.Controls.Add(Me.Frame2)
        Me.AudioTab.Controls.Add(Me.AudioStreamingGrid)
        Me.AudioTab.Controls.Add(Me.Frame1)
        Me.AudioTab.Controls.Add(Me.waveIn)
        Me.AudioTab.Controls.Add(Me.codec1)
        Me.AudioTab.Location = New System.Drawing.Point(4, 25)
        Me.AudioTab.Name = "AudioTab"
        Me.AudioTab.Size = New System.Drawing.Size(1240, 639)
        Me.AudioTab.TabIndex = 4
        Me.AudioTab.Text = "Audio/Data"
        '
        'USBComMic
        '
        Me.USBComMic.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.USBComMic.DropDownWidth = 350
        Me.USBComMic.FormattingEnabled = True
        Me.USBComMic.Location = New System.Drawing.Point(617, 202)
        Me.USBComMic.Name = "USBComMic"
        Me.USBComMic.Size = New System.Drawing.Size(81, 24)
        Me.USBComMic.TabIndex = 64
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(566, 202)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(50, 24)
        Me.Label1.TabIndex = 271
        Me.Label1.Text = "Usb Mic."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ClrDataText
        '
        Me.ClrDataText.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ClrDataText.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ClrDataText.Location = New System.Drawing.Point(1136, 599)
        Me.ClrDataText.Name = "ClrDataText"
        Me.ClrDataText.Size = New System.Drawing.Size(65, 23)
        Me.ClrDataText.TabIndex = 270
        Me.ClrDataText.Text = "Wissen"
        Me.ClrDataText.UseVisualStyleBackColor = True
        '
        'MyIPCombo
        '
        Me.MyIPCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MyIPCombo.FormattingEnabled = True
        Me.MyIPCombo.Location = New System.Drawing.Point(1004, 17)
        Me.MyIPCombo.Name = "MyIPCombo"
        Me.MyIPCombo.Size = New System.Drawing.Size(161, 24)
        Me.MyIPCombo.TabIndex = 62
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label5.Location = New System.Drawing.Point(903, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(104, 16)
        Me.Label5.TabIndex = 61
        Me.Label5.Text = "Lokaal ip adres:"
        '
        'lstConnections
        '
        Me.lstConnections.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstConnections.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lstConnections.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstConnections.ItemHeight = 16
        Me.lstConnections.Location = New System.Drawing.Point(13, 350)
        Me.lstConnections.Name = "lstConnections"
        Me.lstConnections.Size = New System.Drawing.Size(309, 274)
        Me.lstConnections.TabIndex = 72
        Me.lstConnections.TabStop = False
        '
        'DataServerAbort
        '
        Me.DataServerAbort.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DataServerAbort.Location = New System.Drawing.Point(718, 15)
        Me.DataServerAbort.Name = "DataServerAbort"
        Me.DataServerAbort.Size = New System.Drawing.Size(85, 55)
        Me.DataServerAbort.TabIndex = 58
        Me.DataServerAbort.Text = "Dataserver stop"
        '
        'DataServerStart
        '
        Me.DataServerStart.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DataServerStart.Location = New System.Drawing.Point(807, 15)
        Me.DataServerStart.Name = "DataServerStart"
        Me.DataServerStart.Size = New System.Drawing.Size(85, 55)
        Me.DataServerStart.TabIndex = 56
        Me.DataServerStart.Text = "Dataserver start"
        '
        'lblStatus
        '
        Me.lblStatus.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblStatus.BackColor = System.Drawing.Color.Pink
        Me.lblStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblStatus.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblStatus.Location = New System.Drawing.Point(345, 350)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(353, 274)
        Me.lblStatus.TabIndex = 55
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DataServerPort
        '
        Me.DataServerPort.Location = New System.Drawing.Point(1005, 48)
        Me.DataServerPort.MaxLength = 5
        Me.DataServerPort.Name = "DataServerPort"
        Me.DataServerPort.Size = New System.Drawing.Size(41, 22)
        Me.DataServerPort.TabIndex = 57
        Me.DataServerPort.Text = "43000"
        Me.DataServerPort.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'DataRecieveTxt
        '
        Me.DataRecieveTxt.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataRecieveTxt.BackColor = System.Drawing.Color.White
        Me.DataRecieveTxt.Location = New System.Drawing.Point(718, 91)
        Me.DataRecieveTxt.Multiline = True
        Me.DataRecieveTxt.Name = "DataRecieveTxt"
        Me.DataRecieveTxt.ReadOnly = True
        Me.DataRecieveTxt.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
    End Sub

End Class
