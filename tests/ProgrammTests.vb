''' <summary>Start, dialogs and ending of the program.</summary>
<Collection("Programm")>
Public Class ProgrammTests

    <Fact>
    Public Sub Start_OhneIni_ZeigtWarnungUndDefaults()
        ' Neustart with "" deletes TimeServer.ini before starting, so what is asserted here is
        ' what Form1 falls back to without one. Geladen holds TextBox3's text from before
        ' Programm.Starten replaced it with the loopback address.
        Programm.Neustart(ini:="")
        Programm.Ui(Sub(f)
                        Assert.Equal(0, f.TabControl1.SelectedIndex)
                        Assert.True(f.RadioButton1.Checked)
                        Assert.Equal("129.6.15.28", Programm.Geladen)
                        ' Label17 lies on the tab with index 3, and Visible reads False while its
                        ' tab isn't the selected one, so the tab is selected first.
                        f.TabControl1.SelectedIndex = 3
                        Assert.True(f.Label17.Visible)
                        Assert.Equal(Color.Red, f.Label17.BackColor)
                        Assert.Equal(" Einstellungen kontrollieren", f.Label17.Text)
                    End Sub)
    End Sub

    <Fact>
    Public Sub InfoUndUeber_OeffnenSich()
        Programm.Starten()
        ' Dialog clicks through BeginInvoke because the handler blocks in ShowDialog. The dialog's
        ' controls are then read and clicked through its own Invoke, and clicking Button1 closes
        ' it so the next menu click can run.
        Dim info = Programm.Dialog(Of Form3)(Sub(f) f.InfoToolStripMenuItem1.PerformClick())
        Assert.Contains("Das ist eine Testversion", CStr(info.Invoke(Function() info.RichTextBox1.Text)))
        info.Invoke(Sub() info.Button1.PerformClick())
        Dim ueber = Programm.Dialog(Of Form2)(Sub(f) f.InfoToolStripMenuItem.PerformClick())
        Assert.Equal("TimeServerAtomZeit      Ver. 1.0.0.0", CStr(ueber.Invoke(Function() ueber.Label3.Text)))
        ueber.Invoke(Sub() ueber.Button1.PerformClick())
    End Sub

    <Fact>
    Public Sub Beenden_SchreibtIniUndLog()
        For Each klick As Action(Of Form1) In {Sub(f As Form1) f.Button2.PerformClick(),
                                               Sub(f As Form1) f.BeendenToolStripMenuItem.PerformClick(),
                                               Sub(f As Form1) f.BeendenToolStripMenuItem1.PerformClick()}
            ' Each round starts the program again, since the previous click ended it. Ini and log
            ' are deleted only after the start, so what is asserted comes from the ending alone.
            Programm.Starten()
            File.Delete(Programm.Datei("TimeServer.ini"))
            File.Delete(Programm.Datei("TimeServer.log"))
            Programm.Beenden(klick)
            Assert.Contains(" Ende =====", File.ReadAllText(Programm.Datei("TimeServer.ini")))
            ' Log joins lines with LF only, so "\n" matches the line break between the end message
            ' and the stamped date and time.
            Assert.Matches(" - TimServer.exe beendet - \n " & Regex.Escape(CStr(Today)) & " : \d\d:\d\d:\d\d", Programm.Log())
        Next
        ' Starts the program again so the tests after this one in the collection find it running.
        Programm.Starten()
    End Sub

    <Fact>
    Public Sub ZweiterStart_EndetSofort()
        ' The first copy's sync at start writes the log once it has started.
        Dim ordner = Kopie.Anlegen(" TS=127.0.0.1" & vbCrLf & " CB7=True")
        ' The copy runs as a separate process from its own folder, apart from the program in this
        ' test process, so a second start can be tried against it.
        Dim erster = Kopie.Starten(ordner)
        Try
            Programm.Warten(Function() File.Exists(Path.Combine(ordner, "TimeServer.log")))
            Dim zweiter = Kopie.Starten(ordner)
            ' The second process has to end by itself within 30 s, while the first one still runs.
            Assert.True(zweiter.WaitForExit(30000))
            Assert.Contains(" - 2. Start abgebrochen - ", File.ReadAllText(Path.Combine(ordner, "TimeServer.log")))
            Assert.False(erster.HasExited)
        Finally
            ' Kills every process started from the folder and then deletes it, even when an
            ' assertion failed.
            Kopie.Beenden(ordner)
        End Try
    End Sub

End Class
