Imports Dart.Sockets
Imports System.Data.OleDb
Imports Dart.Net

Partial Class Main
    Inherits System.Windows.Forms.Form

    Friend WithEvents LTGroupButton3 As System.Windows.Forms.Button
    Friend WithEvents LTGroupButton1 As System.Windows.Forms.Button
    Friend WithEvents LTGroupButton2 As System.Windows.Forms.Button
    Friend WithEvents LTGroupButton4 As System.Windows.Forms.Button
    Friend WithEvents LTGroupButton5 As System.Windows.Forms.Button
    Friend WithEvents LTGroupButton7 As System.Windows.Forms.Button
    Friend WithEvents LTGroupButton6 As System.Windows.Forms.Button
    Friend WithEvents LTGroupButton8 As System.Windows.Forms.Button
    Friend WithEvents MinimizeButton As System.Windows.Forms.Button
    Friend WithEvents ConfigButton As System.Windows.Forms.Button
    Friend WithEvents ManLtButton As System.Windows.Forms.Button
    Friend WithEvents DeselectButton As System.Windows.Forms.Button
    Friend WithEvents AlarmButton As System.Windows.Forms.Button
    Friend WithEvents CalamiteitenButton As System.Windows.Forms.Button
    Friend WithEvents MusicButton As System.Windows.Forms.Button
    Friend WithEvents CallButton As System.Windows.Forms.Button
    Friend WithEvents NextLTLabel As System.Windows.Forms.Label
    Friend WithEvents BusyLabel As System.Windows.Forms.Label
    Friend WithEvents Copywritelabel As System.Windows.Forms.Label
    Public WithEvents Datum As System.Windows.Forms.Label
    Public WithEvents Tijd As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PaginaNr As System.Windows.Forms.Label
    Friend WithEvents PaginaN As System.Windows.Forms.TextBox
    Friend WithEvents Groupnm15 As System.Windows.Forms.TextBox
    Friend WithEvents RightPage As System.Windows.Forms.Button
    Friend WithEvents PictureBox67 As System.Windows.Forms.PictureBox
    Friend WithEvents Groupnm14 As System.Windows.Forms.TextBox
    Friend WithEvents Groupnm13 As System.Windows.Forms.TextBox
    Friend WithEvents GroupPic15 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupPic14 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupPic13 As System.Windows.Forms.PictureBox
    Friend WithEvents LeftPage As System.Windows.Forms.Button
    Friend WithEvents Groupnm12 As System.Windows.Forms.TextBox
    Friend WithEvents Groupnm11 As System.Windows.Forms.TextBox
    Friend WithEvents Groupnm10 As System.Windows.Forms.TextBox
    Friend WithEvents GroupPic1 As System.Windows.Forms.PictureBox
    Friend WithEvents Groupnm9 As System.Windows.Forms.TextBox
    Friend WithEvents LokPic14 As System.Windows.Forms.PictureBox
    Friend WithEvents Groupnm1 As System.Windows.Forms.TextBox
    Friend WithEvents Groupnm2 As System.Windows.Forms.TextBox
    Friend WithEvents GroupPic12 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupPic11 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupPic10 As System.Windows.Forms.PictureBox
End Class
