' About dialog for the time server. It opens just below and to the right of the active form, keeps
' a fixed size, and lists the runtime and product versions. Its two link labels open their stored
' targets through the shell. When it closes, it puts Form1 back on top if the always-on-top option
' is set.
Imports System
Imports System.Diagnostics
Public Class Form2

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub Form2_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' ImImVg is set by Form1's Ja/Nein menu. Form1 clears TopMost before showing this dialog,
        ' so it is restored here.
        If ImImVg = True Then
            Form1.TopMost = True
        End If
    End Sub
    Private Sub Form2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Form.ActiveForm must still be the calling form at load time. An offset of 8, 54 places
        ' the dialog inside its frame.
        Me.Left = Form.ActiveForm.Location.X + 8
        Me.Top = Form.ActiveForm.Location.Y + 54

        ' Limit the size of the Form2 to the original size.
        Me.MaximumSize = New System.Drawing.Size(Me.Size.Width, Me.Size.Height)
        Me.MinimumSize = New System.Drawing.Size(Me.Size.Width, Me.Size.Height)

        Label1.Text = "Framework Version: " & System.Environment.Version.ToString
        Label2.Text = "Erstellt mit  -- MS Visual Studio 2005 --"
        Label3.Text = Application.ProductName & "      Ver. " & Application.ProductVersion
        LinkLabel1.Text = "Click www.ham.example für mehr Info"
        ' Characters 6 to 20 of the label text become the clickable area, and LinkData holds the
        ' target that is opened.
        LinkLabel1.Links.Add(6, 15, "www.ham.example")
        LinkLabel2.Text = "Author: Erika Mustermann, XX9XX"
        LinkLabel2.Links.Add(26, 5, "www.ham.example/hamradio/")

    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Process.Start hands the link data to the shell, which opens it with the default handler.
        System.Diagnostics.Process.Start(e.Link.LinkData.ToString())
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        System.Diagnostics.Process.Start(e.Link.LinkData.ToString())
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

End Class
