Partial Class Config
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Config))
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.DataRecieveTxt.Size = New System.Drawing.Size(502, 533)
        Me.DataRecieveTxt.TabIndex = 64
        Me.lblPort.AutoSize = True
        Me.lblPort.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblPort.Location = New System.Drawing.Point(964, 51)
        Me.lblPort.Name = "lblPort"
        Me.lblPort.Size = New System.Drawing.Size(43, 16)
        Me.lblPort.TabIndex = 59
        Me.lblPort.Text = "Poort:"
        Me.AudioCodec.BackColor = System.Drawing.SystemColors.Window
        Me.AudioCodec.Cursor = System.Windows.Forms.Cursors.Default
        Me.AudioCodec.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.AudioCodec.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.AudioCodec.ForeColor = System.Drawing.SystemColors.WindowText
        Me.AudioCodec.Items.AddRange(New Object() {"1 (PCM)", "2 (ADPCM)", "6 (a-Law)", "7 (u-Law)", "49 (GSM)", "85 (MP3)"})
        Me.AudioCodec.Location = New System.Drawing.Point(617, 123)
        Me.AudioCodec.Name = "AudioCodec"
        Me.AudioCodec.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AudioCodec.Size = New System.Drawing.Size(81, 22)
        Me.AudioCodec.TabIndex = 268
        Me.AudioRate.BackColor = System.Drawing.SystemColors.Window
        Me.AudioRate.Cursor = System.Windows.Forms.Cursors.Default
        Me.AudioRate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.AudioRate.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.AudioRate.ForeColor = System.Drawing.SystemColors.WindowText
        Me.AudioRate.Items.AddRange(New Object() {"8000", "11025", "16000", "24000", "32000", "44100"})
        Me.AudioRate.Location = New System.Drawing.Point(617, 160)
        Me.AudioRate.Name = "AudioRate"
        Me.AudioRate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.AudioRate.Size = New System.Drawing.Size(81, 22)
        Me.AudioRate.TabIndex = 266
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label20.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label20.Location = New System.Drawing.Point(578, 127)
        Me.Label20.Name = "Label20"
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label20.Size = New System.Drawing.Size(38, 14)
        Me.Label20.TabIndex = 269
        Me.Label20.Text = "Codec"
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.SystemColors.Control
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label21.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label21.Location = New System.Drawing.Point(557, 164)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(61, 14)
        Me.Label21.TabIndex = 267
        Me.Label21.Text = "Sampl. rate"
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.tbHost2)
        Me.Frame2.Controls.Add(Me.tbClientPort2)
        Me.Frame2.Controls.Add(Me.ipClient2)
        Me.Frame2.Controls.Add(Me.cbInDevice2)
        Me.Frame2.Controls.Add(Me.cbClientProto2)
        Me.Frame2.Controls.Add(Me.Label99)
        Me.Frame2.Controls.Add(Me.Label100)
        Me.Frame2.Controls.Add(Me.Label101)
        Me.Frame2.Controls.Add(Me.Label102)
        Me.Frame2.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(287, 91)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(263, 147)
        Me.Frame2.TabIndex = 260
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Audio Client 2"
        Me.tbHost2.AcceptsReturn = True
        Me.tbHost2.BackColor = System.Drawing.SystemColors.Window
        Me.tbHost2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tbHost2.Enabled = False
        Me.tbHost2.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.tbHost2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tbHost2.Location = New System.Drawing.Point(8, 75)
        Me.tbHost2.MaxLength = 0
        Me.tbHost2.Name = "tbHost2"
        Me.tbHost2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tbHost2.Size = New System.Drawing.Size(117, 20)
        Me.tbHost2.TabIndex = 14
        Me.tbClientPort2.AcceptsReturn = True
        Me.tbClientPort2.BackColor = System.Drawing.SystemColors.Window
        Me.tbClientPort2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tbClientPort2.Enabled = False
        Me.tbClientPort2.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.tbClientPort2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tbClientPort2.Location = New System.Drawing.Point(8, 115)
        Me.tbClientPort2.MaxLength = 0
        Me.tbClientPort2.Name = "tbClientPort2"
        Me.tbClientPort2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tbClientPort2.Size = New System.Drawing.Size(73, 20)
        Me.tbClientPort2.TabIndex = 16
        Me.ipClient2.AllowDrop = True
        Me.ipClient2.Enabled = True
        Me.ipClient2.Location = New System.Drawing.Point(139, 72)
        Me.ipClient2.Name = "ipClient2"
        Me.ipClient2.OcxState = CType(resources.GetObject("ipClient2.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ipClient2.Size = New System.Drawing.Size(116, 63)
        Me.ipClient2.TabIndex = 58
        Me.cbInDevice2.BackColor = System.Drawing.SystemColors.Window
        Me.cbInDevice2.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbInDevice2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbInDevice2.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.cbInDevice2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cbInDevice2.Location = New System.Drawing.Point(8, 35)
        Me.cbInDevice2.Name = "cbInDevice2"
        Me.cbInDevice2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cbInDevice2.Size = New System.Drawing.Size(161, 22)
        Me.cbInDevice2.TabIndex = 42
        Me.cbClientProto2.BackColor = System.Drawing.SystemColors.Window
        Me.cbClientProto2.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbClientProto2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbClientProto2.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.cbClientProto2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cbClientProto2.Items.AddRange(New Object() {"TCP", "UDP"})
        Me.cbClientProto2.Location = New System.Drawing.Point(175, 35)
        Me.cbClientProto2.Name = "cbClientProto2"
        Me.cbClientProto2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cbClientProto2.Size = New System.Drawing.Size(81, 22)
        Me.cbClientProto2.TabIndex = 10
        Me.Label99.AutoSize = True
        Me.Label99.BackColor = System.Drawing.SystemColors.Control
        Me.Label99.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label99.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label99.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label99.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label99.Location = New System.Drawing.Point(8, 18)
        Me.Label99.Name = "Label99"
        Me.Label99.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label99.Size = New System.Drawing.Size(67, 14)
        Me.Label99.TabIndex = 43
        Me.Label99.Text = "Geluidskaart"
        Me.Label100.AutoSize = True
        Me.Label100.BackColor = System.Drawing.SystemColors.Control
        Me.Label100.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label100.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label100.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label100.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label100.Location = New System.Drawing.Point(8, 100)
        Me.Label100.Name = "Label100"
        Me.Label100.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label100.Size = New System.Drawing.Size(32, 14)
        Me.Label100.TabIndex = 17
        Me.Label100.Text = "Poort"
        Me.Label101.AutoSize = True
        Me.Label101.BackColor = System.Drawing.SystemColors.Control
        Me.Label101.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label101.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label101.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label101.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label101.Location = New System.Drawing.Point(8, 59)
        Me.Label101.Name = "Label101"
        Me.Label101.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label101.Size = New System.Drawing.Size(58, 14)
        Me.Label101.TabIndex = 15
        Me.Label101.Text = "IP address"
        Me.Label102.AutoSize = True
        Me.Label102.BackColor = System.Drawing.SystemColors.Control
        Me.Label102.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label102.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label102.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label102.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label102.Location = New System.Drawing.Point(178, 18)
        Me.Label102.Name = "Label102"
        Me.Label102.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label102.Size = New System.Drawing.Size(46, 14)
        Me.Label102.TabIndex = 11
        Me.Label102.Text = "Protocol"
        Me.AudioStreamingGrid.AllowUserToAddRows = False
        Me.AudioStreamingGrid.AllowUserToDeleteRows = False
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.Blue
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.Color.Blue
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.AudioStreamingGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.AudioStreamingGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.AudioStreamingGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.InterfaceNumber, Me.AudioIntActive, Me.AudioIntDecription, Me.AudioIntIP, Me.AudioIntDataPort, Me.AudioIntAudioPort})
        Me.AudioStreamingGrid.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.AudioStreamingGrid.EnableHeadersVisualStyles = False
        Me.AudioStreamingGrid.Location = New System.Drawing.Point(13, 15)
        Me.AudioStreamingGrid.Name = "AudioStreamingGrid"
        Me.AudioStreamingGrid.RowHeadersVisible = False
        Me.AudioStreamingGrid.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.Color.Black
        Me.AudioStreamingGrid.RowsDefaultCellStyle = DataGridViewCellStyle9
        Me.AudioStreamingGrid.RowTemplate.Height = 19
        Me.AudioStreamingGrid.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.AudioStreamingGrid.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.AudioStreamingGrid.Size = New System.Drawing.Size(685, 63)
        Me.AudioStreamingGrid.TabIndex = 259
        Me.InterfaceNumber.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.InterfaceNumber.DefaultCellStyle = DataGridViewCellStyle10
        Me.InterfaceNumber.HeaderText = "Audio Streaming"
        Me.InterfaceNumber.Name = "InterfaceNumber"
        Me.InterfaceNumber.ReadOnly = True
        Me.InterfaceNumber.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.InterfaceNumber.Width = 113
        Me.AudioIntActive.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.AudioIntActive.HeaderText = "Actief"
        Me.AudioIntActive.Name = "AudioIntActive"
        Me.AudioIntActive.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.AudioIntActive.Width = 47
        Me.AudioIntDecription.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.AudioIntDecription.HeaderText = "Omschrijving"
        Me.AudioIntDecription.Name = "AudioIntDecription"
        Me.AudioIntDecription.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.AudioIntDecription.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.AudioIntIP.HeaderText = "IP adres"
        Me.AudioIntIP.Name = "AudioIntIP"
        Me.AudioIntIP.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.AudioIntIP.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.AudioIntDataPort.HeaderText = "Data poort"
        Me.AudioIntDataPort.Name = "AudioIntDataPort"
        Me.AudioIntDataPort.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.AudioIntDataPort.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.AudioIntDataPort.Width = 67
        Me.AudioIntAudioPort.HeaderText = "Audio poort"
        Me.AudioIntAudioPort.Name = "AudioIntAudioPort"
        Me.AudioIntAudioPort.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.AudioIntAudioPort.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.AudioIntAudioPort.Width = 67
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.tbHost1)
        Me.Frame1.Controls.Add(Me.tbClientPort1)
        Me.Frame1.Controls.Add(Me.ipClient1)
        Me.Frame1.Controls.Add(Me.AxvcproIpClientX1)
        Me.Frame1.Controls.Add(Me.cbInDevice1)
        Me.Frame1.Controls.Add(Me.cbClientProto1)
        Me.Frame1.Controls.Add(Me.Label26)
        Me.Frame1.Controls.Add(Me.Label27)
        Me.Frame1.Controls.Add(Me.Label28)
        Me.Frame1.Controls.Add(Me.Label30)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(13, 91)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(267, 147)
        Me.Frame1.TabIndex = 258
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Audio Client 1"
        Me.tbHost1.AcceptsReturn = True
        Me.tbHost1.BackColor = System.Drawing.SystemColors.Window
        Me.tbHost1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tbHost1.Enabled = False
        Me.tbHost1.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.tbHost1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tbHost1.Location = New System.Drawing.Point(8, 75)
        Me.tbHost1.MaxLength = 0
        Me.tbHost1.Name = "tbHost1"
        Me.tbHost1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tbHost1.Size = New System.Drawing.Size(93, 20)
        Me.tbHost1.TabIndex = 14
        Me.tbClientPort1.AcceptsReturn = True
        Me.tbClientPort1.BackColor = System.Drawing.SystemColors.Window
        Me.tbClientPort1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.tbClientPort1.Enabled = False
        Me.tbClientPort1.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.tbClientPort1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.tbClientPort1.Location = New System.Drawing.Point(8, 115)
        Me.tbClientPort1.MaxLength = 0
        Me.tbClientPort1.Name = "tbClientPort1"
        Me.tbClientPort1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.tbClientPort1.Size = New System.Drawing.Size(73, 20)
        Me.tbClientPort1.TabIndex = 16
        Me.ipClient1.AllowDrop = True
        Me.ipClient1.Enabled = True
        Me.ipClient1.Location = New System.Drawing.Point(139, 72)
        Me.ipClient1.Name = "ipClient1"
        Me.ipClient1.OcxState = CType(resources.GetObject("ipClient1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ipClient1.Size = New System.Drawing.Size(116, 63)
        Me.ipClient1.TabIndex = 261
        Me.AxvcproIpClientX1.Enabled = True
        Me.AxvcproIpClientX1.Location = New System.Drawing.Point(513, 503)
        Me.AxvcproIpClientX1.Name = "AxvcproIpClientX1"
        Me.AxvcproIpClientX1.OcxState = CType(resources.GetObject("AxvcproIpClientX1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxvcproIpClientX1.Size = New System.Drawing.Size(116, 63)
        Me.AxvcproIpClientX1.TabIndex = 260
        Me.cbInDevice1.BackColor = System.Drawing.SystemColors.Window
        Me.cbInDevice1.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbInDevice1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbInDevice1.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.cbInDevice1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cbInDevice1.Location = New System.Drawing.Point(8, 35)
        Me.cbInDevice1.Name = "cbInDevice1"
        Me.cbInDevice1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cbInDevice1.Size = New System.Drawing.Size(161, 22)
        Me.cbInDevice1.TabIndex = 42
        Me.cbClientProto1.BackColor = System.Drawing.SystemColors.Window
        Me.cbClientProto1.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbClientProto1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbClientProto1.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.cbClientProto1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cbClientProto1.Items.AddRange(New Object() {"TCP", "UDP"})
        Me.cbClientProto1.Location = New System.Drawing.Point(175, 35)
        Me.cbClientProto1.Name = "cbClientProto1"
        Me.cbClientProto1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cbClientProto1.Size = New System.Drawing.Size(81, 22)
        Me.cbClientProto1.TabIndex = 10
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.SystemColors.Control
        Me.Label26.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label26.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label26.Location = New System.Drawing.Point(8, 18)
        Me.Label26.Name = "Label26"
        Me.Label26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label26.Size = New System.Drawing.Size(67, 14)
        Me.Label26.TabIndex = 43
        Me.Label26.Text = "Geluidskaart"
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.SystemColors.Control
        Me.Label27.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label27.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label27.Location = New System.Drawing.Point(9, 101)
        Me.Label27.Name = "Label27"
        Me.Label27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label27.Size = New System.Drawing.Size(32, 14)
        Me.Label27.TabIndex = 17
        Me.Label27.Text = "Poort"
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.SystemColors.Control
        Me.Label28.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label28.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label28.Location = New System.Drawing.Point(9, 60)
        Me.Label28.Name = "Label28"
        Me.Label28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label28.Size = New System.Drawing.Size(58, 14)
        Me.Label28.TabIndex = 15
        Me.Label28.Text = "IP address"
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.SystemColors.Control
        Me.Label30.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label30.Font = New System.Drawing.Font("Arial", 8.0!)
        Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label30.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label30.Location = New System.Drawing.Point(175, 18)
        Me.Label30.Name = "Label30"
        Me.Label30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label30.Size = New System.Drawing.Size(46, 14)
        Me.Label30.TabIndex = 11
        Me.Label30.Text = "Protocol"
        Me.waveIn.AllowDrop = True
        Me.waveIn.Enabled = True
        Me.waveIn.Location = New System.Drawing.Point(153, 257)
        Me.waveIn.Name = "waveIn"
        Me.waveIn.OcxState = CType(resources.GetObject("waveIn.OcxState"), System.Windows.Forms.AxHost.State)
        Me.waveIn.Size = New System.Drawing.Size(116, 63)
        Me.waveIn.TabIndex = 265
        Me.codec1.Enabled = True
        Me.codec1.Location = New System.Drawing.Point(21, 257)
        Me.codec1.Name = "codec1"
        Me.codec1.OcxState = CType(resources.GetObject("codec1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.codec1.Size = New System.Drawing.Size(116, 63)
        Me.codec1.TabIndex = 262
        '
        'SerialPort1
        '
        Me.SerialPort1.BaudRate = 38400
        Me.SerialPort1.PortName = "COM3"
        '
        'SerialPort2
        '
        Me.SerialPort2.BaudRate = 38400
        Me.SerialPort2.PortName = "COM4"
        '
        'SerialTimer
        '
        Me.SerialTimer.Enabled = True
        Me.SerialTimer.Interval = 30
        '
        'SerialTimer2
        '
        Me.SerialTimer2.Enabled = True
        Me.SerialTimer2.Interval = 31
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ToolStrip2.AutoSize = False
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BackupButton, Me.RestoreButton, Me.YearcalenderButton})
        Me.ToolStrip2.Location = New System.Drawing.Point(11, 9)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(1240, 40)
        Me.ToolStrip2.TabIndex = 279
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'BackupButton
        '
        Me.BackupButton.AutoSize = False
        Me.BackupButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.BackupButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BackupButton.Image = CType(resources.GetObject("BackupButton.Image"), System.Drawing.Image)
        Me.BackupButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BackupButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BackupButton.Margin = New System.Windows.Forms.Padding(0)
        Me.BackupButton.Name = "BackupButton"
        Me.BackupButton.Size = New System.Drawing.Size(40, 32)
        Me.BackupButton.ToolTipText = "Backup databestanden"
        '
        'RestoreButton
        '
        Me.RestoreButton.AutoSize = False
        Me.RestoreButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.RestoreButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.RestoreButton.Image = CType(resources.GetObject("RestoreButton.Image"), System.Drawing.Image)
        Me.RestoreButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.RestoreButton.Margin = New System.Windows.Forms.Padding(0)
        Me.RestoreButton.Name = "RestoreButton"
        Me.RestoreButton.Size = New System.Drawing.Size(45, 32)
        Me.RestoreButton.ToolTipText = "Restore databestanden"
        '
        'YearcalenderButton
        '
        Me.YearcalenderButton.AutoSize = False
        Me.YearcalenderButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.YearcalenderButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.YearcalenderButton.Image = CType(resources.GetObject("YearcalenderButton.Image"), System.Drawing.Image)
        Me.YearcalenderButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.YearcalenderButton.Margin = New System.Windows.Forms.Padding(0)
        Me.YearcalenderButton.Name = "YearcalenderButton"
        Me.YearcalenderButton.Size = New System.Drawing.Size(32, 32)
        Me.YearcalenderButton.ToolTipText = "Vakantiekalender"
        '
        'ReceiveTimer
        '
        Me.ReceiveTimer.Interval = 10
        '
        'OpenFileDialog
        '
        Me.OpenFileDialog.CheckPathExists = False
        '
        'VolumeControl
        '
        Me.VolumeControl.Enabled = True
        Me.VolumeControl.Location = New System.Drawing.Point(805, 19)
        Me.VolumeControl.Name = "VolumeControl"
        Me.VolumeControl.OcxState = CType(resources.GetObject("VolumeControl.OcxState"), System.Windows.Forms.AxHost.State)
        Me.VolumeControl.Size = New System.Drawing.Size(75, 23)
        Me.VolumeControl.TabIndex = 283
        Me.VolumeControl.Visible = False
        '
        'LestijdenBackgroundWorker
        '
        Me.LestijdenBackgroundWorker.WorkerSupportsCancellation = True
        '
        'CallDisconTimer
        '
        Me.CallDisconTimer.Interval = 10000
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'DataGridViewImageColumn1
        '
        Me.DataGridViewImageColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle11.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle11.NullValue = Nothing
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.Color.Black
        Me.DataGridViewImageColumn1.DefaultCellStyle = DataGridViewCellStyle11
        Me.DataGridViewImageColumn1.HeaderText = "Play"
        Me.DataGridViewImageColumn1.Image = My.Resources.Resources.Loudspreker
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        Me.DataGridViewImageColumn1.ReadOnly = True
        Me.DataGridViewImageColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'DataGridViewImageColumn2
        '
        Me.DataGridViewImageColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle12.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle12.NullValue = Nothing
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.Color.Black
        Me.DataGridViewImageColumn2.DefaultCellStyle = DataGridViewCellStyle12
        Me.DataGridViewImageColumn2.HeaderText = "Play"
        Me.DataGridViewImageColumn2.Image = My.Resources.Resources.Loudspreker
        Me.DataGridViewImageColumn2.Name = "DataGridViewImageColumn2"
        Me.DataGridViewImageColumn2.ReadOnly = True
        Me.DataGridViewImageColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'DataGridViewImageColumn3
        '
        Me.DataGridViewImageColumn3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.DataGridViewImageColumn3.HeaderText = "Stat"
        Me.DataGridViewImageColumn3.Image = CType(resources.GetObject("DataGridViewImageColumn3.Image"), System.Drawing.Image)
        Me.DataGridViewImageColumn3.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Stretch
        Me.DataGridViewImageColumn3.Name = "DataGridViewImageColumn3"
        Me.DataGridViewImageColumn3.ReadOnly = True
        '
        'DataGridViewImageColumn4
        '
        Me.DataGridViewImageColumn4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.DataGridViewImageColumn4.HeaderText = "Stat"
        Me.DataGridViewImageColumn4.Image = CType(resources.GetObject("DataGridViewImageColumn4.Image"), System.Drawing.Image)
        Me.DataGridViewImageColumn4.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Stretch
        Me.DataGridViewImageColumn4.Name = "DataGridViewImageColumn4"
        Me.DataGridViewImageColumn4.ReadOnly = True
        Me.DataGridViewImageColumn4.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'Tcp1
        '
        Me.Tcp1.SynchronizingObject = Me
        '
        'Server1
        '
        Me.Server1.Backlog = 50
        Me.Server1.SynchronizingObject = Me
        '
        'MessageTimer
        '
        Me.MessageTimer.Enabled = True
        '
        'SendQeueuTimer
        '
        Me.SendQeueuTimer.Enabled = True
        Me.SendQeueuTimer.Interval = 200
        '
        'Config
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1264, 729)
        Me.Controls.Add(Me.VolumeControl)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Controls.Add(Me.TabControl1)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(1280, 768)
        Me.Name = "Config"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Config"
        Me.TabControl1.ResumeLayout(False)
        Me.AlgemeenTab.ResumeLayout(False)
        Me.AlgemeenTab.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.SyncDCFPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RMGrpCopy.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SlavesInt2GroupBox.ResumeLayout(False)
        Me.SlavesInt2GroupBox.PerformLayout()
        Me.SlavesInt1GroupBox.ResumeLayout(False)
        Me.SlavesInt1GroupBox.PerformLayout()
        CType(Me.UserGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LTTableGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RS232Grid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroepOmschrijving.ResumeLayout(False)
        CType(Me.GrpDescrpGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Systemlimits.ResumeLayout(False)
        Me.Systemlimits.PerformLayout()
        CType(Me.AutoDisconTime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.SyncPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ClientGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.LokalenTab.ResumeLayout(False)
        CType(Me.LokalenGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RMLokalen.ResumeLayout(False)
        Me.LestijdTab.ResumeLayout(False)
        Me.LestijdTab.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        CType(Me.OtherSoundsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SoundsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LestijdGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RMLestijd.ResumeLayout(False)
        Me.InputsTab.ResumeLayout(False)
        Me.InputsTab.PerformLayout()
        CType(Me.Int2InputsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Int1InputsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.AudioTab.ResumeLayout(False)
        Me.AudioTab.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        CType(Me.ipClient2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AudioStreamingGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        CType(Me.ipClient1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxvcproIpClientX1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.waveIn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.codec1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        CType(Me.VolumeControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
