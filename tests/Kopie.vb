''' <summary>A copy of the program in a folder of its own, started as its own process.</summary>
Public Class Kopie

    Public Shared Function Anlegen(ByVal ini As String) As String
        Dim ordner = Path.Combine(Path.GetTempPath(), "TimeServerAtomZeit-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(ordner)
        For Each datei In Directory.GetFiles(Programm.Datei(""))
            If Not Path.GetFileName(datei).StartsWith("TimeServer.") Then File.Copy(datei, Path.Combine(ordner, Path.GetFileName(datei)))
        Next
        File.WriteAllText(Path.Combine(ordner, "TimeServer.ini"), ini)
        Return ordner
    End Function

    ''' <summary>Starts the copy with README's start command; given a time such as "2026-12-15 10:59:57", under faketime,
    ''' whose clock starts there and runs on.</summary>
    Public Shared Function Starten(ByVal ordner As String, Optional ByVal zeit As String = Nothing) As Process
        Dim start = Path.GetFullPath(Programm.Datei("../../../../start"))
        Dim info As New ProcessStartInfo("bash", """" & start & """ """ & Path.Combine(ordner, "TimeServerAtomZeit.exe") & """")
        If zeit IsNot Nothing Then
            info.Arguments = """" & zeit & """ bash " & info.Arguments
            info.FileName = "faketime"
        End If
        info.UseShellExecute = False
        Return Process.Start(info)
    End Function

    ''' <summary>Ends what runs from the copy (faketime's program is a child of its own) and
    ''' removes it.</summary>
    Public Shared Sub Beenden(ByVal ordner As String)
        Process.Start("pkill", "-f " & ordner).WaitForExit()
        Threading.Thread.Sleep(500)
        Directory.Delete(ordner, True)
    End Sub

End Class
