Partial Class Config
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Config))
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.CheckBoxInt1_10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBoxInt1_10.UseVisualStyleBackColor = True
        '
        'CheckBoxInt1_09
        '
        Me.CheckBoxInt1_09.AutoSize = True
        Me.CheckBoxInt1_09.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CheckBoxInt1_09.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxInt1_09.ForeColor = System.Drawing.Color.Red
        Me.CheckBoxInt1_09.Location = New System.Drawing.Point(251, 21)
        Me.CheckBoxInt1_09.Name = "CheckBoxInt1_09"
        Me.CheckBoxInt1_09.Size = New System.Drawing.Size(20, 34)
        Me.CheckBoxInt1_09.TabIndex = 8
        Me.CheckBoxInt1_09.Text = "9"
        Me.CheckBoxInt1_09.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBoxInt1_09.UseVisualStyleBackColor = True
        '
        'CheckBoxInt1_08
        '
        Me.CheckBoxInt1_08.AutoSize = True
        Me.CheckBoxInt1_08.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CheckBoxInt1_08.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxInt1_08.ForeColor = System.Drawing.Color.Red
        Me.CheckBoxInt1_08.Location = New System.Drawing.Point(223, 21)
        Me.CheckBoxInt1_08.Name = "CheckBoxInt1_08"
        Me.CheckBoxInt1_08.Size = New System.Drawing.Size(20, 34)
        Me.CheckBoxInt1_08.TabIndex = 7
        Me.CheckBoxInt1_08.Text = "8"
        Me.CheckBoxInt1_08.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBoxInt1_08.UseVisualStyleBackColor = True
        '
        'CheckBoxInt1_07
        '
        Me.CheckBoxInt1_07.AutoSize = True
        Me.CheckBoxInt1_07.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CheckBoxInt1_07.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxInt1_07.ForeColor = System.Drawing.Color.Red
        Me.CheckBoxInt1_07.Location = New System.Drawing.Point(195, 21)
        Me.CheckBoxInt1_07.Name = "CheckBoxInt1_07"
        Me.CheckBoxInt1_07.Size = New System.Drawing.Size(20, 34)
        Me.CheckBoxInt1_07.TabIndex = 6
        Me.CheckBoxInt1_07.Text = "7"
        Me.CheckBoxInt1_07.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBoxInt1_07.UseVisualStyleBackColor = True
        '
        'CheckBoxInt1_06
        '
        Me.CheckBoxInt1_06.AutoSize = True
        Me.CheckBoxInt1_06.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CheckBoxInt1_06.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxInt1_06.ForeColor = System.Drawing.Color.Red
        Me.CheckBoxInt1_06.Location = New System.Drawing.Point(167, 21)
        Me.CheckBoxInt1_06.Name = "CheckBoxInt1_06"
        Me.CheckBoxInt1_06.Size = New System.Drawing.Size(20, 34)
        Me.CheckBoxInt1_06.TabIndex = 5
        Me.CheckBoxInt1_06.Text = "6"
        Me.CheckBoxInt1_06.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBoxInt1_06.UseVisualStyleBackColor = True
        '
        'CheckBoxInt1_05
        '
        Me.CheckBoxInt1_05.AutoSize = True
        Me.CheckBoxInt1_05.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CheckBoxInt1_05.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxInt1_05.ForeColor = System.Drawing.Color.Red
        Me.CheckBoxInt1_05.Location = New System.Drawing.Point(139, 21)
        Me.CheckBoxInt1_05.Name = "CheckBoxInt1_05"
        Me.CheckBoxInt1_05.Size = New System.Drawing.Size(20, 34)
        Me.CheckBoxInt1_05.TabIndex = 4
        Me.CheckBoxInt1_05.Text = "5"
        Me.CheckBoxInt1_05.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBoxInt1_05.UseVisualStyleBackColor = True
        '
        'CheckBoxInt1_04
        '
        Me.CheckBoxInt1_04.AutoSize = True
        Me.CheckBoxInt1_04.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CheckBoxInt1_04.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxInt1_04.ForeColor = System.Drawing.Color.Red
        Me.CheckBoxInt1_04.Location = New System.Drawing.Point(111, 21)
        Me.CheckBoxInt1_04.Name = "CheckBoxInt1_04"
        Me.CheckBoxInt1_04.Size = New System.Drawing.Size(20, 34)
        Me.CheckBoxInt1_04.TabIndex = 3
        Me.CheckBoxInt1_04.Text = "4"
        Me.CheckBoxInt1_04.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBoxInt1_04.UseVisualStyleBackColor = True
        '
        'CheckBoxInt1_03
        '
        Me.CheckBoxInt1_03.AutoSize = True
        Me.CheckBoxInt1_03.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CheckBoxInt1_03.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxInt1_03.ForeColor = System.Drawing.Color.Red
        Me.CheckBoxInt1_03.Location = New System.Drawing.Point(83, 21)
        Me.CheckBoxInt1_03.Name = "CheckBoxInt1_03"
        Me.CheckBoxInt1_03.Size = New System.Drawing.Size(20, 34)
        Me.CheckBoxInt1_03.TabIndex = 2
        Me.CheckBoxInt1_03.Text = "3"
        Me.CheckBoxInt1_03.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBoxInt1_03.UseVisualStyleBackColor = True
        '
        'CheckBoxInt1_02
        '
        Me.CheckBoxInt1_02.AutoSize = True
        Me.CheckBoxInt1_02.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CheckBoxInt1_02.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxInt1_02.ForeColor = System.Drawing.Color.Red
        Me.CheckBoxInt1_02.Location = New System.Drawing.Point(55, 21)
        Me.CheckBoxInt1_02.Name = "CheckBoxInt1_02"
        Me.CheckBoxInt1_02.Size = New System.Drawing.Size(20, 34)
        Me.CheckBoxInt1_02.TabIndex = 1
        Me.CheckBoxInt1_02.Text = "2"
        Me.CheckBoxInt1_02.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBoxInt1_02.UseVisualStyleBackColor = True
        '
        'CheckBoxInt1_01
        '
        Me.CheckBoxInt1_01.AutoSize = True
        Me.CheckBoxInt1_01.CheckAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CheckBoxInt1_01.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxInt1_01.ForeColor = System.Drawing.Color.Red
        Me.CheckBoxInt1_01.Location = New System.Drawing.Point(27, 21)
        Me.CheckBoxInt1_01.Name = "CheckBoxInt1_01"
        Me.CheckBoxInt1_01.Size = New System.Drawing.Size(20, 34)
        Me.CheckBoxInt1_01.TabIndex = 0
        Me.CheckBoxInt1_01.Text = "1"
        Me.CheckBoxInt1_01.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBoxInt1_01.UseVisualStyleBackColor = True
        '
        'Label32
        '
        Me.Label32.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Label32.AutoSize = True
        Me.Label32.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label32.Location = New System.Drawing.Point(379, 247)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(74, 16)
        Me.Label32.TabIndex = 346
        Me.Label32.Text = "Gebruikers"
        '
        'UserGrid
        '
        Me.UserGrid.AllowUserToAddRows = False
        Me.UserGrid.AllowUserToDeleteRows = False
        Me.UserGrid.AllowUserToResizeColumns = False
        Me.UserGrid.AllowUserToResizeRows = False
        Me.UserGrid.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.Blue
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.Color.Blue
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.UserGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.UserGrid.ColumnHeadersHeight = 24
        Me.UserGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.UserGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.UserActive, Me.FullName, Me.Password})
        Me.UserGrid.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.UserGrid.EnableHeadersVisualStyles = False
        Me.UserGrid.Location = New System.Drawing.Point(381, 266)
        Me.UserGrid.MultiSelect = False
        Me.UserGrid.Name = "UserGrid"
        Me.UserGrid.RowHeadersVisible = False
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.Color.Black
        Me.UserGrid.RowsDefaultCellStyle = DataGridViewCellStyle10
        Me.UserGrid.Size = New System.Drawing.Size(442, 136)
        Me.UserGrid.TabIndex = 345
        '
        'UserActive
        '
        Me.UserActive.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.UserActive.HeaderText = "Actief"
        Me.UserActive.Name = "UserActive"
        Me.UserActive.Width = 47
        '
        'FullName
        '
        Me.FullName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.FullName.HeaderText = "Naam"
        Me.FullName.Name = "FullName"
        '
        'Password
        '
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Wingdings 2", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Password.DefaultCellStyle = DataGridViewCellStyle11
        Me.Password.HeaderText = "Pin code"
        Me.Password.MaxInputLength = 30
        Me.Password.Name = "Password"
        Me.Password.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Password.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Label12
        '
        Me.Label12.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label12.AutoSize = True
        Me.Label12.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label12.Location = New System.Drawing.Point(847, 325)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(85, 16)
        Me.Label12.TabIndex = 343
        Me.Label12.Text = "Com poorten"
        '
        'LTTableGrid
        '
        Me.LTTableGrid.AllowUserToAddRows = False
        Me.LTTableGrid.AllowUserToDeleteRows = False
        Me.LTTableGrid.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle16.BackColor = System.Drawing.Color.Blue
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle16.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.Color.Blue
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.LTTableGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle16
        Me.LTTableGrid.ColumnHeadersHeight = 21
        Me.LTTableGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.LTTableGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.LTTableNr, Me.LTTableActive, Me.LTTableDiscryption})
        Me.LTTableGrid.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.LTTableGrid.EnableHeadersVisualStyles = False
        Me.LTTableGrid.Location = New System.Drawing.Point(850, 147)
        Me.LTTableGrid.Name = "LTTableGrid"
        Me.LTTableGrid.RowHeadersVisible = False
        Me.LTTableGrid.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.Color.Black
        Me.LTTableGrid.RowsDefaultCellStyle = DataGridViewCellStyle12
        Me.LTTableGrid.RowTemplate.Height = 19
        Me.LTTableGrid.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.LTTableGrid.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.LTTableGrid.Size = New System.Drawing.Size(368, 175)
        Me.LTTableGrid.TabIndex = 341
        '
        'LTTableNr
        '
        Me.LTTableNr.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.LTTableNr.DefaultCellStyle = DataGridViewCellStyle13
        Me.LTTableNr.HeaderText = "LT Nr."
        Me.LTTableNr.Name = "LTTableNr"
        Me.LTTableNr.ReadOnly = True
        Me.LTTableNr.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.LTTableNr.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.LTTableNr.Width = 50
        '
        'LTTableActive
        '
        Me.LTTableActive.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.LTTableActive.HeaderText = "Actief"
        Me.LTTableActive.Name = "LTTableActive"
        Me.LTTableActive.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.LTTableActive.Width = 47
        '
        'LTTableDiscryption
        '
        Me.LTTableDiscryption.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.LTTableDiscryption.HeaderText = "Omschrijving"
        Me.LTTableDiscryption.Name = "LTTableDiscryption"
        Me.LTTableDiscryption.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Label29
        '
        Me.Label29.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label29.AutoSize = True
        Me.Label29.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label29.Location = New System.Drawing.Point(847, 132)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(161, 16)
        Me.Label29.TabIndex = 342
        Me.Label29.Text = "Lestijdgroep omschrijving"
        '
        'RS232Grid
        '
        Me.RS232Grid.AllowUserToAddRows = False
        Me.RS232Grid.AllowUserToDeleteRows = False
        Me.RS232Grid.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.Blue
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.Blue
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.RS232Grid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.RS232Grid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.RS232Grid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.RS232Active, Me.RS232Discryption, Me.RSPort})
        Me.RS232Grid.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.RS232Grid.EnableHeadersVisualStyles = False
        Me.RS232Grid.Location = New System.Drawing.Point(850, 341)
        Me.RS232Grid.Name = "RS232Grid"
        Me.RS232Grid.RowHeadersVisible = False
        Me.RS232Grid.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.Black
        Me.RS232Grid.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.RS232Grid.RowTemplate.Height = 19
        Me.RS232Grid.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.RS232Grid.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.RS232Grid.Size = New System.Drawing.Size(368, 63)
        Me.RS232Grid.TabIndex = 340
        '
        'RS232Active
        '
        Me.RS232Active.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.RS232Active.HeaderText = "Actief"
        Me.RS232Active.Name = "RS232Active"
        Me.RS232Active.Width = 47
        '
        'RS232Discryption
        '
        Me.RS232Discryption.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.RS232Discryption.HeaderText = "Omschrijving"
        Me.RS232Discryption.Name = "RS232Discryption"
        Me.RS232Discryption.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'RSPort
        '
        Me.RSPort.DropDownWidth = 350
        Me.RSPort.HeaderText = "Com"
        Me.RSPort.Name = "RSPort"
        Me.RSPort.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.RSPort.Width = 75
        '
        'GroepOmschrijving
        '
        Me.GroepOmschrijving.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroepOmschrijving.Controls.Add(Me.GrpDescrpGrid)
        Me.GroepOmschrijving.Location = New System.Drawing.Point(9, 303)
        Me.GroepOmschrijving.Name = "GroepOmschrijving"
        Me.GroepOmschrijving.Size = New System.Drawing.Size(361, 329)
        Me.GroepOmschrijving.TabIndex = 339
        Me.GroepOmschrijving.TabStop = False
        Me.GroepOmschrijving.Text = "Groepsomschrijving"
        '
        'GrpDescrpGrid
        '
        Me.GrpDescrpGrid.AllowUserToAddRows = False
        Me.GrpDescrpGrid.AllowUserToDeleteRows = False
        Me.GrpDescrpGrid.AllowUserToResizeColumns = False
        Me.GrpDescrpGrid.AllowUserToResizeRows = False
        Me.GrpDescrpGrid.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle14.BackColor = System.Drawing.Color.Blue
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.Color.Blue
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GrpDescrpGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me.GrpDescrpGrid.ColumnHeadersHeight = 21
        Me.GrpDescrpGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.GrpDescrpGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.GrNrs, Me.GrpDescr, Me.GroupRadio, Me.GroupSelected})
        Me.GrpDescrpGrid.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.GrpDescrpGrid.EnableHeadersVisualStyles = False
        Me.GrpDescrpGrid.Location = New System.Drawing.Point(11, 22)
        Me.GrpDescrpGrid.MultiSelect = False
        Me.GrpDescrpGrid.Name = "GrpDescrpGrid"
        Me.GrpDescrpGrid.RowHeadersVisible = False
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.Color.Black
        Me.GrpDescrpGrid.RowsDefaultCellStyle = DataGridViewCellStyle15
        Me.GrpDescrpGrid.RowTemplate.Height = 18
        Me.GrpDescrpGrid.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.GrpDescrpGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GrpDescrpGrid.Size = New System.Drawing.Size(337, 293)
        Me.GrpDescrpGrid.StandardTab = True
        Me.GrpDescrpGrid.TabIndex = 0
        '
        'GrNrs
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.Color.Yellow
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.Color.Black
        Me.GrNrs.DefaultCellStyle = DataGridViewCellStyle6
        Me.GrNrs.HeaderText = "Nrs"
        Me.GrNrs.Name = "GrNrs"
        Me.GrNrs.ReadOnly = True
        Me.GrNrs.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GrNrs.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.GrNrs.Width = 30
        '
        'GrpDescr
        '
        Me.GrpDescr.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.Color.Black
        Me.GrpDescr.DefaultCellStyle = DataGridViewCellStyle7
        Me.GrpDescr.HeaderText = "Omschrijving"
        Me.GrpDescr.Name = "GrpDescr"
        Me.GrpDescr.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GrpDescr.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'GroupRadio
        '
        Me.GroupRadio.HeaderText = "Music"
        Me.GroupRadio.Name = "GroupRadio"
        Me.GroupRadio.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GroupRadio.Visible = False
        '
        'GroupSelected
        '
        Me.GroupSelected.HeaderText = "Selected"
        Me.GroupSelected.Name = "GroupSelected"
        Me.GroupSelected.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GroupSelected.Visible = False
        '
        'Systemlimits
        '
        Me.Systemlimits.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Systemlimits.Controls.Add(Me.MaxLT)
        Me.Systemlimits.Controls.Add(Me.MaxGrp)
        Me.Systemlimits.Controls.Add(Me.Label24)
        Me.Systemlimits.Controls.Add(Me.Label25)
        Me.Systemlimits.Controls.Add(Me.MaxAB)
        Me.Systemlimits.Controls.Add(Me.Label31)
        Me.Systemlimits.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Systemlimits.Location = New System.Drawing.Point(382, 552)
        Me.Systemlimits.Name = "Systemlimits"
        Me.Systemlimits.Size = New System.Drawing.Size(441, 66)
        Me.Systemlimits.TabIndex = 338
        Me.Systemlimits.TabStop = False
        Me.Systemlimits.Text = "Systeemlimieten"
        '
        'MaxLT
        '
        Me.MaxLT.FormattingEnabled = True
        Me.MaxLT.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8"})
        Me.MaxLT.Location = New System.Drawing.Point(278, 36)
        Me.MaxLT.Name = "MaxLT"
        Me.MaxLT.Size = New System.Drawing.Size(52, 24)
        Me.MaxLT.TabIndex = 4
        Me.MaxLT.Text = "8"
        '
        'MaxGrp
        '
        Me.MaxGrp.FormattingEnabled = True
        Me.MaxGrp.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15"})
        Me.MaxGrp.Location = New System.Drawing.Point(163, 36)
        Me.MaxGrp.Name = "MaxGrp"
        Me.MaxGrp.Size = New System.Drawing.Size(52, 24)
        Me.MaxGrp.TabIndex = 2
        Me.MaxGrp.Text = "15"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(248, 17)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(104, 16)
        Me.Label24.TabIndex = 5
        Me.Label24.Text = "Lestijdgroepen :"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(136, 17)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(102, 16)
        Me.Label25.TabIndex = 3
        Me.Label25.Text = "Groepsroepen :"
        '
        'MaxAB
        '
        Me.MaxAB.BackColor = System.Drawing.SystemColors.Window
        Me.MaxAB.FormattingEnabled = True
        Me.MaxAB.Items.AddRange(New Object() {"8", "16", "24", "32", "40", "48", "56", "64", "72", "80", "88", "96", "104", "112", "120", "128", "136", "144", "152", "160", "168", "176", "184", "192", "200", "208", "216", "224", "232", "240"})
        Me.MaxAB.Location = New System.Drawing.Point(379, 36)
        Me.MaxAB.Name = "MaxAB"
        Me.MaxAB.Size = New System.Drawing.Size(52, 24)
        Me.MaxAB.TabIndex = 0
        Me.MaxAB.Text = "240"
        Me.MaxAB.Visible = False
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(376, 17)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(62, 16)
        Me.Label31.TabIndex = 1
        Me.Label31.Text = "Lokalen :"
        Me.Label31.Visible = False
        '
        'OrganisationName
        '
        Me.OrganisationName.Location = New System.Drawing.Point(127, 145)
        Me.OrganisationName.MaxLength = 120
        Me.OrganisationName.Name = "OrganisationName"
        Me.OrganisationName.Size = New System.Drawing.Size(243, 22)
        Me.OrganisationName.TabIndex = 326
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label8.Location = New System.Drawing.Point(11, 147)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(114, 16)
        Me.Label8.TabIndex = 337
        Me.Label8.Text = "Organisatienaam:"
        '
        'AutoDisconTime
        '
        Me.AutoDisconTime.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.AutoDisconTime.Enabled = False
        Me.AutoDisconTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AutoDisconTime.Location = New System.Drawing.Point(637, 222)
        Me.AutoDisconTime.Maximum = New Decimal(New Integer() {600, 0, 0, 0})
        Me.AutoDisconTime.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.AutoDisconTime.Name = "AutoDisconTime"
        Me.AutoDisconTime.Size = New System.Drawing.Size(56, 20)
        Me.AutoDisconTime.TabIndex = 334
        Me.AutoDisconTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.AutoDisconTime.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'AutoDisconCheck
        '
        Me.AutoDisconCheck.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.AutoDisconCheck.AutoSize = True
        Me.AutoDisconCheck.BackColor = System.Drawing.SystemColors.Control
        Me.AutoDisconCheck.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AutoDisconCheck.ForeColor = System.Drawing.SystemColors.ControlText
        Me.AutoDisconCheck.Location = New System.Drawing.Point(408, 221)
        Me.AutoDisconCheck.Name = "AutoDisconCheck"
        Me.AutoDisconCheck.Size = New System.Drawing.Size(321, 20)
        Me.AutoDisconCheck.TabIndex = 333
        Me.AutoDisconCheck.Text = "Omroep automatisch verbreken na                     sec."
        Me.AutoDisconCheck.UseVisualStyleBackColor = True
        '
        'LTGroupsSwitch
        '
        Me.LTGroupsSwitch.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.LTGroupsSwitch.AutoSize = True
        Me.LTGroupsSwitch.Checked = True
        Me.LTGroupsSwitch.CheckState = System.Windows.Forms.CheckState.Checked
        Me.LTGroupsSwitch.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LTGroupsSwitch.Location = New System.Drawing.Point(408, 161)
        Me.LTGroupsSwitch.Name = "LTGroupsSwitch"
        Me.LTGroupsSwitch.Size = New System.Drawing.Size(385, 20)
        Me.LTGroupsSwitch.TabIndex = 328
        Me.LTGroupsSwitch.Text = "Lestijdgroepen in-/uitschakelen vanaf hoofdscherm toestaan"
        Me.LTGroupsSwitch.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.SyncPicture)
        Me.GroupBox1.Controls.Add(Me.LastSync)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.TimeserverTxt)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.TimeserverActive)
        Me.GroupBox1.Location = New System.Drawing.Point(550, 25)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(365, 101)
        Me.GroupBox1.TabIndex = 327
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Internet timeserver"
        '
        'SyncPicture
        '
        Me.SyncPicture.Image = CType(resources.GetObject("SyncPicture.Image"), System.Drawing.Image)
        Me.SyncPicture.Location = New System.Drawing.Point(94, 23)
        Me.SyncPicture.Name = "SyncPicture"
        Me.SyncPicture.Size = New System.Drawing.Size(22, 22)
        Me.SyncPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.SyncPicture.TabIndex = 84
        Me.SyncPicture.TabStop = False
        '
        'LastSync
        '
        Me.LastSync.AutoSize = True
        Me.LastSync.ForeColor = System.Drawing.Color.Green
        Me.LastSync.Location = New System.Drawing.Point(165, 77)
        Me.LastSync.Name = "LastSync"
        Me.LastSync.Size = New System.Drawing.Size(31, 16)
        Me.LastSync.TabIndex = 84
        Me.LastSync.Text = "N/A"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label11.Location = New System.Drawing.Point(7, 77)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(158, 16)
        Me.Label11.TabIndex = 83
        Me.Label11.Text = "Laatst gesynchroniseerd:"
        '
        'TimeserverTxt
        '
        Me.TimeserverTxt.Location = New System.Drawing.Point(94, 49)
        Me.TimeserverTxt.MaxLength = 40
        Me.TimeserverTxt.Name = "TimeserverTxt"
        Me.TimeserverTxt.Size = New System.Drawing.Size(229, 22)
        Me.TimeserverTxt.TabIndex = 80
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label9.Location = New System.Drawing.Point(9, 52)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(80, 16)
        Me.Label9.TabIndex = 81
        Me.Label9.Text = "NTP server:"
        '
        'TimeserverActive
        '
        Me.TimeserverActive.AutoSize = True
        Me.TimeserverActive.Location = New System.Drawing.Point(11, 24)
        Me.TimeserverActive.Name = "TimeserverActive"
        Me.TimeserverActive.Size = New System.Drawing.Size(60, 20)
        Me.TimeserverActive.TabIndex = 82
        Me.TimeserverActive.Text = "Actief"
        Me.TimeserverActive.UseVisualStyleBackColor = True
        '
        'ClientGrid
        '
        Me.ClientGrid.AllowUserToAddRows = False
        Me.ClientGrid.AllowUserToDeleteRows = False
        Me.ClientGrid.AllowUserToResizeColumns = False
        Me.ClientGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.Blue
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.Blue
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ClientGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.ClientGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.ClientGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.CLActive, Me.CLDescription, Me.CLIPAdres, Me.CLDataPort, Me.Audioport})
        Me.ClientGrid.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.ClientGrid.EnableHeadersVisualStyles = False
        Me.ClientGrid.Location = New System.Drawing.Point(4, 25)
        Me.ClientGrid.Name = "ClientGrid"
        Me.ClientGrid.RowHeadersVisible = False
        Me.ClientGrid.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.Color.Black
        Me.ClientGrid.RowsDefaultCellStyle = DataGridViewCellStyle8
        Me.ClientGrid.RowTemplate.Height = 19
        Me.ClientGrid.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ClientGrid.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.ClientGrid.Size = New System.Drawing.Size(540, 101)
        Me.ClientGrid.TabIndex = 319
        '
        'CLActive
        '
        Me.CLActive.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.CLActive.HeaderText = "Actief"
        Me.CLActive.Name = "CLActive"
        Me.CLActive.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.CLActive.Width = 47
        '
        'CLDescription
        '
        Me.CLDescription.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.CLDescription.HeaderText = "Omschrijving"
        Me.CLDescription.Name = "CLDescription"
        Me.CLDescription.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.CLDescription.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'CLIPAdres
        '
        Me.CLIPAdres.HeaderText = "IP adres"
        Me.CLIPAdres.Name = "CLIPAdres"
        Me.CLIPAdres.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.CLIPAdres.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'CLDataPort
        '
        Me.CLDataPort.HeaderText = "Data poort"
        Me.CLDataPort.Name = "CLDataPort"
        Me.CLDataPort.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.CLDataPort.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.CLDataPort.Width = 67
        '
        'Audioport
        '
        Me.Audioport.HeaderText = "Audio poort"
        Me.Audioport.Name = "Audioport"
        Me.Audioport.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Audioport.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Audioport.Visible = False
        Me.Audioport.Width = 67
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(2, 11)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 16)
        Me.Label2.TabIndex = 325
        Me.Label2.Text = "Client computer"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.MainServerIP)
        Me.GroupBox6.Controls.Add(Me.Label10)
        Me.GroupBox6.Controls.Add(Me.MainServerPort)
        Me.GroupBox6.Controls.Add(Me.Label3)
        Me.GroupBox6.Location = New System.Drawing.Point(3, 189)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(366, 80)
        Me.GroupBox6.TabIndex = 322
        Me.GroupBox6.TabStop = False
        '
        'MainServerIP
        '
        Me.MainServerIP.Location = New System.Drawing.Point(123, 19)
        Me.MainServerIP.MaxLength = 15
        Me.MainServerIP.Name = "MainServerIP"
        Me.MainServerIP.Size = New System.Drawing.Size(130, 22)
        Me.MainServerIP.TabIndex = 73
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label10.Location = New System.Drawing.Point(8, 23)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(105, 16)
        Me.Label10.TabIndex = 74
        Me.Label10.Text = "Server IP Adres:"
        '
        'MainServerPort
        '
        Me.MainServerPort.Location = New System.Drawing.Point(123, 49)
        Me.MainServerPort.MaxLength = 5
        Me.MainServerPort.Name = "MainServerPort"
        Me.MainServerPort.Size = New System.Drawing.Size(48, 22)
        Me.MainServerPort.TabIndex = 71
        Me.MainServerPort.Text = "42000"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label3.Location = New System.Drawing.Point(57, 52)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(43, 16)
        Me.Label3.TabIndex = 72
        Me.Label3.Text = "Poort:"
        '
        'MuteLT
        '
        Me.MuteLT.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.MuteLT.AutoSize = True
        Me.MuteLT.Checked = True
        Me.MuteLT.CheckState = System.Windows.Forms.CheckState.Checked
        Me.MuteLT.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MuteLT.Location = New System.Drawing.Point(408, 181)
        Me.MuteLT.Name = "MuteLT"
        Me.MuteLT.Size = New System.Drawing.Size(190, 20)
        Me.MuteLT.TabIndex = 323
        Me.MuteLT.Text = "Client lestijd tonen dempen."
        Me.MuteLT.UseVisualStyleBackColor = True
        '
        'ResetMusic
        '
        Me.ResetMusic.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.ResetMusic.AutoSize = True
        Me.ResetMusic.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ResetMusic.Location = New System.Drawing.Point(408, 201)
        Me.ResetMusic.Name = "ResetMusic"
        Me.ResetMusic.Size = New System.Drawing.Size(362, 20)
        Me.ResetMusic.TabIndex = 321
        Me.ResetMusic.Text = "Muziek status herstellen na alarm of calamiteiten omroep"
        Me.ResetMusic.UseVisualStyleBackColor = True
        '
        'LokalenTab
        '
        Me.LokalenTab.BackColor = System.Drawing.SystemColors.Control
        Me.LokalenTab.Controls.Add(Me.LokalenGrid)
        Me.LokalenTab.Location = New System.Drawing.Point(4, 25)
        Me.LokalenTab.Name = "LokalenTab"
        Me.LokalenTab.Padding = New System.Windows.Forms.Padding(3)
        Me.LokalenTab.Size = New System.Drawing.Size(1240, 639)
        Me.LokalenTab.TabIndex = 0
        Me.LokalenTab.Text = "Lokalen"
        '
        'LokalenGrid
        '
        Me.LokalenGrid.AllowUserToAddRows = False
        Me.LokalenGrid.AllowUserToDeleteRows = False
        Me.LokalenGrid.AllowUserToResizeRows = False
        Me.LokalenGrid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.Blue
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.Blue
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.LokalenGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.LokalenGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.LokalenGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.NrCol, Me.BlockCol, Me.GroupRadioCol, Me.SelectCol, Me.SelectGroupCol, Me.LokActive, Me.DescriptionCol})
        Me.LokalenGrid.ContextMenuStrip = Me.RMLokalen
        Me.LokalenGrid.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.LokalenGrid.EnableHeadersVisualStyles = False
        Me.LokalenGrid.Location = New System.Drawing.Point(3, 4)
        Me.LokalenGrid.MultiSelect = False
        Me.LokalenGrid.Name = "LokalenGrid"
        Me.LokalenGrid.RowHeadersVisible = False
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.Black
        Me.LokalenGrid.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.LokalenGrid.Size = New System.Drawing.Size(1231, 629)
        Me.LokalenGrid.TabIndex = 0
        '
        'NrCol
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.NrCol.DefaultCellStyle = DataGridViewCellStyle17
        Me.NrCol.Frozen = True
        Me.NrCol.HeaderText = "     #"
        Me.NrCol.MaxInputLength = 5
        Me.NrCol.Name = "NrCol"
        Me.NrCol.ReadOnly = True
        Me.NrCol.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.NrCol.Width = 55
        '
        'BlockCol
        '
        Me.BlockCol.Frozen = True
        Me.BlockCol.HeaderText = "BlockCol"
        Me.BlockCol.Name = "BlockCol"
        Me.BlockCol.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.BlockCol.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.BlockCol.Visible = False
        '
        'GroupRadioCol
        '
        Me.GroupRadioCol.Frozen = True
        Me.GroupRadioCol.HeaderText = "RadioGroupCol"
        Me.GroupRadioCol.Name = "GroupRadioCol"
        Me.GroupRadioCol.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GroupRadioCol.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.GroupRadioCol.Visible = False
        '
        'SelectCol
        '
        Me.SelectCol.Frozen = True
        Me.SelectCol.HeaderText = "SelectCol"
        Me.SelectCol.Name = "SelectCol"
        Me.SelectCol.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SelectCol.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.SelectCol.Visible = False
        '
        'SelectGroupCol
        '
        Me.SelectGroupCol.Frozen = True
        Me.SelectGroupCol.HeaderText = "SelectGroupCol"
        Me.SelectGroupCol.Name = "SelectGroupCol"
        Me.SelectGroupCol.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SelectGroupCol.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.SelectGroupCol.Visible = False
        '
        'LokActive
        '
        Me.LokActive.Frozen = True
        Me.LokActive.HeaderText = "Actief"
        Me.LokActive.Name = "LokActive"
        Me.LokActive.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.LokActive.Width = 47
        '
        'DescriptionCol
        '
        Me.DescriptionCol.Frozen = True
        Me.DescriptionCol.HeaderText = "Omschrijving"
        Me.DescriptionCol.Name = "DescriptionCol"
        Me.DescriptionCol.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DescriptionCol.Width = 188
        '
        'RMLokalen
        '
        Me.RMLokalen.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SelecteerKolomToolStripMenuItem, Me.DeselecteerKolomToolStripMenuItem})
        Me.RMLokalen.Name = "RMLokalen"
        Me.RMLokalen.Size = New System.Drawing.Size(173, 48)
        '
        'SelecteerKolomToolStripMenuItem
        '
        Me.SelecteerKolomToolStripMenuItem.Name = "SelecteerKolomToolStripMenuItem"
        Me.SelecteerKolomToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.SelecteerKolomToolStripMenuItem.Text = "Selecteer Kolom"
        '
        'DeselecteerKolomToolStripMenuItem
        '
        Me.DeselecteerKolomToolStripMenuItem.Name = "DeselecteerKolomToolStripMenuItem"
        Me.DeselecteerKolomToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.DeselecteerKolomToolStripMenuItem.Text = "Deselecteer Kolom"
        '
        'LestijdTab
        '
        Me.LestijdTab.BackColor = System.Drawing.SystemColors.Control
        Me.LestijdTab.Controls.Add(Me.Label35)
        Me.LestijdTab.Controls.Add(Me.LRGrp8)
        Me.LestijdTab.Controls.Add(Me.LRGrp7)
        Me.LestijdTab.Controls.Add(Me.GroupBox7)
        Me.LestijdTab.Controls.Add(Me.LRGrp2)
        Me.LestijdTab.Controls.Add(Me.LRGrp6)
        Me.LestijdTab.Controls.Add(Me.LRGrp5)
        Me.LestijdTab.Controls.Add(Me.LRGrp4)
        Me.LestijdTab.Controls.Add(Me.LRGrp3)
        Me.LestijdTab.Controls.Add(Me.LRGrp1)
        Me.LestijdTab.Controls.Add(Me.Tijdpakker)
        Me.LestijdTab.Controls.Add(Me.LestijdGrid)
        Me.LestijdTab.Location = New System.Drawing.Point(4, 25)
        Me.LestijdTab.Name = "LestijdTab"
        Me.LestijdTab.Size = New System.Drawing.Size(1240, 639)
        Me.LestijdTab.TabIndex = 5
        Me.LestijdTab.Text = "Lestijden"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(12, 8)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(46, 16)
        Me.Label35.TabIndex = 223
        Me.Label35.Text = "Groep"
        '
        'LRGrp8
        '
        Me.LRGrp8.AutoSize = True
        Me.LRGrp8.ContextMenuStrip = Me.RMGrpCopy
        Me.LRGrp8.Location = New System.Drawing.Point(473, 7)
        Me.LRGrp8.Name = "LRGrp8"
        Me.LRGrp8.Size = New System.Drawing.Size(33, 20)
        Me.LRGrp8.TabIndex = 222
        Me.LRGrp8.Text = "8"
        Me.LRGrp8.UseVisualStyleBackColor = True
        '
        'LRGrp7
        '
        Me.LRGrp7.AutoSize = True
        Me.LRGrp7.ContextMenuStrip = Me.RMGrpCopy
        Me.LRGrp7.Location = New System.Drawing.Point(414, 7)
        Me.LRGrp7.Name = "LRGrp7"
        Me.LRGrp7.Size = New System.Drawing.Size(33, 20)
        Me.LRGrp7.TabIndex = 221
        Me.LRGrp7.Text = "7"
        Me.LRGrp7.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox7.Controls.Add(Me.OtherSoundsGrid)
        Me.GroupBox7.Controls.Add(Me.Label14)
        Me.GroupBox7.Controls.Add(Me.Label23)
        Me.GroupBox7.Controls.Add(Me.SoundsGrid)
        Me.GroupBox7.Controls.Add(Me.LTDescr8)
        Me.GroupBox7.Controls.Add(Me.Label38)
        Me.GroupBox7.Controls.Add(Me.LTDescr7)
        Me.GroupBox7.Controls.Add(Me.Label36)
        Me.GroupBox7.Controls.Add(Me.LTDescr1)
        Me.GroupBox7.Controls.Add(Me.LTDescr6)
        Me.GroupBox7.Controls.Add(Me.LTDescr5)
        Me.GroupBox7.Controls.Add(Me.LTDescr4)
        Me.GroupBox7.Controls.Add(Me.LTDescr3)
        Me.GroupBox7.Controls.Add(Me.LTDescr2)
        Me.GroupBox7.Controls.Add(Me.Label7)
        Me.GroupBox7.Controls.Add(Me.Label4)
        Me.GroupBox7.Controls.Add(Me.Label6)
        Me.GroupBox7.Controls.Add(Me.Label19)
        Me.GroupBox7.Controls.Add(Me.Label22)
        Me.GroupBox7.Location = New System.Drawing.Point(560, 8)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(684, 622)
        Me.GroupBox7.TabIndex = 220
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Lestijd groepen configuratie"
        '
        'OtherSoundsGrid
        '
        Me.OtherSoundsGrid.AllowUserToAddRows = False
        Me.OtherSoundsGrid.AllowUserToDeleteRows = False
        Me.OtherSoundsGrid.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle18.BackColor = System.Drawing.Color.Blue
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle18.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.Color.Blue
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.OtherSoundsGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle18
        Me.OtherSoundsGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
    End Sub

End Class
