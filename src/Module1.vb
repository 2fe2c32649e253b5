''' <summary>
''' Holds process-wide values shared by the forms: two strings they display and the flag they check
''' on closing.
''' </summary>
Module Module1
    Public INET_Version As String
    Public INET_Meldung As String
    Public ImImVg As Boolean
End Module
