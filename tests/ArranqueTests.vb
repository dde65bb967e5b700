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
            Assert.Equal(0, CType(Leer(juego, "MyControlArray"), AddFarolas).Count)
        End Using
    End Sub

    ''' <summary>The visible windows with the game's title.</summary>
    Private Shared Function Ventanas() As String()
        Dim busqueda As New ProcessStartInfo("xdotool", "search --onlyvisible --name ""Super Bruce""") With {
            .UseShellExecute = False, .RedirectStandardOutput = True}
        Using xdotool As Process = Process.Start(busqueda)
            Return xdotool.StandardOutput.ReadToEnd().Split({ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
        End Using
    End Function

    ''' <summary>
    ''' The program itself, started as the README says: the menu song plays, F3 changes the song,
    ''' Space plays the start sound and the game song, walking right takes a lantern with its sound,
    ''' F1 switches the display mode and back, and Esc closes the game and puts the mode back. The
    ''' stand-ins write what was asked of them.
    ''' </summary>
    <Fact>
    Sub ElProgramaSuenaYCambiaElModoConSusTeclas()
        Dim antes As String() = Ventanas()
        Dim carpeta As String = IO.Path.GetDirectoryName(GetType(FormJuego).Assembly.Location)
        Dim inicio As New ProcessStartInfo("mono", "BruceLee.exe") With {
            .WorkingDirectory = carpeta, .UseShellExecute = False, .RedirectStandardError = True}
        Using programa As Process = Process.Start(inicio)
            Dim errores As Threading.Tasks.Task(Of String) = programa.StandardError.ReadToEndAsync()
            Dim ventana As String = Nothing
            For intento As Integer = 1 To 100
                ventana = Ventanas().Except(antes).FirstOrDefault()
                If ventana IsNot Nothing Then Exit For
                Threading.Thread.Sleep(200)
            Next
            Process.Start("xdotool", "sleep 1 windowfocus --sync " & ventana & " key F3 sleep 0.5 key space sleep 0.5 keydown Right sleep 0.6 keyup Right sleep 0.5 key F1 sleep 0.5 key F1 sleep 0.5 key Escape").WaitForExit()
            Assert.True(programa.WaitForExit(20000))
            Dim pantalla As Rectangle = Screen.PrimaryScreen.Bounds
            Dim modo As String = "ChangeDisplaySettings " & pantalla.Width & "x" & pantalla.Height
            Assert.Matches("(?s)open """ & carpeta & "/ValdazaMenu\.mid"".*play cancion1 -> 0.*DOS-bruce1\.mid.*" &
                           "PlaySound " & carpeta & "//sonido19\.wav\n.*PlaySound " & carpeta & "//sonido17\.wav\n.*" &
                           "ChangeDisplaySettings 800x600.*" & modo & ".*" & modo, errores.Result)
        End Using
    End Sub

End Class
