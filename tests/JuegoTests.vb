''' <summary>A game from Space on the menu: screens, fights, lives, score and the boss (jobs 6 to 15).</summary>
Public Class JuegoTests

    ''' <summary>
    ''' Partida presses Space on a freshly opened form, and four ticks run the game timer four times
    ''' and the objects timer once. The test then expects screen 1, a score of 100000, three lives
    ''' with two life icons shown, full energy, a running game timer, and a backdrop that differs
    ''' from the menu colour that the game over test sees.
    ''' </summary>
    <Fact>
    Sub EspacioEmpiezaEnLaPantalla1ConTresVidas()
        Using juego As FormJuego = Partida()
            Tics(juego, 4)
            Assert.Equal(1S, Leer(juego, "FASE"))
            Assert.Equal(100000, Leer(juego, "Spuntos"))
            Assert.Equal(3S, Leer(juego, "Vidas"))
            Assert.Equal(232S, Leer(juego, "EnergyBruce"))
            Assert.True(juego.Controls("vida1").Visible And juego.Controls("vida2").Visible And Not juego.Controls("vida3").Visible)
            Assert.NotEqual(Color.FromArgb(20, 40, 90), Fondo(juego, 1))
            Assert.True(CType(Leer(juego, "TempGAME"), Timer).Enabled)
        End Using
    End Sub

    <Fact>
    Sub AndaSaltaYLaGravedadLoPosaEnElSuelo()
        Using juego As FormJuego = Partida()
            ' Holding Right for ten game ticks should carry Bruce to L 40 while T stays 120, the
            ' floor level that the jump below must return to exactly.
            Mantener(juego, Keys.Right)
            Tics(juego, 10)
            Soltar(juego, Keys.Right)
            Assert.Equal(40S, Leer(juego, "Lbruce"))
            Assert.Equal(120S, Leer(juego, "Tbruce"))
            ' Up is held and never released. Twelve ticks should lift Bruce above T 120, and sixty
            ' more should bring him back down to 120 without passing it.
            Mantener(juego, Keys.Up)
            Tics(juego, 12)
            Assert.True(CShort(Leer(juego, "Tbruce")) < 120)
            Tics(juego, 60)
            Assert.Equal(120S, Leer(juego, "Tbruce"))
        End Using
    End Sub

    <Fact>
    Sub CadaSalidaLlevaASuPantallaConBruceEnLaEntrada()
        Using juego As FormJuego = Partida()
            ' Andar sets the screen and position, then holds the key for a single tick. Leaving
            ' screen 1 at its right edge should open screen 2 with Bruce at 0 and the ninja at X
            ' 560.
            Andar(juego, 1, 612, 20, Keys.Right)
            Assert.Equal(2S, Leer(juego, "FASE"))
            Assert.Equal(0S, Leer(juego, "Lbruce"))
            Assert.Equal(0S, Leer(juego, "BrucePosX"))
            Assert.Equal(560S, Leer(juego, "NinjaPosX"))

            ' The left exit mirrors the right one: screen 1 again, with Bruce at 600 and the ninja
            ' at 40.
            Andar(juego, 2, -30, 22, Keys.Left)
            Assert.Equal(1S, Leer(juego, "FASE"))
            Assert.Equal(600S, Leer(juego, "Lbruce"))
            Assert.Equal(40S, Leer(juego, "NinjaPosX"))

            ' FarolasCogidas is raised to 100 before F12 is held at L 280, T 160 on screen 2, and
            ' that should open screen 4 with BrucePosY at -160.
            Poner(juego, "FarolasCogidas", 100)
            Andar(juego, 2, 280, 160, Keys.F12)
            Assert.Equal(4S, Leer(juego, "FASE"))
            Assert.Equal(-160S, Leer(juego, "BrucePosY"))

            ' From screen 4 at T -198, F12 is expected to lead back to screen 1 with BrucePosY 120
            ' and SFASE holding 4.
            Andar(juego, 4, 530, -198, Keys.F12)
            Assert.Equal(1S, Leer(juego, "FASE"))
            Assert.Equal(120S, Leer(juego, "BrucePosY"))
            Assert.Equal(4S, Leer(juego, "SFASE"))

            ' The right edge of screen 2 at T -80 leads to screen 3, whose ObjetosMovi must hold
            ' four PictureBoxes, each with a backdrop image.
            Andar(juego, 2, 612, -80, Keys.Right)
            Assert.Equal(3S, Leer(juego, "FASE"))
            Dim pajaros As ObjetosMovi = CType(Leer(juego, "MyControlArrayObjetos"), ObjetosMovi)
            Assert.Equal(4, pajaros.Count)
            Assert.All(pajaros.Cast(Of PictureBox)(), Sub(pajaro) Assert.NotNull(pajaro.BackgroundImage))
        End Using
    End Sub

    <Fact>
    Sub UnaPatadaAlNinjaPuntuaYLoDejaKO()
        ' The ninja stands 40 to Bruce's right on the floor. Holding Right and Space for four
        ' ticks should set KOninja, leave EnergyNinja at 20 and add 25 points.
        Using juego As FormJuego = Partida()
            Poner(juego, "Lninja", 360)
            Poner(juego, "Tninja", 120)
            Poner(juego, "Lbruce", 320)
            Mantener(juego, Keys.Right)
            Mantener(juego, Keys.Space)
            Tics(juego, 4)
            Assert.True(CBool(Leer(juego, "KOninja")))
            Assert.Equal(20S, Leer(juego, "EnergyNinja"))
            Assert.Equal(100025, Leer(juego, "Spuntos"))
        End Using
    End Sub

    <Fact>
    Sub ElNinjaPersigueMuereYVuelve()
        Using juego As FormJuego = Partida()
            ' Tics counts from 1 on each call, so the 130 ticks give 32 objects ticks. The ninja
            ' should first move left, then stay dead after those 130 ticks, and return with energy
            ' 50 after 260 more.
            Dim antes As Short = CShort(Leer(juego, "Lninja"))
            Tics(juego, 10)
            Assert.True(CShort(Leer(juego, "Lninja")) < antes)
            Poner(juego, "EnergyNinja", 0)
            Poner(juego, "KOninja", True)
            Tics(juego, 130)
            Assert.True(CBool(Leer(juego, "NinjaMuerto")))
            Tics(juego, 260)
            Assert.False(CBool(Leer(juego, "NinjaMuerto")))
            Assert.Equal(50S, Leer(juego, "EnergyNinja"))
        End Using
    End Sub

    <Fact>
    Sub LosPinchosQuitanEnergia()
        Using juego As FormJuego = Partida()
            ' The argument is a Short because reflection's Invoke does not convert argument types.
            ' Screen 5 at L 280, T 86 should cost 80 energy in one tick, going from 232 to 152.
            Llamar(juego, "NuevaPantalla", 5S)
            Poner(juego, "Lbruce", 280)
            Poner(juego, "Tbruce", 86)
            Tics(juego, 1)
            Assert.Equal(152S, Leer(juego, "EnergyBruce"))
            Assert.True(CBool(Leer(juego, "KoBruce")))
        End Using
    End Sub

    ''' <summary>Bruce knocked out with no energy, until the objects timer has taken a life.</summary>
    Private Shared Sub SinEnergia(ByVal juego As FormJuego)
        ' The four ticks below give exactly one run of the objects timer.
        Poner(juego, "EnergyBruce", 0)
        Poner(juego, "KoBruce", True)
        Poner(juego, "BruceResucitar", 121)
        Tics(juego, 4)
    End Sub

    <Fact>
    Sub SinEnergiaPierdeUnaVidaYRevive()
        Using juego As FormJuego = Partida()
            ' One tick after the loss, Bruce should be back at L 0 with 232 energy and KoBruce
            ' cleared, and only vida1 should show for the two lives left.
            Tics(juego, 20)
            SinEnergia(juego)
            Tics(juego, 1)
            Assert.Equal(2S, Leer(juego, "Vidas"))
            Assert.True(juego.Controls("vida1").Visible And Not juego.Controls("vida2").Visible)
            Assert.Equal(232S, Leer(juego, "EnergyBruce"))
            Assert.False(CBool(Leer(juego, "KoBruce")))
            Assert.Equal(0S, Leer(juego, "Lbruce"))
        End Using
    End Sub

    <Fact>
    Sub LaUltimaVidaAcabaEnGameOverYElMenu()
        Using juego As FormJuego = Partida()
            ' With one life left, the same loss should start game over and show red in Decorado22.
            ' Calling only the objects timer a hundred times should then reach the menu, FASE 0.
            Poner(juego, "Vidas", 1)
            SinEnergia(juego)
            Assert.True(CBool(Leer(juego, "GameOverActivo")))
            Assert.Equal(Color.FromArgb(255, 0, 0), CType(juego.Controls("Decorado22").BackgroundImage, Bitmap).GetPixel(20, 140))
            For i As Integer = 1 To 100
                Llamar(juego, "TOBJETOS_Tick", juego, EventArgs.Empty)
            Next
            Assert.Equal(0S, Leer(juego, "FASE"))
            Assert.Equal(Color.FromArgb(20, 40, 90), Fondo(juego, 1))
        End Using
    End Sub

    <Fact>
    Sub LosPuntosSeVenYA110000DanUnaVidaUnaVez()
        Using juego As FormJuego = Partida()
            ' Twelve ticks should take the score from 109990 to 110010, granting a fourth life.
            ' The digit boxes are compared with numeros images 1 and 0 at one pixel.
            Poner(juego, "Spuntos", 109990)
            Poner(juego, "GrabaPuntos", 20)
            Tics(juego, 12)
            Assert.Equal(110010, Leer(juego, "Spuntos"))
            Assert.Equal(4S, Leer(juego, "Vidas"))
            Assert.True(juego.Controls("vida3").Visible)
            Dim numeros As ImageList = CType(Leer(juego, "numeros"), ImageList)
            Assert.Equal(CType(numeros.Images(1), Bitmap).GetPixel(8, 8), CType(CType(juego.Controls("Puntos2"), PictureBox).Image, Bitmap).GetPixel(8, 8))
            Assert.Equal(CType(numeros.Images(0), Bitmap).GetPixel(8, 8), CType(CType(juego.Controls("Puntos1"), PictureBox).Image, Bitmap).GetPixel(8, 8))
            ' Eight more ticks with GrabaPuntos at 100 must leave Vidas at 4, so crossing 110000
            ' grants the life only once.
            Poner(juego, "GrabaPuntos", 100)
            Tics(juego, 8)
            Assert.Equal(4S, Leer(juego, "Vidas"))
        End Using
    End Sub

    <Fact>
    Sub CincoPatadasMatanAlJefeYSaleLaPantalla21()
        Using juego As FormJuego = Partida()
            ' Walking off the right of screen 19 at T 90 should open screen 20.
            Andar(juego, 19, 612, 90, Keys.Right)
            Assert.Equal(20S, Leer(juego, "FASE"))
            Dim golpes As Integer = 0
            ' Each pass keeps Bruce 550 right of the boss and kicks only while the boss is not
            ' knocked out. A hit counts when VidaBichoFinal drops. Five hits should end on screen
            ' 21 within 3000 ticks.
            For i As Integer = 1 To 3000
                If CShort(Leer(juego, "FASE")) = 21 Then Exit For
                Poner(juego, "KoBruce", False)
                Poner(juego, "Lbruce", CShort(Leer(juego, "LbichoFinal")) + 550)
                Poner(juego, "Tbruce", 95)
                Poner(juego, "patada", Not CBool(Leer(juego, "KObichofinal")))
                Dim vida As Short = CShort(Leer(juego, "VidaBichoFinal"))
                Tics(juego, 1)
                If CShort(Leer(juego, "VidaBichoFinal")) < vida Then golpes += 1
            Next
            Assert.Equal(5, golpes)
            Assert.Equal(21S, Leer(juego, "FASE"))
            Assert.Equal(Color.FromArgb(200, 200, 200), Fondo(juego, 1))
        End Using
    End Sub

End Class
