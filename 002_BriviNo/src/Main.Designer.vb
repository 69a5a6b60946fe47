Partial Class Main
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
        Me.NextLTLabel = New System.Windows.Forms.Label()
        Me.BusyLabel = New System.Windows.Forms.Label()
        Me.Copywritelabel = New System.Windows.Forms.Label()
        Me.Datum = New System.Windows.Forms.Label()
        Me.Tijd = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PaginaNr = New System.Windows.Forms.Label()
        Me.PaginaN = New System.Windows.Forms.TextBox()
        Me.Groupnm15 = New System.Windows.Forms.TextBox()
        Me.Groupnm14 = New System.Windows.Forms.TextBox()
        Me.Groupnm13 = New System.Windows.Forms.TextBox()
        Me.Groupnm12 = New System.Windows.Forms.TextBox()
        Me.Groupnm11 = New System.Windows.Forms.TextBox()
        Me.Groupnm10 = New System.Windows.Forms.TextBox()
        Me.Groupnm9 = New System.Windows.Forms.TextBox()
        Me.Groupnm1 = New System.Windows.Forms.TextBox()
        Me.Groupnm2 = New System.Windows.Forms.TextBox()
        Me.Groupnm3 = New System.Windows.Forms.TextBox()
        Me.Groupnm4 = New System.Windows.Forms.TextBox()
        Me.Groupnm5 = New System.Windows.Forms.TextBox()
        Me.Groupnm6 = New System.Windows.Forms.TextBox()
        Me.Groupnm7 = New System.Windows.Forms.TextBox()
        Me.Groupnm8 = New System.Windows.Forms.TextBox()
        Me.Loknm16 = New System.Windows.Forms.TextBox()
        Me.Loknm17 = New System.Windows.Forms.TextBox()
        Me.Loknm21 = New System.Windows.Forms.TextBox()
        Me.Loknm18 = New System.Windows.Forms.TextBox()
        Me.Loknm19 = New System.Windows.Forms.TextBox()
        Me.Loknm20 = New System.Windows.Forms.TextBox()
        Me.Loknm22 = New System.Windows.Forms.TextBox()
        Me.Loknm23 = New System.Windows.Forms.TextBox()
        Me.Loknm24 = New System.Windows.Forms.TextBox()
        Me.Loknm25 = New System.Windows.Forms.TextBox()
        Me.Loknm28 = New System.Windows.Forms.TextBox()
        Me.Loknm26 = New System.Windows.Forms.TextBox()
        Me.Loknm29 = New System.Windows.Forms.TextBox()
        Me.Loknm27 = New System.Windows.Forms.TextBox()
        Me.Loknm1 = New System.Windows.Forms.TextBox()
        Me.Loknm2 = New System.Windows.Forms.TextBox()
        Me.Loknm3 = New System.Windows.Forms.TextBox()
        Me.Loknm30 = New System.Windows.Forms.TextBox()
        Me.Loknm5 = New System.Windows.Forms.TextBox()
        Me.Loknm4 = New System.Windows.Forms.TextBox()
        Me.Loknm6 = New System.Windows.Forms.TextBox()
        Me.Loknm7 = New System.Windows.Forms.TextBox()
        Me.Loknm8 = New System.Windows.Forms.TextBox()
        Me.Loknm9 = New System.Windows.Forms.TextBox()
        Me.Loknm10 = New System.Windows.Forms.TextBox()
        Me.Loknm12 = New System.Windows.Forms.TextBox()
        Me.Loknm13 = New System.Windows.Forms.TextBox()
        Me.Loknm14 = New System.Windows.Forms.TextBox()
        Me.Loknm11 = New System.Windows.Forms.TextBox()
        Me.Loknm15 = New System.Windows.Forms.TextBox()
        Me.LedTimer = New System.Windows.Forms.Timer(Me.components)
        Me.SecondsTimer = New System.Windows.Forms.Timer(Me.components)
        Me.DblClickTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ServerTXTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ServerRXTimer = New System.Windows.Forms.Timer(Me.components)
        Me.StatusTimer = New System.Windows.Forms.Timer(Me.components)
        Me.NextLTBackground = New System.ComponentModel.BackgroundWorker()
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.CloseButon = New System.Windows.Forms.Button()
        Me.InfoButton = New System.Windows.Forms.Button()
        Me.SyncStatusPicture = New System.Windows.Forms.PictureBox()
        Me.OrganisatiePic = New System.Windows.Forms.PictureBox()
        Me.CLLedOn2 = New System.Windows.Forms.PictureBox()
        Me.InterfaceLed2 = New System.Windows.Forms.PictureBox()
        Me.ServerTXLedOn = New System.Windows.Forms.PictureBox()
        Me.InterfaceLed1 = New System.Windows.Forms.PictureBox()
        Me.ServerRXLedOn = New System.Windows.Forms.PictureBox()
        Me.CLLedOn3 = New System.Windows.Forms.PictureBox()
        Me.CLLedOn4 = New System.Windows.Forms.PictureBox()
        Me.CLLedOn1 = New System.Windows.Forms.PictureBox()
        Me.ClientActivePicture = New System.Windows.Forms.Button()
        Me.ServerDataPicture = New System.Windows.Forms.Button()
        Me.SystemBusyPcture = New System.Windows.Forms.Button()
        Me.DataLed = New System.Windows.Forms.Button()
        Me.RightPage = New System.Windows.Forms.Button()
        Me.PictureBox67 = New System.Windows.Forms.PictureBox()
        Me.GroupPic15 = New System.Windows.Forms.PictureBox()
        Me.GroupPic14 = New System.Windows.Forms.PictureBox()
        Me.GroupPic13 = New System.Windows.Forms.PictureBox()
        Me.LeftPage = New System.Windows.Forms.Button()
        Me.GroupPic1 = New System.Windows.Forms.PictureBox()
        Me.LokPic14 = New System.Windows.Forms.PictureBox()
        Me.GroupPic12 = New System.Windows.Forms.PictureBox()
        Me.GroupPic11 = New System.Windows.Forms.PictureBox()
        Me.GroupPic10 = New System.Windows.Forms.PictureBox()
        Me.GroupPic9 = New System.Windows.Forms.PictureBox()
        Me.LokPic6 = New System.Windows.Forms.PictureBox()
        Me.GroupPic2 = New System.Windows.Forms.PictureBox()
        Me.GroupPic3 = New System.Windows.Forms.PictureBox()
        Me.GroupPic4 = New System.Windows.Forms.PictureBox()
        Me.GroupPic5 = New System.Windows.Forms.PictureBox()
        Me.GroupPic6 = New System.Windows.Forms.PictureBox()
        Me.GroupPic7 = New System.Windows.Forms.PictureBox()
        Me.LokPic15 = New System.Windows.Forms.PictureBox()
        Me.LokPic7 = New System.Windows.Forms.PictureBox()
        Me.GroupPic8 = New System.Windows.Forms.PictureBox()
        Me.LokPic13 = New System.Windows.Forms.PictureBox()
        Me.LokPic12 = New System.Windows.Forms.PictureBox()
        Me.LokPic11 = New System.Windows.Forms.PictureBox()
        Me.LokPic10 = New System.Windows.Forms.PictureBox()
        Me.LokPic9 = New System.Windows.Forms.PictureBox()
        Me.LokPic8 = New System.Windows.Forms.PictureBox()
        Me.LokPic4 = New System.Windows.Forms.PictureBox()
        Me.LokPic5 = New System.Windows.Forms.PictureBox()
        Me.LokPic3 = New System.Windows.Forms.PictureBox()
        Me.LokPic2 = New System.Windows.Forms.PictureBox()
        Me.LokPic1 = New System.Windows.Forms.PictureBox()
        Me.LokPic27 = New System.Windows.Forms.PictureBox()
        Me.LokPic18 = New System.Windows.Forms.PictureBox()
        Me.LokPic21 = New System.Windows.Forms.PictureBox()
        Me.LokPic29 = New System.Windows.Forms.PictureBox()
        Me.LokPic30 = New System.Windows.Forms.PictureBox()
        Me.LokPic28 = New System.Windows.Forms.PictureBox()
        Me.LokPic26 = New System.Windows.Forms.PictureBox()
        Me.LokPic25 = New System.Windows.Forms.PictureBox()
        Me.LokPic24 = New System.Windows.Forms.PictureBox()
        Me.LokPic23 = New System.Windows.Forms.PictureBox()
        Me.LokPic22 = New System.Windows.Forms.PictureBox()
        Me.LokPic20 = New System.Windows.Forms.PictureBox()
        Me.LokPic19 = New System.Windows.Forms.PictureBox()
        Me.LokPic17 = New System.Windows.Forms.PictureBox()
        Me.LokPic16 = New System.Windows.Forms.PictureBox()
        Me.MinimizeButton = New System.Windows.Forms.Button()
        Me.ConfigButton = New System.Windows.Forms.Button()
        Me.ManLtButton = New System.Windows.Forms.Button()
        Me.DeselectButton = New System.Windows.Forms.Button()
        Me.AlarmButton = New System.Windows.Forms.Button()
        Me.CalamiteitenButton = New System.Windows.Forms.Button()
        Me.MusicButton = New System.Windows.Forms.Button()
        Me.CallButton = New System.Windows.Forms.Button()
        Me.LTGroupButton3 = New System.Windows.Forms.Button()
        Me.LTGroupButton1 = New System.Windows.Forms.Button()
        Me.LTGroupButton2 = New System.Windows.Forms.Button()
        Me.LTGroupButton4 = New System.Windows.Forms.Button()
        Me.LTGroupButton5 = New System.Windows.Forms.Button()
        Me.LTGroupButton7 = New System.Windows.Forms.Button()
        Me.LTGroupButton6 = New System.Windows.Forms.Button()
        Me.LTGroupButton8 = New System.Windows.Forms.Button()
        Me.PictureBox50 = New System.Windows.Forms.PictureBox()
        CType(Me.SyncStatusPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OrganisatiePic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CLLedOn2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InterfaceLed2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ServerTXLedOn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InterfaceLed1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ServerRXLedOn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CLLedOn3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CLLedOn4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CLLedOn1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox67, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupPic15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupPic14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupPic13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupPic1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LokPic14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupPic12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupPic11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupPic10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupPic9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LokPic6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupPic2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupPic3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupPic4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupPic5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupPic6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupPic7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LokPic15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LokPic7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupPic8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LokPic13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LokPic12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LokPic11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LokPic10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LokPic9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LokPic8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LokPic4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LokPic5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LokPic3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LokPic2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LokPic1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LokPic27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LokPic18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LokPic21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LokPic29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LokPic30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LokPic28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LokPic26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LokPic25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LokPic24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LokPic23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LokPic22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LokPic20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LokPic19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LokPic17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LokPic16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox50, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'NextLTLabel
        '
        Me.NextLTLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NextLTLabel.BackColor = System.Drawing.Color.Transparent
        Me.NextLTLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NextLTLabel.ForeColor = System.Drawing.Color.Orange
        Me.NextLTLabel.Location = New System.Drawing.Point(7, 565)
        Me.NextLTLabel.Name = "NextLTLabel"
        Me.NextLTLabel.Size = New System.Drawing.Size(1270, 65)
        Me.NextLTLabel.TabIndex = 358
        Me.NextLTLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'BusyLabel
        '
        Me.BusyLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BusyLabel.BackColor = System.Drawing.Color.Transparent
        Me.BusyLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BusyLabel.ForeColor = System.Drawing.Color.Lime
        Me.BusyLabel.Location = New System.Drawing.Point(3, 623)
        Me.BusyLabel.Name = "BusyLabel"
        Me.BusyLabel.Size = New System.Drawing.Size(1277, 71)
        Me.BusyLabel.TabIndex = 357
        Me.BusyLabel.Text = "Niet Bezet"
        Me.BusyLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Copywritelabel
        '
        Me.Copywritelabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Copywritelabel.BackColor = System.Drawing.Color.Transparent
        Me.Copywritelabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Copywritelabel.ForeColor = System.Drawing.Color.White
        Me.Copywritelabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Copywritelabel.Location = New System.Drawing.Point(9, 737)
        Me.Copywritelabel.Name = "Copywritelabel"
        Me.Copywritelabel.Size = New System.Drawing.Size(1260, 24)
        Me.Copywritelabel.TabIndex = 356
        Me.Copywritelabel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Datum
        '
        Me.Datum.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Datum.BackColor = System.Drawing.Color.Transparent
        Me.Datum.Cursor = System.Windows.Forms.Cursors.Default
        Me.Datum.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Datum.Font = New System.Drawing.Font("Arial", 48.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Datum.ForeColor = System.Drawing.Color.Gray
        Me.Datum.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Datum.Location = New System.Drawing.Point(0, 396)
        Me.Datum.Margin = New System.Windows.Forms.Padding(0)
        Me.Datum.Name = "Datum"
        Me.Datum.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Datum.Size = New System.Drawing.Size(1280, 67)
        Me.Datum.TabIndex = 355
        Me.Datum.Text = "XX 01-01-00"
        Me.Datum.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Tijd
        '
        Me.Tijd.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Tijd.BackColor = System.Drawing.Color.Transparent
        Me.Tijd.Cursor = System.Windows.Forms.Cursors.Default
        Me.Tijd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Tijd.Font = New System.Drawing.Font("Arial", 69.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tijd.ForeColor = System.Drawing.Color.Gray
        Me.Tijd.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Tijd.Location = New System.Drawing.Point(2, 457)
        Me.Tijd.Name = "Tijd"
        Me.Tijd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Tijd.Size = New System.Drawing.Size(1278, 101)
        Me.Tijd.TabIndex = 354
        Me.Tijd.Text = "00:00:00"
        Me.Tijd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Black
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!)
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(1212, 308)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(33, 12)
        Me.Label1.TabIndex = 484
        Me.Label1.Text = "Paneel"
        '
        'PaginaNr
        '
        Me.PaginaNr.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PaginaNr.AutoSize = True
        Me.PaginaNr.BackColor = System.Drawing.Color.FromArgb(CType(CType(10, Byte), Integer), CType(CType(10, Byte), Integer), CType(CType(10, Byte), Integer))
        Me.PaginaNr.Font = New System.Drawing.Font("Arial", 14.25!)
        Me.PaginaNr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.PaginaNr.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.PaginaNr.Location = New System.Drawing.Point(1219, 319)
        Me.PaginaNr.Name = "PaginaNr"
        Me.PaginaNr.Size = New System.Drawing.Size(21, 22)
        Me.PaginaNr.TabIndex = 485
        Me.PaginaNr.Text = "1"
        '
        'PaginaN
        '
        Me.PaginaN.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PaginaN.BackColor = System.Drawing.Color.Black
        Me.PaginaN.Cursor = System.Windows.Forms.Cursors.Default
        Me.PaginaN.Font = New System.Drawing.Font("Arial", 15.75!)
        Me.PaginaN.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.PaginaN.Location = New System.Drawing.Point(1209, 306)
        Me.PaginaN.Multiline = True
        Me.PaginaN.Name = "PaginaN"
        Me.PaginaN.Size = New System.Drawing.Size(40, 38)
        Me.PaginaN.TabIndex = 483
        Me.PaginaN.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Groupnm15
        '
        Me.Groupnm15.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Groupnm15.BackColor = System.Drawing.Color.Black
        Me.Groupnm15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Groupnm15.Font = New System.Drawing.Font("Arial Narrow", 9.0!)
        Me.Groupnm15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Groupnm15.Location = New System.Drawing.Point(1130, 343)
        Me.Groupnm15.Name = "Groupnm15"
        Me.Groupnm15.ReadOnly = True
        Me.Groupnm15.Size = New System.Drawing.Size(54, 21)
        Me.Groupnm15.TabIndex = 482
        Me.Groupnm15.TabStop = False
        Me.Groupnm15.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Groupnm14
        '
        Me.Groupnm14.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Groupnm14.BackColor = System.Drawing.Color.Black
        Me.Groupnm14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Groupnm14.Font = New System.Drawing.Font("Arial Narrow", 9.0!)
        Me.Groupnm14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Groupnm14.Location = New System.Drawing.Point(1055, 343)
        Me.Groupnm14.Name = "Groupnm14"
        Me.Groupnm14.ReadOnly = True
        Me.Groupnm14.Size = New System.Drawing.Size(54, 21)
        Me.Groupnm14.TabIndex = 481
        Me.Groupnm14.TabStop = False
        Me.Groupnm14.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Groupnm13
        '
        Me.Groupnm13.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Groupnm13.BackColor = System.Drawing.Color.Black
        Me.Groupnm13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Groupnm13.Font = New System.Drawing.Font("Arial Narrow", 9.0!)
        Me.Groupnm13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Groupnm13.Location = New System.Drawing.Point(980, 343)
        Me.Groupnm13.Name = "Groupnm13"
        Me.Groupnm13.ReadOnly = True
        Me.Groupnm13.Size = New System.Drawing.Size(54, 21)
        Me.Groupnm13.TabIndex = 480
        Me.Groupnm13.TabStop = False
        Me.Groupnm13.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Groupnm12
        '
        Me.Groupnm12.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Groupnm12.BackColor = System.Drawing.Color.Black
        Me.Groupnm12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Groupnm12.Font = New System.Drawing.Font("Arial Narrow", 9.0!)
        Me.Groupnm12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Groupnm12.Location = New System.Drawing.Point(905, 343)
        Me.Groupnm12.Name = "Groupnm12"
        Me.Groupnm12.ReadOnly = True
        Me.Groupnm12.Size = New System.Drawing.Size(54, 21)
        Me.Groupnm12.TabIndex = 473
        Me.Groupnm12.TabStop = False
        Me.Groupnm12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Groupnm11
        '
        Me.Groupnm11.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Groupnm11.BackColor = System.Drawing.Color.Black
        Me.Groupnm11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Groupnm11.Font = New System.Drawing.Font("Arial Narrow", 9.0!)
        Me.Groupnm11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Groupnm11.Location = New System.Drawing.Point(830, 343)
        Me.Groupnm11.Name = "Groupnm11"
        Me.Groupnm11.ReadOnly = True
        Me.Groupnm11.Size = New System.Drawing.Size(54, 21)
        Me.Groupnm11.TabIndex = 472
        Me.Groupnm11.TabStop = False
        Me.Groupnm11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Groupnm10
        '
        Me.Groupnm10.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Groupnm10.BackColor = System.Drawing.Color.Black
        Me.Groupnm10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Groupnm10.Font = New System.Drawing.Font("Arial Narrow", 9.0!)
        Me.Groupnm10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Groupnm10.Location = New System.Drawing.Point(755, 343)
        Me.Groupnm10.Name = "Groupnm10"
        Me.Groupnm10.ReadOnly = True
        Me.Groupnm10.Size = New System.Drawing.Size(54, 21)
        Me.Groupnm10.TabIndex = 471
        Me.Groupnm10.TabStop = False
        Me.Groupnm10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Groupnm9
        '
        Me.Groupnm9.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Groupnm9.BackColor = System.Drawing.Color.Black
        Me.Groupnm9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Groupnm9.Font = New System.Drawing.Font("Arial Narrow", 9.0!)
        Me.Groupnm9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Groupnm9.Location = New System.Drawing.Point(680, 343)
        Me.Groupnm9.Name = "Groupnm9"
        Me.Groupnm9.ReadOnly = True
        Me.Groupnm9.Size = New System.Drawing.Size(54, 21)
        Me.Groupnm9.TabIndex = 470
        Me.Groupnm9.TabStop = False
        Me.Groupnm9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Groupnm1
        '
        Me.Groupnm1.BackColor = System.Drawing.Color.Black
        Me.Groupnm1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Groupnm1.Font = New System.Drawing.Font("Arial Narrow", 9.0!)
        Me.Groupnm1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Groupnm1.Location = New System.Drawing.Point(80, 343)
        Me.Groupnm1.Name = "Groupnm1"
        Me.Groupnm1.ReadOnly = True
        Me.Groupnm1.Size = New System.Drawing.Size(54, 21)
        Me.Groupnm1.TabIndex = 465
        Me.Groupnm1.TabStop = False
        Me.Groupnm1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Groupnm2
        '
        Me.Groupnm2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Groupnm2.BackColor = System.Drawing.Color.Black
        Me.Groupnm2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Groupnm2.Font = New System.Drawing.Font("Arial Narrow", 9.0!)
        Me.Groupnm2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Groupnm2.Location = New System.Drawing.Point(155, 343)
        Me.Groupnm2.Name = "Groupnm2"
        Me.Groupnm2.ReadOnly = True
        Me.Groupnm2.Size = New System.Drawing.Size(54, 21)
        Me.Groupnm2.TabIndex = 464
        Me.Groupnm2.TabStop = False
        Me.Groupnm2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Groupnm3
        '
        Me.Groupnm3.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Groupnm3.BackColor = System.Drawing.Color.Black
        Me.Groupnm3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Groupnm3.Font = New System.Drawing.Font("Arial Narrow", 9.0!)
        Me.Groupnm3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Groupnm3.Location = New System.Drawing.Point(230, 343)
        Me.Groupnm3.Name = "Groupnm3"
        Me.Groupnm3.ReadOnly = True
        Me.Groupnm3.Size = New System.Drawing.Size(54, 21)
        Me.Groupnm3.TabIndex = 463
        Me.Groupnm3.TabStop = False
        Me.Groupnm3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Groupnm4
        '
        Me.Groupnm4.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Groupnm4.BackColor = System.Drawing.Color.Black
        Me.Groupnm4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Groupnm4.Font = New System.Drawing.Font("Arial Narrow", 9.0!)
        Me.Groupnm4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Groupnm4.Location = New System.Drawing.Point(305, 343)
        Me.Groupnm4.Name = "Groupnm4"
        Me.Groupnm4.ReadOnly = True
        Me.Groupnm4.Size = New System.Drawing.Size(54, 21)
        Me.Groupnm4.TabIndex = 460
        Me.Groupnm4.TabStop = False
        Me.Groupnm4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Groupnm5
        '
        Me.Groupnm5.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Groupnm5.BackColor = System.Drawing.Color.Black
        Me.Groupnm5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Groupnm5.Font = New System.Drawing.Font("Arial Narrow", 9.0!)
        Me.Groupnm5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Groupnm5.Location = New System.Drawing.Point(380, 343)
        Me.Groupnm5.Name = "Groupnm5"
        Me.Groupnm5.ReadOnly = True
        Me.Groupnm5.Size = New System.Drawing.Size(54, 21)
        Me.Groupnm5.TabIndex = 461
        Me.Groupnm5.TabStop = False
        Me.Groupnm5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Groupnm6
        '
        Me.Groupnm6.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Groupnm6.BackColor = System.Drawing.Color.Black
        Me.Groupnm6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Groupnm6.Font = New System.Drawing.Font("Arial Narrow", 9.0!)
        Me.Groupnm6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Groupnm6.Location = New System.Drawing.Point(455, 343)
        Me.Groupnm6.Name = "Groupnm6"
        Me.Groupnm6.ReadOnly = True
        Me.Groupnm6.Size = New System.Drawing.Size(54, 21)
        Me.Groupnm6.TabIndex = 459
        Me.Groupnm6.TabStop = False
        Me.Groupnm6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Groupnm7
        '
        Me.Groupnm7.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Groupnm7.BackColor = System.Drawing.Color.Black
        Me.Groupnm7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Groupnm7.Font = New System.Drawing.Font("Arial Narrow", 9.0!)
        Me.Groupnm7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Groupnm7.Location = New System.Drawing.Point(530, 343)
        Me.Groupnm7.Name = "Groupnm7"
        Me.Groupnm7.ReadOnly = True
        Me.Groupnm7.Size = New System.Drawing.Size(54, 21)
        Me.Groupnm7.TabIndex = 462
        Me.Groupnm7.TabStop = False
        Me.Groupnm7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Groupnm8
        '
        Me.Groupnm8.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Groupnm8.BackColor = System.Drawing.Color.Black
        Me.Groupnm8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Groupnm8.Font = New System.Drawing.Font("Arial Narrow", 9.0!)
        Me.Groupnm8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Groupnm8.Location = New System.Drawing.Point(605, 343)
        Me.Groupnm8.Name = "Groupnm8"
        Me.Groupnm8.ReadOnly = True
        Me.Groupnm8.Size = New System.Drawing.Size(54, 21)
        Me.Groupnm8.TabIndex = 458
        Me.Groupnm8.TabStop = False
        Me.Groupnm8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Loknm16
        '
        Me.Loknm16.BackColor = System.Drawing.Color.Black
        Me.Loknm16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Loknm16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Loknm16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Loknm16.Location = New System.Drawing.Point(80, 270)
        Me.Loknm16.Name = "Loknm16"
        Me.Loknm16.ReadOnly = True
        Me.Loknm16.Size = New System.Drawing.Size(54, 20)
        Me.Loknm16.TabIndex = 446
        Me.Loknm16.TabStop = False
        Me.Loknm16.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Loknm17
        '
        Me.Loknm17.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Loknm17.BackColor = System.Drawing.Color.Black
        Me.Loknm17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Loknm17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Loknm17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Loknm17.Location = New System.Drawing.Point(155, 270)
        Me.Loknm17.Name = "Loknm17"
        Me.Loknm17.ReadOnly = True
        Me.Loknm17.Size = New System.Drawing.Size(54, 20)
        Me.Loknm17.TabIndex = 448
        Me.Loknm17.TabStop = False
        Me.Loknm17.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Loknm21
        '
        Me.Loknm21.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Loknm21.BackColor = System.Drawing.Color.Black
        Me.Loknm21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Loknm21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Loknm21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Loknm21.Location = New System.Drawing.Point(455, 270)
        Me.Loknm21.Name = "Loknm21"
        Me.Loknm21.ReadOnly = True
        Me.Loknm21.Size = New System.Drawing.Size(54, 20)
        Me.Loknm21.TabIndex = 444
        Me.Loknm21.TabStop = False
        Me.Loknm21.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Loknm18
        '
        Me.Loknm18.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Loknm18.BackColor = System.Drawing.Color.Black
        Me.Loknm18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Loknm18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Loknm18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Loknm18.Location = New System.Drawing.Point(230, 270)
        Me.Loknm18.Name = "Loknm18"
        Me.Loknm18.ReadOnly = True
        Me.Loknm18.Size = New System.Drawing.Size(54, 20)
        Me.Loknm18.TabIndex = 447
        Me.Loknm18.TabStop = False
        Me.Loknm18.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Loknm19
        '
        Me.Loknm19.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Loknm19.BackColor = System.Drawing.Color.Black
        Me.Loknm19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Loknm19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Loknm19.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Loknm19.Location = New System.Drawing.Point(305, 270)
        Me.Loknm19.Name = "Loknm19"
        Me.Loknm19.ReadOnly = True
        Me.Loknm19.Size = New System.Drawing.Size(54, 20)
        Me.Loknm19.TabIndex = 449
        Me.Loknm19.TabStop = False
        Me.Loknm19.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Loknm20
        '
        Me.Loknm20.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Loknm20.BackColor = System.Drawing.Color.Black
        Me.Loknm20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Loknm20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Loknm20.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Loknm20.Location = New System.Drawing.Point(380, 270)
        Me.Loknm20.Name = "Loknm20"
        Me.Loknm20.ReadOnly = True
        Me.Loknm20.Size = New System.Drawing.Size(54, 20)
        Me.Loknm20.TabIndex = 445
        Me.Loknm20.TabStop = False
        Me.Loknm20.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Loknm22
        '
        Me.Loknm22.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Loknm22.BackColor = System.Drawing.Color.Black
        Me.Loknm22.Cursor = System.Windows.Forms.Cursors.Default
        Me.Loknm22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Loknm22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Loknm22.Location = New System.Drawing.Point(530, 270)
        Me.Loknm22.Name = "Loknm22"
        Me.Loknm22.ReadOnly = True
        Me.Loknm22.Size = New System.Drawing.Size(54, 20)
        Me.Loknm22.TabIndex = 443
        Me.Loknm22.TabStop = False
        Me.Loknm22.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Loknm23
        '
        Me.Loknm23.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Loknm23.BackColor = System.Drawing.Color.Black
        Me.Loknm23.Cursor = System.Windows.Forms.Cursors.Default
        Me.Loknm23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Loknm23.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Loknm23.Location = New System.Drawing.Point(605, 270)
        Me.Loknm23.Name = "Loknm23"
        Me.Loknm23.ReadOnly = True
        Me.Loknm23.Size = New System.Drawing.Size(54, 20)
        Me.Loknm23.TabIndex = 442
        Me.Loknm23.TabStop = False
        Me.Loknm23.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Loknm24
        '
        Me.Loknm24.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Loknm24.BackColor = System.Drawing.Color.Black
        Me.Loknm24.Cursor = System.Windows.Forms.Cursors.Default
        Me.Loknm24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Loknm24.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Loknm24.Location = New System.Drawing.Point(680, 270)
        Me.Loknm24.Name = "Loknm24"
        Me.Loknm24.ReadOnly = True
        Me.Loknm24.Size = New System.Drawing.Size(54, 20)
        Me.Loknm24.TabIndex = 441
        Me.Loknm24.TabStop = False
        Me.Loknm24.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Loknm25
        '
        Me.Loknm25.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Loknm25.BackColor = System.Drawing.Color.Black
        Me.Loknm25.Cursor = System.Windows.Forms.Cursors.Default
        Me.Loknm25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Loknm25.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Loknm25.Location = New System.Drawing.Point(755, 270)
        Me.Loknm25.Name = "Loknm25"
        Me.Loknm25.ReadOnly = True
        Me.Loknm25.Size = New System.Drawing.Size(54, 20)
        Me.Loknm25.TabIndex = 440
        Me.Loknm25.TabStop = False
        Me.Loknm25.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Loknm28
        '
        Me.Loknm28.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Loknm28.BackColor = System.Drawing.Color.Black
        Me.Loknm28.Cursor = System.Windows.Forms.Cursors.Default
        Me.Loknm28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Loknm28.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Loknm28.Location = New System.Drawing.Point(980, 270)
        Me.Loknm28.Name = "Loknm28"
        Me.Loknm28.ReadOnly = True
        Me.Loknm28.Size = New System.Drawing.Size(54, 20)
        Me.Loknm28.TabIndex = 437
        Me.Loknm28.TabStop = False
        Me.Loknm28.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Loknm26
        '
        Me.Loknm26.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Loknm26.BackColor = System.Drawing.Color.Black
        Me.Loknm26.Cursor = System.Windows.Forms.Cursors.Default
        Me.Loknm26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Loknm26.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Loknm26.Location = New System.Drawing.Point(830, 270)
        Me.Loknm26.Name = "Loknm26"
        Me.Loknm26.ReadOnly = True
        Me.Loknm26.Size = New System.Drawing.Size(54, 20)
        Me.Loknm26.TabIndex = 438
        Me.Loknm26.TabStop = False
        Me.Loknm26.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Loknm29
        '
        Me.Loknm29.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Loknm29.BackColor = System.Drawing.Color.Black
        Me.Loknm29.Cursor = System.Windows.Forms.Cursors.Default
        Me.Loknm29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Loknm29.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Loknm29.Location = New System.Drawing.Point(1055, 270)
        Me.Loknm29.Name = "Loknm29"
        Me.Loknm29.ReadOnly = True
        Me.Loknm29.Size = New System.Drawing.Size(54, 20)
        Me.Loknm29.TabIndex = 436
        Me.Loknm29.TabStop = False
        Me.Loknm29.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Loknm27
        '
        Me.Loknm27.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Loknm27.BackColor = System.Drawing.Color.Black
        Me.Loknm27.Cursor = System.Windows.Forms.Cursors.Default
        Me.Loknm27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Loknm27.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Loknm27.Location = New System.Drawing.Point(905, 270)
        Me.Loknm27.Name = "Loknm27"
        Me.Loknm27.ReadOnly = True
        Me.Loknm27.Size = New System.Drawing.Size(54, 20)
        Me.Loknm27.TabIndex = 439
        Me.Loknm27.TabStop = False
        Me.Loknm27.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Loknm1
        '
        Me.Loknm1.BackColor = System.Drawing.Color.Black
        Me.Loknm1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Loknm1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Loknm1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Loknm1.Location = New System.Drawing.Point(80, 165)
        Me.Loknm1.Name = "Loknm1"
        Me.Loknm1.ReadOnly = True
        Me.Loknm1.Size = New System.Drawing.Size(54, 20)
        Me.Loknm1.TabIndex = 431
        Me.Loknm1.TabStop = False
        Me.Loknm1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Loknm2
        '
        Me.Loknm2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Loknm2.BackColor = System.Drawing.Color.Black
        Me.Loknm2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Loknm2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Loknm2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Loknm2.Location = New System.Drawing.Point(158, 165)
        Me.Loknm2.Name = "Loknm2"
        Me.Loknm2.ReadOnly = True
        Me.Loknm2.Size = New System.Drawing.Size(54, 20)
        Me.Loknm2.TabIndex = 433
        Me.Loknm2.TabStop = False
        Me.Loknm2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Loknm3
        '
        Me.Loknm3.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Loknm3.BackColor = System.Drawing.Color.Black
        Me.Loknm3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Loknm3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Loknm3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Loknm3.Location = New System.Drawing.Point(233, 165)
        Me.Loknm3.Name = "Loknm3"
        Me.Loknm3.ReadOnly = True
        Me.Loknm3.Size = New System.Drawing.Size(54, 20)
        Me.Loknm3.TabIndex = 432
        Me.Loknm3.TabStop = False
        Me.Loknm3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Loknm30
        '
        Me.Loknm30.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Loknm30.BackColor = System.Drawing.Color.Black
        Me.Loknm30.Cursor = System.Windows.Forms.Cursors.Default
        Me.Loknm30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Loknm30.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Loknm30.Location = New System.Drawing.Point(1130, 270)
        Me.Loknm30.Name = "Loknm30"
        Me.Loknm30.ReadOnly = True
        Me.Loknm30.Size = New System.Drawing.Size(54, 20)
        Me.Loknm30.TabIndex = 435
        Me.Loknm30.TabStop = False
        Me.Loknm30.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Loknm5
        '
        Me.Loknm5.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Loknm5.BackColor = System.Drawing.Color.Black
        Me.Loknm5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Loknm5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Loknm5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Loknm5.Location = New System.Drawing.Point(383, 165)
        Me.Loknm5.Name = "Loknm5"
        Me.Loknm5.ReadOnly = True
        Me.Loknm5.Size = New System.Drawing.Size(54, 20)
        Me.Loknm5.TabIndex = 430
        Me.Loknm5.TabStop = False
        Me.Loknm5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Loknm4
        '
        Me.Loknm4.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Loknm4.BackColor = System.Drawing.Color.Black
        Me.Loknm4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Loknm4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Loknm4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Loknm4.Location = New System.Drawing.Point(308, 165)
        Me.Loknm4.Name = "Loknm4"
        Me.Loknm4.ReadOnly = True
        Me.Loknm4.Size = New System.Drawing.Size(54, 20)
        Me.Loknm4.TabIndex = 434
        Me.Loknm4.TabStop = False
        Me.Loknm4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Loknm6
        '
        Me.Loknm6.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Loknm6.BackColor = System.Drawing.Color.Black
        Me.Loknm6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Loknm6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Loknm6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Loknm6.Location = New System.Drawing.Point(458, 165)
        Me.Loknm6.Name = "Loknm6"
        Me.Loknm6.ReadOnly = True
        Me.Loknm6.Size = New System.Drawing.Size(54, 20)
        Me.Loknm6.TabIndex = 429
        Me.Loknm6.TabStop = False
        Me.Loknm6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Loknm7
        '
        Me.Loknm7.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Loknm7.BackColor = System.Drawing.Color.Black
        Me.Loknm7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Loknm7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Loknm7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Loknm7.Location = New System.Drawing.Point(533, 165)
        Me.Loknm7.Name = "Loknm7"
        Me.Loknm7.ReadOnly = True
        Me.Loknm7.Size = New System.Drawing.Size(54, 20)
        Me.Loknm7.TabIndex = 428
        Me.Loknm7.TabStop = False
        Me.Loknm7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Loknm8
        '
        Me.Loknm8.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Loknm8.BackColor = System.Drawing.Color.Black
        Me.Loknm8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Loknm8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Loknm8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Loknm8.Location = New System.Drawing.Point(608, 165)
        Me.Loknm8.Name = "Loknm8"
        Me.Loknm8.ReadOnly = True
        Me.Loknm8.Size = New System.Drawing.Size(54, 20)
        Me.Loknm8.TabIndex = 427
        Me.Loknm8.TabStop = False
        Me.Loknm8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Loknm9
        '
        Me.Loknm9.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Loknm9.BackColor = System.Drawing.Color.Black
        Me.Loknm9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Loknm9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Loknm9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Loknm9.Location = New System.Drawing.Point(683, 165)
        Me.Loknm9.Name = "Loknm9"
        Me.Loknm9.ReadOnly = True
        Me.Loknm9.Size = New System.Drawing.Size(54, 20)
        Me.Loknm9.TabIndex = 426
        Me.Loknm9.TabStop = False
        Me.Loknm9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Loknm10
        '
        Me.Loknm10.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Loknm10.BackColor = System.Drawing.Color.Black
        Me.Loknm10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Loknm10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Loknm10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Loknm10.Location = New System.Drawing.Point(758, 165)
        Me.Loknm10.Name = "Loknm10"
        Me.Loknm10.ReadOnly = True
        Me.Loknm10.Size = New System.Drawing.Size(54, 20)
        Me.Loknm10.TabIndex = 425
        Me.Loknm10.TabStop = False
        Me.Loknm10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Loknm12
        '
        Me.Loknm12.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Loknm12.BackColor = System.Drawing.Color.Black
        Me.Loknm12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Loknm12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Loknm12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Loknm12.Location = New System.Drawing.Point(908, 165)
        Me.Loknm12.Name = "Loknm12"
        Me.Loknm12.ReadOnly = True
        Me.Loknm12.Size = New System.Drawing.Size(54, 20)
        Me.Loknm12.TabIndex = 423
        Me.Loknm12.TabStop = False
        Me.Loknm12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Loknm13
        '
        Me.Loknm13.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Loknm13.BackColor = System.Drawing.Color.Black
        Me.Loknm13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Loknm13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Loknm13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Loknm13.Location = New System.Drawing.Point(983, 165)
        Me.Loknm13.Name = "Loknm13"
        Me.Loknm13.ReadOnly = True
        Me.Loknm13.Size = New System.Drawing.Size(54, 20)
        Me.Loknm13.TabIndex = 422
        Me.Loknm13.TabStop = False
        Me.Loknm13.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Loknm14
        '
        Me.Loknm14.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Loknm14.BackColor = System.Drawing.Color.Black
        Me.Loknm14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Loknm14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Loknm14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Loknm14.Location = New System.Drawing.Point(1058, 165)
        Me.Loknm14.Name = "Loknm14"
        Me.Loknm14.ReadOnly = True
        Me.Loknm14.Size = New System.Drawing.Size(54, 20)
        Me.Loknm14.TabIndex = 421
        Me.Loknm14.TabStop = False
        Me.Loknm14.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Loknm11
        '
        Me.Loknm11.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Loknm11.BackColor = System.Drawing.Color.Black
        Me.Loknm11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Loknm11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Loknm11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Loknm11.Location = New System.Drawing.Point(833, 165)
        Me.Loknm11.Name = "Loknm11"
        Me.Loknm11.ReadOnly = True
        Me.Loknm11.Size = New System.Drawing.Size(54, 20)
        Me.Loknm11.TabIndex = 424
        Me.Loknm11.TabStop = False
        Me.Loknm11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Loknm15
        '
        Me.Loknm15.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Loknm15.BackColor = System.Drawing.Color.Black
        Me.Loknm15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Loknm15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Loknm15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Loknm15.Location = New System.Drawing.Point(1130, 165)
        Me.Loknm15.Name = "Loknm15"
        Me.Loknm15.ReadOnly = True
        Me.Loknm15.Size = New System.Drawing.Size(54, 20)
        Me.Loknm15.TabIndex = 420
        Me.Loknm15.TabStop = False
        Me.Loknm15.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LedTimer
        '
        Me.LedTimer.Enabled = True
        Me.LedTimer.Interval = 300
        '
        'SecondsTimer
        '
        Me.SecondsTimer.Interval = 1000
        '
        'DblClickTimer
        '
        Me.DblClickTimer.Interval = 300
        '
        'ServerTXTimer
        '
        Me.ServerTXTimer.Enabled = True
        Me.ServerTXTimer.Interval = 50
        '
        'ServerRXTimer
        '
        Me.ServerRXTimer.Enabled = True
        Me.ServerRXTimer.Interval = 50
        '
        'StatusTimer
        '
        Me.StatusTimer.Interval = 15000
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "SHP-8 Plus"
        '
        'CloseButon
        '
        Me.CloseButon.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CloseButon.AutoSize = True
        Me.CloseButon.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.CloseButon.FlatAppearance.BorderSize = 0
        Me.CloseButon.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.CloseButon.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.CloseButon.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CloseButon.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.CloseButon.ForeColor = System.Drawing.Color.Blue
        Me.CloseButon.Image = My.Resources.Resources.Afsluiten
        Me.CloseButon.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CloseButon.Location = New System.Drawing.Point(1168, 5)
        Me.CloseButon.Margin = New System.Windows.Forms.Padding(0)
        Me.CloseButon.Name = "CloseButon"
        Me.CloseButon.Size = New System.Drawing.Size(94, 65)
        Me.CloseButon.TabIndex = 502
        Me.CloseButon.UseVisualStyleBackColor = False
        '
        'InfoButton
        '
        Me.InfoButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InfoButton.AutoSize = True
        Me.InfoButton.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.InfoButton.FlatAppearance.BorderSize = 0
        Me.InfoButton.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.InfoButton.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.InfoButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.InfoButton.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.InfoButton.ForeColor = System.Drawing.Color.Blue
        Me.InfoButton.Image = My.Resources.Resources.Info
        Me.InfoButton.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.InfoButton.Location = New System.Drawing.Point(1077, 5)
        Me.InfoButton.Margin = New System.Windows.Forms.Padding(0)
        Me.InfoButton.Name = "InfoButton"
        Me.InfoButton.Size = New System.Drawing.Size(94, 65)
        Me.InfoButton.TabIndex = 501
        Me.InfoButton.UseVisualStyleBackColor = False
        '
        'SyncStatusPicture
        '
        Me.SyncStatusPicture.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.SyncStatusPicture.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.SyncStatusPicture.Location = New System.Drawing.Point(844, 496)
        Me.SyncStatusPicture.Name = "SyncStatusPicture"
        Me.SyncStatusPicture.Size = New System.Drawing.Size(40, 40)
        Me.SyncStatusPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.SyncStatusPicture.TabIndex = 499
        Me.SyncStatusPicture.TabStop = False
        Me.SyncStatusPicture.Visible = False
        '
        'OrganisatiePic
        '
        Me.OrganisatiePic.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OrganisatiePic.BackColor = System.Drawing.Color.Transparent
        Me.OrganisatiePic.BackgroundImage = CType(resources.GetObject("OrganisatiePic.BackgroundImage"), System.Drawing.Image)
        Me.OrganisatiePic.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.OrganisatiePic.ErrorImage = CType(resources.GetObject("OrganisatiePic.ErrorImage"), System.Drawing.Image)
        Me.OrganisatiePic.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OrganisatiePic.Location = New System.Drawing.Point(293, 9)
        Me.OrganisatiePic.Name = "OrganisatiePic"
        Me.OrganisatiePic.Size = New System.Drawing.Size(694, 59)
        Me.OrganisatiePic.TabIndex = 486
        Me.OrganisatiePic.TabStop = False
        '
        'CLLedOn2
        '
        Me.CLLedOn2.Image = CType(resources.GetObject("CLLedOn2.Image"), System.Drawing.Image)
        Me.CLLedOn2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CLLedOn2.InitialImage = CType(resources.GetObject("CLLedOn2.InitialImage"), System.Drawing.Image)
        Me.CLLedOn2.Location = New System.Drawing.Point(47, 45)
        Me.CLLedOn2.Name = "CLLedOn2"
        Me.CLLedOn2.Size = New System.Drawing.Size(18, 15)
        Me.CLLedOn2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.CLLedOn2.TabIndex = 492
        Me.CLLedOn2.TabStop = False
        Me.CLLedOn2.Visible = False
        '
        'InterfaceLed2
        '
        Me.InterfaceLed2.Image = CType(resources.GetObject("InterfaceLed2.Image"), System.Drawing.Image)
        Me.InterfaceLed2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.InterfaceLed2.Location = New System.Drawing.Point(245, 45)
        Me.InterfaceLed2.Name = "InterfaceLed2"
        Me.InterfaceLed2.Size = New System.Drawing.Size(38, 15)
        Me.InterfaceLed2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.InterfaceLed2.TabIndex = 498
        Me.InterfaceLed2.TabStop = False
        Me.InterfaceLed2.Visible = False
        '
        'ServerTXLedOn
        '
        Me.ServerTXLedOn.Image = CType(resources.GetObject("ServerTXLedOn.Image"), System.Drawing.Image)
        Me.ServerTXLedOn.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ServerTXLedOn.Location = New System.Drawing.Point(154, 45)
        Me.ServerTXLedOn.Name = "ServerTXLedOn"
        Me.ServerTXLedOn.Size = New System.Drawing.Size(36, 15)
        Me.ServerTXLedOn.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ServerTXLedOn.TabIndex = 496
        Me.ServerTXLedOn.TabStop = False
        Me.ServerTXLedOn.Visible = False
        '
        'InterfaceLed1
        '
        Me.InterfaceLed1.Enabled = False
        Me.InterfaceLed1.Image = CType(resources.GetObject("InterfaceLed1.Image"), System.Drawing.Image)
        Me.InterfaceLed1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.InterfaceLed1.Location = New System.Drawing.Point(209, 45)
        Me.InterfaceLed1.Name = "InterfaceLed1"
        Me.InterfaceLed1.Size = New System.Drawing.Size(38, 15)
        Me.InterfaceLed1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.InterfaceLed1.TabIndex = 497
        Me.InterfaceLed1.TabStop = False
        Me.InterfaceLed1.Visible = False
        '
        'ServerRXLedOn
        '
        Me.ServerRXLedOn.Image = CType(resources.GetObject("ServerRXLedOn.Image"), System.Drawing.Image)
        Me.ServerRXLedOn.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ServerRXLedOn.Location = New System.Drawing.Point(119, 45)
        Me.ServerRXLedOn.Name = "ServerRXLedOn"
        Me.ServerRXLedOn.Size = New System.Drawing.Size(36, 15)
        Me.ServerRXLedOn.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.ServerRXLedOn.TabIndex = 495
        Me.ServerRXLedOn.TabStop = False
        Me.ServerRXLedOn.Visible = False
        '
        'CLLedOn3
        '
        Me.CLLedOn3.Image = CType(resources.GetObject("CLLedOn3.Image"), System.Drawing.Image)
        Me.CLLedOn3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CLLedOn3.InitialImage = CType(resources.GetObject("CLLedOn3.InitialImage"), System.Drawing.Image)
        Me.CLLedOn3.Location = New System.Drawing.Point(66, 45)
        Me.CLLedOn3.Name = "CLLedOn3"
        Me.CLLedOn3.Size = New System.Drawing.Size(18, 15)
        Me.CLLedOn3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.CLLedOn3.TabIndex = 493
        Me.CLLedOn3.TabStop = False
        Me.CLLedOn3.Visible = False
        '
        'CLLedOn4
        '
        Me.CLLedOn4.Image = CType(resources.GetObject("CLLedOn4.Image"), System.Drawing.Image)
        Me.CLLedOn4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CLLedOn4.InitialImage = CType(resources.GetObject("CLLedOn4.InitialImage"), System.Drawing.Image)
        Me.CLLedOn4.Location = New System.Drawing.Point(84, 45)
        Me.CLLedOn4.Name = "CLLedOn4"
        Me.CLLedOn4.Size = New System.Drawing.Size(18, 15)
        Me.CLLedOn4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.CLLedOn4.TabIndex = 494
        Me.CLLedOn4.TabStop = False
        Me.CLLedOn4.Visible = False
        '
        'CLLedOn1
        '
        Me.CLLedOn1.Image = CType(resources.GetObject("CLLedOn1.Image"), System.Drawing.Image)
        Me.CLLedOn1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CLLedOn1.Location = New System.Drawing.Point(29, 45)
        Me.CLLedOn1.Name = "CLLedOn1"
        Me.CLLedOn1.Size = New System.Drawing.Size(18, 15)
        Me.CLLedOn1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.CLLedOn1.TabIndex = 491
        Me.CLLedOn1.TabStop = False
        Me.CLLedOn1.Visible = False
        '
        'ClientActivePicture
        '
        Me.ClientActivePicture.AutoSize = True
        Me.ClientActivePicture.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.ClientActivePicture.FlatAppearance.BorderSize = 0
        Me.ClientActivePicture.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.ClientActivePicture.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.ClientActivePicture.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ClientActivePicture.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.ClientActivePicture.ForeColor = System.Drawing.Color.Blue
        Me.ClientActivePicture.Image = CType(resources.GetObject("ClientActivePicture.Image"), System.Drawing.Image)
        Me.ClientActivePicture.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ClientActivePicture.Location = New System.Drawing.Point(17, 5)
        Me.ClientActivePicture.Margin = New System.Windows.Forms.Padding(0)
        Me.ClientActivePicture.Name = "ClientActivePicture"
        Me.ClientActivePicture.Size = New System.Drawing.Size(94, 65)
        Me.ClientActivePicture.TabIndex = 489
        Me.ClientActivePicture.UseVisualStyleBackColor = False
        '
        'ServerDataPicture
        '
        Me.ServerDataPicture.AutoSize = True
        Me.ServerDataPicture.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.ServerDataPicture.FlatAppearance.BorderSize = 0
        Me.ServerDataPicture.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.ServerDataPicture.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.ServerDataPicture.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ServerDataPicture.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.ServerDataPicture.ForeColor = System.Drawing.Color.Blue
        Me.ServerDataPicture.Image = CType(resources.GetObject("ServerDataPicture.Image"), System.Drawing.Image)
        Me.ServerDataPicture.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ServerDataPicture.Location = New System.Drawing.Point(107, 5)
        Me.ServerDataPicture.Margin = New System.Windows.Forms.Padding(0)
        Me.ServerDataPicture.Name = "ServerDataPicture"
        Me.ServerDataPicture.Size = New System.Drawing.Size(94, 65)
        Me.ServerDataPicture.TabIndex = 490
        Me.ServerDataPicture.UseVisualStyleBackColor = False
        '
        'SystemBusyPcture
        '
        Me.SystemBusyPcture.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SystemBusyPcture.AutoSize = True
        Me.SystemBusyPcture.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.SystemBusyPcture.FlatAppearance.BorderSize = 0
        Me.SystemBusyPcture.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.SystemBusyPcture.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.SystemBusyPcture.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SystemBusyPcture.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.SystemBusyPcture.ForeColor = System.Drawing.Color.Blue
        Me.SystemBusyPcture.Image = My.Resources.Resources.SystemBusyLedOff
        Me.SystemBusyPcture.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.SystemBusyPcture.Location = New System.Drawing.Point(985, 5)
        Me.SystemBusyPcture.Margin = New System.Windows.Forms.Padding(0)
        Me.SystemBusyPcture.Name = "SystemBusyPcture"
        Me.SystemBusyPcture.Size = New System.Drawing.Size(94, 65)
        Me.SystemBusyPcture.TabIndex = 487
        Me.SystemBusyPcture.UseVisualStyleBackColor = False
        '
        'DataLed
        '
        Me.DataLed.AutoSize = True
        Me.DataLed.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.DataLed.FlatAppearance.BorderSize = 0
        Me.DataLed.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.DataLed.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.DataLed.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DataLed.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.DataLed.ForeColor = System.Drawing.Color.Blue
        Me.DataLed.Image = CType(resources.GetObject("DataLed.Image"), System.Drawing.Image)
        Me.DataLed.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DataLed.Location = New System.Drawing.Point(198, 5)
        Me.DataLed.Margin = New System.Windows.Forms.Padding(0)
        Me.DataLed.Name = "DataLed"
        Me.DataLed.Size = New System.Drawing.Size(94, 65)
        Me.DataLed.TabIndex = 488
        Me.DataLed.UseVisualStyleBackColor = False
        '
        'RightPage
        '
        Me.RightPage.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RightPage.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.RightPage.FlatAppearance.BorderColor = System.Drawing.Color.DarkGray
        Me.RightPage.FlatAppearance.BorderSize = 3
        Me.RightPage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RightPage.Image = CType(resources.GetObject("RightPage.Image"), System.Drawing.Image)
        Me.RightPage.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RightPage.Location = New System.Drawing.Point(1210, 93)
        Me.RightPage.Margin = New System.Windows.Forms.Padding(0)
        Me.RightPage.Name = "RightPage"
        Me.RightPage.Size = New System.Drawing.Size(37, 197)
        Me.RightPage.TabIndex = 475
        Me.RightPage.UseVisualStyleBackColor = True
        '
        'PictureBox67
        '
        Me.PictureBox67.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox67.BackColor = System.Drawing.Color.LightGray
        Me.PictureBox67.Image = CType(resources.GetObject("PictureBox67.Image"), System.Drawing.Image)
        Me.PictureBox67.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.PictureBox67.Location = New System.Drawing.Point(33, 296)
        Me.PictureBox67.Name = "PictureBox67"
        Me.PictureBox67.Size = New System.Drawing.Size(1213, 3)
        Me.PictureBox67.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox67.TabIndex = 476
        Me.PictureBox67.TabStop = False
        '
        'GroupPic15
        '
        Me.GroupPic15.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupPic15.BackColor = System.Drawing.Color.White
        Me.GroupPic15.BackgroundImage = CType(resources.GetObject("GroupPic15.BackgroundImage"), System.Drawing.Image)
        Me.GroupPic15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GroupPic15.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.GroupPic15.Location = New System.Drawing.Point(1130, 306)
        Me.GroupPic15.Name = "GroupPic15"
        Me.GroupPic15.Size = New System.Drawing.Size(54, 36)
        Me.GroupPic15.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.GroupPic15.TabIndex = 479
        Me.GroupPic15.TabStop = False
        '
        'GroupPic14
        '
        Me.GroupPic14.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.GroupPic14.BackColor = System.Drawing.Color.White
        Me.GroupPic14.BackgroundImage = CType(resources.GetObject("GroupPic14.BackgroundImage"), System.Drawing.Image)
        Me.GroupPic14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GroupPic14.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.GroupPic14.Location = New System.Drawing.Point(1055, 306)
        Me.GroupPic14.Name = "GroupPic14"
        Me.GroupPic14.Size = New System.Drawing.Size(54, 36)
        Me.GroupPic14.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.GroupPic14.TabIndex = 478
        Me.GroupPic14.TabStop = False
        '
        'GroupPic13
        '
        Me.GroupPic13.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.GroupPic13.BackColor = System.Drawing.Color.White
        Me.GroupPic13.BackgroundImage = CType(resources.GetObject("GroupPic13.BackgroundImage"), System.Drawing.Image)
        Me.GroupPic13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GroupPic13.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.GroupPic13.Location = New System.Drawing.Point(980, 306)
        Me.GroupPic13.Name = "GroupPic13"
        Me.GroupPic13.Size = New System.Drawing.Size(54, 36)
        Me.GroupPic13.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.GroupPic13.TabIndex = 477
        Me.GroupPic13.TabStop = False
        '
        'LeftPage
        '
        Me.LeftPage.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.LeftPage.FlatAppearance.BorderColor = System.Drawing.Color.DarkGray
        Me.LeftPage.FlatAppearance.BorderSize = 3
        Me.LeftPage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LeftPage.Image = CType(resources.GetObject("LeftPage.Image"), System.Drawing.Image)
        Me.LeftPage.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LeftPage.Location = New System.Drawing.Point(34, 92)
        Me.LeftPage.Margin = New System.Windows.Forms.Padding(0)
        Me.LeftPage.Name = "LeftPage"
        Me.LeftPage.Size = New System.Drawing.Size(37, 198)
        Me.LeftPage.TabIndex = 474
        Me.LeftPage.UseVisualStyleBackColor = True
        '
        'GroupPic1
        '
        Me.GroupPic1.BackColor = System.Drawing.Color.White
        Me.GroupPic1.BackgroundImage = CType(resources.GetObject("GroupPic1.BackgroundImage"), System.Drawing.Image)
        Me.GroupPic1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GroupPic1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.GroupPic1.Location = New System.Drawing.Point(80, 306)
        Me.GroupPic1.Margin = New System.Windows.Forms.Padding(0)
        Me.GroupPic1.Name = "GroupPic1"
        Me.GroupPic1.Size = New System.Drawing.Size(54, 36)
        Me.GroupPic1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.GroupPic1.TabIndex = 454
        Me.GroupPic1.TabStop = False
        '
        'LokPic14
        '
        Me.LokPic14.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.LokPic14.BackColor = System.Drawing.Color.White
        Me.LokPic14.BackgroundImage = CType(resources.GetObject("LokPic14.BackgroundImage"), System.Drawing.Image)
        Me.LokPic14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LokPic14.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LokPic14.InitialImage = CType(resources.GetObject("LokPic14.InitialImage"), System.Drawing.Image)
        Me.LokPic14.Location = New System.Drawing.Point(1055, 92)
        Me.LokPic14.Name = "LokPic14"
        Me.LokPic14.Size = New System.Drawing.Size(54, 72)
        Me.LokPic14.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.LokPic14.TabIndex = 372
        Me.LokPic14.TabStop = False
        '
        'GroupPic12
        '
        Me.GroupPic12.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.GroupPic12.BackColor = System.Drawing.Color.White
        Me.GroupPic12.BackgroundImage = CType(resources.GetObject("GroupPic12.BackgroundImage"), System.Drawing.Image)
        Me.GroupPic12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GroupPic12.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.GroupPic12.Location = New System.Drawing.Point(905, 306)
        Me.GroupPic12.Name = "GroupPic12"
        Me.GroupPic12.Size = New System.Drawing.Size(54, 36)
        Me.GroupPic12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.GroupPic12.TabIndex = 469
        Me.GroupPic12.TabStop = False
        '
        'GroupPic11
        '
        Me.GroupPic11.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.GroupPic11.BackColor = System.Drawing.Color.White
        Me.GroupPic11.BackgroundImage = CType(resources.GetObject("GroupPic11.BackgroundImage"), System.Drawing.Image)
        Me.GroupPic11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GroupPic11.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.GroupPic11.Location = New System.Drawing.Point(830, 306)
        Me.GroupPic11.Name = "GroupPic11"
        Me.GroupPic11.Size = New System.Drawing.Size(54, 36)
        Me.GroupPic11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.GroupPic11.TabIndex = 468
        Me.GroupPic11.TabStop = False
        '
        'GroupPic10
        '
        Me.GroupPic10.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.GroupPic10.BackColor = System.Drawing.Color.White
        Me.GroupPic10.BackgroundImage = CType(resources.GetObject("GroupPic10.BackgroundImage"), System.Drawing.Image)
        Me.GroupPic10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GroupPic10.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.GroupPic10.Location = New System.Drawing.Point(755, 306)
        Me.GroupPic10.Name = "GroupPic10"
        Me.GroupPic10.Size = New System.Drawing.Size(54, 36)
        Me.GroupPic10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.GroupPic10.TabIndex = 467
        Me.GroupPic10.TabStop = False
        '
        'GroupPic9
        '
        Me.GroupPic9.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.GroupPic9.BackColor = System.Drawing.Color.White
        Me.GroupPic9.BackgroundImage = CType(resources.GetObject("GroupPic9.BackgroundImage"), System.Drawing.Image)
        Me.GroupPic9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GroupPic9.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.GroupPic9.Location = New System.Drawing.Point(680, 306)
        Me.GroupPic9.Name = "GroupPic9"
        Me.GroupPic9.Size = New System.Drawing.Size(54, 36)
        Me.GroupPic9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.GroupPic9.TabIndex = 466
        Me.GroupPic9.TabStop = False
        '
        'LokPic6
        '
        Me.LokPic6.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.LokPic6.BackColor = System.Drawing.Color.White
        Me.LokPic6.BackgroundImage = CType(resources.GetObject("LokPic6.BackgroundImage"), System.Drawing.Image)
        Me.LokPic6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LokPic6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LokPic6.InitialImage = CType(resources.GetObject("LokPic6.InitialImage"), System.Drawing.Image)
        Me.LokPic6.Location = New System.Drawing.Point(455, 92)
        Me.LokPic6.Name = "LokPic6"
        Me.LokPic6.Size = New System.Drawing.Size(54, 72)
        Me.LokPic6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.LokPic6.TabIndex = 364
        Me.LokPic6.TabStop = False
        '
        'GroupPic2
        '
        Me.GroupPic2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.GroupPic2.BackColor = System.Drawing.Color.White
        Me.GroupPic2.BackgroundImage = CType(resources.GetObject("GroupPic2.BackgroundImage"), System.Drawing.Image)
        Me.GroupPic2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GroupPic2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.GroupPic2.Location = New System.Drawing.Point(155, 306)
        Me.GroupPic2.Name = "GroupPic2"
        Me.GroupPic2.Size = New System.Drawing.Size(54, 36)
        Me.GroupPic2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.GroupPic2.TabIndex = 456
        Me.GroupPic2.TabStop = False
        '
        'GroupPic3
        '
        Me.GroupPic3.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.GroupPic3.BackColor = System.Drawing.Color.White
        Me.GroupPic3.BackgroundImage = CType(resources.GetObject("GroupPic3.BackgroundImage"), System.Drawing.Image)
        Me.GroupPic3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GroupPic3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.GroupPic3.Location = New System.Drawing.Point(230, 306)
        Me.GroupPic3.Name = "GroupPic3"
        Me.GroupPic3.Size = New System.Drawing.Size(54, 36)
        Me.GroupPic3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.GroupPic3.TabIndex = 457
        Me.GroupPic3.TabStop = False
        '
        'GroupPic4
        '
        Me.GroupPic4.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.GroupPic4.BackColor = System.Drawing.Color.White
        Me.GroupPic4.BackgroundImage = CType(resources.GetObject("GroupPic4.BackgroundImage"), System.Drawing.Image)
        Me.GroupPic4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GroupPic4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.GroupPic4.Location = New System.Drawing.Point(305, 306)
        Me.GroupPic4.Name = "GroupPic4"
        Me.GroupPic4.Size = New System.Drawing.Size(54, 36)
        Me.GroupPic4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.GroupPic4.TabIndex = 455
        Me.GroupPic4.TabStop = False
        '
        'GroupPic5
        '
        Me.GroupPic5.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.GroupPic5.BackColor = System.Drawing.Color.White
        Me.GroupPic5.BackgroundImage = CType(resources.GetObject("GroupPic5.BackgroundImage"), System.Drawing.Image)
        Me.GroupPic5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GroupPic5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.GroupPic5.Location = New System.Drawing.Point(380, 306)
        Me.GroupPic5.Name = "GroupPic5"
        Me.GroupPic5.Size = New System.Drawing.Size(54, 36)
        Me.GroupPic5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.GroupPic5.TabIndex = 453
        Me.GroupPic5.TabStop = False
        '
        'GroupPic6
        '
        Me.GroupPic6.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.GroupPic6.BackColor = System.Drawing.Color.White
        Me.GroupPic6.BackgroundImage = CType(resources.GetObject("GroupPic6.BackgroundImage"), System.Drawing.Image)
        Me.GroupPic6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GroupPic6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.GroupPic6.Location = New System.Drawing.Point(455, 306)
        Me.GroupPic6.Name = "GroupPic6"
        Me.GroupPic6.Size = New System.Drawing.Size(54, 36)
        Me.GroupPic6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.GroupPic6.TabIndex = 452
        Me.GroupPic6.TabStop = False
        '
        'GroupPic7
        '
        Me.GroupPic7.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.GroupPic7.BackColor = System.Drawing.Color.White
        Me.GroupPic7.BackgroundImage = CType(resources.GetObject("GroupPic7.BackgroundImage"), System.Drawing.Image)
        Me.GroupPic7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GroupPic7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.GroupPic7.Location = New System.Drawing.Point(530, 306)
        Me.GroupPic7.Name = "GroupPic7"
        Me.GroupPic7.Size = New System.Drawing.Size(54, 36)
        Me.GroupPic7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.GroupPic7.TabIndex = 451
        Me.GroupPic7.TabStop = False
        '
        'LokPic15
        '
        Me.LokPic15.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LokPic15.BackColor = System.Drawing.Color.White
        Me.LokPic15.BackgroundImage = CType(resources.GetObject("LokPic15.BackgroundImage"), System.Drawing.Image)
        Me.LokPic15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LokPic15.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LokPic15.InitialImage = CType(resources.GetObject("LokPic15.InitialImage"), System.Drawing.Image)
        Me.LokPic15.Location = New System.Drawing.Point(1130, 92)
        Me.LokPic15.Name = "LokPic15"
        Me.LokPic15.Size = New System.Drawing.Size(54, 72)
        Me.LokPic15.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.LokPic15.TabIndex = 373
        Me.LokPic15.TabStop = False
        '
        'LokPic7
        '
        Me.LokPic7.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.LokPic7.BackColor = System.Drawing.Color.White
        Me.LokPic7.BackgroundImage = CType(resources.GetObject("LokPic7.BackgroundImage"), System.Drawing.Image)
        Me.LokPic7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LokPic7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LokPic7.InitialImage = CType(resources.GetObject("LokPic7.InitialImage"), System.Drawing.Image)
        Me.LokPic7.Location = New System.Drawing.Point(530, 92)
        Me.LokPic7.Name = "LokPic7"
        Me.LokPic7.Size = New System.Drawing.Size(54, 72)
        Me.LokPic7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.LokPic7.TabIndex = 365
        Me.LokPic7.TabStop = False
        '
        'GroupPic8
        '
        Me.GroupPic8.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.GroupPic8.BackColor = System.Drawing.Color.White
        Me.GroupPic8.BackgroundImage = CType(resources.GetObject("GroupPic8.BackgroundImage"), System.Drawing.Image)
        Me.GroupPic8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.GroupPic8.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.GroupPic8.Location = New System.Drawing.Point(605, 306)
        Me.GroupPic8.Name = "GroupPic8"
        Me.GroupPic8.Size = New System.Drawing.Size(54, 36)
        Me.GroupPic8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.GroupPic8.TabIndex = 450
        Me.GroupPic8.TabStop = False
        '
        'LokPic13
        '
        Me.LokPic13.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.LokPic13.BackColor = System.Drawing.Color.White
        Me.LokPic13.BackgroundImage = CType(resources.GetObject("LokPic13.BackgroundImage"), System.Drawing.Image)
        Me.LokPic13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LokPic13.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LokPic13.InitialImage = CType(resources.GetObject("LokPic13.InitialImage"), System.Drawing.Image)
        Me.LokPic13.Location = New System.Drawing.Point(980, 92)
        Me.LokPic13.Name = "LokPic13"
        Me.LokPic13.Size = New System.Drawing.Size(54, 72)
        Me.LokPic13.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.LokPic13.TabIndex = 371
        Me.LokPic13.TabStop = False
        '
        'LokPic12
        '
        Me.LokPic12.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.LokPic12.BackColor = System.Drawing.Color.White
        Me.LokPic12.BackgroundImage = CType(resources.GetObject("LokPic12.BackgroundImage"), System.Drawing.Image)
        Me.LokPic12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LokPic12.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LokPic12.InitialImage = CType(resources.GetObject("LokPic12.InitialImage"), System.Drawing.Image)
        Me.LokPic12.Location = New System.Drawing.Point(905, 92)
        Me.LokPic12.Name = "LokPic12"
        Me.LokPic12.Size = New System.Drawing.Size(54, 72)
        Me.LokPic12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.LokPic12.TabIndex = 370
        Me.LokPic12.TabStop = False
        '
        'LokPic11
        '
        Me.LokPic11.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.LokPic11.BackColor = System.Drawing.Color.White
        Me.LokPic11.BackgroundImage = CType(resources.GetObject("LokPic11.BackgroundImage"), System.Drawing.Image)
        Me.LokPic11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LokPic11.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LokPic11.InitialImage = CType(resources.GetObject("LokPic11.InitialImage"), System.Drawing.Image)
        Me.LokPic11.Location = New System.Drawing.Point(830, 92)
        Me.LokPic11.Name = "LokPic11"
        Me.LokPic11.Size = New System.Drawing.Size(54, 72)
        Me.LokPic11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.LokPic11.TabIndex = 369
        Me.LokPic11.TabStop = False
        '
        'LokPic10
        '
        Me.LokPic10.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.LokPic10.BackColor = System.Drawing.Color.White
        Me.LokPic10.BackgroundImage = CType(resources.GetObject("LokPic10.BackgroundImage"), System.Drawing.Image)
        Me.LokPic10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LokPic10.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LokPic10.InitialImage = CType(resources.GetObject("LokPic10.InitialImage"), System.Drawing.Image)
        Me.LokPic10.Location = New System.Drawing.Point(755, 92)
        Me.LokPic10.Name = "LokPic10"
        Me.LokPic10.Size = New System.Drawing.Size(54, 72)
        Me.LokPic10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.LokPic10.TabIndex = 368
        Me.LokPic10.TabStop = False
        '
        'LokPic9
        '
        Me.LokPic9.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.LokPic9.BackColor = System.Drawing.Color.White
        Me.LokPic9.BackgroundImage = CType(resources.GetObject("LokPic9.BackgroundImage"), System.Drawing.Image)
        Me.LokPic9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LokPic9.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LokPic9.InitialImage = CType(resources.GetObject("LokPic9.InitialImage"), System.Drawing.Image)
        Me.LokPic9.Location = New System.Drawing.Point(680, 92)
        Me.LokPic9.Name = "LokPic9"
        Me.LokPic9.Size = New System.Drawing.Size(54, 72)
        Me.LokPic9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.LokPic9.TabIndex = 367
        Me.LokPic9.TabStop = False
        '
        'LokPic8
        '
        Me.LokPic8.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.LokPic8.BackColor = System.Drawing.Color.White
        Me.LokPic8.BackgroundImage = CType(resources.GetObject("LokPic8.BackgroundImage"), System.Drawing.Image)
        Me.LokPic8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LokPic8.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LokPic8.InitialImage = CType(resources.GetObject("LokPic8.InitialImage"), System.Drawing.Image)
        Me.LokPic8.Location = New System.Drawing.Point(605, 92)
        Me.LokPic8.Name = "LokPic8"
        Me.LokPic8.Size = New System.Drawing.Size(54, 72)
        Me.LokPic8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.LokPic8.TabIndex = 366
        Me.LokPic8.TabStop = False
        '
        'LokPic4
        '
        Me.LokPic4.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.LokPic4.BackColor = System.Drawing.Color.White
        Me.LokPic4.BackgroundImage = CType(resources.GetObject("LokPic4.BackgroundImage"), System.Drawing.Image)
        Me.LokPic4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LokPic4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LokPic4.InitialImage = CType(resources.GetObject("LokPic4.InitialImage"), System.Drawing.Image)
        Me.LokPic4.Location = New System.Drawing.Point(305, 92)
        Me.LokPic4.Name = "LokPic4"
        Me.LokPic4.Size = New System.Drawing.Size(54, 72)
        Me.LokPic4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.LokPic4.TabIndex = 362
        Me.LokPic4.TabStop = False
        '
        'LokPic5
        '
        Me.LokPic5.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.LokPic5.BackColor = System.Drawing.Color.White
        Me.LokPic5.BackgroundImage = CType(resources.GetObject("LokPic5.BackgroundImage"), System.Drawing.Image)
        Me.LokPic5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LokPic5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LokPic5.InitialImage = CType(resources.GetObject("LokPic5.InitialImage"), System.Drawing.Image)
        Me.LokPic5.Location = New System.Drawing.Point(380, 92)
        Me.LokPic5.Name = "LokPic5"
        Me.LokPic5.Size = New System.Drawing.Size(54, 72)
        Me.LokPic5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.LokPic5.TabIndex = 363
        Me.LokPic5.TabStop = False
        '
        'LokPic3
        '
        Me.LokPic3.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.LokPic3.BackColor = System.Drawing.Color.White
        Me.LokPic3.BackgroundImage = CType(resources.GetObject("LokPic3.BackgroundImage"), System.Drawing.Image)
        Me.LokPic3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LokPic3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LokPic3.InitialImage = CType(resources.GetObject("LokPic3.InitialImage"), System.Drawing.Image)
        Me.LokPic3.Location = New System.Drawing.Point(230, 92)
        Me.LokPic3.Name = "LokPic3"
        Me.LokPic3.Size = New System.Drawing.Size(54, 72)
        Me.LokPic3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.LokPic3.TabIndex = 361
        Me.LokPic3.TabStop = False
        '
        'LokPic2
        '
        Me.LokPic2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.LokPic2.BackColor = System.Drawing.Color.White
        Me.LokPic2.BackgroundImage = CType(resources.GetObject("LokPic2.BackgroundImage"), System.Drawing.Image)
        Me.LokPic2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LokPic2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LokPic2.InitialImage = CType(resources.GetObject("LokPic2.InitialImage"), System.Drawing.Image)
        Me.LokPic2.Location = New System.Drawing.Point(155, 92)
        Me.LokPic2.Name = "LokPic2"
        Me.LokPic2.Size = New System.Drawing.Size(54, 72)
        Me.LokPic2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.LokPic2.TabIndex = 360
        Me.LokPic2.TabStop = False
        '
        'LokPic1
        '
        Me.LokPic1.BackColor = System.Drawing.Color.White
        Me.LokPic1.BackgroundImage = CType(resources.GetObject("LokPic1.BackgroundImage"), System.Drawing.Image)
        Me.LokPic1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LokPic1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LokPic1.InitialImage = CType(resources.GetObject("LokPic1.InitialImage"), System.Drawing.Image)
        Me.LokPic1.Location = New System.Drawing.Point(80, 92)
        Me.LokPic1.Margin = New System.Windows.Forms.Padding(0)
        Me.LokPic1.Name = "LokPic1"
        Me.LokPic1.Size = New System.Drawing.Size(54, 72)
        Me.LokPic1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.LokPic1.TabIndex = 359
        Me.LokPic1.TabStop = False
        '
        'LokPic27
        '
        Me.LokPic27.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.LokPic27.BackColor = System.Drawing.Color.White
        Me.LokPic27.BackgroundImage = CType(resources.GetObject("LokPic27.BackgroundImage"), System.Drawing.Image)
        Me.LokPic27.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LokPic27.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LokPic27.InitialImage = CType(resources.GetObject("LokPic27.InitialImage"), System.Drawing.Image)
        Me.LokPic27.Location = New System.Drawing.Point(905, 197)
        Me.LokPic27.Name = "LokPic27"
        Me.LokPic27.Size = New System.Drawing.Size(54, 72)
        Me.LokPic27.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.LokPic27.TabIndex = 385
        Me.LokPic27.TabStop = False
        '
        'LokPic18
        '
        Me.LokPic18.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.LokPic18.BackColor = System.Drawing.Color.White
        Me.LokPic18.BackgroundImage = CType(resources.GetObject("LokPic18.BackgroundImage"), System.Drawing.Image)
        Me.LokPic18.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LokPic18.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LokPic18.InitialImage = CType(resources.GetObject("LokPic18.InitialImage"), System.Drawing.Image)
        Me.LokPic18.Location = New System.Drawing.Point(230, 197)
        Me.LokPic18.Name = "LokPic18"
        Me.LokPic18.Size = New System.Drawing.Size(54, 72)
        Me.LokPic18.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.LokPic18.TabIndex = 376
        Me.LokPic18.TabStop = False
        '
        'LokPic21
        '
        Me.LokPic21.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.LokPic21.BackColor = System.Drawing.Color.White
        Me.LokPic21.BackgroundImage = CType(resources.GetObject("LokPic21.BackgroundImage"), System.Drawing.Image)
        Me.LokPic21.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LokPic21.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LokPic21.InitialImage = CType(resources.GetObject("LokPic21.InitialImage"), System.Drawing.Image)
        Me.LokPic21.Location = New System.Drawing.Point(455, 197)
        Me.LokPic21.Name = "LokPic21"
        Me.LokPic21.Size = New System.Drawing.Size(54, 72)
        Me.LokPic21.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.LokPic21.TabIndex = 379
        Me.LokPic21.TabStop = False
        '
        'LokPic29
        '
        Me.LokPic29.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.LokPic29.BackColor = System.Drawing.Color.White
        Me.LokPic29.BackgroundImage = CType(resources.GetObject("LokPic29.BackgroundImage"), System.Drawing.Image)
        Me.LokPic29.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LokPic29.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LokPic29.InitialImage = CType(resources.GetObject("LokPic29.InitialImage"), System.Drawing.Image)
        Me.LokPic29.Location = New System.Drawing.Point(1055, 197)
        Me.LokPic29.Name = "LokPic29"
        Me.LokPic29.Size = New System.Drawing.Size(54, 72)
        Me.LokPic29.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.LokPic29.TabIndex = 387
        Me.LokPic29.TabStop = False
        '
        'LokPic30
        '
        Me.LokPic30.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LokPic30.BackColor = System.Drawing.Color.White
        Me.LokPic30.BackgroundImage = CType(resources.GetObject("LokPic30.BackgroundImage"), System.Drawing.Image)
        Me.LokPic30.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LokPic30.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LokPic30.InitialImage = CType(resources.GetObject("LokPic30.InitialImage"), System.Drawing.Image)
        Me.LokPic30.Location = New System.Drawing.Point(1130, 197)
        Me.LokPic30.Name = "LokPic30"
        Me.LokPic30.Size = New System.Drawing.Size(54, 72)
        Me.LokPic30.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.LokPic30.TabIndex = 388
        Me.LokPic30.TabStop = False
        '
        'LokPic28
        '
        Me.LokPic28.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.LokPic28.BackColor = System.Drawing.Color.White
        Me.LokPic28.BackgroundImage = CType(resources.GetObject("LokPic28.BackgroundImage"), System.Drawing.Image)
        Me.LokPic28.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LokPic28.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LokPic28.InitialImage = CType(resources.GetObject("LokPic28.InitialImage"), System.Drawing.Image)
        Me.LokPic28.Location = New System.Drawing.Point(980, 197)
        Me.LokPic28.Name = "LokPic28"
        Me.LokPic28.Size = New System.Drawing.Size(54, 72)
        Me.LokPic28.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.LokPic28.TabIndex = 386
        Me.LokPic28.TabStop = False
        '
        'LokPic26
        '
        Me.LokPic26.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.LokPic26.BackColor = System.Drawing.Color.White
        Me.LokPic26.BackgroundImage = CType(resources.GetObject("LokPic26.BackgroundImage"), System.Drawing.Image)
        Me.LokPic26.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LokPic26.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LokPic26.InitialImage = CType(resources.GetObject("LokPic26.InitialImage"), System.Drawing.Image)
        Me.LokPic26.Location = New System.Drawing.Point(830, 197)
        Me.LokPic26.Name = "LokPic26"
        Me.LokPic26.Size = New System.Drawing.Size(54, 72)
        Me.LokPic26.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.LokPic26.TabIndex = 384
        Me.LokPic26.TabStop = False
        '
        'LokPic25
        '
        Me.LokPic25.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.LokPic25.BackColor = System.Drawing.Color.White
        Me.LokPic25.BackgroundImage = CType(resources.GetObject("LokPic25.BackgroundImage"), System.Drawing.Image)
        Me.LokPic25.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LokPic25.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LokPic25.InitialImage = CType(resources.GetObject("LokPic25.InitialImage"), System.Drawing.Image)
        Me.LokPic25.Location = New System.Drawing.Point(755, 197)
        Me.LokPic25.Name = "LokPic25"
        Me.LokPic25.Size = New System.Drawing.Size(54, 72)
        Me.LokPic25.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.LokPic25.TabIndex = 383
        Me.LokPic25.TabStop = False
        '
        'LokPic24
        '
        Me.LokPic24.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.LokPic24.BackColor = System.Drawing.Color.White
        Me.LokPic24.BackgroundImage = CType(resources.GetObject("LokPic24.BackgroundImage"), System.Drawing.Image)
        Me.LokPic24.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LokPic24.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LokPic24.InitialImage = CType(resources.GetObject("LokPic24.InitialImage"), System.Drawing.Image)
        Me.LokPic24.Location = New System.Drawing.Point(680, 197)
        Me.LokPic24.Name = "LokPic24"
        Me.LokPic24.Size = New System.Drawing.Size(54, 72)
        Me.LokPic24.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.LokPic24.TabIndex = 382
        Me.LokPic24.TabStop = False
        '
        'LokPic23
        '
        Me.LokPic23.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.LokPic23.BackColor = System.Drawing.Color.White
        Me.LokPic23.BackgroundImage = CType(resources.GetObject("LokPic23.BackgroundImage"), System.Drawing.Image)
        Me.LokPic23.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LokPic23.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LokPic23.InitialImage = CType(resources.GetObject("LokPic23.InitialImage"), System.Drawing.Image)
        Me.LokPic23.Location = New System.Drawing.Point(605, 197)
        Me.LokPic23.Name = "LokPic23"
        Me.LokPic23.Size = New System.Drawing.Size(54, 72)
        Me.LokPic23.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.LokPic23.TabIndex = 381
        Me.LokPic23.TabStop = False
        '
        'LokPic22
        '
        Me.LokPic22.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.LokPic22.BackColor = System.Drawing.Color.White
        Me.LokPic22.BackgroundImage = CType(resources.GetObject("LokPic22.BackgroundImage"), System.Drawing.Image)
        Me.LokPic22.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LokPic22.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LokPic22.InitialImage = CType(resources.GetObject("LokPic22.InitialImage"), System.Drawing.Image)
        Me.LokPic22.Location = New System.Drawing.Point(530, 197)
        Me.LokPic22.Name = "LokPic22"
        Me.LokPic22.Size = New System.Drawing.Size(54, 72)
        Me.LokPic22.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.LokPic22.TabIndex = 380
        Me.LokPic22.TabStop = False
        '
        'LokPic20
        '
        Me.LokPic20.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.LokPic20.BackColor = System.Drawing.Color.White
        Me.LokPic20.BackgroundImage = CType(resources.GetObject("LokPic20.BackgroundImage"), System.Drawing.Image)
        Me.LokPic20.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LokPic20.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LokPic20.InitialImage = CType(resources.GetObject("LokPic20.InitialImage"), System.Drawing.Image)
        Me.LokPic20.Location = New System.Drawing.Point(380, 197)
        Me.LokPic20.Name = "LokPic20"
        Me.LokPic20.Size = New System.Drawing.Size(54, 72)
        Me.LokPic20.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.LokPic20.TabIndex = 378
        Me.LokPic20.TabStop = False
        '
        'LokPic19
        '
        Me.LokPic19.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.LokPic19.BackColor = System.Drawing.Color.White
        Me.LokPic19.BackgroundImage = CType(resources.GetObject("LokPic19.BackgroundImage"), System.Drawing.Image)
        Me.LokPic19.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LokPic19.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LokPic19.InitialImage = CType(resources.GetObject("LokPic19.InitialImage"), System.Drawing.Image)
        Me.LokPic19.Location = New System.Drawing.Point(305, 197)
        Me.LokPic19.Name = "LokPic19"
        Me.LokPic19.Size = New System.Drawing.Size(54, 72)
        Me.LokPic19.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.LokPic19.TabIndex = 377
        Me.LokPic19.TabStop = False
        '
        'LokPic17
        '
        Me.LokPic17.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.LokPic17.BackColor = System.Drawing.Color.White
        Me.LokPic17.BackgroundImage = CType(resources.GetObject("LokPic17.BackgroundImage"), System.Drawing.Image)
        Me.LokPic17.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LokPic17.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LokPic17.InitialImage = CType(resources.GetObject("LokPic17.InitialImage"), System.Drawing.Image)
        Me.LokPic17.Location = New System.Drawing.Point(155, 197)
        Me.LokPic17.Name = "LokPic17"
        Me.LokPic17.Size = New System.Drawing.Size(54, 72)
        Me.LokPic17.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.LokPic17.TabIndex = 375
        Me.LokPic17.TabStop = False
        '
        'LokPic16
        '
        Me.LokPic16.BackColor = System.Drawing.Color.White
        Me.LokPic16.BackgroundImage = CType(resources.GetObject("LokPic16.BackgroundImage"), System.Drawing.Image)
        Me.LokPic16.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LokPic16.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LokPic16.InitialImage = CType(resources.GetObject("LokPic16.InitialImage"), System.Drawing.Image)
        Me.LokPic16.Location = New System.Drawing.Point(80, 197)
        Me.LokPic16.Name = "LokPic16"
        Me.LokPic16.Size = New System.Drawing.Size(54, 72)
        Me.LokPic16.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.LokPic16.TabIndex = 374
        Me.LokPic16.TabStop = False
        '
        'MinimizeButton
        '
        Me.MinimizeButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MinimizeButton.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.MinimizeButton.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.MinimizeButton.FlatAppearance.BorderSize = 0
        Me.MinimizeButton.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.MinimizeButton.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.MinimizeButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.MinimizeButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MinimizeButton.ForeColor = System.Drawing.Color.Black
        Me.MinimizeButton.Image = CType(resources.GetObject("MinimizeButton.Image"), System.Drawing.Image)
        Me.MinimizeButton.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.MinimizeButton.Location = New System.Drawing.Point(1093, 391)
        Me.MinimizeButton.Margin = New System.Windows.Forms.Padding(0)
        Me.MinimizeButton.Name = "MinimizeButton"
        Me.MinimizeButton.Size = New System.Drawing.Size(170, 90)
        Me.MinimizeButton.TabIndex = 331
        Me.MinimizeButton.Text = "Minimaliseren"
        Me.MinimizeButton.UseVisualStyleBackColor = False
        '
        'ConfigButton
        '
        Me.ConfigButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ConfigButton.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ConfigButton.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.ConfigButton.FlatAppearance.BorderSize = 0
        Me.ConfigButton.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.ConfigButton.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.ConfigButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ConfigButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ConfigButton.ForeColor = System.Drawing.Color.Black
        Me.ConfigButton.Image = CType(resources.GetObject("ConfigButton.Image"), System.Drawing.Image)
        Me.ConfigButton.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ConfigButton.Location = New System.Drawing.Point(923, 391)
        Me.ConfigButton.Margin = New System.Windows.Forms.Padding(0)
        Me.ConfigButton.Name = "ConfigButton"
        Me.ConfigButton.Size = New System.Drawing.Size(170, 90)
        Me.ConfigButton.TabIndex = 330
        Me.ConfigButton.Text = "Configuratie"
        Me.ConfigButton.UseVisualStyleBackColor = False
        '
        'ManLtButton
        '
        Me.ManLtButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ManLtButton.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ManLtButton.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.ManLtButton.FlatAppearance.BorderSize = 0
        Me.ManLtButton.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.ManLtButton.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.ManLtButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ManLtButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ManLtButton.ForeColor = System.Drawing.Color.Black
        Me.ManLtButton.Image = CType(resources.GetObject("ManLtButton.Image"), System.Drawing.Image)
        Me.ManLtButton.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ManLtButton.Location = New System.Drawing.Point(923, 481)
        Me.ManLtButton.Margin = New System.Windows.Forms.Padding(0)
        Me.ManLtButton.Name = "ManLtButton"
        Me.ManLtButton.Size = New System.Drawing.Size(170, 90)
        Me.ManLtButton.TabIndex = 333
        Me.ManLtButton.Text = "Handmatige" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Lestijd"
        Me.ManLtButton.UseVisualStyleBackColor = False
        '
        'DeselectButton
        '
        Me.DeselectButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DeselectButton.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.DeselectButton.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.DeselectButton.FlatAppearance.BorderSize = 0
        Me.DeselectButton.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.DeselectButton.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.DeselectButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DeselectButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DeselectButton.ForeColor = System.Drawing.Color.Black
        Me.DeselectButton.Image = CType(resources.GetObject("DeselectButton.Image"), System.Drawing.Image)
        Me.DeselectButton.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DeselectButton.Location = New System.Drawing.Point(1093, 481)
        Me.DeselectButton.Margin = New System.Windows.Forms.Padding(0)
        Me.DeselectButton.Name = "DeselectButton"
        Me.DeselectButton.Size = New System.Drawing.Size(170, 90)
        Me.DeselectButton.TabIndex = 332
        Me.DeselectButton.Text = "Deselecteren"
        Me.DeselectButton.UseVisualStyleBackColor = False
        '
        'AlarmButton
        '
        Me.AlarmButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AlarmButton.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.AlarmButton.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.AlarmButton.FlatAppearance.BorderSize = 0
        Me.AlarmButton.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.AlarmButton.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.AlarmButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.AlarmButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AlarmButton.ForeColor = System.Drawing.Color.Black
        Me.AlarmButton.Image = CType(resources.GetObject("AlarmButton.Image"), System.Drawing.Image)
        Me.AlarmButton.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.AlarmButton.Location = New System.Drawing.Point(923, 571)
        Me.AlarmButton.Margin = New System.Windows.Forms.Padding(0)
        Me.AlarmButton.Name = "AlarmButton"
        Me.AlarmButton.Size = New System.Drawing.Size(170, 90)
        Me.AlarmButton.TabIndex = 334
        Me.AlarmButton.Text = "Alarmen"
        Me.AlarmButton.UseVisualStyleBackColor = False
        '
        'CalamiteitenButton
        '
        Me.CalamiteitenButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CalamiteitenButton.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.CalamiteitenButton.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.CalamiteitenButton.FlatAppearance.BorderSize = 0
        Me.CalamiteitenButton.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.CalamiteitenButton.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.CalamiteitenButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CalamiteitenButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CalamiteitenButton.ForeColor = System.Drawing.Color.Black
        Me.CalamiteitenButton.Image = CType(resources.GetObject("CalamiteitenButton.Image"), System.Drawing.Image)
        Me.CalamiteitenButton.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CalamiteitenButton.Location = New System.Drawing.Point(923, 662)
        Me.CalamiteitenButton.Margin = New System.Windows.Forms.Padding(0)
        Me.CalamiteitenButton.Name = "CalamiteitenButton"
        Me.CalamiteitenButton.Size = New System.Drawing.Size(170, 90)
        Me.CalamiteitenButton.TabIndex = 337
        Me.CalamiteitenButton.Text = "Calamiteiten Omroep"
        Me.CalamiteitenButton.UseVisualStyleBackColor = False
        '
        'MusicButton
        '
        Me.MusicButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MusicButton.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.MusicButton.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.MusicButton.FlatAppearance.BorderSize = 0
        Me.MusicButton.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.MusicButton.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.MusicButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.MusicButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MusicButton.ForeColor = System.Drawing.Color.Black
        Me.MusicButton.Image = My.Resources.Resources.SHP8B2_Yellow
        Me.MusicButton.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.MusicButton.Location = New System.Drawing.Point(1093, 571)
        Me.MusicButton.Margin = New System.Windows.Forms.Padding(0)
        Me.MusicButton.Name = "MusicButton"
        Me.MusicButton.Size = New System.Drawing.Size(170, 90)
        Me.MusicButton.TabIndex = 335
        Me.MusicButton.Text = "Muziek"
        Me.MusicButton.UseVisualStyleBackColor = False
        '
        'CallButton
        '
        Me.CallButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CallButton.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.CallButton.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.CallButton.FlatAppearance.BorderSize = 0
        Me.CallButton.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.CallButton.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.CallButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CallButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CallButton.ForeColor = System.Drawing.Color.Black
        Me.CallButton.Image = My.Resources.Resources.SHP8O2_Green
        Me.CallButton.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CallButton.Location = New System.Drawing.Point(1093, 661)
        Me.CallButton.Margin = New System.Windows.Forms.Padding(0)
        Me.CallButton.Name = "CallButton"
        Me.CallButton.Size = New System.Drawing.Size(170, 90)
        Me.CallButton.TabIndex = 336
        Me.CallButton.Text = "Omroep"
        Me.CallButton.UseVisualStyleBackColor = False
        '
        'LTGroupButton3
        '
        Me.LTGroupButton3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LTGroupButton3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.LTGroupButton3.BackColor = System.Drawing.Color.Black
        Me.LTGroupButton3.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.LTGroupButton3.FlatAppearance.BorderSize = 0
        Me.LTGroupButton3.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.LTGroupButton3.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.LTGroupButton3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LTGroupButton3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LTGroupButton3.ForeColor = System.Drawing.Color.Black
        Me.LTGroupButton3.Image = CType(resources.GetObject("LTGroupButton3.Image"), System.Drawing.Image)
        Me.LTGroupButton3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LTGroupButton3.Location = New System.Drawing.Point(16, 481)
        Me.LTGroupButton3.Margin = New System.Windows.Forms.Padding(0)
        Me.LTGroupButton3.Name = "LTGroupButton3"
        Me.LTGroupButton3.Size = New System.Drawing.Size(170, 90)
        Me.LTGroupButton3.TabIndex = 317
        Me.LTGroupButton3.UseVisualStyleBackColor = False
        '
        'LTGroupButton1
        '
        Me.LTGroupButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LTGroupButton1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.LTGroupButton1.BackColor = System.Drawing.Color.Black
        Me.LTGroupButton1.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.LTGroupButton1.FlatAppearance.BorderSize = 0
        Me.LTGroupButton1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.LTGroupButton1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.LTGroupButton1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LTGroupButton1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LTGroupButton1.ForeColor = System.Drawing.Color.Black
        Me.LTGroupButton1.Image = CType(resources.GetObject("LTGroupButton1.Image"), System.Drawing.Image)
        Me.LTGroupButton1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LTGroupButton1.Location = New System.Drawing.Point(16, 391)
        Me.LTGroupButton1.Margin = New System.Windows.Forms.Padding(0)
        Me.LTGroupButton1.Name = "LTGroupButton1"
        Me.LTGroupButton1.Size = New System.Drawing.Size(170, 90)
        Me.LTGroupButton1.TabIndex = 314
        Me.LTGroupButton1.UseVisualStyleBackColor = False
        '
        'LTGroupButton2
        '
        Me.LTGroupButton2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LTGroupButton2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.LTGroupButton2.BackColor = System.Drawing.Color.Black
        Me.LTGroupButton2.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.LTGroupButton2.FlatAppearance.BorderSize = 0
        Me.LTGroupButton2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.LTGroupButton2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.LTGroupButton2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LTGroupButton2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LTGroupButton2.ForeColor = System.Drawing.Color.Black
        Me.LTGroupButton2.Image = CType(resources.GetObject("LTGroupButton2.Image"), System.Drawing.Image)
        Me.LTGroupButton2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LTGroupButton2.Location = New System.Drawing.Point(186, 392)
        Me.LTGroupButton2.Margin = New System.Windows.Forms.Padding(0)
        Me.LTGroupButton2.Name = "LTGroupButton2"
        Me.LTGroupButton2.Size = New System.Drawing.Size(170, 90)
        Me.LTGroupButton2.TabIndex = 315
        Me.LTGroupButton2.UseVisualStyleBackColor = False
        '
        'LTGroupButton4
        '
        Me.LTGroupButton4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LTGroupButton4.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.LTGroupButton4.BackColor = System.Drawing.Color.Black
        Me.LTGroupButton4.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.LTGroupButton4.FlatAppearance.BorderSize = 0
        Me.LTGroupButton4.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.LTGroupButton4.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.LTGroupButton4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LTGroupButton4.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LTGroupButton4.ForeColor = System.Drawing.Color.Black
        Me.LTGroupButton4.Image = CType(resources.GetObject("LTGroupButton4.Image"), System.Drawing.Image)
        Me.LTGroupButton4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LTGroupButton4.Location = New System.Drawing.Point(186, 482)
        Me.LTGroupButton4.Margin = New System.Windows.Forms.Padding(0)
        Me.LTGroupButton4.Name = "LTGroupButton4"
        Me.LTGroupButton4.Size = New System.Drawing.Size(170, 90)
        Me.LTGroupButton4.TabIndex = 316
        Me.LTGroupButton4.UseVisualStyleBackColor = False
        '
        'LTGroupButton5
        '
        Me.LTGroupButton5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LTGroupButton5.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.LTGroupButton5.BackColor = System.Drawing.Color.Black
        Me.LTGroupButton5.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.LTGroupButton5.FlatAppearance.BorderSize = 0
        Me.LTGroupButton5.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.LTGroupButton5.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.LTGroupButton5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LTGroupButton5.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LTGroupButton5.ForeColor = System.Drawing.Color.Black
        Me.LTGroupButton5.Image = CType(resources.GetObject("LTGroupButton5.Image"), System.Drawing.Image)
        Me.LTGroupButton5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LTGroupButton5.Location = New System.Drawing.Point(16, 571)
        Me.LTGroupButton5.Margin = New System.Windows.Forms.Padding(0)
        Me.LTGroupButton5.Name = "LTGroupButton5"
        Me.LTGroupButton5.Size = New System.Drawing.Size(170, 90)
        Me.LTGroupButton5.TabIndex = 318
        Me.LTGroupButton5.UseVisualStyleBackColor = False
        '
        'LTGroupButton7
        '
        Me.LTGroupButton7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LTGroupButton7.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.LTGroupButton7.BackColor = System.Drawing.Color.Black
        Me.LTGroupButton7.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.LTGroupButton7.FlatAppearance.BorderSize = 0
        Me.LTGroupButton7.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.LTGroupButton7.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.LTGroupButton7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LTGroupButton7.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LTGroupButton7.ForeColor = System.Drawing.Color.Black
        Me.LTGroupButton7.Image = CType(resources.GetObject("LTGroupButton7.Image"), System.Drawing.Image)
        Me.LTGroupButton7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LTGroupButton7.Location = New System.Drawing.Point(16, 661)
        Me.LTGroupButton7.Margin = New System.Windows.Forms.Padding(0)
        Me.LTGroupButton7.Name = "LTGroupButton7"
        Me.LTGroupButton7.Size = New System.Drawing.Size(170, 90)
        Me.LTGroupButton7.TabIndex = 321
        Me.LTGroupButton7.UseVisualStyleBackColor = False
        '
        'LTGroupButton6
        '
        Me.LTGroupButton6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LTGroupButton6.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.LTGroupButton6.BackColor = System.Drawing.Color.Black
        Me.LTGroupButton6.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.LTGroupButton6.FlatAppearance.BorderSize = 0
        Me.LTGroupButton6.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.LTGroupButton6.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.LTGroupButton6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LTGroupButton6.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LTGroupButton6.ForeColor = System.Drawing.Color.Black
        Me.LTGroupButton6.Image = CType(resources.GetObject("LTGroupButton6.Image"), System.Drawing.Image)
        Me.LTGroupButton6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LTGroupButton6.Location = New System.Drawing.Point(186, 572)
        Me.LTGroupButton6.Margin = New System.Windows.Forms.Padding(0)
        Me.LTGroupButton6.Name = "LTGroupButton6"
        Me.LTGroupButton6.Size = New System.Drawing.Size(170, 90)
        Me.LTGroupButton6.TabIndex = 319
        Me.LTGroupButton6.UseVisualStyleBackColor = False
        '
        'LTGroupButton8
        '
        Me.LTGroupButton8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LTGroupButton8.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.LTGroupButton8.BackColor = System.Drawing.Color.Black
        Me.LTGroupButton8.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.LTGroupButton8.FlatAppearance.BorderSize = 0
        Me.LTGroupButton8.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.LTGroupButton8.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.LTGroupButton8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LTGroupButton8.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LTGroupButton8.ForeColor = System.Drawing.Color.Black
        Me.LTGroupButton8.Image = CType(resources.GetObject("LTGroupButton8.Image"), System.Drawing.Image)
        Me.LTGroupButton8.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.LTGroupButton8.Location = New System.Drawing.Point(186, 662)
        Me.LTGroupButton8.Margin = New System.Windows.Forms.Padding(0)
        Me.LTGroupButton8.Name = "LTGroupButton8"
        Me.LTGroupButton8.Size = New System.Drawing.Size(170, 90)
        Me.LTGroupButton8.TabIndex = 320
        Me.LTGroupButton8.UseVisualStyleBackColor = False
        '
        'PictureBox50
        '
        Me.PictureBox50.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox50.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox50.Image = CType(resources.GetObject("PictureBox50.Image"), System.Drawing.Image)
        Me.PictureBox50.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.PictureBox50.InitialImage = Nothing
        Me.PictureBox50.Location = New System.Drawing.Point(19, 73)
        Me.PictureBox50.Name = "PictureBox50"
        Me.PictureBox50.Size = New System.Drawing.Size(1247, 306)
        Me.PictureBox50.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox50.TabIndex = 389
        Me.PictureBox50.TabStop = False
        '
        'Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(1280, 768)
        Me.ControlBox = False
        Me.Controls.Add(Me.CloseButon)
        Me.Controls.Add(Me.InfoButton)
        Me.Controls.Add(Me.SyncStatusPicture)
        Me.Controls.Add(Me.OrganisatiePic)
        Me.Controls.Add(Me.CLLedOn2)
        Me.Controls.Add(Me.InterfaceLed2)
        Me.Controls.Add(Me.ServerTXLedOn)
        Me.Controls.Add(Me.InterfaceLed1)
        Me.Controls.Add(Me.ServerRXLedOn)
        Me.Controls.Add(Me.CLLedOn3)
        Me.Controls.Add(Me.CLLedOn4)
        Me.Controls.Add(Me.CLLedOn1)
        Me.Controls.Add(Me.ClientActivePicture)
        Me.Controls.Add(Me.ServerDataPicture)
        Me.Controls.Add(Me.SystemBusyPcture)
        Me.Controls.Add(Me.DataLed)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PaginaNr)
        Me.Controls.Add(Me.PaginaN)
        Me.Controls.Add(Me.Groupnm15)
        Me.Controls.Add(Me.RightPage)
        Me.Controls.Add(Me.PictureBox67)
        Me.Controls.Add(Me.Groupnm14)
        Me.Controls.Add(Me.Groupnm13)
        Me.Controls.Add(Me.GroupPic15)
        Me.Controls.Add(Me.GroupPic14)
        Me.Controls.Add(Me.GroupPic13)
        Me.Controls.Add(Me.LeftPage)
        Me.Controls.Add(Me.Groupnm12)
        Me.Controls.Add(Me.Groupnm11)
        Me.Controls.Add(Me.Groupnm10)
        Me.Controls.Add(Me.GroupPic1)
        Me.Controls.Add(Me.Groupnm9)
        Me.Controls.Add(Me.LokPic14)
        Me.Controls.Add(Me.Groupnm1)
        Me.Controls.Add(Me.Groupnm2)
        Me.Controls.Add(Me.GroupPic12)
        Me.Controls.Add(Me.GroupPic11)
        Me.Controls.Add(Me.GroupPic10)
        Me.Controls.Add(Me.GroupPic9)
        Me.Controls.Add(Me.Groupnm3)
        Me.Controls.Add(Me.Groupnm4)
        Me.Controls.Add(Me.Groupnm5)
        Me.Controls.Add(Me.Groupnm6)
        Me.Controls.Add(Me.Groupnm7)
        Me.Controls.Add(Me.Groupnm8)
        Me.Controls.Add(Me.LokPic6)
        Me.Controls.Add(Me.GroupPic2)
        Me.Controls.Add(Me.GroupPic3)
        Me.Controls.Add(Me.GroupPic4)
        Me.Controls.Add(Me.GroupPic5)
        Me.Controls.Add(Me.GroupPic6)
        Me.Controls.Add(Me.GroupPic7)
        Me.Controls.Add(Me.LokPic15)
        Me.Controls.Add(Me.LokPic7)
        Me.Controls.Add(Me.GroupPic8)
        Me.Controls.Add(Me.LokPic13)
        Me.Controls.Add(Me.LokPic12)
        Me.Controls.Add(Me.LokPic11)
        Me.Controls.Add(Me.LokPic10)
        Me.Controls.Add(Me.LokPic9)
        Me.Controls.Add(Me.LokPic8)
        Me.Controls.Add(Me.LokPic4)
        Me.Controls.Add(Me.LokPic5)
        Me.Controls.Add(Me.LokPic3)
        Me.Controls.Add(Me.LokPic2)
        Me.Controls.Add(Me.LokPic1)
        Me.Controls.Add(Me.LokPic27)
        Me.Controls.Add(Me.Loknm16)
        Me.Controls.Add(Me.Loknm17)
        Me.Controls.Add(Me.Loknm21)
        Me.Controls.Add(Me.Loknm18)
        Me.Controls.Add(Me.Loknm19)
        Me.Controls.Add(Me.Loknm20)
        Me.Controls.Add(Me.Loknm22)
        Me.Controls.Add(Me.Loknm23)
        Me.Controls.Add(Me.Loknm24)
        Me.Controls.Add(Me.Loknm25)
        Me.Controls.Add(Me.Loknm28)
        Me.Controls.Add(Me.Loknm26)
        Me.Controls.Add(Me.Loknm29)
        Me.Controls.Add(Me.Loknm27)
        Me.Controls.Add(Me.Loknm1)
        Me.Controls.Add(Me.Loknm2)
        Me.Controls.Add(Me.Loknm3)
        Me.Controls.Add(Me.Loknm30)
        Me.Controls.Add(Me.Loknm5)
        Me.Controls.Add(Me.Loknm4)
        Me.Controls.Add(Me.Loknm6)
        Me.Controls.Add(Me.Loknm7)
        Me.Controls.Add(Me.Loknm8)
        Me.Controls.Add(Me.Loknm9)
        Me.Controls.Add(Me.Loknm10)
        Me.Controls.Add(Me.Loknm12)
        Me.Controls.Add(Me.Loknm13)
        Me.Controls.Add(Me.Loknm14)
        Me.Controls.Add(Me.Loknm11)
        Me.Controls.Add(Me.Loknm15)
        Me.Controls.Add(Me.LokPic18)
        Me.Controls.Add(Me.LokPic21)
        Me.Controls.Add(Me.LokPic29)
        Me.Controls.Add(Me.LokPic30)
        Me.Controls.Add(Me.LokPic28)
        Me.Controls.Add(Me.LokPic26)
        Me.Controls.Add(Me.LokPic25)
        Me.Controls.Add(Me.LokPic24)
        Me.Controls.Add(Me.LokPic23)
        Me.Controls.Add(Me.LokPic22)
        Me.Controls.Add(Me.LokPic20)
        Me.Controls.Add(Me.LokPic19)
        Me.Controls.Add(Me.LokPic17)
        Me.Controls.Add(Me.LokPic16)
        Me.Controls.Add(Me.MinimizeButton)
        Me.Controls.Add(Me.ConfigButton)
        Me.Controls.Add(Me.ManLtButton)
        Me.Controls.Add(Me.DeselectButton)
        Me.Controls.Add(Me.AlarmButton)
        Me.Controls.Add(Me.CalamiteitenButton)
        Me.Controls.Add(Me.MusicButton)
        Me.Controls.Add(Me.CallButton)
        Me.Controls.Add(Me.LTGroupButton3)
        Me.Controls.Add(Me.LTGroupButton1)
        Me.Controls.Add(Me.LTGroupButton2)
        Me.Controls.Add(Me.LTGroupButton4)
        Me.Controls.Add(Me.LTGroupButton5)
        Me.Controls.Add(Me.LTGroupButton7)
        Me.Controls.Add(Me.LTGroupButton6)
        Me.Controls.Add(Me.LTGroupButton8)
        Me.Controls.Add(Me.PictureBox50)
        Me.Controls.Add(Me.Datum)
        Me.Controls.Add(Me.Tijd)
        Me.Controls.Add(Me.NextLTLabel)
        Me.Controls.Add(Me.BusyLabel)
        Me.Controls.Add(Me.Copywritelabel)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(1280, 768)
        Me.Name = "Main"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.SyncStatusPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OrganisatiePic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CLLedOn2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InterfaceLed2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ServerTXLedOn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InterfaceLed1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ServerRXLedOn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CLLedOn3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CLLedOn4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CLLedOn1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox67, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupPic15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupPic14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupPic13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupPic1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LokPic14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupPic12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupPic11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupPic10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupPic9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LokPic6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupPic2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupPic3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupPic4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupPic5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupPic6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupPic7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LokPic15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LokPic7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupPic8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LokPic13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LokPic12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LokPic11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LokPic10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LokPic9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LokPic8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LokPic4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LokPic5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LokPic3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LokPic2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LokPic1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LokPic27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LokPic18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LokPic21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LokPic29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LokPic30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LokPic28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LokPic26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LokPic25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LokPic24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LokPic23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LokPic22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LokPic20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LokPic19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LokPic17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LokPic16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox50, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
