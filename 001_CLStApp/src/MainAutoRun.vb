' Settings form for a client. On load it starts an installer with elevation to register an audio
' component, then fills MyIPCombo with the machine's IPv4 addresses. At first activation it fills
' the folder, local IP and port, and server IP and port from registry values under
' HKEY_CLASSES_ROOT and from CL_Lokaal.Dat in the data folder. The Leave handlers paint a failing
' field red, and OKButton_Click checks that colour before it saves anything. Datadir links
' GetLocalSettings and SetLocalSettings to the folder shown in DirTb.
Imports System.Net
Imports System.Net.Sockets
Imports System.Text.RegularExpressions
Public Class MainAutoRun
    Private TempLokaal(30) As Object
    ''' <summary>
    ''' Folder path ending in a backslash; prefixed to "CL_Lokaal.Dat" by both settings routines.
    ''' </summary>
    Private Datadir As String
    Private FieldsLoaded As Boolean 'Set once MainAutoRun_Activated has filled the fields
    ''' <summary>
    ''' Index layout as OKButton_Click and MainAutoRun_Activated use it: 0 server IP, 1 server port,
    ''' 5 client port, 6 local IP.
    ''' </summary>
    Public LocalSettingList As New List(Of String) 'StartLocalSettings array 
    '-------------------------------------------------------------------------------
    'Function name   : WaitDoevents()
    '
    'Parameters      : Msec:Long. Time in Milisec to wait. During the wait, the 
    '                            main thread runs DoEvents to reduce system lock.
    '
    '-------------------------------------------------------------------------------
    Function WaitDoevents(ByVal Msec As Integer) As Integer
        ' Busy-waits while pumping the message queue, so UI events, including other handlers of
        ' this form, can run during the wait. No value is ever assigned, so the result is always
        ' 0.
        Dim Dt As Date
        Dim DtStop As Date
        Dt = Now
        DtStop = Dt.AddMilliseconds(Msec)

        Try
            Do While DtStop > Now()
                System.Windows.Forms.Application.DoEvents()
            Loop
        Catch EX As Exception
        End Try
    End Function

    Public Function IsIpValid(ByVal ipAddress As String)
        ' This pattern matches ip4 address.  Note that it will allow
        ' leading zeros in each of the 1 to 3 digits of each number that
        ' makes up the address.  It will also allow numbers larger than 255.  
        Dim pattern As String = "^\d{1,3}\.\d{1,3}\.\d{1,3}\.\d{1,3}$"

        Dim regex As New Regex(pattern)
        ' returns true or false
        If regex.IsMatch(ipAddress) Then
            Dim ipNums() As String = ipAddress.Split(CChar("."))
            If Convert.ToInt32(ipNums(0)) = 0 Then Return False
            If Convert.ToInt32(ipNums(3)) = 0 Then Return False
            For count = 0 To 3
                If ipNums(count) > 255 Then Return False
            Next
            Return True
        Else
            Return False
        End If

    End Function
    Public Function IsPortValid(ByVal Port As Integer)
        ' Port is already an Integer, so this check always passes; only the 0–65535 range decides
        ' the result. Callers run IsNumeric on the text first so the implicit conversion of the
        ' text to Integer has numeric input.
        If Not IsNumeric(Trim(Str(Port))) Then Return False
        If Port >= 0 And Port < 65536 Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Sub GetLocalSettings()
        Dim x As Integer
        Dim TmpStr As String = ""

        x = FreeFile()
        ' Cleared first, so a missing file leaves the list empty, which OKButton_Click then seeds
        ' with seven blanks.
        LocalSettingList.Clear()
        If My.Computer.FileSystem.FileExists(Datadir & "CL_Lokaal.Dat") Then
            FileOpen(x, Datadir & "CL_Lokaal.Dat", OpenMode.Input, OpenAccess.Default, OpenShare.Shared)
            Try
                While Not EOF(x)
                    ' Input reads one comma-delimited or quoted field at a time, matching what
                    ' Write produces in SetLocalSettings. Any field containing "ERROR" is dropped,
                    ' which shifts the later indexes.
                    Input(x, TmpStr)
                    If InStr(TmpStr, "ERROR") = 0 Then LocalSettingList.Add(TmpStr)
                End While
                FileClose(x)
            Catch ex As Exception
                MsgBox(ex.Message)
                FileClose(x)
            End Try
        End If

    End Sub
    Public Sub SetLocalSettings()
        Dim x As Integer
        Dim TmpStr As String
        Dim Index As Integer

        TmpStr = ""
        x = FreeFile()
        ' An empty list writes nothing, so the file is never truncated to zero entries.
        ' OpenMode.Output replaces the whole file, and any error is swallowed.
        If LocalSettingList.Count > 0 Then
            Try
                FileOpen(x, Datadir & "CL_Lokaal.Dat", OpenMode.Output, , OpenShare.Shared)
                For Index = 0 To (LocalSettingList.Count - 1)
                    Write(x, LocalSettingList(Index))
                Next
                FileClose(x)
            Catch ex As Exception
            End Try
        End If
    End Sub
    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Dim LBuf As String
        Dim X As Integer
        ' A red background is the mark left by a failed Leave validation; OK then does nothing and
        ' the form stays open.
        If IPTxt.BackColor = Color.Red Then
            Exit Sub
        End If
        If DataClientPort.BackColor = Color.Red Then
            Exit Sub
        End If
        If PortTxt.BackColor = Color.Red Then
            Exit Sub
        End If
        ' Seeds indexes 0–6 so the Item assignments below do not go out of range. A list loaded
        ' from a file with fewer than seven fields is not padded, and Item(6) then throws.
        If LocalSettingList.Count = 0 Then
            For X = 0 To 6
                LocalSettingList.Add("")
            Next
        End If

        LBuf = ""
        Try
            ' Registry values are stored as "ip:port", the form MainAutoRun_Activated splits on
            ' ":". If a registry write throws, the remaining list assignments in this block are
            ' skipped.
            My.Computer.Registry.SetValue("HKEY_CLASSES_ROOT\SHP8Plus\Registration", "DATADIR_CLIENT", DirTb.Text)
            My.Computer.Registry.SetValue("HKEY_CLASSES_ROOT\SHP8Plus\Registration", "CLIENTDATA", MyIPCombo.Text & ":" & DataClientPort.Text)
            LocalSettingList.Item(6) = MyIPCombo.Text
            LocalSettingList.Item(5) = DataClientPort.Text
            My.Computer.Registry.SetValue("HKEY_CLASSES_ROOT\SHP8Plus\Registration", "SERVERDATA", IPTxt.Text & ":" & PortTxt.Text)
            LocalSettingList.Item(0) = IPTxt.Text
            LocalSettingList.Item(1) = PortTxt.Text
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Try
            ' Stores the local IP again in its own Try, so it reaches the list even when a
            ' registry write above failed.
            LocalSettingList.Item(6) = MyIPCombo.Text
        Catch ex As Exception
        End Try
        ' The file is only rewritten, never created, by OK.
        If My.Computer.FileSystem.FileExists(Datadir & "CL_Lokaal.Dat") Then SetLocalSettings()

        Me.Close()

    End Sub


    Private Sub NewDir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewDir.Click
        Dim MyDialogResult As DialogResult
        Dim SaveDir As String

        SaveDir = DirTb.Text
        FolderBrowserDialog1.SelectedPath = DirTb.Text
        MyDialogResult = FolderBrowserDialog1.ShowDialog
        ' Cancel keeps the previous folder and settings.
        If MyDialogResult = DialogResult.Cancel Then
            Exit Sub
        End If

        DirTb.Text = FolderBrowserDialog1.SelectedPath
        DirTb.SelectionLength = 0
        ' OK saves CL_Lokaal.Dat in the chosen folder, so its settings are read from there.
        Datadir = DirTb.Text & "\"
        ' Reloads LocalSettingList from the new folder, replacing entries read from the old one.
        GetLocalSettings()
    End Sub

    Private Sub DirTb_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DirTb.KeyDown
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Fills the fields at the first activation only, so a folder chosen or a value typed is kept
    ''' when the form regains focus (after the folder dialog or a message box).
    ''' </summary>
    Private Sub MainAutoRun_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Dim RegStr As String = ""
        Dim SplitArr As Object() = Nothing
        If FieldsLoaded Then Exit Sub
        FieldsLoaded = True

        ' GetValue returns Nothing when the key or value is missing; the folder of the executable
        ' is then used.
        RegStr = My.Computer.Registry.GetValue("HKEY_CLASSES_ROOT\SHP8Plus\Registration", "DATADIR_CLIENT", Nothing)
        If RegStr = Nothing Then
            DirTb.Text = My.Application.Info.DirectoryPath
        Else
            DirTb.Text = RegStr
        End If

        Datadir = DirTb.Text & "\"
        GetLocalSettings()

        RegStr = My.Computer.Registry.GetValue("HKEY_CLASSES_ROOT\SHP8Plus\Registration", "CLIENTDATA", Nothing)
        SplitArr = Split(RegStr, ":")
        If SplitArr.Length > 1 Then
            MyIPCombo.Text = SplitArr(0)
            ' A field already marked red keeps the user's text, so the invalid entry stays
            ' visible.
            If DataClientPort.BackColor <> Color.Red Then
                DataClientPort.Text = SplitArr(1)
            End If
        End If
        Try
            ' A non-empty local IP from CL_Lokaal.Dat overrides the registry value; a list shorter
            ' than seven entries throws here and is ignored.
            If LocalSettingList.Item(6) <> "" Then MyIPCombo.Text = LocalSettingList.Item(6)
        Catch ex As Exception
        End Try
        RegStr = My.Computer.Registry.GetValue("HKEY_CLASSES_ROOT\SHP8Plus\Registration", "SERVERDATA", Nothing)
        SplitArr = Split(RegStr, ":")
        If SplitArr.Length > 1 Then
            If IPTxt.BackColor <> Color.Red Then IPTxt.Text = SplitArr(0)
            If PortTxt.BackColor <> Color.Red Then PortTxt.Text = SplitArr(1)
        End If
    End Sub

    Private Sub IPTxt_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles IPTxt.Leave
        ' Empty text is not validated and keeps its current colour, including red from an earlier
        ' failure.
        If IPTxt.Text <> "" Then
            If IsIpValid(IPTxt.Text) Then
                IPTxt.BackColor = Color.White
                IPTxt.ForeColor = Color.Black
            Else
                IPTxt.BackColor = Color.Red
                IPTxt.ForeColor = Color.White
                MsgBox("Er is een ongeldig server IP adres ingevoerd", , "Foutmelding")
            End If
        End If

    End Sub

    Private Sub MainAutoRun_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim RegisterStr As String = Nothing
        Dim oProcess As Process
        Dim oProcessStartInfo As ProcessStartInfo

        Dim pdir As String
        Dim winDir As String
        Dim systemDir As String
        pdir = My.Application.Info.DirectoryPath ' folder in which this .exe is located 
        winDir = Environment.GetEnvironmentVariable("windir")
        systemDir = Environment.SystemDirectory
        My.Computer.FileSystem.CurrentDirectory = pdir
        oProcess = Nothing
        oProcessStartInfo = New ProcessStartInfo()
        ' Windows major version 6 and above supports the "runas" verb, which asks for elevation;
        ' it only takes effect with UseShellExecute set to True.
        If System.Environment.OSVersion.Version.Major >= 6 Then
            oProcessStartInfo.Verb = "runas"  'Elevate
        End If
        oProcessStartInfo.FileName = pdir & "\" & "install_VCX.exe"
        oProcessStartInfo.Arguments = pdir & """" & "VCProX.ocx" & """" & "  " & """" & "/i:Example Licensee / Example Company|LICENSE-KEY-PLACEHOLDER" & """" & "  " & "/q"
        oProcessStartInfo.WindowStyle = ProcessWindowStyle.Normal
        oProcessStartInfo.UseShellExecute = True
        Try
            oProcess = Process.Start(oProcessStartInfo)
            ' Success is reported as soon as the process starts; the installer's exit code is not
            ' waited for or checked.
            RegisterStr = "Audio module : Registratie gelukt"
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            RegisterStr = "Audio module : Registratie niet gelukt"
        Finally
            If oProcess IsNot Nothing Then
                ' Dispose releases only this process handle; the started installer keeps running.
                oProcess.Dispose()
            End If
        End Try
        WaitDoevents(500)
        RegLabel.Text = RegisterStr

        Dim Nrtr As Integer
        Dim hostName As String ' Store the host name of the local computer

        Dim ipEntry As IPHostEntry
        Dim IP As IPAddress
        Dim IPs() As IPAddress
        Dim i As Integer
        ' Up to 20 attempts, one second apart. After the twentieth failure Nrtr is 0, the Continue
        ' is skipped and Exit While ends the loop.
        Nrtr = 20
        While True
            Try
                hostName = Dns.GetHostName()
                ipEntry = Dns.GetHostEntry(hostName)
                IPs = ipEntry.AddressList

                For i = 0 To IPs.Length - 1

                    IP = IPs(i)
                    ' IsIpValid accepts only dotted IPv4 text, so IPv6 entries from the host's
                    ' address list are left out.
                    If IsIpValid(IP.ToString) Then
                        MyIPCombo.Items.Add(IP.ToString)
                    End If
                Next

                ' Throws when no IPv4 address was added, which is caught and counted as a failed
                ' attempt like a DNS error.
                MyIPCombo.SelectedIndex = 0

            Catch ex As Exception
                Nrtr = Nrtr - 1
                WaitDoevents(1000)
                If Nrtr > 0 Then
                    Continue While
                End If
            End Try
            Exit While
        End While

    End Sub

    Private Sub PortTxt_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PortTxt.Leave
        If PortTxt.Text <> "" Then
            ' IsNumeric is checked first so IsPortValid is called only when the text can be
            ' converted to Integer.
            If IsNumeric(PortTxt.Text) AndAlso IsPortValid(PortTxt.Text) Then
                PortTxt.BackColor = Color.White
                PortTxt.ForeColor = Color.Black
            Else
                PortTxt.BackColor = Color.Red
                PortTxt.ForeColor = Color.White
                MsgBox("Er is een ongeldige server poort ingevoerd", , "Foutmelding")
            End If
        End If

    End Sub

    Private Sub DataClientPort_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataClientPort.Leave
        If DataClientPort.Text <> "" Then
            ' The same check as for the server port; the red colour here blocks OKButton_Click
            ' just as it does for PortTxt.
            If IsNumeric(DataClientPort.Text) AndAlso IsPortValid(DataClientPort.Text) Then
                DataClientPort.BackColor = Color.White
                DataClientPort.ForeColor = Color.Black
            Else
                DataClientPort.BackColor = Color.Red
                DataClientPort.ForeColor = Color.White
                MsgBox("Er is een ongeldige client poort ingevoerd", , "Foutmelding")
            End If
        End If
    End Sub


End Class
