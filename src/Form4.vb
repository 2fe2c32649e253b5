''' <summary>
''' Tells the user a newer release is available, showing the version held in INET_Version and
''' offering two ways to open the download: a link inside the label, and Button1. Like the other
''' dialogs, it fixes its size and position, and on closing it may restore Form1's topmost state
''' through ImImVg.
''' </summary>
Public Class Form4

    Private Sub Form4_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If ImImVg = True Then
            Form1.TopMost = True
        End If
    End Sub

    Private Sub Form4_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Left = Form.ActiveForm.Location.X + 8
        Top = Form.ActiveForm.Location.Y + 54
        MaximumSize = New System.Drawing.Size(Width, Height)
        MinimumSize = New System.Drawing.Size(Width, Height)
        Text = "TimeServer  Ver. " & Application.ProductVersion

        LinkLabel1.Text = "Es ist die neueste Verion " & INET_Version & " auf" & ControlChars.CrLf & _
                                    "http://www.tsv.example/_sw/timeserver/TimeServer.zip verfügbar."
        ' Only the range starting at character 50 and 52 characters long is clickable. The address
        ' is stored as the link's data, which the click handler reads back.
        LinkLabel1.Links.Add(50, 52, "http://www.tsv.example/_sw/timeserver/TimeServer.zip")

    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Starting a process with an address lets the shell open it in the default handler.
        System.Diagnostics.Process.Start(e.Link.LinkData.ToString)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        System.Diagnostics.Process.Start("http://www.tsv.example/_sw/timeserver/TimeServer.zip")

    End Sub

End Class
