' Stand-in for WMI: System.Management throws NotImplementedException under Mono. Compiled only
' when not building on Windows (see src/TimeServerAtomZeit.vbproj); Form1_Load's
' "Management.ManagementClass" finds this namespace first. It answers the classes that Form1_Load
' reads from Linux's /proc and /sys files; a value that the machine doesn't show is Nothing.
Namespace Management

    ''' <summary>
    ''' ManagementClass here only accepts a class name; any other path text is treated as a class
    ''' name as well.
    ''' </summary>
    Public Class ManagementClass
        Private ReadOnly Klasse As String

        Public Sub New(ByVal path As String)
            Klasse = path.ToLowerInvariant()
        End Sub

        ''' <summary>
        ''' Returns a plain List instead of a ManagementObjectCollection. A class name that no case
        ''' below handles gives an empty list, where WMI throws a ManagementException for an invalid
        ''' class.
        ''' </summary>
        Public Function GetInstances() As List(Of ManagementObject)
            Dim liste As New List(Of ManagementObject)
            Select Case Klasse
                Case "win32_processor"
                    ' /proc/cpuinfo has a block per logical processor; Windows has one per socket.
                    Dim sockel As New Dictionary(Of String, Dictionary(Of String, String))
                    For Each block In IO.File.ReadAllText("/proc/cpuinfo").Split(New String() {vbLf & vbLf}, StringSplitOptions.RemoveEmptyEntries)
                        Dim felder As New Dictionary(Of String, String)
                        For Each zeile In block.Split(CChar(vbLf))
                            Dim teil = zeile.Split(New Char() {":"c}, 2)
                            If teil.Length = 2 Then felder(teil(0).Trim()) = teil(1).Trim()
                        Next
                        Dim id = Feld(felder, "physical id")
                        If Not sockel.ContainsKey(id & "") Then sockel(id & "") = felder
                    Next
                    For Each felder In sockel.Values
                        Dim o As New ManagementObject
                        o.Werte("Name") = Feld(felder, "model name")
                        If felder.ContainsKey("cpu family") Then o.Werte("Description") = "Family " & felder("cpu family") & " Model " & Feld(felder, "model") & " Stepping " & Feld(felder, "stepping")
                        If felder.ContainsKey("cpu MHz") Then o.Werte("CurrentClockSpeed") = CInt(Val(felder("cpu MHz")))
                        ' NumberOfCores stays the string read from /proc/cpuinfo, and AdapterRAM
                        ' below stays the text of a sysfs file, where WMI gives both as unsigned
                        ' integers.
                        o.Werte("NumberOfCores") = Feld(felder, "cpu cores")
                        liste.Add(o)
                    Next
                Case "win32_physicalmemory"
                    ' Linux shows the total only, not the modules.
                    For Each zeile In IO.File.ReadAllLines("/proc/meminfo")
                        If zeile.StartsWith("MemTotal:") Then
                            Dim o As New ManagementObject
                            o.Werte("Capacity") = CLng(Val(zeile.Substring(9))) * 1024
                            liste.Add(o)
                        End If
                    Next
                Case "win32_baseboard"
                    Dim o As New ManagementObject
                    o.Werte("Manufacturer") = Lesen("/sys/class/dmi/id/board_vendor")
                    o.Werte("Product") = Lesen("/sys/class/dmi/id/board_name")
                    o.Werte("SerialNumber") = Lesen("/sys/class/dmi/id/board_serial")
                    o.Werte("Version") = Lesen("/sys/class/dmi/id/board_version")
                    liste.Add(o)
                Case "win32_diskdrive"
                    ' Block devices with a device behind them; loop and RAM disks have none.
                    For Each ordner In IO.Directory.GetDirectories("/sys/block")
                        If IO.Directory.Exists(ordner & "/device") Then
                            Dim name = IO.Path.GetFileName(ordner)
                            Dim o As New ManagementObject
                            o.Werte("Caption") = Lesen(ordner & "/device/model")
                            o.Werte("Name") = "/dev/" & name
                            o.Werte("Size") = CLng(Val(Lesen(ordner & "/size"))) * 512
                            o.Werte("Partitions") = IO.Directory.GetDirectories(ordner, name & "*").Length
                            liste.Add(o)
                        End If
                    Next
                Case "win32_videocontroller"
                    If IO.Directory.Exists("/sys/class/drm") Then
                        For Each karte In IO.Directory.GetDirectories("/sys/class/drm", "card*")
                            If Not IO.Path.GetFileName(karte).Contains("-") Then
                                Dim o As New ManagementObject
                                Dim treiber = Lesen(karte & "/device/uevent")
                                If treiber IsNot Nothing Then treiber = treiber.Split(CChar(vbLf)).FirstOrDefault(Function(z) z.StartsWith("DRIVER="))
                                If treiber IsNot Nothing Then
                                    o.Werte("Caption") = treiber.Substring(7)
                                    o.Werte("DriverVersion") = Lesen("/sys/module/" & treiber.Substring(7) & "/version")
                                End If
                                o.Werte("AdapterRAM") = Lesen(karte & "/device/mem_info_vram_total")
                                ' The first mode of the first connected display, such as "1920x1080".
                                For Each anschluss In IO.Directory.GetDirectories("/sys/class/drm", IO.Path.GetFileName(karte) & "-*")
                                    Dim modi = Lesen(anschluss & "/modes")
                                    If Not String.IsNullOrEmpty(modi) AndAlso o("VideoModeDescription") Is Nothing Then o.Werte("VideoModeDescription") = modi.Split(CChar(vbLf))(0)
                                Next
                                liste.Add(o)
                            End If
                        Next
                    End If
            End Select
            Return liste
        End Function

        Private Shared Function Feld(ByVal felder As Dictionary(Of String, String), ByVal name As String) As String
            Dim wert As String = Nothing
            felder.TryGetValue(name, wert)
            Return wert
        End Function

        Private Shared Function Lesen(ByVal datei As String) As String
            Try
                Return IO.File.ReadAllText(datei).Trim()
            Catch ex As Exception
                Return Nothing
            End Try
        End Function
    End Class

    Public Class ManagementObject
        Friend ReadOnly Werte As New Dictionary(Of String, Object)

        ''' <summary>
        ''' Any name that was never set gives Nothing here, where WMI's indexer throws a
        ''' ManagementException for a property the class doesn't define.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Dim wert As Object = Nothing
                Werte.TryGetValue(name, wert)
                Return wert
            End Get
        End Property
    End Class

End Namespace
