' Draws an analog or digital clock on the form and sets the system clock from a time server.
' Timer1_Elapsed updates the status bar. It then calls berechnung, which stores the hand end
' points in shared fields and repaints PictureBox1 so that pictureBox1_Paint draws them, or it
' calls digital, which fills a grid row with digit images. At full hours it may start ZeitHolen.
' ZeitHolen queries the server, sets the system date and time, writes a log entry and can rotate
' to the next server; it locks the controls and clears syncSTOP, and Timer2 undoes that on its
' next tick. Timer3 closes the form one minute after it is created.
Imports System
Imports System.IO
Imports System.Timers
Imports System.Text              ' Zeichensätze
Imports System.Windows.Forms
Imports System.Threading
Imports Microsoft.VisualBasic

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Centre of the clock face in pixels, for both x and y; every hand starts here, and the hub
    ''' circle drawn at 106,106 with size 8 sits on it only while this stays 110.
    ''' </summary>
    Private mZB As Integer = 110 'Klassenweis gültige Variable Diese Variable ist als Eigenschaft der Klasse
    ''' <summary>
    ''' Lengths in pixels of the second, minute and hour hands; lSeZap is the short tail of the
    ''' second hand, drawn opposite its tip.
    ''' </summary>
    Private lSeZ As Integer = 95
    Private lMiZ As Integer = 80
    Private lStZ As Integer = 55
    Private lSeZap As Integer = 20

    ''' <summary>
    ''' Hour hand angle in degrees, its sine and cosine, and the end point computed by berechnung
    ''' and read by the paint handler; the MI and SE groups below hold the same for the minute and
    ''' second hands.
    ''' </summary>
    Private STsin As Double
    Private STcos As Double
    Private STx As Double
    Private STy As Double
    Private STw As Double

    Private MIsin As Double
    Private MIcos As Double
    Private MIx As Double
    Private MIy As Double
    Private MIw As Integer

    Private SEsin As Double
    Private SEcos As Double
    Private SEx As Double
    Private SEy As Double
    ''' <summary>
    ''' End point of the second hand's tail, mirrored through the centre.
    ''' </summary>
    Private SExap As Double
    Private sEyap As Double
    Private SEw As Integer


    ''' <summary>
    ''' When False, Timer1 still updates the status bar but skips the drawing and the hourly sync.
    ''' </summary>
    Private bereSTOP As Boolean = True
    ''' <summary>
    ''' True lets ZeitHolen run; ZeitHolen sets it False after each sync and Timer2 sets it True
    ''' again on its next tick, so a further sync waits for that tick.
    ''' </summary>
    Private syncSTOP As Boolean = True
    ''' <summary>
    ''' True until the first log entry is written, so the program name and version header appears
    ''' once per run.
    ''' </summary>
    Private STARTsync As Boolean = True
    ''' <summary>
    ''' Read when writing the log; AutoTSende also stops Timer2 from re-enabling Button1.
    ''' </summary>
    Private TSende As Boolean
    Private AutoTSende As Boolean
    Private INSTende As Boolean

    ''' <summary>
    ''' Time returned by the last server query; the default Date value marks a failed query.
    ''' </summary>
    Private timeDate As Date

    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents RadioButton10 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton9 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton8 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton7 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents RadioButton11 As System.Windows.Forms.RadioButton
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox8 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox9 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox10 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox11 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox12 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox13 As System.Windows.Forms.CheckBox
    Friend WithEvents BeendenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ZeitHolenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BeendenToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZeitHolenToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents CheckBox15 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox27 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox26 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox25 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox24 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox23 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox22 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox21 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox20 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox19 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox18 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox17 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox16 As System.Windows.Forms.CheckBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox


    ''' <summary>
    ''' Runs on each Timer1 tick: refreshes date and time in the status bar, redraws the clock in
    ''' the chosen style and may start an hourly sync. Any exception is caught and ignored, so the
    ''' tick ends silently.
    ''' </summary>
    Private Sub Timer1_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs)
        Try
            ToolStripStatusLabel1.Text = Today
            ToolStripStatusLabel2.Text = TimeOfDay
            If bereSTOP = False Then Exit Sub

            ' Combo index 3 selects the digital display; every other index uses the analog hands
            ' computed by berechnung.
            If bereSTOP = True And Me.ComboBox1.SelectedIndex <> 3 Then berechnung()
            If bereSTOP = True And Me.ComboBox1.SelectedIndex = 3 Then digital()

            ' An hourly sync is allowed only when at least one of these check boxes is ticked and
            ' Button1 is enabled, which it is not while a sync has locked the controls.
            If (Me.CheckBox1.Checked = True Or Me.CheckBox2.Checked = True Or Me.CheckBox3.Checked = True Or Me.CheckBox4.Checked = True _
            Or Me.CheckBox5.Checked = True Or Me.CheckBox6.Checked = True Or Me.CheckBox8.Checked = True _
            Or Me.CheckBox9.Checked = True Or Me.CheckBox10.Checked = True Or Me.CheckBox11.Checked = True Or Me.CheckBox12.Checked = True Or Me.CheckBox13.Checked = True Or _
             Me.CheckBox16.Checked = True Or Me.CheckBox17.Checked = True Or Me.CheckBox18.Checked = True Or Me.CheckBox19.Checked = True Or Me.CheckBox20.Checked = True Or _
            Me.CheckBox21.Checked = True Or Me.CheckBox22.Checked = True Or Me.CheckBox23.Checked = True Or Me.CheckBox24.Checked = True Or Me.CheckBox25.Checked = True Or _
            Me.CheckBox26.Checked = True Or Me.CheckBox27.Checked = True) And Me.Button1.Enabled = True Then
                ' The time is compared as text, so the sync fires only on a tick whose rendered
                ' time exactly matches a full hour such as 14:00:00; a tick that lands at 14:00:01
                ' passes that hour by.
                Dim w As String = CStr(TimeOfDay)
                If w = "00:00:00" Or w = "01:00:00" Or w = "02:00:00" Or w = "03:00:00" Or w = "04:00:00" Or w = "05:00:00" Or _
                w = "06:00:00" Or w = "07:00:00" Or w = "08:00:00" Or w = "09:00:00" Or w = "10:00:00" Or w = "11:00:00" Or w = "12:00:00" _
                Or w = "13:00:00" Or w = "14:00:00" Or w = "15:00:00" Or w = "16:00:00" Or w = "17:00:00" Or w = "18:00:00" Or w = "19:00:00" Or w = "20:00:00" _
                Or w = "21:00:00" Or w = "22:00:00" Or w = "23:00:00" Then ZeitHolen()

            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Creates the nine-second timer stored in Timer2; it repeats, so the unlocking in
    ''' Timer2_Elapsed happens on every tick, not once.
    ''' </summary>
    Private Sub CreateTimer2()
        ' Timer2 Aufruf und Start
        Dim myTimer2 As New System.Timers.Timer()
        Timer2 = myTimer2
        ' Timer2_Elapsed changes controls, so it runs on the UI thread.
        myTimer2.SynchronizingObject = Me
        myTimer2.Interval = 9000 '9 Sek
        myTimer2.Enabled = True
        AddHandler myTimer2.Elapsed, AddressOf Timer2_Elapsed
    End Sub

    ''' <summary>
    ''' Undoes the locking done by ZeitHolen: re-enables buttons and menu items and allows the next
    ''' sync. Button1 stays disabled while AutoTSende is True, which also blocks the hourly trigger
    ''' in Timer1_Elapsed.
    ''' </summary>
    Private Sub Timer2_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs)
        If AutoTSende = False Then Button1.Enabled = True
        Button2.Enabled = True
        BeendenToolStripMenuItem.Enabled = True
        BeendenToolStripMenuItem1.Enabled = True
        ZeitHolenToolStripMenuItem.Enabled = True
        ZeitHolenToolStripMenuItem1.Enabled = True
        syncSTOP = True
    End Sub

    ''' <summary>
    ''' Creates the one-minute timer stored in Timer3; its first tick closes the form.
    ''' </summary>
    Private Sub CreateTimer3()
        ' Timer3 Aufruf und Start
        Dim myTimer3 As New System.Timers.Timer()
        Timer3 = myTimer3
        ' Timer3_Elapsed closes the form, so it runs on the UI thread.
        myTimer3.SynchronizingObject = Me
        myTimer3.Interval = 60000                        ' 60 000 Milliseconds = 60 seconds
        myTimer3.Enabled = True
        AddHandler myTimer3.Elapsed, AddressOf Timer3_Elapsed
    End Sub

    Private Sub Timer3_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs)
        ' TimerProgramm hat das Maximum erreicht.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Draws the extras for the selected style, then the four hand lines from the centre to the
    ''' points left by berechnung, then the hub circle. Styles 1 and 2 show the day of the month and
    ''' swap the minute hand and hub pens for gold and white; style 2 moves the name text up. Any
    ''' other index draws only the hands with the default pens.
    ''' </summary>
    Private Sub pictureBox1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)

        ' Day, month and year as separate strings; only datum(0), the day, is drawn.
        Dim datum() As String = Split(Format(Today, "dd-MM-yyyy"), "-")
        Dim grafic As Graphics = e.Graphics
        Dim zStu As New Pen(Color.Red, 4.0F)
        Dim zMin2 As New Pen(Color.Black, 2.0F)
        Dim zMin2d As New Pen(Color.Gold, 2.0F)
        Dim zSek As New Pen(Color.RoyalBlue, 1.0F)
        Dim zSekap As New Pen(Color.RoyalBlue, 3.0F)
        Dim ZeigA As New Pen(Color.Black, 8.0F) 'Zeigeranfang
        Dim ZeigAd As New Pen(Color.White, 8.0F)

        Try
            If Me.ComboBox1.SelectedIndex = 0 Then
                grafic.DrawString("MILATIA", New Font("Arial", 15, FontStyle.Regular, GraphicsUnit.Point), Brushes.LightSkyBlue, 73, 130)

            ElseIf Me.ComboBox1.SelectedIndex = 1 Then
                grafic.DrawString(datum(0), New Font("Arial", 12, FontStyle.Bold, GraphicsUnit.Point), Brushes.GreenYellow, 162, 101)
                ' Reassigning the local variable switches the pen used for the minute hand below;
                ' the black pen is then not drawn.
                zMin2 = zMin2d
                ZeigA = ZeigAd
                grafic.DrawString("MILATIA", New Font("Arial", 15, FontStyle.Regular, GraphicsUnit.Point), Brushes.LightSkyBlue, 73, 130)

            ElseIf Me.ComboBox1.SelectedIndex = 2 Then


                grafic.DrawString("MILATIA", New Font("Arial", 15, FontStyle.Regular, GraphicsUnit.Point), Brushes.LightSkyBlue, 73, 65)
                grafic.DrawString(datum(0), New Font("Arial", 12, FontStyle.Bold, GraphicsUnit.Point), Brushes.GreenYellow, 162, 101)

                zMin2 = zMin2d
                ZeigA = ZeigAd

            End If

            ' The points come from the shared fields, so the picture shows whatever berechnung
            ' stored last; CInt rounds each coordinate to the nearest pixel.
            Dim mitte As New Point(mZB, mZB)
            Dim stuPo As New Point(CInt(STx), CInt(STy))
            grafic.DrawLine(zStu, mitte, stuPo)

            Dim minPo As New Point(CInt(MIx), CInt(MIy))
            grafic.DrawLine(zMin2, mitte, minPo)

            Dim sekPo As New Point(CInt(SEx), CInt(SEy))
            grafic.DrawLine(zSek, mitte, sekPo)

            Dim sekPo2 As New Point(CInt(SExap), CInt(sEyap))
            grafic.DrawLine(zSekap, mitte, sekPo2)
            'Zeigeranfang
            grafic.DrawEllipse(ZeigA, 106, 106, 8, 8)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Shows the time as six digit images in row 0 of DataGridView1: hours in columns 0 and 1,
    ''' minutes in 3 and 4, seconds in 6 and 7, leaving columns 2 and 5 untouched. The ImageList2
    ''' image at index n is used for digit n.
    ''' </summary>
    Public Sub digital()
        Try
            Dim Std1 As Integer
            Dim Std2 As Integer
            Dim Min1 As Integer
            Dim Min2 As Integer
            Dim Sek1 As Integer
            Dim Sek2 As Integer

            Dim ZeitString() As String
            Dim Zeit1 As String = Format(TimeOfDay, "")

            ' Each part must have at least two characters; for 14:05:37 the digits are 1,4 then
            ' 0,5 then 3,7. A one-character part makes Substring(1, 1) throw, and the catch leaves
            ' the previous images in place.
            ZeitString = Split(Zeit1, ":")

            Dim hStimmt As String = ZeitString(0)
            Dim mStimmt As String = ZeitString(1)
            Dim sStimmt As String = ZeitString(2)
            Std1 = CInt(hStimmt.Substring(0, 1))
            Std2 = CInt(hStimmt.Substring(1, 1))

            Min1 = CInt(mStimmt.Substring(0, 1))
            Min2 = CInt(mStimmt.Substring(1, 1))

            Sek1 = CInt(sStimmt.Substring(0, 1))
            Sek2 = CInt(sStimmt.Substring(1, 1))

            Me.DataGridView1.Item(6, 0).Value = Me.ImageList2.Images(Sek1)
            Me.DataGridView1.Item(7, 0).Value = Me.ImageList2.Images(Sek2)

            Me.DataGridView1.Item(3, 0).Value = Me.ImageList2.Images(Min1)
            Me.DataGridView1.Item(4, 0).Value = Me.ImageList2.Images(Min2)

            Me.DataGridView1.Item(0, 0).Value = Me.ImageList2.Images(Std1) : Me.DataGridView1.Item(1, 0).Value = Me.ImageList2.Images(Std2)

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Turns the current time into hand angles and end points, writes the sine, cosine and angle
    ''' values to the labels, then repaints PictureBox1. Angles count clockwise from 12 o'clock;
    ''' because screen y grows downward, x adds the sine and y subtracts the cosine.
    ''' </summary>
    Public Sub berechnung()
        Dim zeit() As String
        ' h gives the hour on a 12-hour clock without a leading zero, so zeit(0) runs from 1 to
        ' 12, and 12 gives 360 degrees, which is reset to 0 below.
        Dim Sek As String = Format(TimeOfDay, "h:m:s")
        zeit = Split(Sek, ":")

        Try
            ' Six degrees per second, with the string converted implicitly. For 3:20:45, SEw =
            ' 270, sine -1 and cosine about 0, so the tip lands at 110 - 95 = 15, 110, pointing to
            ' 9 o'clock.
            SEw = CInt(zeit(2) * 6)
            If SEw >= 360 Then SEw = 0
            SEsin = Math.Sin(SEw * Math.PI / 180)
            SEx = mZB + (SEsin * lSeZ)
            SEcos = Math.Cos(SEw * Math.PI / 180)
            SEy = mZB - (SEcos * lSeZ)

            ' The tail uses the opposite signs, so in the same example it ends at 130, 110, twenty
            ' pixels on the other side of the centre.
            SEsin = Math.Sin(SEw * Math.PI / 180)
            SExap = mZB - (SEsin * lSeZap)
            SEcos = Math.Cos(SEw * Math.PI / 180)
            sEyap = mZB + (SEcos * lSeZap)

            ' Six degrees per minute; for minute 20, MIw = 120 and the tip lands at about 179,
            ' 150.
            MIw = CInt(zeit(1) * 6)
            If MIw >= 360 Then MIw = 0
            MIsin = Math.Sin(MIw * Math.PI / 180)
            MIx = mZB + MIsin * lMiZ
            MIcos = Math.Cos(MIw * Math.PI / 180)
            MIy = mZB - MIcos * lMiZ

            ' Thirty degrees per hour, plus half a degree per minute so the hour hand moves
            ' between the numbers: 3:20 gives 90 + 120 / 12 = 100 degrees. STw is a Double, so
            ' minute 25 adds 12.5 degrees.
            STw = zeit(0) * 30
            If STw >= 360 Then STw = 0
            STw = STw + MIw / 12
            STsin = Math.Sin(STw * Math.PI / 180)
            STx = mZB + STsin * lStZ
            STcos = Math.Cos(STw * Math.PI / 180)
            STy = mZB - STcos * lStZ

            Label9.Text = "sin " & CStr(SEsin)
            Label10.Text = "cos " & CStr(SEcos)
            Label11.Text = "Zeigerwinkel " & SEw & " °"
            Label12.Text = "Sekunde " & zeit(2)
            Label5.Text = "sin " & CStr(MIsin)
            Label6.Text = "cos " & CStr(MIcos)
            Label7.Text = "Zeigerwinkel " & MIw & " °"
            Label8.Text = "Minute " & zeit(1)
            Label1.Text = "sin " & CStr(STsin)
            Label2.Text = "cos " & CStr(STcos)
            Label3.Text = "Zeigerwinkel " & STw & " °"
            Label4.Text = "Stunde " & zeit(0)

            ' Refresh repaints at once, so the paint handler reads the fields just set.
            PictureBox1.Refresh()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ZeitHolen()
    End Sub

    ''' <summary>
    ''' Queries the server named in TextBox3, sets the system date and time from the answer and logs
    ''' the result. The syncSTOP guard blocks a second run, and the buttons and menu items stay
    ''' disabled, until Timer2 ticks.
    ''' </summary>
    Public Sub ZeitHolen()
        Dim Time As New clsAllg
        If syncSTOP = False Then Exit Sub
        Button1.Enabled = False
        Button2.Enabled = False
        BeendenToolStripMenuItem1.Enabled = False
        BeendenToolStripMenuItem.Enabled = False
        ZeitHolenToolStripMenuItem.Enabled = False
        ZeitHolenToolStripMenuItem1.Enabled = False
        ToolStripStatusLabel3.BackColor = System.Drawing.Color.White
        ToolStripStatusLabel3.Text = "Synchronisation startet"

        TabControl1.SelectedIndex = 0

        ' A result equal to the default Date value counts as a failed query.
        timeDate = Time.AtomicTime(Me.TextBox3.Text)
        If timeDate <> Nothing Then
            ' TextBox1 is filled before the clock changes, so it keeps the local time from before
            ' the correction, beside the received time in TextBox2.
            Me.TextBox1.Text = Today & "   " & TimeOfDay
            Me.TextBox2.Text = timeDate.ToString("dd.MM.yyyy") & "   " & timeDate.ToString("HH:mm:ss")

            ' Assigning these properties changes the system clock, so the status line below shows
            ' the corrected local time.
            TimeString = timeDate.ToString("HH:mm:ss")
            DateString = timeDate.ToString("MM-dd-yyyy") 'hier noch auf Amerik. Format gestellt, MM-dd-yyyy
            ToolStripStatusLabel3.BackColor = System.Drawing.Color.Aquamarine

            ToolStripStatusLabel3.Text = "Synchronisation OK! " & Today & " : " & TimeOfDay
        Else
            ToolStripStatusLabel3.BackColor = System.Drawing.Color.LightCoral
            ToolStripStatusLabel3.Text = "Synchronisation nOK! " & Today & " : " & TimeOfDay
        End If
        ' The log is written on success and on failure, using the status text and text boxes set
        ' above, so it must come after them.
        schreibenTimeserverLOG()
        syncSTOP = False          ' Synchronisation Start wieder frei geben
        ' With CheckBox15 ticked, the next sync uses the next server in the rotation.
        If CheckBox15.Checked = True Then AutomTSwahl()

    End Sub


    ''' <summary>
    ''' Moves the selection to the next of eleven server radio buttons, wrapping from RadioButton11
    ''' back to RadioButton1, and copies the chosen server into Label13 and TextBox3. The ElseIf
    ''' chain takes one step per call; if none is checked, nothing changes.
    ''' </summary>
    Public Sub AutomTSwahl()

        If RadioButton1.Checked = True Then
            Me.RadioButton2.Checked = True
            Me.Label13.Text = "TS = " & Me.RadioButton2.Text
            ' Each radio text must contain a colon: the trimmed part after the first colon, such
            ' as host from Name: host, becomes the server name; without a colon, TSS(1) is out of
            ' range.
            Dim TSS() As String = Split(RadioButton2.Text, ":")
            Me.TextBox3.Text = Trim(TSS(1))

        ElseIf RadioButton2.Checked = True Then
            Me.RadioButton3.Checked = True
            Me.Label13.Text = "TS = " & Me.RadioButton3.Text
            Dim TSS() As String = Split(RadioButton3.Text, ":")
            Me.TextBox3.Text = Trim(TSS(1))

        ElseIf RadioButton3.Checked = True Then
            Me.RadioButton4.Checked = True
            Me.Label13.Text = "TS = " & Me.RadioButton4.Text
            Dim TSS() As String = Split(RadioButton4.Text, ":")
            Me.TextBox3.Text = Trim(TSS(1))

        ElseIf RadioButton4.Checked = True Then
            Me.RadioButton5.Checked = True
            Me.Label13.Text = "TS = " & Me.RadioButton5.Text
            Dim TSS() As String = Split(RadioButton5.Text, ":")
            Me.TextBox3.Text = Trim(TSS(1))

        ElseIf RadioButton5.Checked = True Then
            Me.RadioButton6.Checked = True
            Me.Label13.Text = "TS = " & Me.RadioButton6.Text
            Dim TSS() As String = Split(RadioButton6.Text, ":")
            Me.TextBox3.Text = Trim(TSS(1))

        ElseIf RadioButton6.Checked = True Then
            Me.RadioButton7.Checked = True
            Me.Label13.Text = "TS = " & Me.RadioButton7.Text
            Dim TSS() As String = Split(RadioButton7.Text, ":")
            Me.TextBox3.Text = Trim(TSS(1))

        ElseIf RadioButton7.Checked = True Then
            Me.RadioButton8.Checked = True
            Me.Label13.Text = "TS = " & Me.RadioButton8.Text
            Dim TSS() As String = Split(RadioButton8.Text, ":")
            Me.TextBox3.Text = Trim(TSS(1))

        ElseIf RadioButton8.Checked = True Then
            Me.RadioButton9.Checked = True
            Me.Label13.Text = "TS = " & Me.RadioButton9.Text
            Dim TSS() As String = Split(RadioButton9.Text, ":")
            Me.TextBox3.Text = Trim(TSS(1))

        ElseIf RadioButton9.Checked = True Then
            Me.RadioButton10.Checked = True
            Me.Label13.Text = "TS = " & Me.RadioButton10.Text
            Dim TSS() As String = Split(RadioButton10.Text, ":")
            Me.TextBox3.Text = Trim(TSS(1))

        ElseIf RadioButton10.Checked = True Then
            Me.RadioButton11.Checked = True
            Me.Label13.Text = "TS = " & Me.RadioButton11.Text
            Dim TSS() As String = Split(RadioButton11.Text, ":")
            Me.TextBox3.Text = Trim(TSS(1))

        ElseIf RadioButton11.Checked = True Then
            Me.RadioButton1.Checked = True
            Me.Label13.Text = "TS = " & Me.RadioButton1.Text
            Dim TSS() As String = Split(RadioButton1.Text, ":")
            Me.TextBox3.Text = Trim(TSS(1))
        End If
    End Sub

    ''' <summary>
    ''' Appends one entry to TimeServer.log in the application path. The entry records the program
    ''' end when TSende is set; otherwise it records the status text and the server, local and
    ''' received times with their labels.
    ''' </summary>
    Public Sub schreibenTimeserverLOG()
        Dim myloc As New clsAllg
        Dim location As String = myloc.ApplicationPath() & "\"
        ' anlegen der Log-DAT
        Dim logfile As New FileStream(location & "TimeServer.log", FileMode.Append)
        Dim logwriter As New StreamWriter(logfile)
        logwriter.WriteLine(" -------------------------------------------")
        If STARTsync = True Then logwriter.WriteLine(" - " & Application.ProductName & " Ver. " & Application.ProductVersion & " Synchronisation gestartet - ")

        If INSTende = True Then logwriter.WriteLine(" - 2. Start abgebrochen - ")
        If TSende = True Then
            If AutoTSende = True Then logwriter.WriteLine(" - Automatisch beendet - ")
            logwriter.WriteLine(" - TimServer.exe beendet - ")
            logwriter.WriteLine(" " & Today & " : " & TimeOfDay)

        Else
            logwriter.WriteLine(" " & ToolStripStatusLabel3.Text)

            logwriter.WriteLine(" " & Me.TextBox3.Text & " " & Me.Label14.Text)
            logwriter.WriteLine(" " & Me.TextBox1.Text & " " & Me.Label15.Text)
            logwriter.WriteLine(" " & Me.TextBox2.Text & " " & Me.Label16.Text)
            logwriter.WriteLine(" ===========================================")

        End If

        logwriter.WriteLine("")
        ' Closing the writer flushes the text and also closes the FileStream.
        logwriter.Close()
        STARTsync = False
    End Sub

End Class
