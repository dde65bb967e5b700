''' <summary>Start, menu, story and the way back to the menu (jobs 1, 2 and 5).</summary>
Public Class ArranqueTests

    <Fact>
    Sub ArrancaEnElMenuConSusFondos()
        Using juego As FormJuego = Abrir()
            Assert.Equal(0S, Leer(juego, "FASE"))
            For n As Integer = 1 To 32
                Assert.Equal(Color.FromArgb(20, 40, 90), Fondo(juego, n))
            Next
        End Using
    End Sub

    <Fact>
    Sub F2MuestraLaHistoriaYF2VuelveAlMenu()
        Using juego As FormJuego = Abrir()
            Dim menu As Color = Fondo(juego, 1)
            Pulsar(juego, Keys.F2)
            Assert.NotEqual(menu, Fondo(juego, 1))
            Assert.Equal(Fondo(juego, 1), Fondo(juego, 32))
            Pulsar(juego, Keys.F2)
            Assert.Equal(menu, Fondo(juego, 1))
        End Using
    End Sub

    <Fact>
    Sub TabVuelveAlMenuDesdeLaPartida()
        Using juego As FormJuego = Abrir()
            Dim menu As Color = Fondo(juego, 1)
            Pulsar(juego, Keys.Space)
            Tics(juego, 8)
            Pulsar(juego, Keys.Tab)
            Assert.Equal(0S, Leer(juego, "FASE"))
            Assert.Equal(menu, Fondo(juego, 1))
            Assert.False(CType(Leer(juego, "TempGAME"), Timer).Enabled)
        End Using
    End Sub

    ''' <summary>
    ''' The program itself, started as the README says: the menu song plays, F3 changes the song,
    ''' Space plays the start sound and the game song, F1 switches the display mode and back, and
    ''' Esc closes the game and puts the mode back. The stand-ins write what was asked of them.
    ''' </summary>
    <Fact>
    Sub ElProgramaSuenaYCambiaElModoConSusTeclas()
        ' Lets the windows of forms closed by earlier tests go, so that only the program's matches.
        Application.DoEvents()
        Dim carpeta As String = IO.Path.GetDirectoryName(GetType(FormJuego).Assembly.Location)
        Dim inicio As New ProcessStartInfo("mono", "BruceLee.exe") With {
            .WorkingDirectory = carpeta, .UseShellExecute = False, .RedirectStandardError = True}
        Using programa As Process = Process.Start(inicio)
            Dim errores As Threading.Tasks.Task(Of String) = programa.StandardError.ReadToEndAsync()
            Process.Start("xdotool", "search --sync --onlyvisible --name ""Super Bruce"" sleep 1 windowfocus --sync key F3 sleep 0.5 key space sleep 0.5 key F1 sleep 0.5 key F1 sleep 0.5 key Escape").WaitForExit()
            Assert.True(programa.WaitForExit(20000))
            Dim pantalla As Rectangle = Screen.PrimaryScreen.Bounds
            Dim modo As String = "ChangeDisplaySettings " & pantalla.Width & "x" & pantalla.Height
            Assert.Matches("(?s)open """ & carpeta & "/ValdazaMenu\.mid"".*play cancion1 -> 0.*DOS-bruce1\.mid.*" &
                           "PlaySound " & carpeta & "//sonido19\.wav\n.*ChangeDisplaySettings 800x600.*" & modo & ".*" & modo, errores.Result)
        End Using
    End Sub

End Class
