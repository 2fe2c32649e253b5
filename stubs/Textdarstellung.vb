' Stand-in for a default that Mono's Windows Forms draws wrongly: the compiler's Sub Main calls
' Application.SetCompatibleTextRenderingDefault(MyApplication.UseCompatibleTextRendering), which is
' False. With that, Mono sizes an AutoSize label with a Fixed3D border too short for its text and
' draws none of it (Form5's message, Form4's line with the link). Compiled only when not building
' on Windows (see src/TimeServerAtomZeit.vbproj), this part of My.MyApplication turns compatible
' text rendering on, with which Mono draws those labels in full.
Namespace My

    Partial Friend Class MyApplication

        Protected Shared Shadows ReadOnly Property UseCompatibleTextRendering As Boolean
            Get
                Return True
            End Get
        End Property

    End Class

End Namespace
