' Stand-in for Windows Management Instrumentation (System.Management / WMI) on machines without it.
' Mono's own System.Management throws NotImplementedException from ManagementObjectSearcher.Get().
' A WQL query is parsed minimally (the class after FROM, an optional "WHERE Property = value") and
' answered at each Get() from this machine's own facts:
'   Win32_SoundDevice   - the sound cards in /proc/asound/cards (none there: an empty collection)
'   Win32_PnPEntity     - the serial ports (/sys/class/tty entries with a device, present UARTs);
'                         Caption/Name read "<description> (/dev/ttyX)", as Windows writes
'                         "<description> (COMn)": on Linux the port is opened by its /dev path
'   Win32_Processor     - ProcessorId (CPUID leaf 1 EDX and EAX as hex, rebuilt from /proc/cpuinfo)
'   Win32_DiskDrive     - the disks in /sys/block with a device; SerialNumber from sysfs, or the
'   Win32_PhysicalMedia   machine id (/etc/machine-id) when the disk reports none
' Other classes give an empty collection.
Imports System.Collections
Imports System.Collections.Generic
Imports System.IO
Imports System.Linq
Imports System.Text.RegularExpressions

Namespace System.Management

    Public Class ManagementObjectSearcher
        Implements IDisposable

        Private ReadOnly _query As String

        Public Sub New(queryString As String)
            _query = queryString
        End Sub

        Public Sub New(scope As String, queryString As String)
            _query = queryString
        End Sub

        Public Function [Get]() As ManagementObjectCollection
            Dim m As Match = Regex.Match(_query, "\bFROM\s+(\w+)", RegexOptions.IgnoreCase)
            Dim items As New List(Of ManagementObject)
            If m.Success Then items = Wmi.Instances(m.Groups(1).Value)
            Dim w As Match = Regex.Match(_query, "\bWHERE\s+(\w+)\s*=\s*(['""]?)(.*?)\2\s*$", RegexOptions.IgnoreCase)
            If w.Success Then
                Dim prop As String = w.Groups(1).Value
                Dim wanted As String = w.Groups(3).Value
                items = items.Where(Function(o) o(prop) IsNot Nothing AndAlso
                                        String.Equals(Convert.ToString(o(prop)), wanted, StringComparison.OrdinalIgnoreCase)).ToList()
            End If
            Return New ManagementObjectCollection(items)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class ManagementObjectCollection
        Implements IEnumerable, IDisposable

        Private ReadOnly _items As List(Of ManagementObject)

        Friend Sub New(items As List(Of ManagementObject))
            _items = items
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _items.Count
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _items.GetEnumerator()
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class ManagementBaseObject
        Implements IDisposable

        Friend ReadOnly Values As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

        ' A property the object does not have gives Nothing.
        Default Public ReadOnly Property Item(propertyName As String) As Object
            Get
                Dim v As Object = Nothing
                Values.TryGetValue(propertyName, v)
                Return v
            End Get
        End Property

        Public Function GetPropertyValue(propertyName As String) As Object
            Return Item(propertyName)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class ManagementObject
        Inherits ManagementBaseObject
    End Class

    ' Reads the machine facts behind each class.
    Friend Module Wmi

        Friend Function Instances(className As String) As List(Of ManagementObject)
            Select Case className.ToLowerInvariant()
                Case "win32_sounddevice" : Return SoundDevices()
                Case "win32_pnpentity" : Return SerialPorts()
                Case "win32_processor" : Return Processors()
                Case "win32_diskdrive" : Return Disks(False)
                Case "win32_physicalmedia" : Return Disks(True)
            End Select
            Return New List(Of ManagementObject)
        End Function

        Private Function Obj(ParamArray pairs As Object()) As ManagementObject
            Dim o As New ManagementObject
            For i As Integer = 0 To pairs.Length - 2 Step 2
                o.Values(CStr(pairs(i))) = pairs(i + 1)
            Next
            Return o
        End Function

        Private Function ReadText(path As String) As String
            Try
                If File.Exists(path) Then Return File.ReadAllText(path).Trim(ChrW(0), " "c, ControlChars.Lf, ControlChars.Cr, ControlChars.Tab)
            Catch ex As Exception
            End Try
            Return Nothing
        End Function

        ' /proc/asound/cards: " 0 [PCH            ]: HDA-Intel - HDA Intel PCH" then a detail line.
        Private Function SoundDevices() As List(Of ManagementObject)
            Dim list As New List(Of ManagementObject)
            Dim text As String = ReadText("/proc/asound/cards")
            If text Is Nothing Then Return list
            For Each line As String In text.Split(ControlChars.Lf)
                Dim m As Match = Regex.Match(line, "^\s*(\d+)\s+\[(.*?)\s*\]:\s*(.*?)\s+-\s+(.*)$")
                If m.Success Then
                    Dim name As String = m.Groups(4).Value.Trim()
                    list.Add(Obj("Name", name, "Caption", name, "ProductName", name, "Manufacturer", m.Groups(3).Value,
                                 "DeviceID", "card" & m.Groups(1).Value, "Status", "OK"))
                End If
            Next
            Return list
        End Function

        ' Serial ports: /sys/class/tty entries with a device link. A UART whose "type" is 0 has no
        ' hardware behind it and is left out.
        Private Function SerialPorts() As List(Of ManagementObject)
            Dim list As New List(Of ManagementObject)
            If Not Directory.Exists("/sys/class/tty") Then Return list
            Dim names = Directory.GetFileSystemEntries("/sys/class/tty").Select(Function(p) Path.GetFileName(p)).OrderBy(Function(n) n)
            For Each name As String In names
                Dim dir As String = "/sys/class/tty/" & name
                If Not Directory.Exists(dir & "/device") Then Continue For
                If ReadText(dir & "/type") = "0" Then Continue For
                Dim desc As String = "Communications Port"
                ' A USB adapter's product name sits a few levels above its tty device.
                Dim up As String = dir & "/device"
                For level As Integer = 0 To 3
                    Dim product As String = ReadText(up & "/product")
                    If Not String.IsNullOrEmpty(product) Then desc = product : Exit For
                    up &= "/.."
                Next
                Dim caption As String = desc & " (/dev/" & name & ")"
                list.Add(Obj("Name", caption, "Caption", caption, "Description", desc, "DeviceID", "/dev/" & name,
                             "PNPClass", "Ports", "Status", "OK"))
            Next
            Return list
        End Function

        ' One processor per "physical id" in /proc/cpuinfo. ProcessorId is as Windows gives it:
        ' CPUID leaf 1 EDX (feature bits, from the flags) then EAX (signature), 8 hex digits each.
        Private Function Processors() As List(Of ManagementObject)
            Dim list As New List(Of ManagementObject)
            Dim text As String = ReadText("/proc/cpuinfo")
            If text Is Nothing Then Return list
            Dim seen As New HashSet(Of String)
            For Each block As String In Regex.Split(text, "\n\s*\n")
                Dim f As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
                For Each line As String In block.Split(ControlChars.Lf)
                    Dim c As Integer = line.IndexOf(":"c)
                    If c > 0 Then f(line.Substring(0, c).Trim()) = line.Substring(c + 1).Trim()
                Next
                If Not f.ContainsKey("processor") Then Continue For
                Dim physical As String = If(f.ContainsKey("physical id"), f("physical id"), "0")
                If Not seen.Add(physical) Then Continue For

                Dim id As String = Nothing
                If f.ContainsKey("cpu family") AndAlso f.ContainsKey("model") AndAlso f.ContainsKey("flags") Then
                    Dim family As Integer = CInt(f("cpu family")), model As Integer = CInt(f("model"))
                    Dim stepping As Integer = If(f.ContainsKey("stepping"), CInt(Val(f("stepping"))), 0)
                    Dim baseFamily As Integer = Math.Min(family, 15), extFamily As Integer = family - baseFamily
                    Dim baseModel As Integer = model, extModel As Integer = 0
                    If baseFamily = 6 OrElse baseFamily = 15 Then baseModel = model And &HF : extModel = model >> 4
                    Dim eax As UInteger = CUInt(stepping And &HF) Or CUInt(baseModel << 4) Or CUInt(baseFamily << 8) Or
                                          CUInt(extModel << 16) Or CUInt(extFamily << 20)
                    Dim bits As String() = {"fpu", "vme", "de", "pse", "tsc", "msr", "pae", "mce", "cx8", "apic", "", "sep",
                                            "mtrr", "pge", "mca", "cmov", "pat", "pse36", "pn", "clflush", "", "dts", "acpi",
                                            "mmx", "fxsr", "sse", "sse2", "ss", "ht", "tm", "ia64", "pbe"}
                    Dim flags As New HashSet(Of String)(f("flags").Split(" "c))
                    Dim edx As UInteger = 0
                    For b As Integer = 0 To 31
                        If bits(b) <> "" AndAlso flags.Contains(bits(b)) Then edx = edx Or (1UI << b)
                    Next
                    id = edx.ToString("X8") & eax.ToString("X8")
                ElseIf f.ContainsKey("Serial") Then
                    id = f("Serial")
                End If
                Dim name As String = If(f.ContainsKey("model name"), f("model name"), Nothing)
                list.Add(Obj("ProcessorId", id, "Name", name, "Manufacturer", If(f.ContainsKey("vendor_id"), f("vendor_id"), Nothing),
                             "DeviceID", "CPU" & physical, "SocketDesignation", "CPU" & physical))
            Next
            Return list
        End Function

        ' Disks: /sys/block entries with a device (so no loop, ram or zram), numbered in name order.
        Private Function Disks(physicalMedia As Boolean) As List(Of ManagementObject)
            Dim list As New List(Of ManagementObject)
            If Not Directory.Exists("/sys/block") Then Return list
            Dim index As Integer = 0
            For Each dir As String In Directory.GetFileSystemEntries("/sys/block").OrderBy(Function(p) p)
                If Not Directory.Exists(dir & "/device") Then Continue For
                Dim serial As String = ReadText(dir & "/device/serial")
                If String.IsNullOrEmpty(serial) Then serial = ReadText(dir & "/serial")
                If String.IsNullOrEmpty(serial) AndAlso File.Exists(dir & "/device/vpd_pg80") Then
                    ' SCSI unit serial number page: 4 header bytes, then the serial in ASCII.
                    Dim pg80 As Byte() = File.ReadAllBytes(dir & "/device/vpd_pg80")
                    If pg80.Length > 4 Then serial = Text.Encoding.ASCII.GetString(pg80, 4, pg80.Length - 4).Trim(ChrW(0), " "c)
                End If
                If String.IsNullOrEmpty(serial) Then serial = ReadText("/etc/machine-id")
                Dim tag As String = "\\.\PHYSICALDRIVE" & index
                If physicalMedia Then
                    list.Add(Obj("Tag", tag, "SerialNumber", serial))
                Else
                    Dim model As String = If(ReadText(dir & "/device/model"), "/dev/" & Path.GetFileName(dir))
                    Dim media As String = If(ReadText(dir & "/removable") = "1", "Removable Media", "Fixed hard disk media")
                    list.Add(Obj("DeviceID", tag, "Name", tag, "Index", index, "Model", model, "Caption", model,
                                 "SerialNumber", serial, "MediaType", media))
                End If
                index += 1
            Next
            Return list
        End Function

    End Module

End Namespace
