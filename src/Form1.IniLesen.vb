' Restores the window's saved settings from the key=value file TimeServer.ini in the program
' folder. It reads the file line by line and sends each trimmed key to the control or form
' property that the key sets. RB1 to RB11 select a radio button and copy the text after its colon
' into TextBox3, and CB1 to CB27 set check boxes. Other keys set opacity, always-on-top, the view
' in ComboBox1, the layout and the window position. Each line takes effect at once, so later keys
' see earlier ones: WiAu's layout uses the CoBo1 and WiEi values already read, and Left and Top
' are limited by Width and Height. Any exception ends the reading and falls back to defaultwerte
' of clsAllg.
Option Strict Off
Option Explicit On

Imports System.IO.Ports
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Keys that match no case, and blank lines, are skipped. Under Option Strict Off values are
    ''' converted implicitly: "True" or "False" become Booleans and numeric text becomes numbers.
    ''' Text that does not convert throws, which moves control to the Catch block.
    ''' </summary>
    Sub lesenIniDatei()
        ' Provides both the program folder for the file path and the defaultwerte fallback.
        Dim oClsAllg As New clsAllg
        Dim strProgramPath As String
        Dim stemp As String
        Dim Reader As System.IO.StreamReader
        Dim aWert As String()
        Dim Wert As Integer
        Dim str_aufteiler() As String

        ' A backslash is appended because the folder path is joined directly with the file name.
        strProgramPath = oClsAllg.ApplicationPath() & "\"

        Try

            ' If the file cannot be opened, the constructor throws and Reader stays Nothing, which
            ' the Catch block checks before closing.
            Reader = New System.IO.StreamReader(strProgramPath & "TimeServer.ini") 'Einlesen der Dateien 
            ' At end of file ReadLine returns Nothing. Split then gives a single empty string,
            ' which matches no case, and the Loop Until test ends the loop after that pass.
            Do
                stemp = Reader.ReadLine
                ' Index 0 is the key and index 1 the value. If a value itself contains "=", only
                ' the text up to the second "=" is used.
                str_aufteiler = Split(stemp, "=")
                Select Case Trim(str_aufteiler(0))
                    Case "RB1"
                        ' The value must convert to Boolean. When it is True, the text after the
                        ' first colon of the button's caption goes into TextBox3, so a caption "A:
                        ' xyz" gives "xyz", and a caption without a colon throws. RB2 to RB11
                        ' repeat this, so the last True RB line sets TextBox3 unless a later TS
                        ' line replaces it.
                        RadioButton1.Checked = Trim(str_aufteiler(1))
                        If RadioButton1.Checked = True Then
                            aWert = Split(RadioButton1.Text, ":")
                            TextBox3.Text = Trim(aWert(1))
                        End If
                    Case "RB2"
                        RadioButton2.Checked = Trim(str_aufteiler(1))
                        If RadioButton2.Checked = True Then
                            aWert = Split(RadioButton2.Text, ":")
                            TextBox3.Text = Trim(aWert(1))
                        End If
                    Case "RB3"
                        RadioButton3.Checked = Trim(str_aufteiler(1))
                        If RadioButton3.Checked = True Then
                            aWert = Split(RadioButton3.Text, ":")
                            TextBox3.Text = Trim(aWert(1))
                        End If
                    Case "RB4"
                        RadioButton4.Checked = Trim(str_aufteiler(1))
                        If RadioButton4.Checked = True Then
                            aWert = Split(RadioButton4.Text, ":")
                            TextBox3.Text = Trim(aWert(1))
                        End If
                    Case "RB5"
                        RadioButton5.Checked = Trim(str_aufteiler(1))
                        If RadioButton5.Checked = True Then
                            aWert = Split(RadioButton5.Text, ":")
                            TextBox3.Text = Trim(aWert(1))
                        End If
                    Case "RB6"
                        RadioButton6.Checked = Trim(str_aufteiler(1))
                        If RadioButton6.Checked = True Then
                            aWert = Split(RadioButton6.Text, ":")
                            TextBox3.Text = Trim(aWert(1))
                        End If
                    Case "RB7"
                        RadioButton7.Checked = Trim(str_aufteiler(1))
                        If RadioButton7.Checked = True Then
                            aWert = Split(RadioButton7.Text, ":")
                            TextBox3.Text = Trim(aWert(1))
                        End If
                    Case "RB8"
                        RadioButton8.Checked = Trim(str_aufteiler(1))
                        If RadioButton8.Checked = True Then
                            aWert = Split(RadioButton8.Text, ":")
                            TextBox3.Text = Trim(aWert(1))
                        End If
                    Case "RB9"
                        RadioButton9.Checked = Trim(str_aufteiler(1))
                        If RadioButton9.Checked = True Then
                            aWert = Split(RadioButton9.Text, ":")
                            TextBox3.Text = Trim(aWert(1))
                        End If
                    Case "RB10"
                        RadioButton10.Checked = Trim(str_aufteiler(1))
                        If RadioButton10.Checked = True Then
                            aWert = Split(RadioButton10.Text, ":")
                            TextBox3.Text = Trim(aWert(1))
                        End If
                    Case "RB11"
                        RadioButton11.Checked = Trim(str_aufteiler(1))
                        If RadioButton11.Checked = True Then
                            aWert = Split(RadioButton11.Text, ":")
                            TextBox3.Text = Trim(aWert(1))
                        End If
                    Case "TS"
                        ' Comes after the RB keys, so a server typed into TextBox3 is kept.
                        TextBox3.Text = Trim(str_aufteiler(1))
                    Case "CB1"
                        ' Each CB key sets one check box from a Boolean value. A numeric value
                        ' also converts, with "0" giving False and other numbers True.
                        CheckBox1.Checked = Trim(str_aufteiler(1))
                    Case "CB2"
                        CheckBox2.Checked = Trim(str_aufteiler(1))
                    Case "CB3"
                        CheckBox3.Checked = Trim(str_aufteiler(1))
                    Case "CB4"
                        CheckBox4.Checked = Trim(str_aufteiler(1))
                    Case "CB5"
                        CheckBox5.Checked = Trim(str_aufteiler(1))
                    Case "CB6"
                        CheckBox6.Checked = Trim(str_aufteiler(1))
                    Case "CB7"
                        CheckBox7.Checked = Trim(str_aufteiler(1))
                    Case "CB8"
                        CheckBox8.Checked = Trim(str_aufteiler(1))
                    Case "CB9"
                        CheckBox9.Checked = Trim(str_aufteiler(1))
                    Case "CB10"
                        CheckBox10.Checked = Trim(str_aufteiler(1))
                    Case "CB11"
                        CheckBox11.Checked = Trim(str_aufteiler(1))
                    Case "CB12"
                        CheckBox12.Checked = Trim(str_aufteiler(1))

                    ' CB13 to CB27 follow the same rule. A key such as CB28, which has no case, is
                    ' skipped without error.
                    Case "CB13"
                        CheckBox13.Checked = Trim(str_aufteiler(1))
                    Case "CB14"
                        CheckBox14.Checked = Trim(str_aufteiler(1))
                    Case "CB15"
                        CheckBox15.Checked = Trim(str_aufteiler(1))
                    Case "CB16"
                        CheckBox16.Checked = Trim(str_aufteiler(1))
                    Case "CB17"
                        CheckBox17.Checked = Trim(str_aufteiler(1))
                    Case "CB18"
                        CheckBox18.Checked = Trim(str_aufteiler(1))
                    Case "CB19"
                        CheckBox19.Checked = Trim(str_aufteiler(1))
                    Case "CB20"
                        CheckBox20.Checked = Trim(str_aufteiler(1))
                    Case "CB21"
                        CheckBox21.Checked = Trim(str_aufteiler(1))
                    Case "CB22"
                        CheckBox22.Checked = Trim(str_aufteiler(1))
                    Case "CB23"
                        CheckBox23.Checked = Trim(str_aufteiler(1))
                    Case "CB24"
                        CheckBox24.Checked = Trim(str_aufteiler(1))
                    Case "CB25"
                        CheckBox25.Checked = Trim(str_aufteiler(1))
                    Case "CB26"
                        CheckBox26.Checked = Trim(str_aufteiler(1))
                    Case "CB27"
                        CheckBox27.Checked = Trim(str_aufteiler(1))
                    Case "MeOp"
                        ' The value is compared as a number, and And evaluates both sides, so
                        ' non-numeric text throws here. For example "0.5" gives Opacity 0.5,
                        ' TrackBar 50 and label "50%".
                        If Trim(str_aufteiler(1)) >= 0.2 And Trim(str_aufteiler(1)) <= 1 Then
                            Opacity = Trim(str_aufteiler(1))
                            ' TrackBar1's Minimum and Maximum must cover 20 to 100. A Value
                            ' outside that range throws and ends the reading.
                            TrackBar1.Value = Trim(str_aufteiler(1)) * 100
                            Label18.Text = Trim(str_aufteiler(1) * 100) & "%"
                        Else
                            ' A value outside 0.2 to 1 sets 100 on the form, the label and the
                            ' track bar, which shows the window fully opaque.
                            Opacity = 100
                            Label18.Text = 100 & "%"
                            TrackBar1.Value = 100
                        End If
                    Case "ImVg"
                        ' The value is converted to Boolean for the comparison. True keeps the
                        ' window above others and checks Ja, False releases it and checks Nein, so
                        ' the two menu items always show opposite states.
                        If Trim(str_aufteiler(1)) = True Then
                            TopMost = True
                            JaToolStripMenuItem.Checked = True
                            NeinToolStripMenuItem.Checked = False
                            ImImVg = True
                        ElseIf Trim(str_aufteiler(1)) = False Then
                            TopMost = False
                            JaToolStripMenuItem.Checked = False
                            NeinToolStripMenuItem.Checked = True
                            Module1.ImImVg = False
                        Else
                            TopMost = True
                            JaToolStripMenuItem.Checked = True
                            NeinToolStripMenuItem.Checked = False
                            ImImVg = True
                        End If
                    Case "CoBo1"
                        ' The Integer conversion throws on non-numeric text, so a bad CoBo1 line
                        ' reaches the Catch block rather than this range check.
                        Wert = Trim(str_aufteiler(1))
                        ' An index outside the four views falls back to the first one.
                        If Wert < 0 Or Wert > 3 Then
                            ComboBox1.SelectedIndex = 0
                        Else
                            ComboBox1.SelectedIndex = Trim(str_aufteiler(1))

                        End If
                    Case "WiEi"
                        ' Only the menu check is stored here. The layout is applied under WiAu, so
                        ' WiEi must come before WiAu in the file to take part in it.
                        EinToolStripMenuItem.Checked = Trim(str_aufteiler(1))
                    Case "WiAu"
                        AusToolStripMenuItem.Checked = Trim(str_aufteiler(1))

                        ' The layout depends on the view index and on exactly one of Ein and Aus
                        ' being checked. For views 0 to 2, Aus hides the three group boxes and
                        ' moves PictureBox1 to x 86, while Ein shows them and moves it to x 6.
                        ' GroupBoxen mirrors the group boxes' visibility.
                        If ComboBox1.SelectedIndex = 0 And AusToolStripMenuItem.Checked = True And EinToolStripMenuItem.Checked = False Then
                            WinkelanzeigeToolStripMenuItem.Enabled = True
                            GroupBox1.Visible = False
                            GroupBox2.Visible = False
                            GroupBox3.Visible = False
                            GroupBoxen = False
                            DataGridView1.Visible = False
                            PictureBox1.Visible = True
                            PictureBox1.Left = 86
                        ElseIf ComboBox1.SelectedIndex = 0 And AusToolStripMenuItem.Checked = False And EinToolStripMenuItem.Checked = True Then
                            WinkelanzeigeToolStripMenuItem.Enabled = True
                            GroupBox1.Visible = True
                            GroupBox2.Visible = True
                            GroupBox3.Visible = True
                            GroupBoxen = True
                            DataGridView1.Visible = False
                            PictureBox1.Visible = True
                            PictureBox1.Left = 6
                        ElseIf ComboBox1.SelectedIndex = 1 And AusToolStripMenuItem.Checked = True And EinToolStripMenuItem.Checked = False Then
                            WinkelanzeigeToolStripMenuItem.Enabled = True
                            GroupBox1.Visible = False
                            GroupBox2.Visible = False
                            GroupBox3.Visible = False
                            GroupBoxen = False
                            DataGridView1.Visible = False
                            PictureBox1.Visible = True
                            PictureBox1.Left = 86
                        ElseIf ComboBox1.SelectedIndex = 1 And AusToolStripMenuItem.Checked = False And EinToolStripMenuItem.Checked = True Then
                            WinkelanzeigeToolStripMenuItem.Enabled = True
                            GroupBox1.Visible = True
                            GroupBox2.Visible = True
                            GroupBox3.Visible = True
                            GroupBoxen = True
                            DataGridView1.Visible = False
                            PictureBox1.Visible = True
                            PictureBox1.Left = 6
                        ElseIf ComboBox1.SelectedIndex = 2 And AusToolStripMenuItem.Checked = True And EinToolStripMenuItem.Checked = False Then
                            WinkelanzeigeToolStripMenuItem.Enabled = True
                            GroupBox1.Visible = False
                            GroupBox2.Visible = False
                            GroupBox3.Visible = False
                            GroupBoxen = False
                            DataGridView1.Visible = False
                            PictureBox1.Visible = True
                            PictureBox1.Left = 86
                        ElseIf ComboBox1.SelectedIndex = 2 And AusToolStripMenuItem.Checked = False And EinToolStripMenuItem.Checked = True Then
                            WinkelanzeigeToolStripMenuItem.Enabled = True
                            GroupBox1.Visible = True
                            GroupBox2.Visible = True
                            GroupBox3.Visible = True
                            GroupBoxen = True
                            DataGridView1.Visible = False
                            PictureBox1.Visible = True
                            PictureBox1.Left = 6
                        ElseIf ComboBox1.SelectedIndex = 3 And AusToolStripMenuItem.Checked = False And EinToolStripMenuItem.Checked = True Or ComboBox1.SelectedIndex = 3 And AusToolStripMenuItem.Checked = True And EinToolStripMenuItem.Checked = False Then
                            WinkelanzeigeToolStripMenuItem.Enabled = False
                            GroupBox1.Visible = False
                            GroupBox2.Visible = False
                            GroupBox3.Visible = False
                            GroupBoxen = False
                            DataGridView1.Visible = True
                            PictureBox1.Visible = False
                        Else
                            ' This branch is reached when both or neither of Ein and Aus are
                            ' checked, or the view index is outside 0 to 3. Unlike the Catch
                            ' block, it does not stop the loop, so lines after WiAu are still
                            ' applied after defaultwerte.
                            Label17.Visible = True
                            Label17.BackColor = Color.Red
                            Label17.Text = " Einstellungen kontrollieren"
                            oClsAllg.defaultwerte()
                        End If
                    Case "Width"
                        ' Stored only as the right-hand limit for the Left key. It takes effect
                        ' only if the Width line comes before Left.
                        in_width = Trim(str_aufteiler(1))
                    Case "Height"
                        in_height = Trim(str_aufteiler(1))
                    Case "Left"
                        ' The left edge is first raised to 0 if it is not positive, then pulled
                        ' back so the window ends at in_width. For example, with in_width 1920,
                        ' Width 400 and Left 1700, 1700 + 400 = 2100 exceeds 1920, so Left becomes
                        ' 1520.
                        Left = Trim(str_aufteiler(1))
                        If Trim(str_aufteiler(1)) <= 0 Then Left = 0
                        If Left + Width > in_width Then Left = in_width - Width
                    Case "Top"
                        ' Same limiting as Left, against in_height and the form's Height.
                        ' In_height must therefore be read from an earlier Height line.
                        Top = Trim(str_aufteiler(1))
                        If Trim(str_aufteiler(1)) <= 0 Then Top = 0
                        If Top + Height > in_height Then Top = in_height - Height
                End Select

            Loop Until stemp Is Nothing
            ' Reached only after the whole file was read without an exception. The Catch block
            ' closes the file in the other case.
            Reader.Close()
        Catch myException As Exception

            ' Any failure while reading, such as a missing file, a missing "=" or a value that
            ' does not convert, stops the reading at that line. The file is closed, so that
            ' closing the program can write it again; the red warning is shown and defaultwerte
            ' is called.
            If Reader IsNot Nothing Then Reader.Close()
            Label17.Visible = True
            Label17.BackColor = Color.Red
            Label17.Text = " Einstellungen kontrollieren"
            ' Controls already set from the lines before the failing one keep those values, unless
            ' defaultwerte changes them.
            oClsAllg.defaultwerte()
        End Try
    End Sub

End Class
