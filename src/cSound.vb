Public Class cSound

    Private Const SND_SYNC = &H0
    Private Const SND_ASYNC = &H1
    Private Const SND_FILENAME = &H20000
    Private Declare Auto Function WinPlaySound Lib "winmm.dll" Alias "PlaySound" (ByVal pszSound As String, ByVal hmod As Int32, ByVal fdwSound As Int32) As Boolean

    Private Declare Auto Function WinPlaySound2 Lib "winmm.dll" Alias "PlaySound" (ByVal pszSound As String, ByVal hmod As Int32, ByVal fdwSound As Int32) As Boolean

    Sub playSound(ByVal filename As String)

        Dim directorio As String
        ' Keeps the folder with its trailing path separator, so sound files are looked up beside
        ' the program.
        directorio = Mid$(Application.ExecutablePath, 1, InStrRev(Application.ExecutablePath, IO.Path.DirectorySeparatorChar))
        ' A missing file is skipped and no exception is raised.
        If System.IO.File.Exists((directorio & "/" & filename)) Then  'comprueba si existe
            ' SND_ASYNC returns at once instead of waiting for the sound to end. SND_FILENAME
            ' makes the first argument a file path, so no module handle is passed.
            WinPlaySound((directorio & "/" & filename), 0, (SND_ASYNC Or SND_FILENAME))
        Else
            'no encuentra el sonido
        End If

    End Sub

    ''' <summary>
    ''' Same as playSound, through a second declaration of the same PlaySound entry point.
    ''' </summary>
    Sub playSound2(ByVal filename As String)
        Dim directorio As String
        directorio = Mid$(Application.ExecutablePath, 1, InStrRev(Application.ExecutablePath, IO.Path.DirectorySeparatorChar))
        If System.IO.File.Exists((directorio & "/" & filename)) Then  'comprueba si existe
            WinPlaySound2((directorio & "/" & filename), 0, (SND_ASYNC Or SND_FILENAME))
        Else
            'no encuentra el sonido
        End If
    End Sub

End Class
