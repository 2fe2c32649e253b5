' Handles the events of the main window's menus, buttons and controls. These cover choosing a time
' server, switching between clock faces and the table view, window opacity and always-on-top,
' opening the log, and querying the external IP and the published version over HTTP. Handlers
' mostly change controls and shared flags such as TSende, bereSTOP, GroupBoxen, ImImVg and
' INET_Meldung, and INET_Meldung is set just before a message form is shown. Each exit handler
' stops Timer1 and sets TSende before Close, and FormClosed then writes the settings and the log
' before ending the application.
Imports System.IO.Ports
Imports System.Net.Mail
Imports System.Management


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Clock-face bitmap currently selected through ComboBox1, loaded from resources and shown in
    ''' PictureBox1.
    ''' </summary>
    Dim ZifferblattBitmap As Bitmap
    ''' <summary>
    ''' Guard for ComboBox1: while it is False, selection changes do nothing.
    ''' </summary>
    Dim truenachdemstart As Boolean

    Friend WithEvents Timer1 As System.Timers.Timer

    Friend WithEvents Timer3 As System.Timers.Timer
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents WinkelanzeigeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents JaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NeinToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TrackBar1 As System.Windows.Forms.TrackBar
    Friend WithEvents Label18 As System.Windows.Forms.Label

    ''' <summary>
    ''' Lets the user pick a .log file, starting in the application folder, and opens it in Notepad.
    ''' </summary>
    Private Sub LogDateiÖffnenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LogDateiÖffnenToolStripMenuItem.Click
        Dim myloc As New clsAllg()
        Dim dialog = New OpenFileDialog
        dialog.InitialDirectory = myloc.ApplicationPath()
        dialog.Title = "TimeServer LOG öffnen"
        dialog.DefaultExt = "log"
        dialog.Filter = "TimeServer.log (*.log)| *.log"
        dialog.ShowDialog()
        ' Cancelling the dialog leaves FileName empty, so nothing is started.
        If dialog.FileName <> "" Then
            Process.Start("notepad.exe", dialog.FileName)
        Else
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Sets both end flags, disables Button1 so the user cannot start it again, and starts Timer3;
    ''' FormClosed later waits when Button1 is disabled.
    ''' </summary>
    Sub AutoEnde()
        TSende = True
        AutoTSende = True
        Button1.Enabled = False
        ' CreateTimer3 must run first, because the next line enables whatever Timer3 refers to
        ' after that call.
        CreateTimer3()
        Timer3.Enabled = True
    End Sub
    ''' <summary>
    ''' The caption has the form "label : server". Label13 shows the whole caption, and TextBox3
    ''' gets the trimmed text between the first and second colon; for "A : b", TSS(1) is " b" and
    ''' TextBox3 becomes "b". A caption without a colon yields a one-element array, so TSS(1) would
    ''' throw.
    ''' </summary>
    Private Sub RadioButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.Click

        Label13.Text = "TS = " & RadioButton1.Text
        Dim TSS() As String = Split(RadioButton1.Text, ":")
        TextBox3.Text = Trim(TSS(1))
    End Sub

    ''' <summary>
    ''' RadioButton2 to RadioButton11 repeat the RadioButton1 logic for their own captions.
    ''' </summary>
    Private Sub RadioButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.Click
        Label13.Text = "TS = " & RadioButton2.Text
        Dim TSS() As String = Split(RadioButton2.Text, ":")
        TextBox3.Text = Trim(TSS(1))
    End Sub

    Private Sub RadioButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.Click
        Label13.Text = "TS = " & RadioButton3.Text
        Dim TSS() As String = Split(RadioButton3.Text, ":")
        TextBox3.Text = Trim(TSS(1))
    End Sub

    Private Sub RadioButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.Click
        Label13.Text = "TS = " & RadioButton4.Text
        Dim TSS() As String = Split(RadioButton4.Text, ":")
        TextBox3.Text = Trim(TSS(1))
    End Sub

    Private Sub RadioButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton5.Click
        Label13.Text = "TS = " & RadioButton5.Text
        Dim TSS() As String = Split(RadioButton5.Text, ":")
        TextBox3.Text = Trim(TSS(1))
    End Sub

    Private Sub RadioButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton6.Click
        Label13.Text = "TS = " & RadioButton6.Text
        Dim TSS() As String = Split(RadioButton6.Text, ":")
        TextBox3.Text = Trim(TSS(1))
    End Sub

    Private Sub RadioButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton7.Click
        Label13.Text = "TS = " & RadioButton7.Text
        Dim TSS() As String = Split(RadioButton7.Text, ":")
        TextBox3.Text = Trim(TSS(1))
    End Sub

    Private Sub RadioButton8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton8.Click
        Label13.Text = "TS = " & RadioButton8.Text
        Dim TSS() As String = Split(RadioButton8.Text, ":")
        TextBox3.Text = Trim(TSS(1))
    End Sub

    Private Sub RadioButton9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton9.Click
        Label13.Text = "TS = " & RadioButton9.Text
        Dim TSS() As String = Split(RadioButton9.Text, ":")
        TextBox3.Text = Trim(TSS(1))
    End Sub

    Private Sub RadioButton10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton10.Click
        Label13.Text = "TS = " & RadioButton10.Text
        Dim TSS() As String = Split(RadioButton10.Text, ":")
        TextBox3.Text = Trim(TSS(1))
    End Sub

    Private Sub RadioButton11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton11.Click
        Label13.Text = "TS = " & RadioButton11.Text
        Dim TSS() As String = Split(RadioButton11.Text, ":")
        TextBox3.Text = Trim(TSS(1))
    End Sub

    ''' <summary>
    ''' Indices 0 to 2 show one of three clock-face bitmaps in analogue mode, and index 3 switches
    ''' to the DataGridView table. Any other index only changes the tab.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        If truenachdemstart = False Then Exit Sub
        ' Digital_einstellung restores the picture box and the group-box layout before the new
        ' face is assigned.
        If ComboBox1.SelectedIndex = 0 Then
            Digital_einstellung()
            DataGridView1.Visible = False
            ZifferblattBitmap = My.Resources.zifferblatt
            PictureBox1.Image = ZifferblattBitmap
        End If
        If ComboBox1.SelectedIndex = 1 Then
            Digital_einstellung()
            DataGridView1.Visible = False
            ZifferblattBitmap = My.Resources.SvA

            PictureBox1.Image = ZifferblattBitmap
        End If
        If ComboBox1.SelectedIndex = 2 Then
            DataGridView1.Visible = False
            Digital_einstellung()
            ZifferblattBitmap = My.Resources.SvA_fl

            PictureBox1.Image = ZifferblattBitmap
        End If
        ' Table mode hides the clock and all group boxes and disables the angle-display menu,
        ' because that menu only applies to the picture view.
        If ComboBox1.SelectedIndex = 3 Then
            DataGridView1.Visible = True
            PictureBox1.Visible = False
            GroupBox1.Visible = False
            GroupBox2.Visible = False
            GroupBox3.Visible = False
            GroupBoxen = False
            WinkelanzeigeToolStripMenuItem.Enabled = False
        End If
        ' Every handled selection, including one that matches none of the cases above, returns to
        ' the first tab.
        TabControl1.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Makes the clock picture visible and applies the Ein/Aus menu state. With the group boxes
    ''' hidden the picture moves to x = 86; with them shown it moves to x = 6, beside them. If
    ''' neither item is checked, the layout stays as it was.
    ''' </summary>
    Sub Digital_einstellung()
        WinkelanzeigeToolStripMenuItem.Enabled = True
        PictureBox1.Visible = True
        If AusToolStripMenuItem.Checked = True Then
            GroupBox1.Visible = False
            GroupBox2.Visible = False
            GroupBox3.Visible = False
            GroupBoxen = False
            PictureBox1.Left = 86
        End If
        If EinToolStripMenuItem.Checked = True Then
            GroupBox1.Visible = True
            GroupBox2.Visible = True
            GroupBox3.Visible = True
            GroupBoxen = True
            PictureBox1.Left = 6
        End If
    End Sub
    ''' <summary>
    ''' Shows the three group boxes, records this in GroupBoxen and checks Ein, so
    ''' Digital_einstellung keeps the layout on the next face change.
    ''' </summary>
    Private Sub EinToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EinToolStripMenuItem.Click
        GroupBox1.Visible = True
        GroupBox2.Visible = True
        GroupBox3.Visible = True
        GroupBoxen = True
        PictureBox1.Left = 6
        EinToolStripMenuItem.Checked = True
        AusToolStripMenuItem.Checked = False
    End Sub

    ''' <summary>
    ''' The inverse of the Ein handler: it hides the group boxes, centres the picture at x = 86 and
    ''' checks Aus.
    ''' </summary>
    Private Sub AusToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AusToolStripMenuItem.Click
        GroupBox1.Visible = False
        GroupBox2.Visible = False
        GroupBox3.Visible = False
        GroupBoxen = False
        PictureBox1.Left = 86
        AusToolStripMenuItem.Checked = True
        EinToolStripMenuItem.Checked = False
    End Sub
    Private Sub DefaultToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DefaultToolStripMenuItem.Click
        Dim myloc As New clsAllg()
        myloc.defaultwerte()
    End Sub

    ''' <summary>
    ''' Checking CheckBox14 also checks CheckBox7. Unchecking it leaves CheckBox7 unchanged.
    ''' </summary>
    Private Sub CheckBox14_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox14.CheckedChanged
        If CheckBox14.Checked = True Then
            CheckBox7.Checked = True
        End If
    End Sub

    Private Sub EinstellungenToolStripMenuItem1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EinstellungenToolStripMenuItem1.Click
        TabControl1.SelectedIndex = 3
    End Sub
    
    Private Sub NISTTimeServerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NISTTimeServerToolStripMenuItem.Click
        TabControl1.SelectedIndex = 1
    End Sub

    Private Sub ZeitHolenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZeitHolenToolStripMenuItem.Click
        ZeitHolen()
    End Sub

    Private Sub ZeitHolenToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZeitHolenToolStripMenuItem1.Click
        ZeitHolen()
    End Sub

    Private Sub InDenVordergrundToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InDenVordergrundToolStripMenuItem.Click
        Me.WindowState = FormWindowState.Normal
        Me.Focus()
    End Sub
    ''' <summary>
    ''' TopMost is cleared before the modal dialog opens, so the main window cannot stay above it.
    ''' </summary>
    Private Sub InfoToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InfoToolStripMenuItem1.Click
        Me.TopMost = False
        Dim myForm = New Form3
        myForm.ShowDialog()
    End Sub
    Private Sub InfoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InfoToolStripMenuItem.Click
        Me.TopMost = False
        Dim myForm = New Form2
        myForm.ShowDialog()
    End Sub
   
    ''' <summary>
    ''' ImImVg records the always-on-top choice so that Form2 can restore TopMost when it closes.
    ''' </summary>
    Private Sub JaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JaToolStripMenuItem.Click
        Me.TopMost = True
        Module1.ImImVg = True
        JaToolStripMenuItem.Checked = True
        NeinToolStripMenuItem.Checked = False
    End Sub

    Private Sub NeinToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NeinToolStripMenuItem.Click
        Me.TopMost = False
        Module1.ImImVg = False
        JaToolStripMenuItem.Checked = False
        NeinToolStripMenuItem.Checked = True
    End Sub

    Private Sub TrackBar1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar1.Scroll
        ' A slider value of 75 gives 0.75 opacity, and the "%" format multiplies by 100, so the
        ' label shows "75%".
        Dim myProzent As Double = TrackBar1.Value / 100
        Me.Opacity = myProzent
        Label18.Text = Format(myProzent, "###%")
    End Sub
    ''' <summary>
    ''' Resets the slider and label to 100 so that they match the opacity set here.
    ''' </summary>
    Private Sub Transparenz100ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Transparenz100ToolStripMenuItem.Click
        Me.Opacity = 100
        TrackBar1.Value = 100
        Label18.Text = 100 & "%"
    End Sub

    Private Sub InternetIPToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InternetIPToolStripMenuItem.Click
        Dim myloc As New clsAllg()
        ' The reply is expected as space-separated text: the first token is the IP address and the
        ' second is the provider name.
        Dim myInetlinkinhalt As String = myloc.InetLink("http://www.ham.example/iprem_ho.php4")
        Dim Inhalt() As String = Split(myInetlinkinhalt, " ")
        ' In VB a string equals Nothing when it is Nothing or empty, so an empty reply also counts
        ' as offline. A reply without a space has no Inhalt(1), and the provider line would throw.
        If Not myInetlinkinhalt = Nothing Then
            Me.RichTextBox1.AppendText(" " & vbNewLine)
            Me.RichTextBox1.SelectionFont = New Font("Verdana", 10, FontStyle.Bold)
            Me.RichTextBox1.SelectionColor = Color.Red
            Me.RichTextBox1.AppendText("Internet: ")
            Me.RichTextBox1.AppendText(Today & " : " & TimeOfDay & vbNewLine)
            Me.RichTextBox1.AppendText("Internet IP   =  " & Inhalt(0) & vbNewLine)
            Me.RichTextBox1.ScrollToCaret()
            Me.RichTextBox1.AppendText("Provider  =    " & Inhalt(1) & vbNewLine)
            ' Tab 2 holds RichTextBox1, so the new output comes into view.
            Me.TabControl1.SelectedIndex = 2
        End If
        If myInetlinkinhalt = Nothing Then
            INET_Meldung = "Server ist nicht ONLINE"
            Me.TopMost = False
            Dim myForm = New Form5
            myForm.ShowDialog()
        End If
    End Sub

    Private Sub AufAktualisierungPrüfenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AufAktualisierungPrüfenToolStripMenuItem.Click
        Me.TopMost = False
        Dim myloc As New clsAllg()
        ' INET_Version keeps the raw reply, and its second space-separated token is taken as the
        ' published version number.
        INET_Version = myloc.InetLink("http://www.ham.example/_sw/timeserver/TimeServerVer.txt")
        Dim Inhalt() As String = Split(INET_Version, " ")
        If Not INET_Version = Nothing Then
            ' The comparison is an exact string match with the running ProductVersion. If they are
            ' equal, Form5 reports that the version is current; any other text opens Form4.
            If Application.ProductVersion = Inhalt(1) Then
                INET_Meldung = "Sie haben die neueste Verion " & Application.ProductVersion & " von TimeServer"
                Dim myForm = New Form5
                myForm.ShowDialog()


            Else
                Me.TopMost = False
                Dim myForm = New Form4
                myForm.ShowDialog()
            End If
        End If
        If INET_Version = Nothing Then
            INET_Meldung = "Server ist nicht ONLINE"
            Me.TopMost = False
            Dim myForm = New Form5
            myForm.ShowDialog()

        End If
    End Sub

    ''' <summary>
    ''' Button2 and both Beenden menu items stop Timer1, set TSende and clear bereSTOP before Close,
    ''' so FormClosed runs with the same state.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Timer1.Enabled = False
        TSende = True
        bereSTOP = False
        Me.Close()
    End Sub
    Private Sub BeendenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BeendenToolStripMenuItem.Click
        Timer1.Enabled = False
        TSende = True
        bereSTOP = False
        Me.Close()
    End Sub
    Private Sub BeendenToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BeendenToolStripMenuItem1.Click
        Timer1.Enabled = False
        TSende = True
        bereSTOP = False
        Me.Close()
    End Sub
    ''' <summary>
    ''' Runs on every close path. It repeats the stop flags, then saves the INI settings before
    ''' writing the log.
    ''' </summary>
    Private Sub Form1_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Timer1.Enabled = False
        TSende = True
        bereSTOP = False
        schreibenIniDatei()
        schreibenTimeserverLOG()
        ' Button1 is disabled by AutoEnde, and in that case closing pauses three seconds before
        ' the application exits.
        If Button1.Enabled = False Then
            System.Threading.Thread.Sleep(3000)
        End If
        ' Hiding the tray icon before Application.Exit removes it from the notification area right
        ' away.
        NotifyIcon1.Visible = False
        Application.Exit()
    End Sub

End Class
