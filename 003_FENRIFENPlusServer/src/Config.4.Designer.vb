Partial Class Config
    Inherits System.Windows.Forms.Form

    'Windows Form Designer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Config))
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        cbClientProto2.Size = New System.Drawing.Size(81, 22)
        cbClientProto2.TabIndex = 10
        Label99.AutoSize = True
        Label99.BackColor = System.Drawing.SystemColors.Control
        Label99.Cursor = System.Windows.Forms.Cursors.Default
        Label99.Font = New System.Drawing.Font("Arial", 8!)
        Label99.ForeColor = System.Drawing.SystemColors.ControlText
        Label99.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Label99.Location = New System.Drawing.Point(8, 18)
        Label99.Name = "Label99"
        Label99.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label99.Size = New System.Drawing.Size(67, 14)
        Label99.TabIndex = 43
        Label99.Text = "Geluidskaart"
        Label100.AutoSize = True
        Label100.BackColor = System.Drawing.SystemColors.Control
        Label100.Cursor = System.Windows.Forms.Cursors.Default
        Label100.Font = New System.Drawing.Font("Arial", 8!)
        Label100.ForeColor = System.Drawing.SystemColors.ControlText
        Label100.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Label100.Location = New System.Drawing.Point(8, 100)
        Label100.Name = "Label100"
        Label100.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label100.Size = New System.Drawing.Size(32, 14)
        Label100.TabIndex = 17
        Label100.Text = "Poort"
        Label101.AutoSize = True
        Label101.BackColor = System.Drawing.SystemColors.Control
        Label101.Cursor = System.Windows.Forms.Cursors.Default
        Label101.Font = New System.Drawing.Font("Arial", 8!)
        Label101.ForeColor = System.Drawing.SystemColors.ControlText
        Label101.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Label101.Location = New System.Drawing.Point(8, 59)
        Label101.Name = "Label101"
        Label101.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label101.Size = New System.Drawing.Size(58, 14)
        Label101.TabIndex = 15
        Label101.Text = "IP address"
        Label102.AutoSize = True
        Label102.BackColor = System.Drawing.SystemColors.Control
        Label102.Cursor = System.Windows.Forms.Cursors.Default
        Label102.Font = New System.Drawing.Font("Arial", 8!)
        Label102.ForeColor = System.Drawing.SystemColors.ControlText
        Label102.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Label102.Location = New System.Drawing.Point(178, 18)
        Label102.Name = "Label102"
        Label102.RightToLeft = System.Windows.Forms.RightToLeft.No
        Label102.Size = New System.Drawing.Size(46, 14)
        Label102.TabIndex = 11
        Label102.Text = "Protocol"
        '
        'AudioStreamingGrid
        '
        Me.AudioStreamingGrid.AllowUserToAddRows = False
        Me.AudioStreamingGrid.AllowUserToDeleteRows = False
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.Blue
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.Blue
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.AudioStreamingGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.AudioStreamingGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.AudioStreamingGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.InterfaceNumber, Me.AudioIntActive, Me.AudioIntDecription, Me.AudioIntIP, Me.AudioIntDataPort, Me.AudioIntAudioPort})
        Me.AudioStreamingGrid.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.AudioStreamingGrid.EnableHeadersVisualStyles = False
        Me.AudioStreamingGrid.Location = New System.Drawing.Point(13, 15)
        Me.AudioStreamingGrid.Name = "AudioStreamingGrid"
        Me.AudioStreamingGrid.RowHeadersVisible = False
        Me.AudioStreamingGrid.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.AudioStreamingGrid.RowTemplate.Height = 19
        Me.AudioStreamingGrid.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.AudioStreamingGrid.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.AudioStreamingGrid.Size = New System.Drawing.Size(685, 63)
        Me.AudioStreamingGrid.TabIndex = 259
        '
        'InterfaceNumber
        '
        Me.InterfaceNumber.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.Yellow
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.Yellow
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.Black
        Me.InterfaceNumber.DefaultCellStyle = DataGridViewCellStyle3
        Me.InterfaceNumber.HeaderText = "Audio Streaming"
        Me.InterfaceNumber.Name = "InterfaceNumber"
        Me.InterfaceNumber.ReadOnly = True
        Me.InterfaceNumber.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.InterfaceNumber.Width = 113
        '
        'AudioIntActive
        '
        Me.AudioIntActive.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.AudioIntActive.HeaderText = "Actief"
        Me.AudioIntActive.Name = "AudioIntActive"
        Me.AudioIntActive.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.AudioIntActive.Width = 47
        '
        'AudioIntDecription
        '
        Me.AudioIntDecription.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.AudioIntDecription.HeaderText = "Omschrijving"
        Me.AudioIntDecription.Name = "AudioIntDecription"
        Me.AudioIntDecription.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.AudioIntDecription.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'AudioIntIP
        '
        Me.AudioIntIP.HeaderText = "IP adres"
        Me.AudioIntIP.Name = "AudioIntIP"
        Me.AudioIntIP.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.AudioIntIP.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'AudioIntDataPort
        '
        Me.AudioIntDataPort.HeaderText = "Data poort"
        Me.AudioIntDataPort.Name = "AudioIntDataPort"
        Me.AudioIntDataPort.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.AudioIntDataPort.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.AudioIntDataPort.Width = 67
        '
        'AudioIntAudioPort
        '
        Me.AudioIntAudioPort.HeaderText = "Audio poort"
        Me.AudioIntAudioPort.Name = "AudioIntAudioPort"
        Me.AudioIntAudioPort.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.AudioIntAudioPort.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.AudioIntAudioPort.Width = 67
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.tbHost1)
        Me.Frame1.Controls.Add(Me.tbClientPort1)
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
        Me.Frame1.Size = New System.Drawing.Size(268, 147)
        Me.Frame1.TabIndex = 258
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Audio Client 1"
        '
        'tbHost1
        '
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
        '
        'tbClientPort1
        '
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
        '
        'AxvcproIpClientX1
        '
        Me.AxvcproIpClientX1.Enabled = True
        Me.AxvcproIpClientX1.Location = New System.Drawing.Point(513, 503)
        Me.AxvcproIpClientX1.Name = "AxvcproIpClientX1"
        Me.AxvcproIpClientX1.OcxState = CType(resources.GetObject("AxvcproIpClientX1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxvcproIpClientX1.Size = New System.Drawing.Size(116, 63)
        Me.AxvcproIpClientX1.TabIndex = 260
        '
        'cbInDevice1
        '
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
        '
        'cbClientProto1
        '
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
        '
        'Label26
        '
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
        '
        'Label27
        '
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
        '
        'Label28
        '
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
        '
        'Label30
        '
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
        '
        'Test
        '
        Me.Test.BackColor = System.Drawing.SystemColors.Control
        Me.Test.Controls.Add(Me.Label39)
        Me.Test.Controls.Add(Me.Label37)
        Me.Test.Controls.Add(Me.Label34)
        Me.Test.Controls.Add(Me.Label33)
        Me.Test.Controls.Add(Me.Button7)
        Me.Test.Controls.Add(Me.Button9)
        Me.Test.Controls.Add(Me.Button11)
        Me.Test.Controls.Add(Me.Button10)
        Me.Test.Controls.Add(Me.Button8)
        Me.Test.Controls.Add(Me.Button6)
        Me.Test.Controls.Add(Me.Button5)
        Me.Test.Controls.Add(Me.Button4)
        Me.Test.Controls.Add(Me.Label8)
        Me.Test.Controls.Add(Me.Label3)
        Me.Test.Controls.Add(Me.Button3)
        Me.Test.Controls.Add(Me.Button2)
        Me.Test.Controls.Add(Me.Button1)
        Me.Test.Controls.Add(Me.TextBox2)
        Me.Test.Controls.Add(Me.TextBox1)
        Me.Test.Location = New System.Drawing.Point(4, 25)
        Me.Test.Name = "Test"
        Me.Test.Padding = New System.Windows.Forms.Padding(3)
        Me.Test.Size = New System.Drawing.Size(1240, 639)
        Me.Test.TabIndex = 6
        Me.Test.Text = "Test"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(571, 153)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(56, 16)
        Me.Label39.TabIndex = 372
        Me.Label39.Text = "Label39"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(571, 96)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(56, 16)
        Me.Label37.TabIndex = 371
        Me.Label37.Text = "Label37"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(571, 137)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(56, 16)
        Me.Label34.TabIndex = 370
        Me.Label34.Text = "Label34"
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(945, 9)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(256, 13)
        Me.Label33.TabIndex = 369
        Me.Label33.Text = "Label33"
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(567, 450)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(132, 23)
        Me.Button7.TabIndex = 368
        Me.Button7.Text = "Led A mic 2 aan"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(567, 421)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(132, 23)
        Me.Button9.TabIndex = 367
        Me.Button9.Text = "Led A mic 1 aan"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(567, 334)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(132, 23)
        Me.Button11.TabIndex = 366
        Me.Button11.Text = "Bezet leds aan"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(567, 363)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(132, 23)
        Me.Button10.TabIndex = 365
        Me.Button10.Text = "Alle leds uit"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(567, 305)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(132, 23)
        Me.Button8.TabIndex = 363
        Me.Button8.Text = "BlLed A mic 2 aan"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(567, 276)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(132, 23)
        Me.Button6.TabIndex = 361
        Me.Button6.Text = "BlLed A mic 1 aan"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(196, 610)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(75, 23)
        Me.Button5.TabIndex = 360
        Me.Button5.Text = "Inputs"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(115, 610)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(75, 23)
        Me.Button4.TabIndex = 359
        Me.Button4.Text = "DCF"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(726, 9)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(73, 16)
        Me.Label8.TabIndex = 358
        Me.Label8.Text = "Ontvangen"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(36, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(73, 16)
        Me.Label3.TabIndex = 357
        Me.Label3.Text = "Verzenden"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(453, 610)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 23)
        Me.Button3.TabIndex = 356
        Me.Button3.Text = "Clear"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(724, 610)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 355
        Me.Button2.Text = "Clear"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(34, 610)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 354
        Me.Button1.Text = "Status"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TextBox2
        '
        Me.TextBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.Location = New System.Drawing.Point(34, 28)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(494, 576)
        Me.TextBox2.TabIndex = 1
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(728, 28)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox1.Size = New System.Drawing.Size(494, 576)
        Me.TextBox1.TabIndex = 0
        '
        'SerialPort1
        '
        Me.SerialPort1.BaudRate = 38400
        Me.SerialPort1.PortName = "COM3"
        ' Mono does not implement ReceivedBytesThreshold (NotImplementedException); it keeps its default there.
        If Type.GetType("Mono.Runtime") Is Nothing Then Me.SerialPort1.ReceivedBytesThreshold = 416
        Me.SerialPort1.WriteBufferSize = 4096
        '
        'SerialPort2
        '
        Me.SerialPort2.BaudRate = 38400
        Me.SerialPort2.PortName = "COM4"
        '
        'SerialTimer
        '
        Me.SerialTimer.Enabled = True
        Me.SerialTimer.Interval = 10
        '
        'SerialTimer2
        '
        Me.SerialTimer2.Enabled = True
        Me.SerialTimer2.Interval = 10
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
        Me.YearcalenderButton.ToolTipText = "Jaarcalender"
        '
        'SecondTimer
        '
        Me.SecondTimer.Interval = 1000
        '
        'WatchdogBackgroundWorker
        '
        Me.WatchdogBackgroundWorker.WorkerSupportsCancellation = True
        '
        'ReceiveBackground
        '
        Me.ReceiveBackground.WorkerSupportsCancellation = True
        '
        'VolumeControl
        '
        Me.VolumeControl.Enabled = True
        Me.VolumeControl.Location = New System.Drawing.Point(805, 19)
        Me.VolumeControl.Name = "VolumeControl"
        Me.VolumeControl.OcxState = CType(resources.GetObject("VolumeControl.OcxState"), System.Windows.Forms.AxHost.State)
        Me.VolumeControl.Size = New System.Drawing.Size(93, 30)
        Me.VolumeControl.TabIndex = 282
        Me.VolumeControl.Visible = False
        '
        'LestijdenBackgroundWorker
        '
        Me.LestijdenBackgroundWorker.WorkerSupportsCancellation = True
        '
        'OpenFileDialog
        '
        Me.OpenFileDialog.CheckPathExists = False
        '
        'MicLedTimer
        '
        Me.MicLedTimer.Interval = 300
        '
        'MicLedTimer2
        '
        Me.MicLedTimer2.Interval = 300
        '
        'Serial1InBackground
        '
        Me.Serial1InBackground.WorkerSupportsCancellation = True
        '
        'Serial2InBackground
        '
        Me.Serial2InBackground.WorkerSupportsCancellation = True
        '
        'FileSystemWatcher1
        '
        Me.FileSystemWatcher1.EnableRaisingEvents = True
        Me.FileSystemWatcher1.Filter = "SHP8PlusServer.exe"
        Me.FileSystemWatcher1.SynchronizingObject = Me
        '
        'ConfigFoutTimer1
        '
        Me.ConfigFoutTimer1.Interval = 45000
        '
        'ConfigFoutTimer2
        '
        Me.ConfigFoutTimer2.Interval = 45000
        '
        'DataGridViewImageColumn1
        '
        Me.DataGridViewImageColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle4.NullValue = Nothing
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.Black
        Me.DataGridViewImageColumn1.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridViewImageColumn1.HeaderText = "Play"
        Me.DataGridViewImageColumn1.Image = Global.FENRIFEN_Plus_Server.My.Resources.Resources.Loudspreker
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        Me.DataGridViewImageColumn1.ReadOnly = True
        Me.DataGridViewImageColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'DataGridViewImageColumn2
        '
        Me.DataGridViewImageColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle9.NullValue = Nothing
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.Color.Black
        Me.DataGridViewImageColumn2.DefaultCellStyle = DataGridViewCellStyle9
        Me.DataGridViewImageColumn2.HeaderText = "Play"
        Me.DataGridViewImageColumn2.Image = Global.FENRIFEN_Plus_Server.My.Resources.Resources.Loudspreker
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
        Me.DataGridViewImageColumn3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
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
        'Tcp2
        '
        Me.Tcp2.SocketOption.KeepAliveInterval = CType(7200000, UInteger)
        Me.Tcp2.SocketOption.KeepAliveTime = CType(1000, UInteger)
        Me.Tcp2.SocketOption.SendBufferSize = 1024000
        Me.Tcp2.SocketOption.SendTimeout = 3000
        Me.Tcp2.SynchronizingObject = Me
        '
        'ReceiveTimer
        '
        Me.ReceiveTimer.Interval = 25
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
        Me.MinimumSize = New System.Drawing.Size(1280, 768)
        Me.Name = "Config"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FENRIFEN+ Server"
        Me.TopMost = True
        Me.TabControl1.ResumeLayout(False)
        Me.AlgemeenTab.ResumeLayout(False)
        Me.AlgemeenTab.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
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
        Me.InputsTab.ResumeLayout(False)
        CType(Me.Int2InputsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Int1InputsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.AudioTab.ResumeLayout(False)
        Me.AudioTab.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        CType(Me.AudioStreamingGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        CType(Me.AxvcproIpClientX1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Test.ResumeLayout(False)
        Me.Test.PerformLayout()
        Me.RMLestijd.ResumeLayout(False)
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        CType(Me.VolumeControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FileSystemWatcher1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
