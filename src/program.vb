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
