Public Class MediaException
    Inherits Exception

    Sub New(ByVal Message As String)
        MyBase.New(Message)
    End Sub

    ''' <summary>
    ''' The text is the prefix, the message and the stack trace; the trace is empty for an
    ''' instance that has not been thrown.
    ''' </summary>
    Overrides Function ToString() As String
        Return "MediaException: " & Message & " " & StackTrace
    End Function

End Class

Module Programa

    ''' <summary>
    ''' InitializeComponent leaves the form disabled, and a disabled form gets no key, so it is
    ''' enabled before it runs.
    ''' </summary>
    Sub Main()
        Application.Run(New FormJuego With {.Enabled = True})
    End Sub

End Module
