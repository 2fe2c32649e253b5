''' <summary>
''' Displays the text stored in INET_Meldung in a fixed-size dialog placed over the active form,
''' with Button1 to close it. Closing may bring Form1 back on top when ImImVg is set.
''' </summary>
Public Class Form5

    Private Sub Form5_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If ImImVg = True Then
            Form1.TopMost = True
        End If
    End Sub

    Private Sub Form5_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Left = Form.ActiveForm.Location.X + 8
        Top = Form.ActiveForm.Location.Y + 54
        MaximumSize = New System.Drawing.Size(Width, Height)
        MinimumSize = New System.Drawing.Size(Width, Height)
        Text = "TimeServer  Ver. " & Application.ProductVersion

        ' The text is read once at load, so later changes to INET_Meldung do not show while the
        ' dialog is open.
        Label1.Text = INET_Meldung

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Close()
    End Sub
End Class
