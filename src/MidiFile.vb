''' <summary>
''' Plays a MIDI file through MCI (mciSendString in winmm.dll). Any MCI error throws MediaException
''' with MCI's own error text.
''' </summary>
Public Class MidiFile

    Private Declare Auto Function mciSendString Lib "winmm.dll" (ByVal lpstrCommand As String, ByVal lpstrReturnString As System.Text.StringBuilder, ByVal uReturnLength As Int32, ByVal hwndCallback As IntPtr) As Int32
    Private Declare Auto Function mciGetErrorString Lib "winmm.dll" (ByVal fdwError As Int32, ByVal lpszErrorText As System.Text.StringBuilder, ByVal cchErrorText As Int32) As Boolean

    ''' <summary>
    ''' Shared across all instances and only ever incremented, so each constructor gets a new MCI
    ''' alias and no alias is reused after a close, e.g. the second MidiFile opened uses "cancion2".
    ''' </summary>
    Private Shared abiertos As Integer
    Private ReadOnly nombre As String

    Sub New(ByVal filename As String)
        abiertos += 1
        nombre = "cancion" & abiertos
        ' The quotes keep a path with spaces as one MCI argument; if MCI cannot open the file, the
        ' constructor throws MediaException and no object is returned.
        Mci("open """ & filename & """ type sequencer alias " & nombre)
    End Sub

    ReadOnly Property Length() As Integer
        Get
            ' MCI returns the length as text, which CInt parses.
            Return CInt(Mci("status " & nombre & " length"))
        End Get
    End Property

    ReadOnly Property Playing() As Boolean
        Get
            Return Mci("status " & nombre & " mode") = "playing"
        End Get
    End Property

    Sub Play()
        Mci("play " & nombre)
    End Sub

    Sub StopPlay()
        Mci("stop " & nombre)
        ' Closing releases the alias, so any later call on this instance refers to an alias MCI no
        ' longer knows and throws MediaException.
        Mci("close " & nombre)
    End Sub

    Private Function Mci(ByVal comando As String) As String
        Dim respuesta As New System.Text.StringBuilder(128)
        ' MCI writes any reply text into this buffer; errors are signalled only by a nonzero code.
        Dim codigo As Int32 = mciSendString(comando, respuesta, respuesta.Capacity, IntPtr.Zero)
        If codigo <> 0 Then
            Dim texto As New System.Text.StringBuilder(256)
            mciGetErrorString(codigo, texto, texto.Capacity)
            Throw New MediaException(texto.ToString())
        End If
        Return respuesta.ToString()
    End Function

End Class
