' Saves the form's current settings to TimeServer.ini in the application folder, replacing any
' earlier file. schreibenIniDatei writes a header with the start and end time, then one "
' Key=Value" line per control state between the " Beginn" and " Ende" marker lines. Booleans
' appear as True or False, and numbers and dates use the current culture's format. The width and
' height lines come from the VirtualScreen field, which is read once when the form object is
' created, so a later display change does not show up.
Option Explicit On
#Region "Imports"
Imports System.IO
#End Region

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Deklarationen"
#Region "Dim"
    ''' <summary>
    ''' Text of the virtual screen rectangle, such as "{X=0,Y=0,Width=1920,Height=1080}";
    ''' schreibenIniDatei cuts the width and height parts out of this string.
    ''' </summary>
    Dim VirtualScreen As String = SystemInformation.VirtualScreen.ToString
    ''' <summary>
    ''' Set by schreibenIniDatei to True when at least one of the three group boxes is visible.
    ''' </summary>
    Dim GroupBoxen As Boolean
    ''' <summary>
    ''' Written unchanged into the "Start" header line.
    ''' </summary>
    Dim startdatezeit As String
    Dim in_width As Integer
    Dim in_height As Integer

#End Region
#End Region

    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox7 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox14 As System.Windows.Forms.CheckBox
    Friend WithEvents EinToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AusToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    Public Sub schreibenIniDatei()
        Dim allg As New clsAllg
        Dim appPfad = allg.ApplicationPath() & "\"
        ' FileMode.Create truncates an existing file, so every call rewrites the whole file.
        Dim fs As New FileStream(appPfad & "TimeServer.ini", FileMode.Create)
        Dim sw As New StreamWriter(fs)

        sw.WriteLine("-----------------------------------------------")
        sw.WriteLine(" ----- Ändern Sie an dieser Datei nichts! -----")
        sw.WriteLine("-----------------------------------------------")
        sw.WriteLine(" ----- Start   " & startdatezeit & " ----------")
        ' The end time is taken when the file is written, so it records when the settings were
        ' saved.
        sw.WriteLine(" ----- Beendet " & CStr(Today) & " : " & _
            CStr(TimeOfDay) & " ----------")
        sw.WriteLine("-----------------------------------------------")
        sw.WriteLine("")
        sw.WriteLine(" Beginn -------------------------------")
        sw.WriteLine(" RB1=" & CStr(RadioButton1.Checked))
        sw.WriteLine(" RB2=" & CStr(RadioButton2.Checked))
        sw.WriteLine(" RB3=" & CStr(RadioButton3.Checked))
        sw.WriteLine(" RB4=" & CStr(RadioButton4.Checked))
        sw.WriteLine(" RB5=" & CStr(RadioButton5.Checked))
        sw.WriteLine(" RB6=" & CStr(RadioButton6.Checked))
        sw.WriteLine(" RB7=" & CStr(RadioButton7.Checked))
        sw.WriteLine(" RB8=" & CStr(RadioButton8.Checked))
        sw.WriteLine(" RB9=" & CStr(RadioButton9.Checked))
        sw.WriteLine(" RB10=" & CStr(RadioButton10.Checked))
        sw.WriteLine(" RB11=" & CStr(RadioButton11.Checked))
        sw.WriteLine(" TS=" & TextBox3.Text)
        sw.WriteLine(" CB1=" & CStr(CheckBox1.Checked))
        sw.WriteLine(" CB2=" & CStr(CheckBox2.Checked))
        sw.WriteLine(" CB3=" & CStr(CheckBox3.Checked))
        sw.WriteLine(" CB4=" & CStr(CheckBox4.Checked))
        sw.WriteLine(" CB5=" & CStr(CheckBox5.Checked))
        sw.WriteLine(" CB6=" & CStr(CheckBox6.Checked))
        sw.WriteLine(" CB7=" & CStr(CheckBox7.Checked))
        sw.WriteLine(" CB8=" & CStr(CheckBox8.Checked))
        sw.WriteLine(" CB9=" & CStr(CheckBox9.Checked))
        sw.WriteLine(" CB10=" & CStr(CheckBox10.Checked))
        sw.WriteLine(" CB11=" & CStr(CheckBox11.Checked))
        sw.WriteLine(" CB12=" & CStr(CheckBox12.Checked))
        sw.WriteLine(" CB13=" & CStr(CheckBox13.Checked))
        sw.WriteLine(" CB14=" & CStr(CheckBox14.Checked))
        sw.WriteLine(" CB15=" & CStr(CheckBox15.Checked))
        sw.WriteLine(" CB16=" & CStr(CheckBox16.Checked))
        sw.WriteLine(" CB17=" & CStr(CheckBox17.Checked))
        sw.WriteLine(" CB18=" & CStr(CheckBox18.Checked))
        sw.WriteLine(" CB19=" & CStr(CheckBox19.Checked))
        sw.WriteLine(" CB20=" & CStr(CheckBox20.Checked))
        sw.WriteLine(" CB21=" & CStr(CheckBox21.Checked))
        sw.WriteLine(" CB22=" & CStr(CheckBox22.Checked))
        sw.WriteLine(" CB23=" & CStr(CheckBox23.Checked))
        sw.WriteLine(" CB24=" & CStr(CheckBox24.Checked))
        sw.WriteLine(" CB25=" & CStr(CheckBox25.Checked))
        sw.WriteLine(" CB26=" & CStr(CheckBox26.Checked))
        sw.WriteLine(" CB27=" & CStr(CheckBox27.Checked))
        ' Opacity is a Double, so in a culture with a comma decimal separator this writes a value
        ' such as "0,8".
        sw.WriteLine(" MeOp=" & CStr(Opacity))
        sw.WriteLine(" ImVg=" & CStr(TopMost))
        ' SelectedIndex is -1 when nothing is selected, and that value is written as it is.
        sw.WriteLine(" CoBo1=" & CStr(ComboBox1.SelectedIndex))
        sw.WriteLine(" WiEi=" & CStr(EinToolStripMenuItem.Checked))
        sw.WriteLine(" WiAu=" & CStr(AusToolStripMenuItem.Checked))
        sw.WriteLine(" GrBo1=" & CStr(GroupBox1.Visible))
        sw.WriteLine(" GrBo2=" & CStr(GroupBox2.Visible))
        sw.WriteLine(" GrBo3=" & CStr(GroupBox3.Visible))
        ' Plain And evaluates all three tests; the result is False only when every group box is
        ' hidden.
        If GroupBox1.Visible = False And GroupBox2.Visible = False And _
                                GroupBox3.Visible = False Then
            GroupBoxen = False
        Else
            GroupBoxen = True
        End If
        sw.WriteLine(" GrBo=" & CStr(GroupBoxen))
        ' With "{X=0,Y=0,Width=1920,Height=1080}" the split gives four parts; Tw(2) is
        ' "Width=1920" and is written as " Width=1920".
        Dim Tw() As String = Split(VirtualScreen, ",")
        sw.WriteLine(" " & Tw(2))
        ' Tw(3) is "Height=1080}"; splitting on "}" drops the brace and leaves "Height=1080".
        Dim Tw3() As String = Split(Tw(3), "}")
        sw.WriteLine(" " & Tw3(0))
        sw.WriteLine(" Left=" & CStr(Me.Left))
        sw.WriteLine(" Top=" & CStr(Me.Top))
        sw.WriteLine(" Ende =================================")
        ' Closing the writer flushes the buffered text and also closes the underlying FileStream.
        sw.Close()
    End Sub

End Class
