' Switches the form between menu, story and ending screens, handles music and sound effects, draws
' the score, grants an extra life, and adjusts character positions. CargarMenu, CargarHistoria and
' CargarFinal build bitmap paths under APPpath and pass each image to LoadDecorado, which puts it
' on one of 32 panels. Canciones maps a track number to a MIDI file and hands it to SonarMusica,
' which stops the current track before replacing it. puntos adds to Spuntos, calls VidaExtra past
' 109999, and shows each digit from the numeros image list. Posicionamientos acts on FASE, the
' energy values and BruceResucitado.
Partial Public Class FormJuego

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Clears state left by an earlier game before loading the menu, so timers, flags, object
    ''' arrays and the phase counter all start from zero.
    ''' </summary>
    Private Sub CargarMenu()

        'borro posibles rastros de partida anterior
        HistoriaCargada = False
        UltCancion = 0
        TestCancion = 0
        IniciandoJuego = False
        FASE = 0
        TempGAME.Stop()
        TOBJETOS.Stop()
        GameOverActivo = False
        GameOver = False
        Cursor.Dispose()
        BorrarArrayObjetos()
        BorrarArrayFarolas()
        ' Track 5 is the menu music; this also sets UltCancion to 5, overwriting the zero set
        ' above.
        Canciones(5)

        'cargo las imagenes
        Dim i As Int16
        Dim x As String
        Dim fase_img As Image
        ' Panels are filled crosswise: files 1–16 go to panels 17–32 and files 17–32 go to panels
        ' 1–16. For example, i = 3 loads ini3.bmp into Decorado19, and the second loop with i = 3
        ' loads ini19.bmp into Decorado3. The path is plain concatenation, so APPpath must end
        ' with a separator.
        For i = 1 To 16
            x = APPpath & "graficos/" & "ini" & i & ".bmp"
            fase_img = New Bitmap(Image.FromFile(x, False))
            LoadDecorado(CInt(i + 16), fase_img)
        Next i
        For i = 1 To 16
            x = APPpath & "graficos/" & "ini" & CInt(i + 16) & ".bmp"
            fase_img = New Bitmap(Image.FromFile(x, False))
            LoadDecorado(CInt(i), fase_img)
        Next i
    End Sub

    ''' <summary>
    ''' Uses the same crosswise panel mapping as the menu, with the inl file set. It does not reset
    ''' game state or change the music.
    ''' </summary>
    Private Sub CargarHistoria()

        Dim i As Int16
        Dim x As String
        Dim fase_img As Image
        For i = 1 To 16
            x = APPpath & "graficos/" & "inl" & i & ".bmp"
            fase_img = New Bitmap(Image.FromFile(x, False))
            LoadDecorado(CInt(i + 16), fase_img)
        Next i
        For i = 1 To 16
            x = APPpath & "graficos/" & "inl" & CInt(i + 16) & ".bmp"
            fase_img = New Bitmap(Image.FromFile(x, False))
            LoadDecorado(CInt(i), fase_img)
        Next i
    End Sub

    Private Sub CargarFinal()

        Dim i As Int16
        Dim x As String
        Dim fase_img As Image
        For i = 1 To 16
            ' "in1" & i concatenates digits, so i = 3 reads in13.bmp into Decorado19, and the
            ' second loop with i = 3 reads in119.bmp into Decorado3.
            x = APPpath & "graficos/" & "in1" & i & ".bmp"
            fase_img = New Bitmap(Image.FromFile(x, False))
            LoadDecorado(CInt(i + 16), fase_img)
        Next i
        For i = 1 To 16
            x = APPpath & "graficos/" & "in1" & CInt(i + 16) & ".bmp"
            fase_img = New Bitmap(Image.FromFile(x, False))
            LoadDecorado(CInt(i), fase_img)
        Next i
        ' Track 7 plays only after all 32 panels are filled.
        Canciones(7)
    End Sub

    ''' <summary>
    ''' Every test runs, but only the matching panel changes. Numbers outside 1–32 leave all panels
    ''' unchanged.
    ''' </summary>
    Private Sub LoadDecorado(ByVal decorado As Int16, ByVal imagen As Image)
        'añade imagenes de fondo a los paneles usados para dibujar el escenario
        If decorado = 1 Then Decorado1.BackgroundImage = imagen
        If decorado = 2 Then Decorado2.BackgroundImage = (imagen)
        If decorado = 3 Then Decorado3.BackgroundImage = (imagen)
        If decorado = 4 Then Decorado4.BackgroundImage = (imagen)
        If decorado = 5 Then Decorado5.BackgroundImage = (imagen)
        If decorado = 6 Then Decorado6.BackgroundImage = (imagen)
        If decorado = 7 Then Decorado7.BackgroundImage = (imagen)
        If decorado = 8 Then Decorado8.BackgroundImage = (imagen)
        If decorado = 9 Then Decorado9.BackgroundImage = (imagen)
        If decorado = 10 Then Decorado10.BackgroundImage = (imagen)
        If decorado = 11 Then Decorado11.BackgroundImage = (imagen)
        If decorado = 12 Then Decorado12.BackgroundImage = (imagen)
        If decorado = 13 Then Decorado13.BackgroundImage = (imagen)
        If decorado = 14 Then Decorado14.BackgroundImage = (imagen)
        If decorado = 15 Then Decorado15.BackgroundImage = (imagen)
        If decorado = 16 Then Decorado16.BackgroundImage = (imagen)
        If decorado = 17 Then Decorado17.BackgroundImage = imagen
        If decorado = 18 Then Decorado18.BackgroundImage = (imagen)
        If decorado = 19 Then Decorado19.BackgroundImage = (imagen)
        If decorado = 20 Then Decorado20.BackgroundImage = (imagen)
        If decorado = 21 Then Decorado21.BackgroundImage = (imagen)
        If decorado = 22 Then Decorado22.BackgroundImage = (imagen)
        If decorado = 23 Then Decorado23.BackgroundImage = (imagen)
        If decorado = 24 Then Decorado24.BackgroundImage = (imagen)
        If decorado = 25 Then Decorado25.BackgroundImage = (imagen)
        If decorado = 26 Then Decorado26.BackgroundImage = (imagen)
        If decorado = 27 Then Decorado27.BackgroundImage = (imagen)
        If decorado = 28 Then Decorado28.BackgroundImage = (imagen)
        If decorado = 29 Then Decorado29.BackgroundImage = (imagen)
        If decorado = 30 Then Decorado30.BackgroundImage = (imagen)
        If decorado = 31 Then Decorado31.BackgroundImage = (imagen)
        If decorado = 32 Then Decorado32.BackgroundImage = (imagen)
    End Sub

    ''' <summary>
    ''' Every listed track first resets SonarCancion to 0. A number outside 1–7 plays nothing, yet
    ''' UltCancion still records it.
    ''' </summary>
    Private Sub Canciones(ByVal cancioncillas As Int16)
        'control para sonar la musica y cuando , cada int16 indica una cancion
        Dim Pista As String

        Select Case cancioncillas
            Case 1
                    SonarCancion = 0
                    Pista = "DOS-bruce1.mid"
                    SonarMusica(Pista)
            Case 2
                    SonarCancion = 0
                    Pista = "DOS-bruce2.mid"
                    SonarMusica(Pista)
            Case 3
                    SonarCancion = 0
                    Pista = "DOS-bruce3.mid"
                    SonarMusica(Pista)
            Case 4
                    SonarCancion = 0
                    Pista = "gameover.mid"
                    SonarMusica(Pista)
            Case 5
                    SonarCancion = 0
                    Pista = "ValdazaMenu.mid"
                    SonarMusica(Pista)
            Case 6
                    SonarCancion = 0
                    Pista = "ValdazaJefe.mid"
                    SonarMusica(Pista)
            Case 7
                    SonarCancion = 0
                    Pista = "ValdazaFinal.mid"
                    SonarMusica(Pista)
        End Select
        UltCancion = cancioncillas
    End Sub

    ''' <summary>
    ''' The old MidiFile gets StopPlay only when it exists and its Length is not zero. After that
    ''' the field always holds a new MidiFile for the given file, which is started if it is not
    ''' already playing.
    ''' </summary>
    Private Sub SonarMusica(ByVal cancionsonando As String)
        If Not (cancion Is Nothing) AndAlso cancion.Length <> 0 Then
            cancion.StopPlay()
        End If
        cancion = New MidiFile(APPpath & cancionsonando)
        If Not cancion.Playing Then cancion.Play()
    End Sub

    ''' <summary>
    ''' Plays sound numero from its file beside the program, sonido1.wav to sonido20.wav.
    ''' </summary>
    Private Sub playsonido(ByVal numero As Int16)
        ' A new cSound object is created on every call; 7 becomes sonido7.wav.
        Call New cSound().playSound("sonido" & numero & ".wav")
    End Sub

    ''' <summary>
    ''' The extra-life test uses the score before this call's points are added. From 109990, adding
    ''' 20 gives 110010 with no life yet, and the next call grants it.
    ''' </summary>
    Private Sub puntos(ByVal numero As Int32)

        If Spuntos > 109999 And Not miVidaExtra Then VidaExtra()
        Spuntos = Spuntos + (numero)
        ' Adding 0 or any other amount that leaves the score unchanged skips the redraw.
        If ultimospuntos = Spuntos Then Exit Sub 'si puntuacion no ha cambiado salir.
            ultimospuntos = Spuntos
            Dim textopuntos As String
            textopuntos = Spuntos.ToString
            Dim strpu1 As String = textopuntos
            Dim strpu2 As String = textopuntos
            Dim strpu3 As String = textopuntos
            Dim strpu4 As String = textopuntos
            Dim strpu5 As String = textopuntos
            Dim strpu6 As String = textopuntos
            ' Indexes 0 to 5 are read, so the score text must have six characters. Puntos1 gets
            ' the last digit and Puntos6 the first.
            strpu1 = strpu1.Substring(5, 1)
            strpu2 = strpu2.Substring(4, 1)
            strpu3 = strpu3.Substring(3, 1)
            strpu4 = strpu4.Substring(2, 1)
            strpu5 = strpu5.Substring(1, 1)
            strpu6 = strpu6.Substring(0, 1)
            Puntos1.Image = numeros.Images(CInt(strpu1))
            Puntos2.Image = numeros.Images(CInt(strpu2))
            Puntos3.Image = numeros.Images(CInt(strpu3))
            Puntos4.Image = numeros.Images(CInt(strpu4))
            Puntos5.Image = numeros.Images(CInt(strpu5))
            ' The string minus 1 becomes a number, so the leading digit picks the image one
            ' position lower. For 123456, "1" selects numeros image 0.
            Puntos6.Image = numeros.Images(CInt(strpu6 - 1))
            GrabaPuntos = 0

    End Sub

    ''' <summary>
    ''' One more life and its icon, once a game; vida1 to vida3 show the lives in reserve.
    ''' </summary>
    Private Sub VidaExtra()
        ' The flag is set first, so later puntos calls no longer qualify.
        miVidaExtra = True
        Vidas += 1
        ' Icons show the lives beyond the current one. With Vidas = 3, vida1 and vida2 are visible
        ' and vida3 is hidden.
        vida3.Visible = Vidas > 3
        vida2.Visible = Vidas > 2
        vida1.Visible = Vidas > 1
    End Sub

    Private Sub Posicionamientos()

        ' Phase 21 also marks Bruce as KO, unlike phase 15.
        If FASE = 21 Then 'fase del final, sumo e ninja se van
            Lsumo = 1000
            Tsumo = 1000
            KOsumo = True
            Lninja = 1000
            Tninja = 1000
            KOninja = True
            KoBruce = True
        End If

        If FASE = 15 Then 'fase del ascensor, sumo e ninja se van.
            Lsumo = 1000
            Tsumo = 1000
            KOsumo = True
            Lninja = 1000
            Tninja = 1000
            KOninja = True

            ' During phase 15, Bruce moves one unit per call while inside a band. The vertical
            ' ranges do not overlap, so one call moves him at most one unit. For example, Tbruce =
            ' -40 with Lbruce = 100 becomes 101, while Tbruce = 45 with Lbruce = 100 becomes 99.
            If Tbruce >= -45 And Tbruce <= -35 And Lbruce >= 35 And Lbruce <= 474 Then
                Lbruce = Lbruce + 1
            End If

            If Tbruce >= -115 And Tbruce <= -105 And Lbruce >= 61 And Lbruce <= 508 Then
                Lbruce = Lbruce + 1
            End If

            If Tbruce >= 42 And Tbruce <= 52 And Lbruce >= 61 And Lbruce <= 508 Then
                Lbruce = Lbruce - 1
            End If

            If Tbruce >= 120 And Lbruce >= 57 And Lbruce <= 573 Then
                Lbruce = Lbruce + 1
            End If

        End If

        'aqui posiciona a bruce tras resucitar
        If BruceResucitado = True Then
            ' This runs once per revival because the flag is cleared at the end. Both energy bars
            ' are reset, and Bruce's bar width is set equal to his energy, 232.
            KoBruce = False 'bruce levantado
            GameOver = False 'gameover off
            EnergyBruce = 232 'energia
            NinjaEnergia.Width = 125 'caja de la energia ninja
            BruceEnergia.Width = EnergyBruce 'caja de la energia bruce
            Lbruce = BrucePosX 'posicion L de bruce
            Tbruce = BrucePosY 'posicion T de bruce
            BruceResucitado = False 'bruce resucitado false
        End If

        ' While the ninja's energy is zero or below, each call lowers Tninja by 5 and loads the KO
        ' sprite, image 14, again. The sprite is mirrored when NinjaFlip is set.
        If EnergyNinja <= 0 _
            Then
            Tninja = Tninja - 5 'hace caer al ninja

            'pone la imagen de KO al ninja
            NinjaImage = SpriteNinja.Images(14)
            'girando hacia la dcha
            If NinjaFlip = True Then
                NinjaImage.RotateFlip(RotateFlipType.RotateNoneFlipX)
            End If
        End If

        ' Same fall for the sumo, using KO sprite 13 and SumoFlip.
        If EnergySumo <= 0 _
            Then
            Tsumo = Tsumo - 5 'hace caer al sumo

            'pone la imagen de KO al sumo
            SumoImage = SpriteSumo.Images(13)
            'girando hacia la dcha
            If SumoFlip = True Then
                SumoImage.RotateFlip(RotateFlipType.RotateNoneFlipX)
            End If
        End If
    End Sub

End Class
