Imports DataGridViewPercentageColumn

Partial Class Config
    Inherits System.Windows.Forms.Form

    Friend WithEvents CallDisconTimer As Timer
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents SaveFileDialog1 As SaveFileDialog
    Friend WithEvents RS232Active As DataGridViewCheckBoxColumn
    Friend WithEvents RS232Discryption As DataGridViewTextBoxColumn
    Friend WithEvents RSPort As DataGridViewComboBoxColumn
    Friend WithEvents InterfaceNumber As DataGridViewTextBoxColumn
    Friend WithEvents AudioIntActive As DataGridViewCheckBoxColumn
    Friend WithEvents AudioIntDecription As DataGridViewTextBoxColumn
    Friend WithEvents AudioIntIP As DataGridViewTextBoxColumn
    Friend WithEvents AudioIntDataPort As DataGridViewTextBoxColumn
    Friend WithEvents AudioIntAudioPort As DataGridViewTextBoxColumn
    Friend WithEvents LTGrpNmb As DataGridViewTextBoxColumn
    Friend WithEvents SoundDescryption As DataGridViewTextBoxColumn
    Friend WithEvents SoundsCombo As DataGridViewComboBoxColumn
    Friend WithEvents SoundDirectory As DataGridViewTextBoxColumn
    Friend WithEvents PrePlay As DataGridViewImageColumn
    Friend WithEvents ChangeDirectory As DataGridViewImageColumn
    Friend WithEvents RS232Volume As DataGridViewPercentageColumn.DataGridViewPercentageColumn
    Friend WithEvents InputsTab As TabPage
    Friend WithEvents Int2InputsGrid As DataGridView
    Friend WithEvents Int1InputsGrid As DataGridView
    Friend WithEvents OtherSounddescription As DataGridViewTextBoxColumn
    Friend WithEvents OtherSoundCombo As DataGridViewComboBoxColumn
    Friend WithEvents OtherSoundDir As DataGridViewTextBoxColumn
    Friend WithEvents OtherSoundPlay As DataGridViewImageColumn
    Friend WithEvents OtherSoundFolder As DataGridViewImageColumn
    Friend WithEvents OtherSoundVolume As DataGridViewPercentageColumn.DataGridViewPercentageColumn
    Friend WithEvents DataGridViewImageColumn3 As DataGridViewImageColumn
    Friend WithEvents DataGridViewImageColumn4 As DataGridViewImageColumn
    Friend WithEvents LTNum2 As DataGridViewTextBoxColumn
    Friend WithEvents Int2InputActive As DataGridViewCheckBoxColumn
    Friend WithEvents Int2Description As DataGridViewTextBoxColumn
    Friend WithEvents Int2InputFunction As DataGridViewComboBoxColumn
    Friend WithEvents Int2ContactType As DataGridViewComboBoxColumn
    Friend WithEvents Int2InputStatus As DataGridViewImageColumn
    Friend WithEvents LTNum As DataGridViewTextBoxColumn
    Friend WithEvents Int1InputActive As DataGridViewCheckBoxColumn
    Friend WithEvents Int1Description As DataGridViewTextBoxColumn
    Friend WithEvents Int1InputFunction As DataGridViewComboBoxColumn
    Friend WithEvents Int1ContactType As DataGridViewComboBoxColumn
    Friend WithEvents Int1InputStatus As DataGridViewImageColumn
    Friend WithEvents UserActive As DataGridViewCheckBoxColumn
    Friend WithEvents FullName As DataGridViewTextBoxColumn
    Friend WithEvents Password As DataGridViewTextBoxColumn
    Friend WithEvents Label16 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents MessageTimer As Timer
    Friend WithEvents LTMaandag As DataGridViewTextBoxColumn
    Friend WithEvents LTDinsdag As DataGridViewTextBoxColumn
    Friend WithEvents LTWoensdag As DataGridViewTextBoxColumn
    Friend WithEvents LTDonderdag As DataGridViewTextBoxColumn
    Friend WithEvents LTVrijdag As DataGridViewTextBoxColumn
    Friend WithEvents LTZaterdag As DataGridViewTextBoxColumn
    Friend WithEvents LTZondag As DataGridViewTextBoxColumn
    Friend WithEvents Label17 As Label
    Friend WithEvents ClientSoundCardsCombo As ComboBox
    Friend WithEvents ServerSoundCardsCombo As ComboBox
    Friend WithEvents Label18 As Label
    Friend WithEvents SyncDCFPicture As PictureBox
    Friend WithEvents SendQeueuTimer As Timer
    Friend WithEvents MicLedBackground As System.ComponentModel.BackgroundWorker

    Friend WithEvents NrCol As DataGridViewTextBoxColumn
    Friend WithEvents BlockCol As DataGridViewCheckBoxColumn
    Friend WithEvents GroupRadioCol As DataGridViewCheckBoxColumn

    Friend WithEvents SelectCol As DataGridViewCheckBoxColumn
    Friend WithEvents SelectGroupCol As DataGridViewCheckBoxColumn
    Friend WithEvents LokActive As DataGridViewCheckBoxColumn
    Friend WithEvents DescriptionCol As DataGridViewTextBoxColumn
    Friend WithEvents YearcalenderButton As ToolStripButton
End Class
