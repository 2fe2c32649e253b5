Imports System.Net
Imports System.IO
Imports System.Net.Sockets


Public Class clsAllg

    Public Function ApplicationPath() As String
        Return New System.IO.FileInfo( _
                System.Reflection.Assembly.GetExecutingAssembly.Location).Directory.FullName
    End Function

    Public Function PrevInstance() As Process
        Dim currentProcess As Process = Process.GetCurrentProcess()
        ' Loop through the running processes in with the same name 
        For Each p As Process In Process.GetProcessesByName(currentProcess.ProcessName)
            ' Ignore the current process 
            If p.Id <> currentProcess.Id Then
                ' Make sure that the process is running from the exe file.  
                If p.MainModule.FileName = currentProcess.MainModule.FileName Then
                    Return p
                End If
            End If
        Next
        Return Nothing
    End Function


    Public Function InetLink(ByVal myLink As String) As String
        Dim antwort As String = Nothing
        Try
            Dim myWebrequest As WebRequest = WebRequest.Create(myLink)
            ' The response, and with it the connection, is closed after reading, on failure too.
            Using myWebResponse As WebResponse = myWebrequest.GetResponse
                Dim myResponseStream As Stream = myWebResponse.GetResponseStream
                Dim myStreamreader As New StreamReader(myResponseStream)
                ' Only the first line is returned. It is Nothing on any failure or an empty response.
                antwort = myStreamreader.ReadLine
            End Using

        Catch ex As Exception
            antwort = Nothing
        End Try

        Return antwort
    End Function

    Public Function AtomicTime(ByVal TimeServer As String) As Date
        ' Port 13 is the standard daytime service, which sends one line of text.
        Dim port As Integer = 13
        ' Nothing for a Date is its default value (year 1, midnight). It is returned for every
        ' failure, so callers must test for it.
        Dim myResult As Date = Nothing
        Dim objTcpClient As New System.Net.Sockets.TcpClient()
        Try
            objTcpClient.Connect(TimeServer, port)
            ' get the networkstream
            Dim objNetStream As NetworkStream = objTcpClient.GetStream
            ' create a new string builder
            Dim objMem As New System.Text.StringBuilder
            Dim chrRead As Char
            Dim intRead As Integer

            ' Reads one byte at a time until a carriage return (13) or the end of the stream. The
            ' carriage return itself is kept in the buffer.
            Do
                ' read current char....
                intRead = objNetStream.ReadByte
                ' if no data found, exit
                ' (for this program this will happen rarely <g>)
                If intRead = -1 Then Exit Do
                ' convert to char
                chrRead = Convert.ToChar(intRead)
                ' put it in place
                objMem.Append(chrRead)
                ' done if char was cr...
            Loop Until intRead = 13
            ' close the tcp connection
            objTcpClient.Close()
            ' check to make sure server returned something
            If objMem.Length > 0 Then
                ' get string value
                Dim strData As String = objMem.ToString

                ' server will send out something....
                ' JJJJJ ij-ii-iih MM:SS:ss 
                ' JJJJJ - julian date
                '         (minus) 2 000 000
                ' ij-ii-ii - year month day
                ' MM:SS:ss - hour minutes seconds
                If strData.Contains(" ") Then
                    Dim strBits() As String = strData.Split(" "c)
                    ' yup, we'll do a simple match..

                    If strBits(1).Length = 8 AndAlso strBits(2).Length = 8 Then
                        Dim strDate() As String = Split(strBits(1), "-")
                        Dim strTime() As String = Split(strBits(2), ":")
                        ' construct the date time.....
                        myResult = New Date(2000 + CInt(strDate(0)), CInt(strDate(1)), CInt(strDate(2)), CInt(strTime(0)), CInt(strTime(1)), CInt(strTime(2)))
                        Dim myTime As Date = DateAndTime.Now
                        ' The "zzzz" format yields the local UTC offset such as "-03:00". Its
                        ' first three characters "-03" give Val = -3, so the server time is moved
                        ' by whole hours only.
                        Dim Zone As Integer = CInt(Val(myTime.ToString("zzzz").Substring(0, 3)))
                        If Zone <> 0 Then
                            myResult = myResult.AddHours(Zone)
                        End If
                    End If
                End If
            End If
        Catch ex As Exception

        Finally
            ' A failed connect or read closes the connection too.
            objTcpClient.Close()
        End Try
        Return myResult
    End Function

    Public Sub defaultwerte()
        With Form1
            .RadioButton1.Checked = True
            If .RadioButton1.Checked Then
                ' The option text must hold a colon with the server address after it.
                Dim TSS() As String = Split(.RadioButton1.Text, ":")
                .TextBox3.Text = Trim(TSS(1))
            End If
            .RadioButton2.Checked = False
            .RadioButton3.Checked = False
            .RadioButton4.Checked = False
            .RadioButton5.Checked = False
            .RadioButton6.Checked = False
            .RadioButton7.Checked = False
            .RadioButton8.Checked = False
            .RadioButton9.Checked = False
            .RadioButton10.Checked = False
            .RadioButton11.Checked = False
            .CheckBox1.Checked = True
            .CheckBox2.Checked = True
            .CheckBox3.Checked = True
            .CheckBox4.Checked = True
            .CheckBox5.Checked = True
            .CheckBox6.Checked = True
            .CheckBox7.Checked = False
            .CheckBox8.Checked = True
            .CheckBox9.Checked = True
            .CheckBox10.Checked = True
            .CheckBox11.Checked = True
            .CheckBox12.Checked = True
            .CheckBox13.Checked = True
            .CheckBox14.Checked = False
            .CheckBox15.Checked = True
            .CheckBox16.Checked = True
            .CheckBox17.Checked = True
            .CheckBox18.Checked = True
            .CheckBox19.Checked = True
            .CheckBox20.Checked = True
            .CheckBox21.Checked = True
            .CheckBox22.Checked = True
            .CheckBox23.Checked = True
            .CheckBox24.Checked = True
            .CheckBox25.Checked = True
            .CheckBox26.Checked = True
            .CheckBox27.Checked = True
            .Opacity = 100
            .Label18.Text = 100 & "%"
            ' The track bar and the label are kept at the same 100 value.
            .TrackBar1.Value = 100
            .TopMost = True

            ' The yes/no and on/off menu pairs are kept mutually exclusive.
            .JaToolStripMenuItem.Checked = True
            .NeinToolStripMenuItem.Checked = False

            .WinkelanzeigeToolStripMenuItem.Enabled = True

            .EinToolStripMenuItem.Checked = True
            .AusToolStripMenuItem.Checked = False

            .DataGridView1.Visible = False
            .ComboBox1.SelectedIndex = 0
            .PictureBox1.Visible = True
            .GroupBox1.Visible = True
            .GroupBox2.Visible = True
            .GroupBox3.Visible = True
            .PictureBox1.Left = 6
        End With
    End Sub

End Class
