''' <summary>The clock, its dials, the settings and the view menus.</summary>
<Collection("Programm")>
Public Class UhrTests

    ''' <summary>
    ''' Renders PictureBox1 into a 220 by 220 bitmap through the lambda that Programm.Ui runs with
    ''' the form. Punkte and Reichweite scan the coordinates 0 to 219, so they rely on this size.
    ''' </summary>
    Shared Function Bild() As Bitmap
        Return Programm.Ui(Function(f)
                               Dim b As New Bitmap(220, 220)
                               f.PictureBox1.DrawToBitmap(b, New Rectangle(0, 0, 220, 220))
                               Return b
                           End Function)
    End Function

    ''' <summary>Counts the pixels of one colour in the rows from y to y + 20.</summary>
    Shared Function Punkte(ByVal b As Bitmap, ByVal farbe As Color, ByVal y As Integer) As Integer
        ' Only exact ARGB matches count, so shaded edge pixels in a near colour are ignored. Rows
        ' y to y + 20 must stay inside the bitmap, so y can be at most 199; the calls use 65, 100
        ' and 130.
        Dim n = 0
        For x = 0 To 219
            For yy = y To y + 20
                If b.GetPixel(x, yy).ToArgb() = farbe.ToArgb() Then n += 1
            Next
        Next
        Return n
    End Function

    ''' <summary>How far the pixels of one colour reach from the dial's centre.</summary>
    Shared Function Reichweite(ByVal b As Bitmap, ByVal farbe As Color) As Double
        ' Keeps the largest Euclidean distance from (110, 110), the middle of the bitmap. A
        ' matching pixel at (110, 50) gives 60, and a colour that is absent gives 0.
        Dim weite = 0.0
        For x = 0 To 219
            For y = 0 To 219
                If b.GetPixel(x, y).ToArgb() = farbe.ToArgb() Then weite = Math.Max(weite, Math.Sqrt((x - 110) ^ 2 + (y - 110) ^ 2))
            Next
        Next
        Return weite
    End Function

    <Fact>
    Public Sub Uhr_ZeigtJedeSekundeZeitWinkelUndZeiger()
        Programm.Starten()
        Dim vorher = Bild()
        Dim sekunde = Programm.Ui(Function(f) f.Label12.Text)
        ' Waits for the seconds label to change, so the checks below read labels that were set by
        ' the same tick.
        Programm.Warten(Function() Programm.Ui(Function(f) f.Label12.Text) <> sekunde, 3)
        Threading.Thread.Sleep(300)
        Programm.Ui(Sub(f)
                        ' The two status labels hold the date and the time. Joined and parsed with
                        ' CDate, they must lag Now by 0 to 2 seconds.
                        Assert.InRange((Now - CDate(f.ToolStripStatusLabel1.Text & " " & f.ToolStripStatusLabel2.Text)).TotalSeconds, 0, 2)
                        ' The Substring offsets skip the fixed prefix of each label: 8 characters
                        ' for the second, 7 for the minute and the hour.
                        Dim s = CInt(f.Label12.Text.Substring(8)), m = CInt(f.Label8.Text.Substring(7)), h = CInt(f.Label4.Text.Substring(7))
                        ' Adding 60 before Mod absorbs a minute wrap: with Now.Second 1 and s 59,
                        ' (1 - 59 + 60) Mod 60 = 2, which is still in range.
                        Assert.InRange((Now.Second - s + 60) Mod 60, 0, 2)
                        ' 6 degrees per second or minute, so s = 15 gives "Zeigerwinkel 90 °".
                        Assert.Equal("Zeigerwinkel " & s * 6 & " °", f.Label11.Text)
                        ' The expected text is built with the same CStr formatting as the label,
                        ' so the string comparison is exact. With s = 15 the argument is π/2.
                        Assert.Equal("sin " & CStr(Math.Sin(s * 6 * Math.PI / 180)), f.Label9.Text)
                        Assert.Equal("cos " & CStr(Math.Cos(s * 6 * Math.PI / 180)), f.Label10.Text)
                        Assert.Equal("Zeigerwinkel " & m * 6 & " °", f.Label7.Text)
                        ' The hour hand moves half a degree a minute; 12 o'clock is 0°.
                        Assert.Equal("Zeigerwinkel " & CStr((h Mod 12) * 30 + m * 6 / 12) & " °", f.Label3.Text)
                    End Sub)
        ' Samples every second pixel in both directions, 110 × 110 points. More than 5 differences
        ' after a tick means the hands were redrawn.
        Dim nachher = Bild()
        Dim anders = 0
        For x = 0 To 219 Step 2
            For y = 0 To 219 Step 2
                If vorher.GetPixel(x, y) <> nachher.GetPixel(x, y) Then anders += 1
            Next
        Next
        Assert.True(anders > 5, "Die Zeiger bewegen sich nicht")
        ' Timer1 ticks on the UI thread, and the exit paths stop the clock through it.
        Dim fremd = False
        ' Or keeps the flag set once any TextChanged arrives while Programm.Form reports
        ' InvokeRequired.
        Dim pruefen As EventHandler = Sub() fremd = fremd Or Programm.Form.InvokeRequired
        Programm.Ui(Sub(f) AddHandler f.Label12.TextChanged, pruefen)
        sekunde = Programm.Ui(Function(f) f.Label12.Text)
        Programm.Warten(Function() Programm.Ui(Function(f) f.Label12.Text) <> sekunde, 3)
        Programm.Ui(Sub(f)
                        RemoveHandler f.Label12.TextChanged, pruefen
                        f.Timer1.Enabled = False
                    End Sub)
        Assert.False(fremd, "Timer1 ändert die Steuerelemente außerhalb des UI-Threads")
        ' With Timer1 off, the label must stay frozen for 2.5 seconds after a 300 ms settle.
        ' Re-enabling it must make the label change again within 3 seconds.
        Threading.Thread.Sleep(300)
        sekunde = Programm.Ui(Function(f) f.Label12.Text)
        Threading.Thread.Sleep(2500)
        Assert.Equal(sekunde, Programm.Ui(Function(f) f.Label12.Text))
        Programm.Ui(Sub(f) f.Timer1.Enabled = True)
        Programm.Warten(Function() Programm.Ui(Function(f) f.Label12.Text) <> sekunde, 3)
        ' From the centre: the hour hand is the shortest, then the minute and the second hand.
        Programm.Ui(Sub(f) f.ComboBox1.SelectedIndex = 0)
        nachher = Bild()
        Assert.InRange(Reichweite(nachher, Color.Red), 40, 65)
        Assert.InRange(Reichweite(nachher, Color.Black), 66, 90)
        Assert.InRange(Reichweite(nachher, Color.RoyalBlue), 91, 110)
    End Sub

    <Fact>
    Public Sub Zifferblaetter_UndDigitalanzeige()
        Programm.Starten()
        ' Style 0 writes its text low on the dial, style 1 also the day, style 2 the text high.
        For Each stil In {0, 1, 2}
            ' Assert.Equal on booleans checks both presence and absence. LightSkyBlue in rows
            ' 130–150 or 65–85 marks where the text sits, and GreenYellow in rows 100–120 marks
            ' the day.
            Programm.Ui(Sub(f) f.ComboBox1.SelectedIndex = stil)
            Dim b = Bild()
            Assert.True(Programm.Ui(Function(f) f.PictureBox1.Visible AndAlso Not f.DataGridView1.Visible))
            Assert.Equal(stil <> 2, Punkte(b, Color.LightSkyBlue, 130) > 0)
            Assert.Equal(stil = 2, Punkte(b, Color.LightSkyBlue, 65) > 0)
            Assert.Equal(stil <> 0, Punkte(b, Color.GreenYellow, 100) > 0)
        Next
        ' Digital: each digit cell shows the ImageList2 image of its digit, told apart by colour here.
        Programm.Ui(Sub(f)
                        ' Replaces the digit images with solid 16 by 16 bitmaps whose red channel
                        ' is the digit × 25, e.g. 7 gives 175, so one pixel tells which digit a
                        ' cell shows.
                        f.ImageList2.Images.Clear()
                        For ziffer = 0 To 9
                            Dim b As New Bitmap(16, 16)
                            Graphics.FromImage(b).Clear(Color.FromArgb(255, ziffer * 25, 0, 0))
                            f.ImageList2.Images.Add(b)
                        Next
                        ' Style 3 is the digital view, which hides the dial and all three group
                        ' boxes and disables the angle menu.
                        f.ComboBox1.SelectedIndex = 3
                        Assert.True(f.DataGridView1.Visible)
                        Assert.False(f.PictureBox1.Visible Or f.GroupBox1.Visible Or f.GroupBox2.Visible Or f.GroupBox3.Visible)
                        Assert.False(f.WinkelanzeigeToolStripMenuItem.Enabled)
                    End Sub)
        Programm.Warten(Function() Programm.Ui(Function(f)
                                                   ' Removing the colons leaves six digits. Columns 2
                                                   ' and 5 sit between the pairs and are skipped. The
                                                   ' loop is retried for up to 5 seconds because the
                                                   ' grid may lag the status label by a tick.
                                                   Dim zeit = f.ToolStripStatusLabel2.Text.Replace(":", "")
                                                   Dim spalten = {0, 1, 3, 4, 6, 7}
                                                   For i = 0 To 5
                                                       Dim bild = TryCast(f.DataGridView1.Item(spalten(i), 0).Value, Bitmap)
                                                       If bild Is Nothing OrElse bild.GetPixel(8, 8).R <> Val(zeit(i)) * 25 Then Return False
                                                   Next
                                                   Return True
                                               End Function), 5)
        ' Going back to a dial style must show the picture again and re-enable the angle menu.
        Programm.Ui(Sub(f) f.ComboBox1.SelectedIndex = 0)
        Assert.True(Programm.Ui(Function(f) f.PictureBox1.Visible AndAlso f.WinkelanzeigeToolStripMenuItem.Enabled))
    End Sub

    <Fact>
    Public Sub Einstellungen_BleibenUeberNeustart()
        ' An empty settings file starts the form from its defaults.
        Programm.Neustart(ini:="")
        Programm.Ui(Sub(f)
                        f.RadioButton5.PerformClick()
                        f.TextBox3.Text = "127.0.0.1"
                        f.CheckBox3.Checked = False
                        f.CheckBox15.Checked = False
                        f.TrackBar1.Value = 60
                        ' Setting Value does not raise Scroll, so the protected OnScroll is
                        ' invoked by reflection to run the form's scroll handling.
                        GetType(TrackBar).GetMethod("OnScroll", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.TrackBar1, {EventArgs.Empty})
                        f.NeinToolStripMenuItem.PerformClick()
                        f.ComboBox1.SelectedIndex = 2
                        f.AusToolStripMenuItem.PerformClick()
                    End Sub)
        Programm.Neustart()
        ' Every key must be written on closing: RB1–RB11, CB1–CB27 and the named ones. Each key
        ' sits on a line that starts with a space, and (?m) lets ^ match at every line start.
        Dim ini = File.ReadAllText(Programm.Datei("TimeServer.ini"))
        For Each schluessel In Enumerable.Range(1, 11).Select(Function(i) "RB" & i).Concat(Enumerable.Range(1, 27).Select(Function(i) "CB" & i)).Concat(
            {"TS", "MeOp", "ImVg", "CoBo1", "WiEi", "WiAu", "GrBo1", "GrBo2", "GrBo3", "GrBo", "Width", "Height", "Left", "Top"})
            Assert.Matches("(?m)^ " & schluessel & "=", ini)
        Next
        Programm.Ui(Sub(f)
                        ' An empty Label17 means loading raised no settings warning.
                        Assert.Equal("", f.Label17.Text)
                        Assert.True(f.RadioButton5.Checked)
                        Assert.Equal("127.0.0.1", f.TextBox3.Text)
                        Assert.Equal("TS = " & f.RadioButton5.Text, f.Label13.Text)
                        Assert.False(f.CheckBox3.Checked Or f.CheckBox15.Checked)
                        Assert.True(f.CheckBox4.Checked)
                        ' The trackbar value 60 becomes Opacity 0.6, compared to two decimals.
                        Assert.Equal(0.6, f.Opacity, 2)
                        Assert.Equal(60, f.TrackBar1.Value)
                        Assert.Equal("60%", f.Label18.Text)
                        Assert.False(f.TopMost)
                        Assert.True(f.NeinToolStripMenuItem.Checked)
                        Assert.Equal(2, f.ComboBox1.SelectedIndex)
                        Assert.True(f.AusToolStripMenuItem.Checked)
                        Assert.False(f.GroupBox1.Visible)
                        ' With the angle display off, PictureBox1 moves to 86; with it on, the
                        ' picture sits at 6.
                        Assert.Equal(86, f.PictureBox1.Left)
                    End Sub)
        ' Restores empty settings so later starts are not affected.
        Programm.Neustart(ini:="")
    End Sub

    ''' <summary>A value that doesn't convert, and Ein and Aus both on; the keys around the fault
    ''' don't count.</summary>
    <Theory>
    <InlineData(" CB1=vielleicht")>
    <InlineData(" CoBo1=1" & vbCrLf & " WiEi=True" & vbCrLf & " WiAu=True")>
    Public Sub Einstellungen_FehlerhafteIni_DefaultsUndWarnung(ByVal ini As String)
        ' The keys placed before and after the fault would uncheck CheckBox3 and CheckBox4 and
        ' change ImVg. The asserts show the defaults instead: CheckBox3 checked, TopMost on and
        ' style 0.
        Programm.Neustart(ini:=" CB3=False" & vbCrLf & " ImVg=False" & vbCrLf & ini & vbCrLf & " CB4=False")
        Programm.Ui(Sub(f)
                        Assert.Equal(" Einstellungen kontrollieren", f.Label17.Text)
                        Assert.True(f.CheckBox3.Checked)
                        Assert.True(f.TopMost)
                        Assert.Equal(0, f.ComboBox1.SelectedIndex)
                        ' The Default menu item restores the defaults too.
                        f.CheckBox3.Checked = False
                        f.AusToolStripMenuItem.PerformClick()
                        ' Default must undo both the unchecked CheckBox3 and the Aus choice, and
                        ' it also resets the server address in TextBox3.
                        f.DefaultToolStripMenuItem.PerformClick()
                        Assert.True(f.CheckBox3.Checked And f.EinToolStripMenuItem.Checked And f.GroupBox1.Visible)
                        Assert.Equal("129.6.15.28", f.TextBox3.Text)
                        f.TextBox3.Text = "127.0.0.1"
                    End Sub)
        ' Closing writes the file again, so the next start finds no fault.
        Programm.Neustart()
        ' An empty warning after the restart shows the rewritten file loaded without a fault.
        Assert.Equal("", Programm.Ui(Function(f) f.Label17.Text))
    End Sub

    <Fact>
    Public Sub Ansichtsmenues_WinkelanzeigeVordergrundTransparenz()
        Programm.Starten()
        Programm.Ui(Sub(f)
                        f.ComboBox1.SelectedIndex = 0
                        ' Aus hides all three group boxes, clears the Ein check and moves the dial
                        ' to the left position 86; Ein reverses each of these.
                        f.AusToolStripMenuItem.PerformClick()
                        Assert.False(f.GroupBox1.Visible Or f.GroupBox2.Visible Or f.GroupBox3.Visible Or f.EinToolStripMenuItem.Checked)
                        Assert.Equal(86, f.PictureBox1.Left)
                        f.EinToolStripMenuItem.PerformClick()
                        Assert.True(f.GroupBox1.Visible And f.GroupBox2.Visible And f.GroupBox3.Visible And Not f.AusToolStripMenuItem.Checked)
                        Assert.Equal(6, f.PictureBox1.Left)
                        ' Nein and Ja set TopMost, and each clears the other's check.
                        f.NeinToolStripMenuItem.PerformClick()
                        Assert.False(f.TopMost Or f.JaToolStripMenuItem.Checked)
                        f.JaToolStripMenuItem.PerformClick()
                        Assert.True(f.TopMost And Not f.NeinToolStripMenuItem.Checked)
                        f.TrackBar1.Value = 40
                        ' Scrolling to 40 sets Opacity to 0.4 and the label to "40%".
                        GetType(TrackBar).GetMethod("OnScroll", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.TrackBar1, {EventArgs.Empty})
                        Assert.Equal(0.4, f.Opacity, 2)
                        Assert.Equal("40%", f.Label18.Text)
                        ' The menu item resets Opacity, the trackbar and its label together, so
                        ' all three must agree at 100.
                        f.Transparenz100ToolStripMenuItem.PerformClick()
                        Assert.Equal(1.0, f.Opacity)
                        Assert.Equal(100, f.TrackBar1.Value)
                        Assert.Equal("100%", f.Label18.Text)
                    End Sub)
    End Sub

End Class
