''' <summary>
''' Runs the program in this test process through its Sub Main: on its own thread, with the
''' default Form1 as the main form. The tests act on the form through Ui, on that thread.
''' </summary>
Public Class Programm
    Public Shared Form As Form1
    Shared Thread As Threading.Thread

    Public Shared Function Datei(ByVal name As String) As String
        Return Path.Combine(Path.GetDirectoryName(GetType(Form1).Assembly.Location), name)
    End Function

    ''' <summary>The time server that the last start loaded; Starten then sets 127.0.0.1, the
    ''' stand-in, so that no sync at a full hour reaches a server that the program names.</summary>
    Public Shared Geladen As String

    ''' <summary>Starts the program, or leaves it running when it is.</summary>
    Public Shared Sub Starten()
        If Thread IsNot Nothing AndAlso Thread.IsAlive Then Return
        Do While (Now.Minute = 59 AndAlso Now.Second >= 50) OrElse (Now.Minute = 0 AndAlso Now.Second < 2)
            Threading.Thread.Sleep(500)
        Loop
        Thread = New Threading.Thread(Sub() TimeServerAtomZeit.My.MyApplication.Main(New String() {}))
        Thread.IsBackground = True
        Thread.SetApartmentState(Threading.ApartmentState.STA)
        Thread.Start()
        Form = Warten(Function() Application.OpenForms.OfType(Of Form1).FirstOrDefault(Function(f) f.Visible))
        Geladen = Ui(Function(f) f.TextBox3.Text)
        Ui(Sub(f) f.TextBox3.Text = "127.0.0.1")
    End Sub

    ''' <summary>Ends the program with a click, as a user would, and waits until it has ended.</summary>
    Public Shared Sub Beenden(ByVal klick As Action(Of Form1), Optional ByVal sekunden As Integer = 20)
        Form.BeginInvoke(Sub() klick(Form))
        Assert.True(Thread.Join(sekunden * 1000), "Das Programm endet nicht")
    End Sub

    ''' <summary>Ends a running program with Button2.</summary>
    Public Shared Sub Ende()
        If Thread IsNot Nothing AndAlso Thread.IsAlive Then
            ' A sync disables Button2 until Timer2 enables it again.
            Warten(Function() Ui(Function(f) f.Button2.Enabled))
            Beenden(Sub(f) f.Button2.PerformClick())
        End If
    End Sub

    ''' <summary>Ends a running program and starts it again; ini "" deletes TimeServer.ini in
    ''' between, other text replaces it.</summary>
    Public Shared Sub Neustart(Optional ByVal ini As String = Nothing)
        Ende()
        If ini IsNot Nothing Then
            File.Delete(Datei("TimeServer.ini"))
            If ini <> "" Then File.WriteAllText(Datei("TimeServer.ini"), ini)
        End If
        Starten()
    End Sub

    Public Shared Function Ui(Of T)(ByVal f As Func(Of Form1, T)) As T
        Return CType(Form.Invoke(Function() f(Form)), T)
    End Function

    Public Shared Sub Ui(ByVal a As Action(Of Form1))
        Form.Invoke(Sub() a(Form))
    End Sub

    ''' <summary>Waits for a value that isn't Nothing or False.</summary>
    Public Shared Function Warten(Of T)(ByVal f As Func(Of T), Optional ByVal sekunden As Integer = 30) As T
        Dim bis = Now.AddSeconds(sekunden)
        Do
            Dim wert = f()
            If wert IsNot Nothing AndAlso Not wert.Equals(False) Then Return wert
            If Now > bis Then Throw New TimeoutException()
            Threading.Thread.Sleep(100)
        Loop
    End Function

    ''' <summary>Clicks an item whose handler shows a modal dialog and returns that dialog.</summary>
    Public Shared Function Dialog(Of T As Form)(ByVal klick As Action(Of Form1)) As T
        Form.BeginInvoke(Sub() klick(Form))
        Return Warten(Function() Application.OpenForms.OfType(Of T).FirstOrDefault(Function(d) d.Visible AndAlso Not TypeOf d Is Form1))
    End Function

    ''' <summary>Waits until Timer2 allows the next sync (it does so every 9 s).</summary>
    Public Shared Sub SyncFrei()
        Warten(Function() Ui(Function(f) f.Button1.Enabled))
        Threading.Thread.Sleep(200)
    End Sub

    Public Shared Function Log() As String
        Return File.ReadAllText(Datei("TimeServer.log")).Replace(vbCr, "")
    End Function
End Class

''' <summary>The tests share the one program; it ends after the last of them.</summary>
<CollectionDefinition("Programm")>
Public Class ProgrammSammlung
    Implements ICollectionFixture(Of ProgrammSammlung), IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        Programm.Ende()
    End Sub
End Class
