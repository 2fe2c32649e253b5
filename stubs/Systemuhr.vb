' Stand-in for setting this machine's clock: Visual Basic's TimeString and DateString throw
' PlatformNotSupportedException under Mono. Compiled only when not building on Windows (see
' src/TimeServerAtomZeit.vbproj), this module is bound before Microsoft.VisualBasic's members,
' so ZeitHolen's lines stay as they are; it writes the time and date to standard output.
Module Systemuhr

    Public WriteOnly Property TimeString As String
        Set(ByVal value As String)
            Console.WriteLine("TimeString = " & value)
        End Set
    End Property

    Public WriteOnly Property DateString As String
        Set(ByVal value As String)
            Console.WriteLine("DateString = " & value)
        End Set
    End Property

End Module
