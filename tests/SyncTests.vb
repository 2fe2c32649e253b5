''' <summary>Time sync, web look-ups, the system tab and the log, with the stand-ins of stubs/.</summary>
<Collection("Programm")>
Public Class SyncTests

    ''' <summary>Syncs with a click and returns what the clock stand-in was given.</summary>
    Shared Function Sync(ByVal server As String, ByVal klick As Action(Of Form1)) As String
        ' PerformClick on a disabled button does nothing, so this first waits until Button1 is
        ' enabled after any earlier sync.
        Programm.SyncFrei()
        Dim ausgabe As New StringWriter
        Dim alt = Console.Out
        ' The clock setter prints TimeString and DateString lines to standard output. The capture
        ' holds what the click writes before Invoke returns.
        Console.SetOut(ausgabe)
        Try
            Programm.Ui(Sub(f)
                            ' With CheckBox15 checked, a sync moves TextBox3 to the next server
                            ' (see the rotation test), so it is cleared to keep the given server.
                            f.CheckBox15.Checked = False
                            f.TextBox3.Text = server
                            klick(f)
                        End Sub)
        Finally
            ' Restored in Finally so a failing click doesn't leave the whole test process writing
            ' into this StringWriter.
            Console.SetOut(alt)
        End Try
        Return ausgabe.ToString()
    End Function

    <Fact>
    Public Sub ZeitHolen_UeberButtonMenueUndTray()
        Programm.Starten()
        ' Timer2 unlocks the controls after a sync, on the UI thread.
        Dim fremd = False
        ' InvokeRequired on the form is True only off the UI thread. Or-ing keeps a single such
        ' change of Button1.Enabled recorded for the rest of the test.
        Dim pruefen As EventHandler = Sub() fremd = fremd Or Programm.Form.InvokeRequired
        Programm.Ui(Sub(f) AddHandler f.Button1.EnabledChanged, pruefen)
        Dim uhr = Sync("127.0.0.1", Sub(f) f.Button1.PerformClick())
        Programm.Ui(Sub(f)
                        Assert.StartsWith("Synchronisation OK! ", f.ToolStripStatusLabel3.Text)
                        ' TextBox1 holds the local time of the sync and TextBox2 the server's
                        ' time. The server side allows ±5 s, since the two clocks may differ
                        ' slightly either way.
                        Assert.InRange((Now - CDate(f.TextBox1.Text)).TotalSeconds, 0, 5)
                        Dim server = Date.ParseExact(f.TextBox2.Text, "dd.MM.yyyy   HH:mm:ss", Nothing)
                        Assert.InRange((Now - server).TotalSeconds, -5, 5)
                        ' The clock was set to the server's time, as HH:mm:ss through TimeString
                        ' and MM-dd-yyyy through DateString.
                        Assert.Contains("TimeString = " & server.ToString("HH:mm:ss"), uhr)
                        Assert.Contains("DateString = " & server.ToString("MM-dd-yyyy"), uhr)
                        ' The expected log entry is the status, then the server line, then
                        ' TextBox1 with Label15 and TextBox2 with Label16. Each line starts with a
                        ' space, and they are joined by LF because Log drops CR.
                        Assert.Contains(" " & f.ToolStripStatusLabel3.Text & vbLf & " 127.0.0.1 IP-Adresse des (TS)-TimeServer" & vbLf &
                                        " " & f.TextBox1.Text & " " & f.Label15.Text & vbLf & " " & f.TextBox2.Text & " " & f.Label16.Text, Programm.Log())
                    End Sub)
        ' No server answers on 127.0.0.2.
        uhr = Sync("127.0.0.2", Sub(f) f.ZeitHolenToolStripMenuItem.PerformClick())
        Programm.Ui(Sub(f) RemoveHandler f.Button1.EnabledChanged, pruefen)
        Assert.False(fremd, "Timer2 ändert die Steuerelemente außerhalb des UI-Threads")
        ' A failed sync never sets the clock, so nothing was captured.
        Assert.Equal("", uhr)
        Dim status = Programm.Ui(Function(f) f.ToolStripStatusLabel3.Text)
        Assert.StartsWith("Synchronisation nOK! ", status)
        Assert.Contains(" " & status & vbLf & " 127.0.0.2 ", Programm.Log())
        ' Third way to sync, through the tray menu's item.
        Sync("127.0.0.1", Sub(f) f.ZeitHolenToolStripMenuItem1.PerformClick())
        Assert.StartsWith("Synchronisation OK! ", Programm.Ui(Function(f) f.ToolStripStatusLabel3.Text))
    End Sub

    <Fact>
    Public Sub Rotation_NachDemSyncKommtDerNaechsteServer()
        Programm.Starten()
        ' RadioButton11 is chosen, but TextBox3 is overwritten so the query goes to the loopback
        ' address. With CheckBox15 checked, the sync then moves on to the next server, which after
        ' RadioButton11 is RadioButton1, as asserted below.
        Sync("127.0.0.1", Sub(f)
                              f.RadioButton11.PerformClick()
                              f.TextBox3.Text = "127.0.0.1"
                              f.CheckBox15.Checked = True
                              f.Button1.PerformClick()
                          End Sub)
        Programm.Ui(Sub(f)
                        Assert.True(f.RadioButton1.Checked)
                        Assert.Equal("129.6.15.28", f.TextBox3.Text)
                        Assert.Equal("TS = " & f.RadioButton1.Text, f.Label13.Text)
                        ' Puts the loopback address back so later syncs, including one at a full
                        ' hour, don't go to a server the program names.
                        f.TextBox3.Text = "127.0.0.1"
                    End Sub)
    End Sub

    <Fact>
    Public Sub SyncBeimStart_UndAutomatischesEnde()
        Programm.Starten()
        ' Button2 saves these settings. With CheckBox14 saved as checked, the next start syncs by
        ' itself, and CheckBox7 comes back checked although it was saved unchecked.
        Programm.Ui(Sub(f)
                        f.TextBox3.Text = "127.0.0.1"
                        f.CheckBox15.Checked = False
                        f.CheckBox7.Checked = False
                        f.CheckBox14.Checked = True
                    End Sub)
        Programm.Beenden(Sub(f) f.Button2.PerformClick())
        ' Deleted so the new run's first entry starts the file, which the StartsWith below relies
        ' on.
        File.Delete(Programm.Datei("TimeServer.log"))
        Programm.Starten()
        Programm.Warten(Function() Programm.Ui(Function(f) f.ToolStripStatusLabel3.Text.StartsWith("Synchronisation OK! ")))
        Assert.True(Programm.Ui(Function(f) f.CheckBox7.Checked))
        ' The first entry of a run carries the version header.
        Assert.StartsWith(" -------------------------------------------" & vbLf & " - TimeServerAtomZeit Ver. 1.0.0.0 Synchronisation gestartet - " & vbLf & " Synchronisation OK! ", Programm.Log())
        ' 60 s after the sync the program ends itself.
        Programm.Beenden(Sub(f) Return, 75)
        Assert.Contains(" - Automatisch beendet - " & vbLf & " - TimServer.exe beendet - ", Programm.Log())
        ' Restarts without TimeServer.ini so the sync at start and the automatic end saved here
        ' don't reach the other tests.
        Programm.Neustart(ini:="")
    End Sub

    <Fact>
    Public Sub VolleStunde_Synchronisiert()
        Dim ordner = Kopie.Anlegen(" TS=127.0.0.1" & vbCrLf & " CB1=True")
        ' The copy runs under faketime from 10:59:50 today, so its full hour comes about 10 s
        ' after start. That is why the log is awaited for 40 s instead of the default 30.
        Kopie.Starten(ordner, Today.ToString("yyyy-MM-dd") & " 10:59:50")
        Try
            Programm.Warten(Function() File.Exists(Path.Combine(ordner, "TimeServer.log")), 40)
            Dim log = File.ReadAllText(Path.Combine(ordner, "TimeServer.log"))
            ' The status is stamped after the query, which may end in the next second.
            Assert.Contains(" Synchronisation OK! " & CStr(Today) & " : 11:00:0", log)
        Finally
            ' Ends the faked process and its child by folder path, even when an assertion failed.
            Kopie.Beenden(ordner)
        End Try
    End Sub

    <Fact>
    Public Sub InternetIP_MitUndOhneWebserver()
        Programm.Starten()
        Programm.Ui(Sub(f) f.InternetIPToolStripMenuItem.PerformClick())
        Programm.Ui(Sub(f)
                        ' The web answer's address and host name appear as Internet IP and
                        ' Provider, and the program switches to tab 2.
                        Assert.Contains("Internet IP   =  127.0.0.1" & vbLf & "Provider  =    localhost", f.RichTextBox1.Text.Replace(vbCr, ""))
                        Assert.Equal(2, f.TabControl1.SelectedIndex)
                    End Sub)
        Dim proxy = Net.WebRequest.DefaultWebProxy
        ' Nothing listens on loopback port 1, so the request fails and Form5 reports the server as
        ' offline. The default proxy is process-wide and is restored in Finally.
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("127.0.0.1", 1)
        Try
            Dim meldung = Programm.Dialog(Of Form5)(Sub(f) f.InternetIPToolStripMenuItem.PerformClick())
            Assert.Equal("Server ist nicht ONLINE", CStr(meldung.Invoke(Function() meldung.Label1.Text)))
            meldung.Invoke(Sub() meldung.Button1.PerformClick())
        Finally
            Net.WebRequest.DefaultWebProxy = proxy
        End Try
    End Sub

    <Fact>
    Public Sub Aktualisierung_GleicheUndAndereVersion()
        Programm.Starten()
        Dim meldung = Programm.Dialog(Of Form5)(Sub(f) f.AufAktualisierungPrüfenToolStripMenuItem.PerformClick())
        Assert.Equal("Sie haben die neueste Verion 1.0.0.0 von TimeServer", CStr(meldung.Invoke(Function() meldung.Label1.Text)))
        meldung.Invoke(Sub()
                           ' The message is drawn too: dark pixels inside the label's border.
                           Dim bild As New Bitmap(meldung.Label1.Width, meldung.Label1.Height)
                           meldung.Label1.DrawToBitmap(bild, New Rectangle(Point.Empty, bild.Size))
                           ' Looks for a pixel darker than brightness 0.5 at least 3 px inside
                           ' every edge, so the Fixed3D border itself doesn't count. For a 100×20
                           ' label, x runs 3..96 and y 3..16.
                           Assert.Contains(True, From x In Enumerable.Range(3, bild.Width - 6) From y In Enumerable.Range(3, bild.Height - 6) Select bild.GetPixel(x, y).GetBrightness() < 0.5)
                           meldung.Button1.PerformClick()
                       End Sub)
        ' A second web stand-in whose data file holds another version.
        Dim datei = Path.GetTempFileName()
        File.WriteAllText(datei, "TimeServer 1.0.0.1")
        ' Port 0 lets the system pick any free daytime port. Reading one line waits for the
        ' server's start message, printed after both listeners have started.
        Dim server = Process.Start(New ProcessStartInfo("mono", """" & Programm.Datei("Server.exe") & """ 0 8014 """ & datei & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        server.StandardOutput.ReadLine()
        Dim proxy = Net.WebRequest.DefaultWebProxy
        ' The proxy sends the version request to the second server, whose file reports 1.0.0.1.
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("127.0.0.1", 8014)
        Try
            Dim neu = Programm.Dialog(Of Form4)(Sub(f) f.AufAktualisierungPrüfenToolStripMenuItem.PerformClick())
            neu.Invoke(Sub()
                           Assert.StartsWith("Es ist die neueste Verion TimeServer 1.0.0.1 auf", neu.LinkLabel1.Text)
                           Assert.Equal("http://www.tsv.example/_sw/timeserver/TimeServer.zip", neu.LinkLabel1.Links(0).LinkData)
                           neu.Button2.PerformClick()
                       End Sub)
        Finally
            Net.WebRequest.DefaultWebProxy = proxy
            ' Killed in Finally so port 8014 is free for the next run.
            server.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub Systemreiter_ZeigtNutzerNetzUndHardware()
        Programm.Starten()
        Dim text = Programm.Ui(Function(f) f.RichTextBox1.Text.Replace(vbCr, ""))
        Assert.Contains("Username = " & Environment.UserName & vbLf, text)
        Assert.Contains("ComputerName = " & Environment.MachineName & vbLf, text)
        Assert.Contains("Framework Version: " & Environment.Version.ToString(), text)
        Assert.Matches("IP-Adresse\(n\):\nIP = ", text)
        ' The expected values are read from the same /proc files the program's processor and
        ' memory entries come from. /proc/meminfo's first line is MemTotal in kB, so "MemTotal:
        ' 16384000 kB" gives 16384000 × 1024 = 16777216000 bytes.
        Dim prozessor = File.ReadAllLines("/proc/cpuinfo").First(Function(z) z.StartsWith("model name")).Split(":"c)(1).Trim()
        Assert.Contains("Prozessor:" & vbLf & "Hersteller - " & prozessor & vbLf, text)
        Dim speicher = CLng(Val(File.ReadAllLines("/proc/meminfo")(0).Substring(9))) * 1024
        Assert.Contains("Memory:" & vbLf & " - " & speicher & " Byte", text)
        ' Only block devices with a device folder are listed, so loop and RAM disks are left out
        ' here as well.
        For Each platte In Directory.GetDirectories("/sys/block").Where(Function(d) Directory.Exists(d & "/device"))
            Assert.Contains("Name - /dev/" & Path.GetFileName(platte) & vbLf, text)
        Next
        Assert.Contains("Grafikkarte:", text)
    End Sub

    <Fact>
    Public Sub LogDatei_OeffnetImProgrammordnerUndGehtAnDenEditor()
        Programm.Starten()
        ' A notepad.exe in front of the stand-in on PATH keeps what the stand-in prints.
        Dim ordner = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(ordner)
        Dim pfad = Environment.GetEnvironmentVariable("PATH")
        Dim editor = pfad.Split(":"c).Select(Function(p) Path.Combine(p, "notepad.exe")).First(AddressOf File.Exists)
        ' The script runs the next notepad.exe on PATH with the same arguments and keeps its
        ' output in "ausgabe". Put first on PATH, it is the one the program starts.
        File.WriteAllText(ordner & "/notepad.exe", "#!/bin/sh" & vbLf & """" & editor & """ ""$@"" > """ & ordner & "/ausgabe""" & vbLf)
        Process.Start("chmod", "+x " & ordner & "/notepad.exe").WaitForExit()
        ' Gives the log a known last line, so the comparison below needs the whole file to have
        ' reached the editor.
        File.AppendAllText(Programm.Datei("TimeServer.log"), " Eintrag fuer den Editor" & vbCrLf)
        Environment.SetEnvironmentVariable("PATH", ordner & ":" & pfad)
        Try
            Dim dialog = Programm.Dialog(Of Form)(Sub(f) f.LogDateiÖffnenToolStripMenuItem.PerformClick())
            dialog.Invoke(Sub()
                              Assert.Equal("TimeServer LOG öffnen", dialog.Text)
                              ' The dialog's folder box shows the program's own folder, taken from
                              ' the last part of Datei("")'s path.
                              Assert.Equal(Path.GetFileName(Programm.Datei("")), dialog.Controls.OfType(Of ComboBox).First(Function(c) c.GetType().Name = "DirComboBox").Text)
                              ' The file name box is the plain ComboBox whose text is still empty.
                              dialog.Controls.OfType(Of ComboBox).First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.Text = "").Text = "TimeServer.log"
                              dialog.Controls.OfType(Of Button).First(Function(b) b.Text = "Open").PerformClick()
                          End Sub)
            ' Done once the output equals the log, which happens only if the editor was given
            ' TimeServer.log from the program folder.
            Programm.Warten(Function() File.Exists(ordner & "/ausgabe") AndAlso File.ReadAllText(ordner & "/ausgabe") = File.ReadAllText(Programm.Datei("TimeServer.log")))
        Finally
            ' PATH is process-wide, so the original is restored even when the dialog wasn't found.
            Environment.SetEnvironmentVariable("PATH", pfad)
        End Try
    End Sub

End Class
