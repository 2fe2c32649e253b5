' Form1_Load sets up the main window only when clsAllg.PrevInstance returns Nothing. Any other
' result takes the Else branch, which marks the shutdown and closes the form. On the setup path
' the steps run in this order: lay out the controls, start two timers, read saved settings through
' lesenIniDatei, apply the restored radio-button and combo-box state, then write a host and
' hardware report into RichTextBox1 from DNS, WMI and the printer list. After either branch, the
' CheckBox7 and CheckBox14 states decide whether ZeitHolen and AutoEnde run. CreateTimer1 builds
' the one-second timer that Timer1 refers to and that drives Timer1_Elapsed.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' A throwaway clsAllg instance is used only to ask whether another copy of the program is
        ' already running.
        Dim _Allg As clsAllg
        _Allg = New clsAllg
        If _Allg.PrevInstance() Is Nothing Then
            ' Keeps the start moment as text, with today's date and the time of day joined by " :
            ' ".
            startdatezeit = Today() & " : " & TimeOfDay()
            ' The form stays hidden while it is configured and is shown again near the end of this
            ' branch.
            Visible = False
            ' The debugger's cross-thread check is off. The three timers' handlers run on the UI
            ' thread all the same, through the timers' SynchronizingObject.
            Control.CheckForIllegalCrossThreadCalls = False
            Me.WindowState = System.Windows.Forms.FormWindowState.Normal
            Me.StartPosition = FormStartPosition.WindowsDefaultLocation
            ' Setting both the maximum and the minimum size to the current size fixes the window
            ' size, so the user cannot resize it.
            Me.MaximumSize = New System.Drawing.Size(Size.Width, Size.Height)
            Me.MinimumSize = New System.Drawing.Size(Me.Size.Width, Me.Size.Height)
            ' CreateTimer1 assigns Timer1, so Timer1.Enabled can only be touched after this call
            ' has run.
            CreateTimer1()
            Timer1.Enabled = True
            CreateTimer2()
            Timer2.Enabled = True
            ' The 210 x 210 size is only a starting value: in AutoSize mode the PictureBox takes
            ' the size of the image assigned further down.
            PictureBox1.Location = New Point(6, 14)
            PictureBox1.Width = 210
            PictureBox1.Height = 210
            PictureBox1.BackColor = Color.Transparent
            PictureBox1.SizeMode = PictureBoxSizeMode.AutoSize
            ' The clock face is drawn through this Paint handler on top of the dial image.
            AddHandler PictureBox1.Paint, AddressOf pictureBox1_Paint
            ToolStripStatusLabel1.Text = Today
            ToolStripStatusLabel2.Text = TimeOfDay
            ToolStripStatusLabel3.Text = " "
            Label13.Text = "TS = "
            Label14.Text = "IP-Adresse des (TS)-TimeServer"
            Label15.Text = "Systemzeit vor der Synchroistation "
            Label16.Text = "Systemzeit nach der Synchroistation "
            RadioButton1.Text = "NIST(a), Gaithersburg, Maryland : 129.6.15.28 : time-a.nist.gov"
            RadioButton2.Text = "NIST(b), Gaithersburg, Maryland : 129.6.15.29 : time-b.nist.gov"
            RadioButton3.Text = "Microsoft, Redmond, Washington : 131.107.13.100 : time-nw.nist.gov"
            RadioButton4.Text = "NIST(a), Boulder, Colorado : 132.163.4.101 : time-a.timefreq.bldrdoc.gov"
            RadioButton5.Text = "NIST(b), Boulder, Colorado : 132.163.4.102 : time-b.timefreq.bldrdoc.gov"
            RadioButton6.Text = "NIST(c), Boulder, Colorado : 132.163.4.103 : time-c.timefreq.bldrdoc.gov"
            RadioButton7.Text = "Mountain View, California : 207.200.81.113 : nist1.aol-ca.symmetricom.com"
            RadioButton8.Text = "San Jose, California : 69.25.96.13 : nist1.symmetricom.com"
            RadioButton9.Text = "San Jose, California : 64.125.78.85 : nist1-sj.WiTime.net"
            RadioButton10.Text = "University of Colorado, Boulder : 128.138.140.44 : utcnist.colorado.edu "
            RadioButton11.Text = "University of Colorado, Boulder : 128.138.188.172 : utcnist2.colorado.edu"
            ' The first tab is shown and the helper label is hidden, whatever state the designer
            ' left them in.
            TabControl1.SelectedIndex = 0
            Label17.Visible = False
            Me.Left = 10
            Me.Top = 10
            GroupBoxen = False
            PictureBox1.Left = 6
            PictureBox1.Visible = True
            ' The picture clock starts visible and the digit grid starts hidden.
            DataGridView1.Visible = False
            AusToolStripMenuItem.Checked = False
            EinToolStripMenuItem.Checked = True
            ' The settings must be loaded before the checks below, because those checks read the
            ' radio-button and combo-box state that exists once this call returns.
            lesenIniDatei()
            ' Each checked button overwrites Label13 in turn. If none is checked, the label keeps
            ' the plain "TS = " set above. If several were checked, the later test would win.
            If RadioButton1.Checked = True Then
                Label13.Text = "TS = " & RadioButton1.Text
            End If
            If RadioButton2.Checked = True Then
                Label13.Text = "TS = " & RadioButton2.Text
            End If
            If RadioButton3.Checked = True Then
                Label13.Text = "TS = " & RadioButton3.Text
            End If
            If RadioButton4.Checked = True Then
                Label13.Text = "TS = " & RadioButton4.Text
            End If
            If RadioButton5.Checked = True Then
                Label13.Text = "TS = " & RadioButton5.Text
            End If
            If RadioButton6.Checked = True Then
                Label13.Text = "TS = " & RadioButton6.Text
            End If
            If RadioButton7.Checked = True Then
                Label13.Text = "TS = " & RadioButton7.Text
            End If
            If RadioButton8.Checked = True Then
                Label13.Text = "TS = " & RadioButton8.Text
            End If
            If RadioButton9.Checked = True Then
                Label13.Text = "TS = " & RadioButton9.Text
            End If
            If RadioButton10.Checked = True Then
                Label13.Text = "TS = " & RadioButton10.Text
            End If
            If RadioButton11.Checked = True Then
                Label13.Text = "TS = " & RadioButton11.Text
            End If
            Me.Text = "TimeServerAtomZeit   Ver. " + Application.ProductVersion & "   ZZ9ZZ"
            ' For any index other than 0, 1 or 2, this code does not assign ZifferblattBitmap before
            ' it goes into PictureBox1.
            If Me.ComboBox1.SelectedIndex = 0 Then
                ZifferblattBitmap = My.Resources.zifferblatt
            End If
            If Me.ComboBox1.SelectedIndex = 1 Then
                ZifferblattBitmap = My.Resources.SvA
            End If
            If Me.ComboBox1.SelectedIndex = 2 Then
                ZifferblattBitmap = My.Resources.SvA_fl
            End If
            PictureBox1.Image = ZifferblattBitmap
            ' The largest index used here is 13, so ImageList1 must hold at least 14 images.
            ' Indexing past the end throws and ends the Load handler.
            LogDateiÖffnenToolStripMenuItem.Image = ImageList1.Images(4)
            BeendenToolStripMenuItem.Image = ImageList1.Images(5)
            InfoToolStripMenuItem1.Image = ImageList1.Images(6)
            InfoToolStripMenuItem.Image = ImageList1.Images(8)
            NISTTimeServerToolStripMenuItem.Image = ImageList1.Images(0)
            EinstellungenToolStripMenuItem1.Image = ImageList1.Images(7)
            WinkelanzeigeToolStripMenuItem.Image = ImageList1.Images(9)
            ToolStripStatusLabel1.Image = ImageList1.Images(3)
            ToolStripStatusLabel2.Image = ImageList1.Images(1)
            InternetIPToolStripMenuItem.Image = ImageList1.Images(10)
            ZeitHolenToolStripMenuItem1.Image = ImageList1.Images(1)
            ZeitHolenToolStripMenuItem.Image = ImageList1.Images(1)
            InDenVordergrundToolStripMenuItem.Image = ImageList1.Images(13)
            AufAktualisierungPrüfenToolStripMenuItem.Image = ImageList1.Images(12)
            BeendenToolStripMenuItem1.Image = ImageList1.Images(5)
            ' The digit grid is 241 pixels wide. It has six 38-pixel cells plus two 5-pixel
            ' separators: 6 × 38 + 2 × 5 = 238, which fits with 3 pixels to spare.
            DataGridView1.Left = 78
            DataGridView1.Top = 95
            ' Rows(0) is read before ColumnCount is set, so the grid must already hold a row at
            ' this point or this line throws.
            DataGridView1.Rows(0).Height = 50
            DataGridView1.Height = 53
            DataGridView1.Width = 241
            DataGridView1.ColumnCount = 8
            For i = 0 To 7
                DataGridView1.Columns(i).Width = 38
                DataGridView1.Columns(i).DefaultCellStyle.BackColor = Color.Black
            Next
            ' Columns 2 and 5 are narrowed and coloured beige to act as separators between the
            ' three pairs of digit cells.
            DataGridView1.Columns(2).Width = 5
            DataGridView1.Columns(5).Width = 5
            DataGridView1.Columns(2).DefaultCellStyle.BackColor = Color.Beige
            DataGridView1.Columns(5).DefaultCellStyle.BackColor = Color.Beige
            ' The grid is only a display; read-only and disabled, it takes no clicks or edits.
            DataGridView1.ReadOnly = True
            DataGridView1.Enabled = False
            ' The six digit cells 0, 1, 3, 4, 6 and 7 get the first ImageList2 image as a starting
            ' value. The separator cells stay empty.
            DataGridView1.Item(6, 0).Value = ImageList2.Images(0)
            DataGridView1.Item(7, 0).Value = ImageList2.Images(0)
            DataGridView1.Item(3, 0).Value = ImageList2.Images(0)
            DataGridView1.Item(4, 0).Value = ImageList2.Images(0)
            DataGridView1.Item(0, 0).Value = ImageList2.Images(0)
            DataGridView1.Item(1, 0).Value = ImageList2.Images(0)
            ' The checkboxes form two columns, one at x = 4 and one at x = 130.
            CheckBox1.Left = 4
            CheckBox8.Left = 4
            CheckBox2.Left = 4
            CheckBox9.Left = 4
            CheckBox3.Left = 4
            CheckBox10.Left = 4
            CheckBox4.Left = 4
            CheckBox11.Left = 4
            CheckBox5.Left = 4
            CheckBox12.Left = 4
            CheckBox6.Left = 4
            CheckBox13.Left = 4
            CheckBox16.Left = 130
            CheckBox17.Left = 130
            CheckBox18.Left = 130
            CheckBox19.Left = 130
            CheckBox20.Left = 130
            CheckBox21.Left = 130
            CheckBox22.Left = 130
            CheckBox23.Left = 130
            CheckBox24.Left = 130
            CheckBox25.Left = 130
            CheckBox26.Left = 130
            CheckBox27.Left = 130
            ' The rows are 21 pixels apart. For example, CheckBox1 sits at 2, CheckBox8 at 23, and
            ' CheckBox13 at 2 + 11 × 21 = 233.
            Dim _AbstandV As Integer = 21
            CheckBox1.Top = 2
            CheckBox8.Top = CheckBox1.Top + _AbstandV
            CheckBox2.Top = CheckBox8.Top + _AbstandV
            CheckBox9.Top = CheckBox2.Top + _AbstandV
            CheckBox3.Top = CheckBox9.Top + _AbstandV
            CheckBox10.Top = CheckBox3.Top + _AbstandV
            CheckBox4.Top = CheckBox10.Top + _AbstandV
            CheckBox11.Top = CheckBox4.Top + _AbstandV
            CheckBox5.Top = CheckBox11.Top + _AbstandV
            CheckBox12.Top = CheckBox5.Top + _AbstandV
            CheckBox6.Top = CheckBox12.Top + _AbstandV
            CheckBox13.Top = CheckBox6.Top + _AbstandV

            CheckBox16.Top = 2
            ' Each right-hand box is placed relative to the left box one row above, so it lines up
            ' with its left neighbour. CheckBox17 gets 2 + 21 = 23, the same as CheckBox8, and
            ' CheckBox27 ends at 233 like CheckBox13.
            CheckBox17.Top = CheckBox1.Top + _AbstandV
            CheckBox18.Top = CheckBox8.Top + _AbstandV
            CheckBox19.Top = CheckBox2.Top + _AbstandV
            CheckBox20.Top = CheckBox9.Top + _AbstandV
            CheckBox21.Top = CheckBox3.Top + _AbstandV
            CheckBox22.Top = CheckBox10.Top + _AbstandV
            CheckBox23.Top = CheckBox4.Top + _AbstandV
            CheckBox24.Top = CheckBox11.Top + _AbstandV
            CheckBox25.Top = CheckBox5.Top + _AbstandV
            CheckBox26.Top = CheckBox12.Top + _AbstandV
            CheckBox27.Top = CheckBox6.Top + _AbstandV

            ' This separate stack starts again at 2, giving CheckBox7 23, CheckBox14 44 and
            ' ComboBox1 65.
            CheckBox15.Top = 2
            CheckBox7.Top = CheckBox15.Top + _AbstandV
            CheckBox14.Top = CheckBox7.Top + _AbstandV
            ComboBox1.Top = CheckBox14.Top + _AbstandV

            ' The twelve right-hand boxes are labelled for the odd hours from 1 to 23, one per
            ' two-hour step.
            CheckBox16.Text = "AutoSync - 1 Uhr"
            CheckBox17.Text = "AutoSync - 3 Uhr"
            CheckBox18.Text = "AutoSync - 5 Uhr"
            CheckBox19.Text = "AutoSync - 7 Uhr"
            CheckBox20.Text = "AutoSync - 9 Uhr"
            CheckBox21.Text = "AutoSync - 11 Uhr"
            CheckBox22.Text = "AutoSync - 13 Uhr"
            CheckBox23.Text = "AutoSync - 15 Uhr"
            CheckBox24.Text = "AutoSync - 17 Uhr"
            CheckBox25.Text = "AutoSync - 19 Uhr"
            CheckBox26.Text = "AutoSync - 21 Uhr"
            CheckBox27.Text = "AutoSync - 23 Uhr"

            ' The system report opens with the user, domain and machine names and the runtime
            ' version.
            RichTextBox1.AppendText("Username = " & UserName & vbCrLf)
            RichTextBox1.AppendText("UserDomainName = " & UserDomainName & vbCrLf)
            RichTextBox1.AppendText("ComputerName = " & ComputerName & vbCrLf)
            RichTextBox1.AppendText(vbCrLf)
            RichTextBox1.AppendText("Framework Version: " & System.Environment.Version.ToString & vbCrLf)
            RichTextBox1.AppendText(vbCrLf)

            ' Each report section has its own Try with an empty Catch. A failing lookup or query
            ' drops only the rest of that section, and the next section still runs.
            Try
                Dim j As Integer
                ' The font and colour are set just before the section heading is appended, so the
                ' heading text gets them.
                RichTextBox1.SelectionFont = New Font("Verdana", 10, FontStyle.Bold)
                RichTextBox1.SelectionColor = System.Drawing.Color.Red
                RichTextBox1.AppendText("IP-Adresse(n):" & vbCrLf)
                ' GetHostEntry runs once for the loop bound and once more for each address, so a
                ' host with three addresses triggers four DNS lookups.
                For j = 0 To System.Net.Dns.GetHostEntry(System.Net.Dns.GetHostName).AddressList.Length - 1
                    RichTextBox1.AppendText("IP = " & System.Net.Dns.GetHostEntry(System.Net.Dns.GetHostName).AddressList(j).ToString & vbCrLf)
                Next
            Catch ex As Exception
            End Try
            RichTextBox1.AppendText(vbCrLf)

            Try
                Dim query As Management.ManagementClass
                Dim values As Management.ManagementObject

                RichTextBox1.SelectionFont = New Font("Verdana", 10, FontStyle.Bold)
                RichTextBox1.SelectionColor = System.Drawing.Color.Red
                RichTextBox1.AppendText("Prozessor:" & vbCrLf)
                RichTextBox1.ForeColor = System.Drawing.Color.Black

                ' Each instance of the WMI class adds one block of lines. Properties that come
                ' back as Nothing join as empty text through &, but CurrentClockSpeed.ToString on
                ' Nothing throws and ends the processor section.
                query = New Management.ManagementClass("win32_Processor")
                For Each values In query.GetInstances
                    RichTextBox1.AppendText("Hersteller - " & values("Name") & vbCrLf)
                    RichTextBox1.AppendText("Description - " & values("Description") & vbCrLf)
                    RichTextBox1.AppendText("ClockSpeed - " & values("CurrentClockSpeed").ToString & " MHz" & vbCrLf)
                    RichTextBox1.AppendText("Anzahl Kerne - " & values("NumberOfCores") & vbCrLf)
                Next
            Catch ex As Exception
            End Try
            Try
                RichTextBox1.AppendText(vbCrLf)
                RichTextBox1.SelectionFont = New Font("Verdana", 10, FontStyle.Bold)
                RichTextBox1.SelectionColor = System.Drawing.Color.Red
                RichTextBox1.AppendText("Memory:" & vbCrLf)
                Dim query2 As Management.ManagementClass
                Dim values2 As Management.ManagementObject
                query2 = New Management.ManagementClass("win32_PhysicalMemory")
                For Each values2 In query2.GetInstances
                    ' One line is added per memory module, with its bank label and its capacity in
                    ' bytes.
                    RichTextBox1.AppendText(values2("BankLabel") & " - " & values2("Capacity") & " Byte" & vbCrLf)
                    RichTextBox1.AppendText("Speed - " & values2("Speed") & vbCrLf)
                Next
            Catch ex As Exception
            End Try
            Try
                RichTextBox1.AppendText(vbCrLf)
                RichTextBox1.SelectionFont = New Font("Verdana", 10, FontStyle.Bold)
                RichTextBox1.SelectionColor = System.Drawing.Color.Red
                RichTextBox1.AppendText("Motherboard:" & vbCrLf)
                Dim query2 As Management.ManagementClass
                Dim values2 As Management.ManagementObject
                query2 = New Management.ManagementClass("win32_BaseBoard")
                For Each values2 In query2.GetInstances
                    RichTextBox1.AppendText("Hersteller - " & values2("Manufacturer") & vbCrLf)
                    RichTextBox1.AppendText("Typ - " & values2("Product") & vbCrLf)
                    RichTextBox1.AppendText("Ser-Nummer - " & values2("SerialNumber") & vbCrLf)
                    RichTextBox1.AppendText("Version - " & values2("Version") & vbCrLf)
                Next
            Catch ex As Exception
            End Try
            Try
                RichTextBox1.AppendText(vbCrLf)
                RichTextBox1.SelectionFont = New Font("Verdana", 10, FontStyle.Bold)
                RichTextBox1.SelectionColor = System.Drawing.Color.Red
                RichTextBox1.AppendText("Harddisk:" & vbCrLf)
                Dim query As Management.ManagementClass
                Dim values As Management.ManagementObject
                query = New Management.ManagementClass("win32_DiskDrive")
                ' Every drive's block ends with an empty line, which keeps several disks apart in
                ' the text.
                For Each values In query.GetInstances
                    RichTextBox1.AppendText("Hersteller/Modell - " & values("Caption") & vbCrLf)
                    RichTextBox1.AppendText("Name - " & values("Name") & vbCrLf)
                    RichTextBox1.AppendText("Größe - " & values("Size") & " Byte" & vbCrLf)
                    RichTextBox1.AppendText("Partitionen - " & values("Partitions") & vbCrLf)
                    RichTextBox1.AppendText(vbCrLf)
                Next
            Catch ex As Exception
            End Try
            Try
                RichTextBox1.AppendText(vbCrLf)
                RichTextBox1.SelectionFont = New Font("Verdana", 10, FontStyle.Bold)
                RichTextBox1.SelectionColor = System.Drawing.Color.Red
                RichTextBox1.AppendText("Grafikkarte:" & vbCrLf)
                Dim query As Management.ManagementClass
                Dim values As Management.ManagementObject
                query = New Management.ManagementClass("win32_VideoController")
                For Each values In query.GetInstances
                    RichTextBox1.AppendText("Hersteller/Modell - " & values("Caption") & vbCrLf)
                    RichTextBox1.AppendText("DriverVersion " & values("DriverVersion") & vbCrLf)
                    RichTextBox1.AppendText("RAM " & values("AdapterRAM") & " Byte" & vbCrLf)
                    RichTextBox1.AppendText("VideoModeDescription " & values("VideoModeDescription") & vbCrLf)
                Next
            Catch ex As Exception
            End Try
            Try
                RichTextBox1.AppendText(vbCrLf)
                RichTextBox1.SelectionFont = New Font("Verdana", 10, FontStyle.Bold)
                RichTextBox1.SelectionColor = System.Drawing.Color.Red
                RichTextBox1.AppendText("Drucker:" & vbCrLf)
                Dim strPrinter As String
                ' InstalledPrinters yields the printer names as strings, one line each. With no
                ' printers installed the section keeps only its heading.
                For Each strPrinter In System.Drawing.Printing.PrinterSettings.InstalledPrinters

                    RichTextBox1.AppendText(strPrinter & vbCrLf)
                Next
            Catch ex As Exception
            End Try

            berechnung()
            ' The tray icon tooltip spans three lines, built from the product name and version.
            NotifyIcon1.Visible = True
            NotifyIcon1.Text = Application.ProductName & vbCrLf & "     Ver. " & Application.ProductVersion & vbCrLf & "powered by ZZ9ZZ"
            MinimizeBox = True
            ' Show and Visible together undo the hiding done at the start of this branch.
            Me.Show()
            Me.Visible = True
        Else
            ' INSTende is set true before Close, marking that this instance ends because another
            ' one was found.
            INSTende = True
            Me.Close()
        End If
        ' The lines from here on run on both branches, even after Close in the Else branch,
        ' because Close does not leave the method.
        truenachdemstart = True
        If CheckBox7.Checked = True Then
            ZeitHolen()
        End If
        ' The 150 ms pause runs on the UI thread and blocks the form until it passes. It follows
        ' ZeitHolen and comes before the possible call to AutoEnde.
        If CheckBox7.Checked = True Then
            Threading.Thread.Sleep(150)
        End If
        ' AutoEnde runs only when CheckBox14 is checked, and only after the optional time fetch
        ' and pause above.
        If CheckBox14.Checked = True Then
            AutoEnde()
        End If

    End Sub

    ''' <summary>
    ''' Builds and starts the System.Timers.Timer that Timer1 refers to. Its Elapsed event is wired
    ''' to Timer1_Elapsed once a second.
    ''' </summary>
    Private Sub CreateTimer1()
        Try
            Dim myTimer As New System.Timers.Timer
            ' Kept in Timer1, so that the exit paths stop this timer.
            Timer1 = myTimer

            ' Ticks every 1000 ms; Timer1_Elapsed runs on the UI thread, as it draws the clock and
            ' syncs at full hours, which crashes Mono's Windows Forms from a thread-pool thread.
            myTimer.SynchronizingObject = Me
            ' Elapsed fires every 1000 ms, once per second.
            myTimer.Interval = 1000
            ' The timer is enabled before its handler is attached. An Elapsed event raised in
            ' between would find no handler, but the first one is due only after 1000 ms.
            myTimer.Enabled = True
            AddHandler myTimer.Elapsed, _
            New System.Timers.ElapsedEventHandler(AddressOf Timer1_Elapsed)
        Catch exp As Exception
            ' If any setup step throws, the timer is switched off so that a half-configured timer
            ' does not keep ticking.
            Timer1.Enabled = False
        End Try
    End Sub

End Class
