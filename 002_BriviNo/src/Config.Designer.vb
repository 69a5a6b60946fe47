Partial Class Config
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Config))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.AlgemeenTab = New System.Windows.Forms.TabPage()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.ClientSoundCardsCombo = New System.Windows.Forms.ComboBox()
        Me.ServerSoundCardsCombo = New System.Windows.Forms.ComboBox()
        Me.ClientClockSync = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.CalVoortoonCombo = New System.Windows.Forms.ComboBox()
        Me.CalVoorToonCheck = New System.Windows.Forms.CheckBox()
        Me.VoortoonCombo = New System.Windows.Forms.ComboBox()
        Me.VoorToonActive = New System.Windows.Forms.CheckBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.SyncDCFPicture = New System.Windows.Forms.PictureBox()
        Me.LastDCFSynch = New System.Windows.Forms.Label()
        Me.RMGrpCopy = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.GroupCopy1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupCopy2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupCopy3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupCopy4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupCopy5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupCopy6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupCopy7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupCopy8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.DCFActive = New System.Windows.Forms.CheckBox()
        Me.SerieleRadio = New System.Windows.Forms.RadioButton()
        Me.NetwerkRadio = New System.Windows.Forms.RadioButton()
        Me.SlavesInt2GroupBox = New System.Windows.Forms.GroupBox()
        Me.CheckBoxInt2_14 = New System.Windows.Forms.CheckBox()
        Me.CheckBoxInt2_02 = New System.Windows.Forms.CheckBox()
        Me.CheckBoxInt2_13 = New System.Windows.Forms.CheckBox()
        Me.CheckBoxInt2_01 = New System.Windows.Forms.CheckBox()
        Me.CheckBoxInt2_12 = New System.Windows.Forms.CheckBox()
        Me.CheckBoxInt2_03 = New System.Windows.Forms.CheckBox()
        Me.CheckBoxInt2_11 = New System.Windows.Forms.CheckBox()
        Me.CheckBoxInt2_04 = New System.Windows.Forms.CheckBox()
        Me.CheckBoxInt2_10 = New System.Windows.Forms.CheckBox()
        Me.CheckBoxInt2_05 = New System.Windows.Forms.CheckBox()
        Me.CheckBoxInt2_09 = New System.Windows.Forms.CheckBox()
        Me.CheckBoxInt2_06 = New System.Windows.Forms.CheckBox()
        Me.CheckBoxInt2_08 = New System.Windows.Forms.CheckBox()
        Me.CheckBoxInt2_07 = New System.Windows.Forms.CheckBox()
        Me.SlavesInt1GroupBox = New System.Windows.Forms.GroupBox()
        Me.CheckBoxInt1_14 = New System.Windows.Forms.CheckBox()
        Me.CheckBoxInt1_13 = New System.Windows.Forms.CheckBox()
        Me.CheckBoxInt1_12 = New System.Windows.Forms.CheckBox()
        Me.CheckBoxInt1_11 = New System.Windows.Forms.CheckBox()
        Me.CheckBoxInt1_10 = New System.Windows.Forms.CheckBox()
        Me.CheckBoxInt1_09 = New System.Windows.Forms.CheckBox()
        Me.CheckBoxInt1_08 = New System.Windows.Forms.CheckBox()
        Me.CheckBoxInt1_07 = New System.Windows.Forms.CheckBox()
        Me.CheckBoxInt1_06 = New System.Windows.Forms.CheckBox()
        Me.CheckBoxInt1_05 = New System.Windows.Forms.CheckBox()
        Me.CheckBoxInt1_04 = New System.Windows.Forms.CheckBox()
        Me.CheckBoxInt1_03 = New System.Windows.Forms.CheckBox()
        Me.CheckBoxInt1_02 = New System.Windows.Forms.CheckBox()
        Me.CheckBoxInt1_01 = New System.Windows.Forms.CheckBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.UserGrid = New System.Windows.Forms.DataGridView()
        Me.UserActive = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.FullName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Password = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.LTTableGrid = New System.Windows.Forms.DataGridView()
        Me.LTTableNr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LTTableActive = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.LTTableDiscryption = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.RS232Grid = New System.Windows.Forms.DataGridView()
        Me.RS232Active = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.RS232Discryption = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RSPort = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.GroepOmschrijving = New System.Windows.Forms.GroupBox()
        Me.GrpDescrpGrid = New System.Windows.Forms.DataGridView()
        Me.GrNrs = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GrpDescr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupRadio = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.GroupSelected = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Systemlimits = New System.Windows.Forms.GroupBox()
        Me.MaxLT = New System.Windows.Forms.ComboBox()
        Me.MaxGrp = New System.Windows.Forms.ComboBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.MaxAB = New System.Windows.Forms.ComboBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.OrganisationName = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.AutoDisconTime = New System.Windows.Forms.NumericUpDown()
        Me.AutoDisconCheck = New System.Windows.Forms.CheckBox()
        Me.LTGroupsSwitch = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.SyncPicture = New System.Windows.Forms.PictureBox()
        Me.LastSync = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TimeserverTxt = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TimeserverActive = New System.Windows.Forms.CheckBox()
        Me.ClientGrid = New System.Windows.Forms.DataGridView()
        Me.CLActive = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.CLDescription = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CLIPAdres = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CLDataPort = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Audioport = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.MainServerIP = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.MainServerPort = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.MuteLT = New System.Windows.Forms.CheckBox()
        Me.ResetMusic = New System.Windows.Forms.CheckBox()
        Me.LokalenTab = New System.Windows.Forms.TabPage()
        Me.LokalenGrid = New System.Windows.Forms.DataGridView()
        Me.NrCol = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BlockCol = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.GroupRadioCol = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.SelectCol = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.SelectGroupCol = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.LokActive = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DescriptionCol = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RMLokalen = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SelecteerKolomToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeselecteerKolomToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LestijdTab = New System.Windows.Forms.TabPage()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.LRGrp8 = New System.Windows.Forms.RadioButton()
        Me.LRGrp7 = New System.Windows.Forms.RadioButton()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.OtherSoundsGrid = New System.Windows.Forms.DataGridView()
        Me.OtherSounddescription = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OtherSoundCombo = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.OtherSoundDir = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OtherSoundPlay = New System.Windows.Forms.DataGridViewImageColumn()
        Me.OtherSoundFolder = New System.Windows.Forms.DataGridViewImageColumn()
        Me.OtherSoundVolume = New DataGridViewPercentageColumn.DataGridViewPercentageColumn()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.SoundsGrid = New System.Windows.Forms.DataGridView()
        Me.LTGrpNmb = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SoundDescryption = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SoundsCombo = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.SoundDirectory = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PrePlay = New System.Windows.Forms.DataGridViewImageColumn()
        Me.ChangeDirectory = New System.Windows.Forms.DataGridViewImageColumn()
        Me.RS232Volume = New DataGridViewPercentageColumn.DataGridViewPercentageColumn()
        Me.LTDescr8 = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.LTDescr7 = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.LTDescr1 = New System.Windows.Forms.TextBox()
        Me.LTDescr6 = New System.Windows.Forms.TextBox()
        Me.LTDescr5 = New System.Windows.Forms.TextBox()
        Me.LTDescr4 = New System.Windows.Forms.TextBox()
        Me.LTDescr3 = New System.Windows.Forms.TextBox()
        Me.LTDescr2 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.LRGrp2 = New System.Windows.Forms.RadioButton()
        Me.LRGrp6 = New System.Windows.Forms.RadioButton()
        Me.LRGrp5 = New System.Windows.Forms.RadioButton()
        Me.LRGrp4 = New System.Windows.Forms.RadioButton()
        Me.LRGrp3 = New System.Windows.Forms.RadioButton()
        Me.LRGrp1 = New System.Windows.Forms.RadioButton()
        Me.Tijdpakker = New System.Windows.Forms.DateTimePicker()
        Me.LestijdGrid = New System.Windows.Forms.DataGridView()
        Me.LTMaandag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LTDinsdag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LTWoensdag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LTDonderdag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LTVrijdag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LTZaterdag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LTZondag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RMLestijd = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.LTKnippen = New System.Windows.Forms.ToolStripMenuItem()
        Me.LTKopieren = New System.Windows.Forms.ToolStripMenuItem()
        Me.LTPlakken = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.LTWijzigen = New System.Windows.Forms.ToolStripMenuItem()
        Me.IntervalToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.LTIntervalCombo = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator()
        Me.DagKnippen = New System.Windows.Forms.ToolStripMenuItem()
        Me.DagKopieren = New System.Windows.Forms.ToolStripMenuItem()
        Me.DagPlakken = New System.Windows.Forms.ToolStripMenuItem()
        Me.InputsTab = New System.Windows.Forms.TabPage()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Int2InputsGrid = New System.Windows.Forms.DataGridView()
        Me.LTNum2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Int2InputActive = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Int2Description = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Int2InputFunction = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Int2ContactType = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Int2InputStatus = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Int1InputsGrid = New System.Windows.Forms.DataGridView()
        Me.LTNum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Int1InputActive = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Int1Description = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Int1InputFunction = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Int1ContactType = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Int1InputStatus = New System.Windows.Forms.DataGridViewImageColumn()
        Me.AudioTab = New System.Windows.Forms.TabPage()
        Me.USBComMic = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ClrDataText = New System.Windows.Forms.Button()
        Me.MyIPCombo = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lstConnections = New System.Windows.Forms.ListBox()
        Me.DataServerAbort = New System.Windows.Forms.Button()
        Me.DataServerStart = New System.Windows.Forms.Button()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.DataServerPort = New System.Windows.Forms.TextBox()
        Me.DataRecieveTxt = New System.Windows.Forms.TextBox()
        Me.lblPort = New System.Windows.Forms.Label()
        Me.AudioCodec = New System.Windows.Forms.ComboBox()
        Me.AudioRate = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.tbHost2 = New System.Windows.Forms.TextBox()
        Me.tbClientPort2 = New System.Windows.Forms.TextBox()
        Me.ipClient2 = New AxVCProX.AxvcproIpClientX()
        Me.cbInDevice2 = New System.Windows.Forms.ComboBox()
        Me.cbClientProto2 = New System.Windows.Forms.ComboBox()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.AudioStreamingGrid = New System.Windows.Forms.DataGridView()
        Me.InterfaceNumber = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AudioIntActive = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.AudioIntDecription = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AudioIntIP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AudioIntDataPort = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AudioIntAudioPort = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.tbHost1 = New System.Windows.Forms.TextBox()
        Me.tbClientPort1 = New System.Windows.Forms.TextBox()
        Me.ipClient1 = New AxVCProX.AxvcproIpClientX()
        Me.AxvcproIpClientX1 = New AxVCProX.AxvcproIpClientX()
        Me.cbInDevice1 = New System.Windows.Forms.ComboBox()
        Me.cbClientProto1 = New System.Windows.Forms.ComboBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.waveIn = New AxVCProX.AxvcproWaveInDeviceX()
        Me.codec1 = New AxVCProX.AxvcproWaveCodecDeviceX()
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.SerialPort2 = New System.IO.Ports.SerialPort(Me.components)
        Me.SerialTimer = New System.Windows.Forms.Timer(Me.components)
        Me.SerialTimer2 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.BackupButton = New System.Windows.Forms.ToolStripButton()
        Me.RestoreButton = New System.Windows.Forms.ToolStripButton()
        Me.YearcalenderButton = New System.Windows.Forms.ToolStripButton()
        Me.ReceiveTimer = New System.Windows.Forms.Timer(Me.components)
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.VolumeControl = New AxVCProX.AxvcproVolumeControlX()
        Me.CallBackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.CalamiteitenBackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.LestijdenBackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.CallDisconTimer = New System.Windows.Forms.Timer(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn2 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn3 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn4 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Tcp1 = New Dart.Sockets.Tcp(Me.components)
        Me.Server1 = New Dart.Sockets.Server(Me.components)
        Me.MessageTimer = New System.Windows.Forms.Timer(Me.components)
        Me.SendQeueuTimer = New System.Windows.Forms.Timer(Me.components)
        Me.MicLedBackground = New System.ComponentModel.BackgroundWorker()
        Me.BhvBackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.TabControl1.SuspendLayout()
        Me.AlgemeenTab.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.SyncDCFPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RMGrpCopy.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SlavesInt2GroupBox.SuspendLayout()
        Me.SlavesInt1GroupBox.SuspendLayout()
        CType(Me.UserGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LTTableGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RS232Grid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroepOmschrijving.SuspendLayout()
        CType(Me.GrpDescrpGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Systemlimits.SuspendLayout()
        CType(Me.AutoDisconTime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.SyncPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ClientGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        Me.LokalenTab.SuspendLayout()
        CType(Me.LokalenGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RMLokalen.SuspendLayout()
        Me.LestijdTab.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.OtherSoundsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SoundsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LestijdGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RMLestijd.SuspendLayout()
        Me.InputsTab.SuspendLayout()
        CType(Me.Int2InputsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Int1InputsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.AudioTab.SuspendLayout()
        Me.Frame2.SuspendLayout()
        CType(Me.ipClient2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AudioStreamingGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame1.SuspendLayout()
        CType(Me.ipClient1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxvcproIpClientX1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.waveIn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.codec1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip2.SuspendLayout()
        CType(Me.VolumeControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.AlgemeenTab)
        Me.TabControl1.Controls.Add(Me.LokalenTab)
        Me.TabControl1.Controls.Add(Me.LestijdTab)
        Me.TabControl1.Controls.Add(Me.InputsTab)
        Me.TabControl1.Controls.Add(Me.AudioTab)
        Me.TabControl1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(7, 57)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1248, 668)
        Me.TabControl1.TabIndex = 0
        '
        'AlgemeenTab
        '
        Me.AlgemeenTab.BackColor = System.Drawing.SystemColors.Control
        Me.AlgemeenTab.Controls.Add(Me.Label18)
        Me.AlgemeenTab.Controls.Add(Me.Label17)
        Me.AlgemeenTab.Controls.Add(Me.ClientSoundCardsCombo)
        Me.AlgemeenTab.Controls.Add(Me.ServerSoundCardsCombo)
        Me.AlgemeenTab.Controls.Add(Me.ClientClockSync)
        Me.AlgemeenTab.Controls.Add(Me.GroupBox2)
        Me.AlgemeenTab.Controls.Add(Me.GroupBox5)
        Me.AlgemeenTab.Controls.Add(Me.SerieleRadio)
        Me.AlgemeenTab.Controls.Add(Me.NetwerkRadio)
        Me.AlgemeenTab.Controls.Add(Me.SlavesInt2GroupBox)
        Me.AlgemeenTab.Controls.Add(Me.SlavesInt1GroupBox)
        Me.AlgemeenTab.Controls.Add(Me.Label32)
        Me.AlgemeenTab.Controls.Add(Me.UserGrid)
        Me.AlgemeenTab.Controls.Add(Me.Label12)
        Me.AlgemeenTab.Controls.Add(Me.LTTableGrid)
        Me.AlgemeenTab.Controls.Add(Me.Label29)
        Me.AlgemeenTab.Controls.Add(Me.RS232Grid)
        Me.AlgemeenTab.Controls.Add(Me.GroepOmschrijving)
        Me.AlgemeenTab.Controls.Add(Me.Systemlimits)
        Me.AlgemeenTab.Controls.Add(Me.OrganisationName)
        Me.AlgemeenTab.Controls.Add(Me.Label8)
        Me.AlgemeenTab.Controls.Add(Me.AutoDisconTime)
        Me.AlgemeenTab.Controls.Add(Me.AutoDisconCheck)
        Me.AlgemeenTab.Controls.Add(Me.LTGroupsSwitch)
        Me.AlgemeenTab.Controls.Add(Me.GroupBox1)
        Me.AlgemeenTab.Controls.Add(Me.ClientGrid)
        Me.AlgemeenTab.Controls.Add(Me.Label2)
        Me.AlgemeenTab.Controls.Add(Me.GroupBox6)
        Me.AlgemeenTab.Controls.Add(Me.MuteLT)
        Me.AlgemeenTab.Controls.Add(Me.ResetMusic)
        Me.AlgemeenTab.ForeColor = System.Drawing.SystemColors.ControlText
        Me.AlgemeenTab.Location = New System.Drawing.Point(4, 25)
        Me.AlgemeenTab.Name = "AlgemeenTab"
        Me.AlgemeenTab.Size = New System.Drawing.Size(1240, 639)
        Me.AlgemeenTab.TabIndex = 1
        Me.AlgemeenTab.Text = "Algemeen"
        '
        'Label18
        '
        Me.Label18.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label18.AutoSize = True
        Me.Label18.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label18.Location = New System.Drawing.Point(856, 569)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(141, 16)
        Me.Label18.TabIndex = 359
        Me.Label18.Text = "Client geluidskaart(en)"
        '
        'Label17
        '
        Me.Label17.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label17.AutoSize = True
        Me.Label17.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label17.Location = New System.Drawing.Point(854, 516)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(148, 16)
        Me.Label17.TabIndex = 75
        Me.Label17.Text = "Server geluidskaart(en)"
        '
        'ClientSoundCardsCombo
        '
        Me.ClientSoundCardsCombo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ClientSoundCardsCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ClientSoundCardsCombo.FormattingEnabled = True
        Me.ClientSoundCardsCombo.Location = New System.Drawing.Point(855, 588)
        Me.ClientSoundCardsCombo.Name = "ClientSoundCardsCombo"
        Me.ClientSoundCardsCombo.Size = New System.Drawing.Size(370, 24)
        Me.ClientSoundCardsCombo.TabIndex = 358
        '
        'ServerSoundCardsCombo
        '
        Me.ServerSoundCardsCombo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ServerSoundCardsCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ServerSoundCardsCombo.FormattingEnabled = True
        Me.ServerSoundCardsCombo.Location = New System.Drawing.Point(855, 535)
        Me.ServerSoundCardsCombo.Name = "ServerSoundCardsCombo"
        Me.ServerSoundCardsCombo.Size = New System.Drawing.Size(370, 24)
        Me.ServerSoundCardsCombo.TabIndex = 357
        '
        'ClientClockSync
        '
        Me.ClientClockSync.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.ClientClockSync.AutoSize = True
        Me.ClientClockSync.Location = New System.Drawing.Point(409, 143)
        Me.ClientClockSync.Name = "ClientClockSync"
        Me.ClientClockSync.Size = New System.Drawing.Size(248, 20)
        Me.ClientClockSync.TabIndex = 85
        Me.ClientClockSync.Text = "Client klok synchroniseren met server"
        Me.ClientClockSync.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.CalVoortoonCombo)
        Me.GroupBox2.Controls.Add(Me.CalVoorToonCheck)
        Me.GroupBox2.Controls.Add(Me.VoortoonCombo)
        Me.GroupBox2.Controls.Add(Me.VoorToonActive)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(850, 419)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(375, 91)
        Me.GroupBox2.TabIndex = 356
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Omroep voortoon"
        '
        'CalVoortoonCombo
        '
        Me.CalVoortoonCombo.FormattingEnabled = True
        Me.CalVoortoonCombo.Location = New System.Drawing.Point(157, 52)
        Me.CalVoortoonCombo.Name = "CalVoortoonCombo"
        Me.CalVoortoonCombo.Size = New System.Drawing.Size(211, 24)
        Me.CalVoortoonCombo.TabIndex = 248
        '
        'CalVoorToonCheck
        '
        Me.CalVoorToonCheck.AutoSize = True
        Me.CalVoorToonCheck.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CalVoorToonCheck.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CalVoorToonCheck.Location = New System.Drawing.Point(5, 54)
        Me.CalVoorToonCheck.Name = "CalVoorToonCheck"
        Me.CalVoorToonCheck.Size = New System.Drawing.Size(139, 20)
        Me.CalVoorToonCheck.TabIndex = 247
        Me.CalVoorToonCheck.Text = "Calamiteiten actief:"
        Me.CalVoorToonCheck.UseVisualStyleBackColor = True
        '
        'VoortoonCombo
        '
        Me.VoortoonCombo.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.VoortoonCombo.FormattingEnabled = True
        Me.VoortoonCombo.Location = New System.Drawing.Point(157, 20)
        Me.VoortoonCombo.Name = "VoortoonCombo"
        Me.VoortoonCombo.Size = New System.Drawing.Size(211, 24)
        Me.VoortoonCombo.TabIndex = 248
        '
        'VoorToonActive
        '
        Me.VoorToonActive.AutoSize = True
        Me.VoorToonActive.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.VoorToonActive.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VoorToonActive.Location = New System.Drawing.Point(30, 22)
        Me.VoorToonActive.Name = "VoorToonActive"
        Me.VoorToonActive.Size = New System.Drawing.Size(114, 20)
        Me.VoorToonActive.TabIndex = 247
        Me.VoorToonActive.Text = "Omroep actief:"
        Me.VoorToonActive.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox5.Controls.Add(Me.SyncDCFPicture)
        Me.GroupBox5.Controls.Add(Me.LastDCFSynch)
        Me.GroupBox5.Controls.Add(Me.Label13)
        Me.GroupBox5.Controls.Add(Me.PictureBox1)
        Me.GroupBox5.Controls.Add(Me.DCFActive)
        Me.GroupBox5.Location = New System.Drawing.Point(924, 25)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(294, 101)
        Me.GroupBox5.TabIndex = 355
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "DCF"
        '
        'SyncDCFPicture
        '
        Me.SyncDCFPicture.Image = CType(resources.GetObject("SyncDCFPicture.Image"), System.Drawing.Image)
        Me.SyncDCFPicture.Location = New System.Drawing.Point(94, 24)
        Me.SyncDCFPicture.Name = "SyncDCFPicture"
        Me.SyncDCFPicture.Size = New System.Drawing.Size(22, 22)
        Me.SyncDCFPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.SyncDCFPicture.TabIndex = 87
        Me.SyncDCFPicture.TabStop = False
        '
        'LastDCFSynch
        '
        Me.LastDCFSynch.AutoSize = True
        Me.LastDCFSynch.ContextMenuStrip = Me.RMGrpCopy
        Me.LastDCFSynch.ForeColor = System.Drawing.Color.Green
        Me.LastDCFSynch.Location = New System.Drawing.Point(157, 52)
        Me.LastDCFSynch.Name = "LastDCFSynch"
        Me.LastDCFSynch.Size = New System.Drawing.Size(31, 16)
        Me.LastDCFSynch.TabIndex = 86
        Me.LastDCFSynch.Text = "N/A"
        '
        'RMGrpCopy
        '
        Me.RMGrpCopy.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GroupCopy1, Me.GroupCopy2, Me.GroupCopy3, Me.GroupCopy4, Me.GroupCopy5, Me.GroupCopy6, Me.GroupCopy7, Me.GroupCopy8})
        Me.RMGrpCopy.Name = "RMGrpCopy"
        Me.RMGrpCopy.Size = New System.Drawing.Size(191, 180)
        '
        'GroupCopy1
        '
        Me.GroupCopy1.Name = "GroupCopy1"
        Me.GroupCopy1.Size = New System.Drawing.Size(190, 22)
        Me.GroupCopy1.Text = "Kopieren naar groep 1"
        '
        'GroupCopy2
        '
        Me.GroupCopy2.Name = "GroupCopy2"
        Me.GroupCopy2.Size = New System.Drawing.Size(190, 22)
        Me.GroupCopy2.Text = "Kopieren naar groep 2"
        '
        'GroupCopy3
        '
        Me.GroupCopy3.Name = "GroupCopy3"
        Me.GroupCopy3.Size = New System.Drawing.Size(190, 22)
        Me.GroupCopy3.Text = "Kopieren naar groep 3"
        '
        'GroupCopy4
        '
        Me.GroupCopy4.Name = "GroupCopy4"
        Me.GroupCopy4.Size = New System.Drawing.Size(190, 22)
        Me.GroupCopy4.Text = "Kopieren naar groep 4"
        '
        'GroupCopy5
        '
        Me.GroupCopy5.Name = "GroupCopy5"
        Me.GroupCopy5.Size = New System.Drawing.Size(190, 22)
        Me.GroupCopy5.Text = "Kopieren naar groep 5"
        '
        'GroupCopy6
        '
        Me.GroupCopy6.Name = "GroupCopy6"
        Me.GroupCopy6.Size = New System.Drawing.Size(190, 22)
        Me.GroupCopy6.Text = "Kopieren naar groep 6"
        '
        'GroupCopy7
        '
        Me.GroupCopy7.Name = "GroupCopy7"
        Me.GroupCopy7.Size = New System.Drawing.Size(190, 22)
        Me.GroupCopy7.Text = "Kopieren naar groep 7"
        '
        'GroupCopy8
        '
        Me.GroupCopy8.Name = "GroupCopy8"
        Me.GroupCopy8.Size = New System.Drawing.Size(190, 22)
        Me.GroupCopy8.Text = "Kopieren naar groep 8"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ContextMenuStrip = Me.RMGrpCopy
        Me.Label13.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label13.Location = New System.Drawing.Point(7, 52)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(149, 16)
        Me.Label13.TabIndex = 85
        Me.Label13.Text = "DCF gesynchroniseerd:"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(326, 34)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(22, 22)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 84
        Me.PictureBox1.TabStop = False
        '
        'DCFActive
        '
        Me.DCFActive.AutoSize = True
        Me.DCFActive.Location = New System.Drawing.Point(11, 24)
        Me.DCFActive.Name = "DCFActive"
        Me.DCFActive.Size = New System.Drawing.Size(60, 20)
        Me.DCFActive.TabIndex = 82
        Me.DCFActive.Text = "Actief"
        Me.DCFActive.UseVisualStyleBackColor = True
        '
        'SerieleRadio
        '
        Me.SerieleRadio.AutoSize = True
        Me.SerieleRadio.Location = New System.Drawing.Point(593, 3)
        Me.SerieleRadio.Name = "SerieleRadio"
        Me.SerieleRadio.Size = New System.Drawing.Size(98, 20)
        Me.SerieleRadio.TabIndex = 354
        Me.SerieleRadio.Text = "Seriele com"
        Me.SerieleRadio.UseVisualStyleBackColor = True
        Me.SerieleRadio.Visible = False
        '
        'NetwerkRadio
        '
        Me.NetwerkRadio.AutoSize = True
        Me.NetwerkRadio.Location = New System.Drawing.Point(456, 3)
        Me.NetwerkRadio.Name = "NetwerkRadio"
        Me.NetwerkRadio.Size = New System.Drawing.Size(104, 20)
        Me.NetwerkRadio.TabIndex = 353
        Me.NetwerkRadio.Text = "Netwerk com"
        Me.NetwerkRadio.UseVisualStyleBackColor = True
        Me.NetwerkRadio.Visible = False
        '
        'SlavesInt2GroupBox
        '
        Me.SlavesInt2GroupBox.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.SlavesInt2GroupBox.Controls.Add(Me.CheckBoxInt2_14)
        Me.SlavesInt2GroupBox.Controls.Add(Me.CheckBoxInt2_02)
        Me.SlavesInt2GroupBox.Controls.Add(Me.CheckBoxInt2_13)
        Me.SlavesInt2GroupBox.Controls.Add(Me.CheckBoxInt2_01)
        Me.SlavesInt2GroupBox.Controls.Add(Me.CheckBoxInt2_12)
        Me.SlavesInt2GroupBox.Controls.Add(Me.CheckBoxInt2_03)
        Me.SlavesInt2GroupBox.Controls.Add(Me.CheckBoxInt2_11)
        Me.SlavesInt2GroupBox.Controls.Add(Me.CheckBoxInt2_04)
        Me.SlavesInt2GroupBox.Controls.Add(Me.CheckBoxInt2_10)
        Me.SlavesInt2GroupBox.Controls.Add(Me.CheckBoxInt2_05)
        Me.SlavesInt2GroupBox.Controls.Add(Me.CheckBoxInt2_09)
        Me.SlavesInt2GroupBox.Controls.Add(Me.CheckBoxInt2_06)
        Me.SlavesInt2GroupBox.Controls.Add(Me.CheckBoxInt2_08)
        Me.SlavesInt2GroupBox.Controls.Add(Me.CheckBoxInt2_07)
        Me.SlavesInt2GroupBox.Location = New System.Drawing.Point(382, 481)
        Me.SlavesInt2GroupBox.Name = "SlavesInt2GroupBox"
        Me.SlavesInt2GroupBox.Size = New System.Drawing.Size(441, 68)
        Me.SlavesInt2GroupBox.TabIndex = 351
        Me.SlavesInt2GroupBox.TabStop = False
        Me.SlavesInt2GroupBox.Text = "Interface 2 uitbreidingskaarten"
        '
        'CheckBoxInt2_14
        '
        Me.CheckBoxInt2_14.AutoSize = True
        Me.CheckBoxInt2_14.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CheckBoxInt2_14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxInt2_14.ForeColor = System.Drawing.Color.Red
        Me.CheckBoxInt2_14.Location = New System.Drawing.Point(390, 21)
        Me.CheckBoxInt2_14.Name = "CheckBoxInt2_14"
        Me.CheckBoxInt2_14.Size = New System.Drawing.Size(28, 34)
        Me.CheckBoxInt2_14.TabIndex = 27
        Me.CheckBoxInt2_14.Text = "14"
        Me.CheckBoxInt2_14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBoxInt2_14.UseVisualStyleBackColor = True
        '
        'CheckBoxInt2_02
        '
        Me.CheckBoxInt2_02.AutoSize = True
        Me.CheckBoxInt2_02.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CheckBoxInt2_02.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxInt2_02.ForeColor = System.Drawing.Color.Red
        Me.CheckBoxInt2_02.Location = New System.Drawing.Point(55, 21)
        Me.CheckBoxInt2_02.Name = "CheckBoxInt2_02"
        Me.CheckBoxInt2_02.Size = New System.Drawing.Size(20, 34)
        Me.CheckBoxInt2_02.TabIndex = 15
        Me.CheckBoxInt2_02.Text = "2"
        Me.CheckBoxInt2_02.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBoxInt2_02.UseVisualStyleBackColor = True
        '
        'CheckBoxInt2_13
        '
        Me.CheckBoxInt2_13.AutoSize = True
        Me.CheckBoxInt2_13.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CheckBoxInt2_13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxInt2_13.ForeColor = System.Drawing.Color.Red
        Me.CheckBoxInt2_13.Location = New System.Drawing.Point(362, 21)
        Me.CheckBoxInt2_13.Name = "CheckBoxInt2_13"
        Me.CheckBoxInt2_13.Size = New System.Drawing.Size(28, 34)
        Me.CheckBoxInt2_13.TabIndex = 26
        Me.CheckBoxInt2_13.Text = "13"
        Me.CheckBoxInt2_13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBoxInt2_13.UseVisualStyleBackColor = True
        '
        'CheckBoxInt2_01
        '
        Me.CheckBoxInt2_01.AutoSize = True
        Me.CheckBoxInt2_01.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CheckBoxInt2_01.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxInt2_01.ForeColor = System.Drawing.Color.Red
        Me.CheckBoxInt2_01.Location = New System.Drawing.Point(23, 21)
        Me.CheckBoxInt2_01.Name = "CheckBoxInt2_01"
        Me.CheckBoxInt2_01.Size = New System.Drawing.Size(20, 34)
        Me.CheckBoxInt2_01.TabIndex = 14
        Me.CheckBoxInt2_01.Text = "1"
        Me.CheckBoxInt2_01.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBoxInt2_01.UseVisualStyleBackColor = True
        '
        'CheckBoxInt2_12
        '
        Me.CheckBoxInt2_12.AutoSize = True
        Me.CheckBoxInt2_12.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CheckBoxInt2_12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxInt2_12.ForeColor = System.Drawing.Color.Red
        Me.CheckBoxInt2_12.Location = New System.Drawing.Point(334, 21)
        Me.CheckBoxInt2_12.Name = "CheckBoxInt2_12"
        Me.CheckBoxInt2_12.Size = New System.Drawing.Size(28, 34)
        Me.CheckBoxInt2_12.TabIndex = 25
        Me.CheckBoxInt2_12.Text = "12"
        Me.CheckBoxInt2_12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBoxInt2_12.UseVisualStyleBackColor = True
        '
        'CheckBoxInt2_03
        '
        Me.CheckBoxInt2_03.AutoSize = True
        Me.CheckBoxInt2_03.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CheckBoxInt2_03.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxInt2_03.ForeColor = System.Drawing.Color.Red
        Me.CheckBoxInt2_03.Location = New System.Drawing.Point(83, 21)
        Me.CheckBoxInt2_03.Name = "CheckBoxInt2_03"
        Me.CheckBoxInt2_03.Size = New System.Drawing.Size(20, 34)
        Me.CheckBoxInt2_03.TabIndex = 16
        Me.CheckBoxInt2_03.Text = "3"
        Me.CheckBoxInt2_03.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBoxInt2_03.UseVisualStyleBackColor = True
        '
        'CheckBoxInt2_11
        '
        Me.CheckBoxInt2_11.AutoSize = True
        Me.CheckBoxInt2_11.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CheckBoxInt2_11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxInt2_11.ForeColor = System.Drawing.Color.Red
        Me.CheckBoxInt2_11.Location = New System.Drawing.Point(306, 21)
        Me.CheckBoxInt2_11.Name = "CheckBoxInt2_11"
        Me.CheckBoxInt2_11.Size = New System.Drawing.Size(28, 34)
        Me.CheckBoxInt2_11.TabIndex = 24
        Me.CheckBoxInt2_11.Text = "11"
        Me.CheckBoxInt2_11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBoxInt2_11.UseVisualStyleBackColor = True
        '
        'CheckBoxInt2_04
        '
        Me.CheckBoxInt2_04.AutoSize = True
        Me.CheckBoxInt2_04.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CheckBoxInt2_04.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxInt2_04.ForeColor = System.Drawing.Color.Red
        Me.CheckBoxInt2_04.Location = New System.Drawing.Point(111, 21)
        Me.CheckBoxInt2_04.Name = "CheckBoxInt2_04"
        Me.CheckBoxInt2_04.Size = New System.Drawing.Size(20, 34)
        Me.CheckBoxInt2_04.TabIndex = 17
        Me.CheckBoxInt2_04.Text = "4"
        Me.CheckBoxInt2_04.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBoxInt2_04.UseVisualStyleBackColor = True
        '
        'CheckBoxInt2_10
        '
        Me.CheckBoxInt2_10.AutoSize = True
        Me.CheckBoxInt2_10.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CheckBoxInt2_10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxInt2_10.ForeColor = System.Drawing.Color.Red
        Me.CheckBoxInt2_10.Location = New System.Drawing.Point(278, 21)
        Me.CheckBoxInt2_10.Name = "CheckBoxInt2_10"
        Me.CheckBoxInt2_10.Size = New System.Drawing.Size(28, 34)
        Me.CheckBoxInt2_10.TabIndex = 23
        Me.CheckBoxInt2_10.Text = "10"
        Me.CheckBoxInt2_10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBoxInt2_10.UseVisualStyleBackColor = True
        '
        'CheckBoxInt2_05
        '
        Me.CheckBoxInt2_05.AutoSize = True
        Me.CheckBoxInt2_05.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CheckBoxInt2_05.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxInt2_05.ForeColor = System.Drawing.Color.Red
        Me.CheckBoxInt2_05.Location = New System.Drawing.Point(139, 21)
        Me.CheckBoxInt2_05.Name = "CheckBoxInt2_05"
        Me.CheckBoxInt2_05.Size = New System.Drawing.Size(20, 34)
        Me.CheckBoxInt2_05.TabIndex = 18
        Me.CheckBoxInt2_05.Text = "5"
        Me.CheckBoxInt2_05.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBoxInt2_05.UseVisualStyleBackColor = True
        '
        'CheckBoxInt2_09
        '
        Me.CheckBoxInt2_09.AutoSize = True
        Me.CheckBoxInt2_09.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CheckBoxInt2_09.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxInt2_09.ForeColor = System.Drawing.Color.Red
        Me.CheckBoxInt2_09.Location = New System.Drawing.Point(251, 21)
        Me.CheckBoxInt2_09.Name = "CheckBoxInt2_09"
        Me.CheckBoxInt2_09.Size = New System.Drawing.Size(20, 34)
        Me.CheckBoxInt2_09.TabIndex = 22
        Me.CheckBoxInt2_09.Text = "9"
        Me.CheckBoxInt2_09.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBoxInt2_09.UseVisualStyleBackColor = True
        '
        'CheckBoxInt2_06
        '
        Me.CheckBoxInt2_06.AutoSize = True
        Me.CheckBoxInt2_06.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CheckBoxInt2_06.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxInt2_06.ForeColor = System.Drawing.Color.Red
        Me.CheckBoxInt2_06.Location = New System.Drawing.Point(167, 21)
        Me.CheckBoxInt2_06.Name = "CheckBoxInt2_06"
        Me.CheckBoxInt2_06.Size = New System.Drawing.Size(20, 34)
        Me.CheckBoxInt2_06.TabIndex = 19
        Me.CheckBoxInt2_06.Text = "6"
        Me.CheckBoxInt2_06.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBoxInt2_06.UseVisualStyleBackColor = True
        '
        'CheckBoxInt2_08
        '
        Me.CheckBoxInt2_08.AutoSize = True
        Me.CheckBoxInt2_08.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CheckBoxInt2_08.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxInt2_08.ForeColor = System.Drawing.Color.Red
        Me.CheckBoxInt2_08.Location = New System.Drawing.Point(223, 21)
        Me.CheckBoxInt2_08.Name = "CheckBoxInt2_08"
        Me.CheckBoxInt2_08.Size = New System.Drawing.Size(20, 34)
        Me.CheckBoxInt2_08.TabIndex = 21
        Me.CheckBoxInt2_08.Text = "8"
        Me.CheckBoxInt2_08.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBoxInt2_08.UseVisualStyleBackColor = True
        '
        'CheckBoxInt2_07
        '
        Me.CheckBoxInt2_07.AutoSize = True
        Me.CheckBoxInt2_07.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CheckBoxInt2_07.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxInt2_07.ForeColor = System.Drawing.Color.Red
        Me.CheckBoxInt2_07.Location = New System.Drawing.Point(195, 21)
        Me.CheckBoxInt2_07.Name = "CheckBoxInt2_07"
        Me.CheckBoxInt2_07.Size = New System.Drawing.Size(20, 34)
        Me.CheckBoxInt2_07.TabIndex = 20
        Me.CheckBoxInt2_07.Text = "7"
        Me.CheckBoxInt2_07.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBoxInt2_07.UseVisualStyleBackColor = True
        '
        'SlavesInt1GroupBox
        '
        Me.SlavesInt1GroupBox.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.SlavesInt1GroupBox.Controls.Add(Me.CheckBoxInt1_14)
        Me.SlavesInt1GroupBox.Controls.Add(Me.CheckBoxInt1_13)
        Me.SlavesInt1GroupBox.Controls.Add(Me.CheckBoxInt1_12)
        Me.SlavesInt1GroupBox.Controls.Add(Me.CheckBoxInt1_11)
        Me.SlavesInt1GroupBox.Controls.Add(Me.CheckBoxInt1_10)
        Me.SlavesInt1GroupBox.Controls.Add(Me.CheckBoxInt1_09)
        Me.SlavesInt1GroupBox.Controls.Add(Me.CheckBoxInt1_08)
        Me.SlavesInt1GroupBox.Controls.Add(Me.CheckBoxInt1_07)
        Me.SlavesInt1GroupBox.Controls.Add(Me.CheckBoxInt1_06)
        Me.SlavesInt1GroupBox.Controls.Add(Me.CheckBoxInt1_05)
        Me.SlavesInt1GroupBox.Controls.Add(Me.CheckBoxInt1_04)
        Me.SlavesInt1GroupBox.Controls.Add(Me.CheckBoxInt1_03)
        Me.SlavesInt1GroupBox.Controls.Add(Me.CheckBoxInt1_02)
        Me.SlavesInt1GroupBox.Controls.Add(Me.CheckBoxInt1_01)
        Me.SlavesInt1GroupBox.Location = New System.Drawing.Point(382, 409)
        Me.SlavesInt1GroupBox.Name = "SlavesInt1GroupBox"
        Me.SlavesInt1GroupBox.Size = New System.Drawing.Size(441, 69)
        Me.SlavesInt1GroupBox.TabIndex = 350
        Me.SlavesInt1GroupBox.TabStop = False
        Me.SlavesInt1GroupBox.Text = "Interface 1 uitbreidingskaarten"
        '
        'CheckBoxInt1_14
        '
        Me.CheckBoxInt1_14.AutoSize = True
        Me.CheckBoxInt1_14.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CheckBoxInt1_14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxInt1_14.ForeColor = System.Drawing.Color.Red
        Me.CheckBoxInt1_14.Location = New System.Drawing.Point(390, 21)
        Me.CheckBoxInt1_14.Name = "CheckBoxInt1_14"
        Me.CheckBoxInt1_14.Size = New System.Drawing.Size(28, 34)
        Me.CheckBoxInt1_14.TabIndex = 13
        Me.CheckBoxInt1_14.Text = "14"
        Me.CheckBoxInt1_14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBoxInt1_14.UseVisualStyleBackColor = True
        '
        'CheckBoxInt1_13
        '
        Me.CheckBoxInt1_13.AutoSize = True
        Me.CheckBoxInt1_13.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CheckBoxInt1_13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxInt1_13.ForeColor = System.Drawing.Color.Red
        Me.CheckBoxInt1_13.Location = New System.Drawing.Point(362, 21)
        Me.CheckBoxInt1_13.Name = "CheckBoxInt1_13"
        Me.CheckBoxInt1_13.Size = New System.Drawing.Size(28, 34)
        Me.CheckBoxInt1_13.TabIndex = 12
        Me.CheckBoxInt1_13.Text = "13"
        Me.CheckBoxInt1_13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBoxInt1_13.UseVisualStyleBackColor = True
        '
        'CheckBoxInt1_12
        '
        Me.CheckBoxInt1_12.AutoSize = True
        Me.CheckBoxInt1_12.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CheckBoxInt1_12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxInt1_12.ForeColor = System.Drawing.Color.Red
        Me.CheckBoxInt1_12.Location = New System.Drawing.Point(334, 21)
        Me.CheckBoxInt1_12.Name = "CheckBoxInt1_12"
        Me.CheckBoxInt1_12.Size = New System.Drawing.Size(28, 34)
        Me.CheckBoxInt1_12.TabIndex = 11
        Me.CheckBoxInt1_12.Text = "12"
        Me.CheckBoxInt1_12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBoxInt1_12.UseVisualStyleBackColor = True
        '
        'CheckBoxInt1_11
        '
        Me.CheckBoxInt1_11.AutoSize = True
        Me.CheckBoxInt1_11.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CheckBoxInt1_11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxInt1_11.ForeColor = System.Drawing.Color.Red
        Me.CheckBoxInt1_11.Location = New System.Drawing.Point(306, 21)
        Me.CheckBoxInt1_11.Name = "CheckBoxInt1_11"
        Me.CheckBoxInt1_11.Size = New System.Drawing.Size(28, 34)
        Me.CheckBoxInt1_11.TabIndex = 10
        Me.CheckBoxInt1_11.Text = "11"
        Me.CheckBoxInt1_11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBoxInt1_11.UseVisualStyleBackColor = True
        '
        'CheckBoxInt1_10
        '
        Me.CheckBoxInt1_10.AutoSize = True
        Me.CheckBoxInt1_10.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CheckBoxInt1_10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxInt1_10.ForeColor = System.Drawing.Color.Red
        Me.CheckBoxInt1_10.Location = New System.Drawing.Point(278, 21)
        Me.CheckBoxInt1_10.Name = "CheckBoxInt1_10"
        Me.CheckBoxInt1_10.Size = New System.Drawing.Size(28, 34)
        Me.CheckBoxInt1_10.TabIndex = 9
        Me.CheckBoxInt1_10.Text = "10"
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
    End Sub

End Class
