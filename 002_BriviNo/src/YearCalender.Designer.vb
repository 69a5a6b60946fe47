<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class YearCalender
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.YearDateGrid = New System.Windows.Forms.DataGridView()
        Me.Omschrijving = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Van = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tot = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.YearDateGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'YearDateGrid
        '
        Me.YearDateGrid.AllowUserToAddRows = False
        Me.YearDateGrid.AllowUserToResizeRows = False
        Me.YearDateGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.YearDateGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Omschrijving, Me.Van, Me.Tot})
        Me.YearDateGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.YearDateGrid.Location = New System.Drawing.Point(0, 0)
        Me.YearDateGrid.Name = "YearDateGrid"
        Me.YearDateGrid.RowHeadersWidth = 25
        Me.YearDateGrid.Size = New System.Drawing.Size(484, 311)
        Me.YearDateGrid.TabIndex = 0
        '
        'Omschrijving
        '
        Me.Omschrijving.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Omschrijving.DataPropertyName = "Omschrijving"
        Me.Omschrijving.HeaderText = "Omschrijving"
        Me.Omschrijving.Name = "Omschrijving"
        '
        'Van
        '
        DataGridViewCellStyle1.Format = "d"
        Me.Van.DefaultCellStyle = DataGridViewCellStyle1
        Me.Van.DataPropertyName = "Van"
        Me.Van.HeaderText = "Van"
        Me.Van.Name = "Van"
        Me.Van.Width = 85
        '
        'Tot
        '
        DataGridViewCellStyle2.Format = "d"
        Me.Tot.DefaultCellStyle = DataGridViewCellStyle2
        Me.Tot.DataPropertyName = "Tot"
        Me.Tot.HeaderText = "Tot"
        Me.Tot.Name = "Tot"
        Me.Tot.Width = 85
        '
        'YearCalender
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(484, 311)
        Me.Controls.Add(Me.YearDateGrid)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "YearCalender"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Jaarkalender"
        CType(Me.YearDateGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    ' Public: the server's code uses the grid through its own YearCalender, derived from this form.
    Public WithEvents YearDateGrid As System.Windows.Forms.DataGridView
    Friend WithEvents Omschrijving As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Van As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tot As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
