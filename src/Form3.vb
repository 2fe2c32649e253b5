''' <summary>
''' Shows a fixed-size, read-only information box about the program, placed relative to whichever
''' form is active when it opens. Its text is built once on load, and on closing it may put Form1
''' back on top, depending on the shared ImImVg flag.
''' </summary>
Public Class Form3

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Close()
    End Sub

    ''' <summary>
    ''' Runs however the form closes, through Button1 or the window's close box. Form1 is made
    ''' topmost again only when ImImVg is True; when it is False, Form1 is left as it is.
    ''' </summary>
    Private Sub Form3_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If ImImVg = True Then
            Form1.TopMost = True
        End If
    End Sub

    Private Sub Form3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Offsets from the form that is active at load time, so the box appears slightly inside
        ' and below it.
        Left = Form.ActiveForm.Location.X + 8
        Top = Form.ActiveForm.Location.Y + 54
        ' Setting both limits to the current size keeps the window from being resized in either
        ' direction.
        MaximumSize = New System.Drawing.Size(Width, Height)
        MinimumSize = New System.Drawing.Size(Width, Height)

        RichTextBox1.ReadOnly = True

        ' Font and color are set on the empty selection before any text exists, so they apply to
        ' the text appended next. Nothing here changes them afterwards, so the later lines are
        ' appended with the same style.
        RichTextBox1.SelectionFont = New Font("Verdana", 10, FontStyle.Bold)

        RichTextBox1.SelectionColor = Color.Red
        ' Product name and version are read from the application at run time, so this line follows
        ' the build; the lines after it are fixed text.
        RichTextBox1.AppendText(Application.ProductName & "      Ver. " & Application.ProductVersion & ControlChars.CrLf)
        RichTextBox1.AppendText("Erstellt mit - Framework Version: 2.0.50727.1433" & ControlChars.CrLf)
        RichTextBox1.AppendText(" " & ControlChars.CrLf)
        RichTextBox1.AppendText("                         !! Das ist eine Testversion !!" & ControlChars.CrLf)
        RichTextBox1.AppendText("Installation erfolgt auf" & ControlChars.CrLf)
        RichTextBox1.AppendText("C:\Programme\MILATIA\TimeServer" & ControlChars.CrLf)
        RichTextBox1.AppendText(" " & ControlChars.CrLf)
        RichTextBox1.AppendText("Verknüpfungen bzw. Einträge erfolgen auf" & ControlChars.CrLf)
        RichTextBox1.AppendText("Desktop - Startmenü - Autostart und Systemsteuerung/Software" & ControlChars.CrLf)
        RichTextBox1.AppendText("Es gibt keinen Eintrag in die Registry" & ControlChars.CrLf)
        RichTextBox1.AppendText(" " & ControlChars.CrLf)
        RichTextBox1.AppendText("Eine neue Version überschreibt die alte Version." & ControlChars.CrLf)
        RichTextBox1.AppendText("Bei der Deinstallation bleibt das Verzeichnis und die Dateien" & ControlChars.CrLf)
        RichTextBox1.AppendText("(TimeServer.ini und TimeServer.log) erhalten." & ControlChars.CrLf)
        RichTextBox1.AppendText(" " & ControlChars.CrLf)
        RichTextBox1.AppendText("Genauigkeit +0.8 | -0.8 sek." & ControlChars.CrLf)
        RichTextBox1.AppendText(" " & ControlChars.CrLf)
        RichTextBox1.AppendText("Hinweise und Verbesserungsvorschläge" & ControlChars.CrLf)
        RichTextBox1.AppendText("bitte an  - support@tsv.example -")

    End Sub
End Class
