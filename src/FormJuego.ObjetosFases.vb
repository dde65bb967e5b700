' Runs the per-phase obstacles of the game form. ObjetosFASES gets the phase number and paints
' wall, gate or decoration sprites onto the Decorado panels' background images. It keeps Bruce,
' Sumo and Ninja out of each wall until FarolasCogidas reaches a set value, when borrarpared moves
' that counter past the limit and reloads the phase. Painting happens once per pass, governed by
' the shared objetospintados flag and ObjetosaPintar counter, while blocking runs on every call.
' Phase 10 also cycles a bridge, and other per-call routines animate the final boss, flash a
' sprite over an image, and take a life or draw the game-over screen.
Partial Public Class FormJuego
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Called on each phase-10 pass of ObjetosFASES; it does nothing until contador reaches 7, then
    ''' advances TimeObjArray one step per call through a cycle in which the bridge controls change
    ''' image at 2 and 50, vanish at 60 and return at 200.
    ''' </summary>
    Private Sub ObjetoPuente()
        ' Items 0 to 7 are addressed below, and none of the method runs before contador reaches 7.
        If MyControlArrayObjetos.contador >= 7 Then
            TimeObjArray += 1
            If TimeObjArray = 60 Then
                MyControlArrayObjetos.Item(0).Visible = False
                MyControlArrayObjetos.Item(1).Visible = False
                MyControlArrayObjetos.Item(2).Visible = False
                MyControlArrayObjetos.Item(3).Visible = False
                MyControlArrayObjetos.Item(4).Visible = False
                MyControlArrayObjetos.Item(5).Visible = False
                MyControlArrayObjetos.Item(6).Visible = False
                MyControlArrayObjetos.Item(7).Visible = False
            End If
            ' Pestadopuente 1 or 2 asks the block at the end to load puente.bmp or puente2.bmp;
            ' that block then sets it to 3 so the file is read only once per change.
            If TimeObjArray = 2 Then
                Pestadopuente = 1
            End If


            If TimeObjArray = 50 Then
                Pestadopuente = 2
            End If

            ' While the bridge is up (before step 60), a hero whose top is between -68 and -60 and
            ' whose left is between 78 and 402 is held at -68, standing on it; from step 60 he is
            ' no longer caught.
            If TimeObjArray < 60 And Tbruce >= -68 And Tbruce <= -60 And Lbruce >= 78 And Lbruce <= 402 Then
                Tbruce = -68
            End If


            ' Reappearing also sets state 2, so the returning bridge shows puente2.bmp rather than
            ' puente.bmp.
            If TimeObjArray = 200 Then
                Pestadopuente = 2
                MyControlArrayObjetos.Item(0).Visible = True
                MyControlArrayObjetos.Item(1).Visible = True
                MyControlArrayObjetos.Item(2).Visible = True
                MyControlArrayObjetos.Item(3).Visible = True
                MyControlArrayObjetos.Item(4).Visible = True
                MyControlArrayObjetos.Item(5).Visible = True
                MyControlArrayObjetos.Item(6).Visible = True
                MyControlArrayObjetos.Item(7).Visible = True

            End If
            ' Checked after the 200 step, so the call reaching 210 resets to 1 and the next call
            ' is 2, loading puente.bmp again. A full cycle is 209 calls: visible for steps 2 to 59
            ' and 200 to 210, hidden for the 140 calls from 60 to 199.
            If TimeObjArray >= 210 Then TimeObjArray = 1


            If Pestadopuente = 1 Or Pestadopuente = 2 Then
                Dim ITEMpuente As Bitmap
                Dim LOCpuente As String = APPpath & "graficos/puente2.bmp"
                If Pestadopuente = 1 Then
                    LOCpuente = APPpath & "graficos/puente.bmp"
                End If
                ' The file image is copied into a new Bitmap with magenta made transparent, and
                ' that one Bitmap object is assigned to items 0 to 5.
                ITEMpuente = New Bitmap(System.Drawing.Bitmap.FromFile(LOCpuente, False))
                ITEMpuente.MakeTransparent(Color.Magenta)
                MyControlArrayObjetos.Item(0).BackgroundImage = ITEMpuente
                MyControlArrayObjetos.Item(1).BackgroundImage = ITEMpuente
                MyControlArrayObjetos.Item(2).BackgroundImage = ITEMpuente
                MyControlArrayObjetos.Item(3).BackgroundImage = ITEMpuente
                MyControlArrayObjetos.Item(4).BackgroundImage = ITEMpuente
                MyControlArrayObjetos.Item(5).BackgroundImage = ITEMpuente
                ITEMpuente = Nothing
                Pestadopuente = 3
            End If

        End If



    End Sub
    ''' <summary>
    ''' Paints one decoration sprite onto a panel for phases 18 to 20. It works only while
    ''' objetospintados is False; each call bumps the shared ObjetosaPintar, and the call that
    ''' brings it to ObjetoPintado sets the flag, which also stops ObjetosParedes from painting
    ''' until borrarpared clears it. In phases 18 and 19 ObjetoPintado equals the number of calls in
    ''' the case, so from a count of 0 each panel there is painted once on the first pass.
    ''' </summary>
    Private Sub ObjetosFinal(ByVal imagen1 As String, ByVal posicionX As Int16, ByVal posicionY As Int16, ByVal OBJdeco1 As Panel, ByVal ObjetoPintado As Int16, ByVal espejo As Boolean)
        Dim IMG1 As Bitmap
        Dim IMG2 As Bitmap
        Dim grafico As Graphics
        If Not objetospintados Then
            Dim ARCHIVO1 As String = APPpath & "graficos/" & imagen1

            IMG1 = New Bitmap(System.Drawing.Bitmap.FromFile(ARCHIVO1, False))
            IMG1.MakeTransparent(Color.Magenta)

            If espejo = True Then
                ' Mirroring left to right lets one file give the facing window pairs, such as
                ' Decorado28 and Decorado26 in phase 18.
                IMG1.RotateFlip(RotateFlipType.RotateNoneFlipX)
            End If


            ' The panel's current image is copied, drawn on and put back, so sprites build up on a
            ' panel: in phase 19 Decorado30 gets a mirrored window and then a column on top of it.
            IMG2 = New Bitmap(OBJdeco1.BackgroundImage)
            IMG2.MakeTransparent(Color.Magenta)
            grafico = Graphics.FromImage(IMG2)
            ' The sprite always starts at the panel's left edge; only the vertical offset
            ' positions it.
            grafico.DrawImage(IMG1, 0, posicionY)
            grafico.Dispose()
            OBJdeco1.BackgroundImage = IMG2
            ObjetosaPintar += 1
            If ObjetosaPintar >= ObjetoPintado Then
                objetospintados = True
            End If
        End If

    End Sub
    ''' <summary>
    ''' Builds one frame of the final boss for FASE below 21: it draws the chosen sprite onto a copy
    ''' of hostimagen at the current position, then moves the boss for the next call, so the drawn
    ''' image is one step behind the new coordinates. Movement takes one of four modes, checked in
    ''' order: advancing right, knockback after a kick, sinking when out of life, or idle bobbing.
    ''' </summary>
    Private Function BichoFinal(ByVal hostimagen As System.Drawing.Image, ByVal decoradoRefresco As Panel)
        Dim IMG2 As Bitmap
        Dim grafico As Graphics
        Dim imagen As String
        If FASE < 21 Then
            ' ContBichoFinal picks the sprite: values 1 to 14 give in1.bmp and 15 to 30 give
            ' in0.bmp, and 30 wraps to 0, so each 30-call cycle shows in1 for 14 calls and in0 for
            ' 16.
            ContBichoFinal += 1
            If ContBichoFinal >= 15 Then
                imagen = "in0.bmp"
            End If
            If ContBichoFinal < 15 Then
                imagen = "in1.bmp"
            End If
            If ContBichoFinal >= 30 Then
                ContBichoFinal = 0
            End If

            Dim ARCHIVO1 As String = APPpath & "graficos/" & imagen

            Dim IMG1pintar As Bitmap
            IMG1pintar = New Bitmap(System.Drawing.Bitmap.FromFile(ARCHIVO1, False))
            IMG1pintar.MakeTransparent(Color.Magenta)

            IMG2 = New Bitmap(hostimagen)
            IMG2.MakeTransparent(Color.Magenta)
            grafico = Graphics.FromImage(IMG2)

            ' The boss is drawn at LbichoFinal, 40 + TbichoFinal on a copy, so hostimagen keeps
            ' its own pixels.
            grafico.DrawImage(IMG1pintar, 0 + LbichoFinal, 40 + TbichoFinal)
            grafico.Dispose()

            ' Only in phases 18 and 19, while SFASE is not 19, Bruce reaching 400 makes the boss
            ' move right 1 px per call, up to 100; kicks are not checked in this mode.
            If (FASE = 18 Or FASE = 19) And Lbruce >= 400 And SFASE <> 19 Then
                LbichoFinal += 1
                If LbichoFinal >= 100 Then
                    LbichoFinal = 100
                End If
            Else


                ' A hit needs the hero 540 to 580 px right of the boss, his top within
                ' TbichoFinal..TbichoFinal+48, and a kick. KObichofinal blocks further hits until
                ' the knockback ends.
                If Lbruce >= LbichoFinal + 540 And Lbruce <= LbichoFinal + 580 And Tbruce >= TbichoFinal And Tbruce <= TbichoFinal + 48 And patada = True And KObichofinal = False Then
                    playsonido(14)
                    ' VidaBichoFinal counts the hits left; at 0 the branch below switches from
                    ' knockback to the sinking sequence.
                    VidaBichoFinal -= 1
                    KObichofinal = True
                End If
                If KObichofinal = True Then
                    If VidaBichoFinal > 0 Then
                        ' Each knockback call pushes the boss 5 px right; from 0 it reaches 60
                        ' after 12 calls, and sound 20 plays at 40 and again at 45, but only once
                        ' if the start is not a multiple of 5, e.g. at 41.
                        LbichoFinal += 5
                        If LbichoFinal >= 40 And LbichoFinal <= 45 Then
                            playsonido(20)
                        End If
                        ' The knockback ends only once the boss is at 60 or more and patada is
                        ' False, so a kick still held keeps pushing him 5 px a call.
                        If LbichoFinal >= 60 And patada = False Then
                            KObichofinal = False
                        End If
                    Else

                        ' With no life left, TbichoFinal grows 1 px per call and the sprite sinks;
                        ' KObichofinal stays True, so this branch repeats. Sound 20 plays at 30,
                        ' 40 and so on up to 110, and 150 marks the boss dead: from a height of 0
                        ' that takes 150 calls and nine sounds.
                        If TbichoFinal = 80 Or TbichoFinal = 90 Or TbichoFinal = 100 Or TbichoFinal = 110 Or TbichoFinal = 40 Or TbichoFinal = 30 Or TbichoFinal = 50 Or TbichoFinal = 60 Or TbichoFinal = 70 Then
                            playsonido(20)
                        End If
                        TbichoFinal += 1

                        If TbichoFinal >= 150 Then
                            BichoFinalMuerto = True
                        End If
                    End If
                Else

                    ' Idle movement bobs vertically between 0 and 50 and drifts horizontally
                    ' between 0 and 10. After a knockback LbichoFinal is at least 60, so the boss
                    ' walks back 1 px per call, taking 60 calls from 60 to 0.
                    If LbichoFinal >= 10 Then Ltopebichofinal = False
                    If Ttopebichofinal = True Then TbichoFinal += 1
                    If Ttopebichofinal = False Then TbichoFinal -= 1
                    If TbichoFinal >= 50 Then Ttopebichofinal = False
                    If TbichoFinal <= 0 Then Ttopebichofinal = True

                    If Ltopebichofinal = True Then LbichoFinal += 1
                    If Ltopebichofinal = False Then LbichoFinal -= 1
                    If LbichoFinal <= 0 Then Ltopebichofinal = True
                End If
            End If

            ' Returned only inside the FASE check; for FASE 21 or more the function ends without a
            ' value and gives Nothing.
            Return IMG2
        End If
    End Function
    ''' <summary>
    ''' Paints a wall or gate sprite under the same once-per-pass rule as ObjetosFinal, then blocks
    ''' Bruce, Sumo and Ninja on every call. The wall column is x = posicionX * 40; a character
    ''' whose top lies from posicionY - 40 to posicionY + 90 is pushed out of two 11 px bands,
    ''' x-12..x-2 (set to x-2) and x-50..x-40 (set to x-50).
    ''' </summary>
    Private Sub ObjetosParedes(ByVal imagen1 As String, ByVal posicionX As Int16, ByVal posicionY As Int16, ByVal OBJdeco1 As Panel, ByVal ObjetoPintado As Int16)
        Dim IMG1 As Bitmap
        Dim IMG2 As Bitmap
        Dim grafico As Graphics


        If Not objetospintados Then
            Dim ARCHIVO1 As String = APPpath & "graficos/" & imagen1

            IMG1 = New Bitmap(System.Drawing.Bitmap.FromFile(ARCHIVO1, False))
            IMG1.MakeTransparent(Color.Magenta)

            ' Drawn on a copy of the panel image and put back, as in ObjetosFinal, at the panel's
            ' left edge.
            IMG2 = New Bitmap(OBJdeco1.BackgroundImage)
            IMG2.MakeTransparent(Color.Magenta)
            grafico = Graphics.FromImage(IMG2)
            grafico.DrawImage(IMG1, 0, posicionY)
            grafico.Dispose()
            OBJdeco1.BackgroundImage = IMG2
            ObjetosaPintar += 1
            If ObjetosaPintar >= ObjetoPintado Then
                objetospintados = True
            End If
        End If

        ' Columns above 16 are moved back by 16 and lifted 174 px, after painting, so the sprite
        ' keeps the original posicionY. Example: (29, -7) in phase 6 becomes column 13 at -181,
        ' giving x = 520, bands 508..518 and 470..480, and tops from -221 to -91. Column 16 itself
        ' is not shifted.
        If posicionX > 16 Then
            posicionY -= 174
            posicionX -= 16
        End If

        ' A step that lands inside a band stops at the wall's outside edge: with (15, 63) in phase
        ' 3, x = 600, so Bruce coming from the right stops at 598 and from the left at 550, for
        ' tops 23 to 153.
        If Lbruce >= (posicionX * 40) - 12 And Lbruce <= (posicionX * 40) - 2 And Tbruce >= posicionY - 40 And Tbruce <= posicionY + 90 Then 'derecha
            Lbruce = (posicionX * 40) - 2
        End If
        If Lbruce >= (posicionX * 40) - 50 And Lbruce <= (posicionX * 40) - 40 And Tbruce >= posicionY - 40 And Tbruce <= posicionY + 90 Then 'izquierda
            Lbruce = (posicionX * 40) - 50
        End If

        ' Sumo and Ninja use the same two bands and vertical range as Bruce.
        If Lsumo >= (posicionX * 40) - 12 And Lsumo <= (posicionX * 40) - 2 And Tsumo >= posicionY - 40 And Tsumo <= posicionY + 90 Then 'derecha
            Lsumo = (posicionX * 40) - 2
        End If
        If Lsumo >= (posicionX * 40) - 50 And Lsumo <= (posicionX * 40) - 40 And Tsumo >= posicionY - 40 And Tsumo <= posicionY + 90 Then 'izquierda
            Lsumo = (posicionX * 40) - 50
        End If

        If Lninja >= (posicionX * 40) - 12 And Lninja <= (posicionX * 40) - 2 And Tninja >= posicionY - 40 And Tninja <= posicionY + 90 Then 'derecha
            Lninja = (posicionX * 40) - 2
        End If
        If Lninja >= (posicionX * 40) - 50 And Lninja <= (posicionX * 40) - 40 And Tninja >= posicionY - 40 And Tninja <= posicionY + 90 Then 'izquierda
            Lninja = (posicionX * 40) - 50
        End If


    End Sub
    ''' <summary>
    ''' Opens a passage: FarolasCogidas moves to Num_Farolas, past the guards in ObjetosFASES, so
    ''' that wall is no longer painted or blocking. It also adds 500 to GrabaPuntos and clears
    ''' objetospintados so the remaining walls can be painted again. It then reloads the phase with
    ''' cargarFase and plays sound 12.
    ''' </summary>
    Private Sub borrarpared(ByVal Num_Farolas As Int16, ByVal Fase_ACT As ImageList)
        FarolasCogidas = Num_Farolas
        GrabaPuntos += 500
        objetospintados = False
        cargarFase(Fase_ACT)
        playsonido(12)
    End Sub

    ''' <summary>
    ''' Each wall is tied to a FarolasCogidas limit: it is painted and blocks while the count is
    ''' below the limit, and when the count equals it borrarpared moves the count to a new value.
    ''' Phases with no Case, such as 17, do nothing beyond the memory collection.
    ''' </summary>
    Private Sub ObjetosFASES(ByVal fase As Int16)
        ReciclarMemoria()
        Select Case fase
            Case 1

            Case 2
                'posicion suelo
                If FarolasCogidas < 22 Then
                    ObjetosSuelos("cuerda1.bmp", "cuerda2.bmp", "cuerda3.bmp", 700, 120, Decorado7, Decorado8, Decorado9)

                End If
                ' At 22 the count jumps to 100, ending the guard above.
                If FarolasCogidas = 22 Then
                    borrarpared(100, Fase2)
                End If
                'end posicion suelo
            Case 3
                If FarolasCogidas < 358 Then
                    ObjetosParedes("cancilla.bmp", 15, 63, Decorado16, 1)

                End If

                ' Any of 358, 359 or 360 opens the gate, each moving the count to 400.
                If FarolasCogidas = 358 Then
                    borrarpared(400, Fase3)
                End If
                If FarolasCogidas = 359 Then
                    borrarpared(400, Fase3)
                End If
                If FarolasCogidas = 360 Then
                    borrarpared(400, Fase3)
                End If
            Case 4
                If FarolasCogidas < 106 Then
                    ObjetosParedes("murocueva.bmp", 9, 60, Decorado10, 2)
                End If
                If FarolasCogidas < 110 Then
                    ObjetosParedes("murocueva.bmp", 0, 60, Decorado1, 2)
                End If


                ' At 106 the count becomes 107, removing the first wall (limit 106) but not the
                ' second (limit 110); at 109 it becomes 200 and the second wall goes too.
                If FarolasCogidas = 106 Then
                    borrarpared(107, Fase4)

                End If
                If FarolasCogidas = 109 Then
                    borrarpared(200, Fase4)

                End If
                'End de posicion pared cueva
            Case 5
                If FarolasCogidas < 202 Then
                    ObjetosParedes("murocueva.bmp", 4, 40, Decorado5, 1)
                End If


                If FarolasCogidas = 202 Then
                    borrarpared(300, Fase5)
                End If
                'Posicionpared cueva fase 5
            Case 6

                ' The wall on Decorado30 lasts until 305 and the other three until 312;
                ' ObjetoPintado 4 matches the four walls painted on the first pass.
                If FarolasCogidas < 305 Then
                    ObjetosParedes("murocueva.bmp", 29, -7, Decorado30, 4)
                End If
                If FarolasCogidas < 312 Then
                    ObjetosParedes("murocueva.bmp", 31, 40, Decorado32, 4)
                End If

                If FarolasCogidas < 312 Then
                    ObjetosParedes("murocueva.bmp", 31, 90, Decorado32, 4)
                End If
                If FarolasCogidas < 312 Then
                    ObjetosParedes("murocueva.bmp", 15, -80, Decorado16, 4)
                End If


                If FarolasCogidas = 305 Then
                    borrarpared(306, Fase6)
                End If
                If FarolasCogidas = 312 Then
                    borrarpared(320, Fase6)
                End If
                'Posicion de cueva fase 6
            Case 7
                ' Five walls with limits 322, 324, 327, 329 and 334; each opening moves the count
                ' one past its limit, e.g. 324 to 325, which removes that wall while the later
                ' ones stay.
                If FarolasCogidas < 322 Then
                    ObjetosParedes("murocueva.bmp", 0, 70, Decorado1, 5)
                End If
                If FarolasCogidas < 324 Then
                    ObjetosParedes("murocueva.bmp", 6, -35, Decorado7, 5)
                End If
                If FarolasCogidas < 327 Then
                    ObjetosParedes("murocueva.bmp", 10, -35, Decorado11, 5)
                End If

                If FarolasCogidas < 329 Then
                    ObjetosParedes("murocueva2.bmp", 15, 70, Decorado16, 5)
                End If
                If FarolasCogidas < 334 Then
                    ObjetosParedes("murocueva.bmp", 31, 0, Decorado32, 5)
                End If
                ' Until the last wall opens, Bruce is also held at 550 when his top is at -80 or
                ' less.
                If FarolasCogidas < 334 And Lbruce >= 550 And Tbruce <= (-80) Then
                    Lbruce = 550
                End If
                If FarolasCogidas = 322 Then
                    borrarpared(323, Fase7)
                End If
                If FarolasCogidas = 324 Then
                    borrarpared(325, Fase7)
                End If
                If FarolasCogidas = 327 Then
                    borrarpared(328, Fase7)
                End If
                If FarolasCogidas = 329 Then
                    borrarpared(330, Fase7)
                End If
                If FarolasCogidas = 334 Then
                    borrarpared(335, Fase7)
                End If

            Case 8
                If FarolasCogidas < 336 Then
                    ObjetosParedes("murocueva.bmp", 9, -46, Decorado10, 2)
                End If

                If FarolasCogidas = 336 Then
                    borrarpared(337, Fase8)
                End If


                ' The ceiling spikes stay while the count is below 339; opening the wall moves it
                ' only to 337, so the spikes last until 339 moves it to 350.
                If FarolasCogidas < 339 Then
                    ObjetosTecho("pinchos.bmp", "pinchos.bmp", -170, Decorado31, Decorado32)
                End If


                If FarolasCogidas = 339 Then
                    borrarpared(350, Fase8)
                End If
            Case 9
                ' Both walls share the limit 357; column 16 is not shifted by ObjetosParedes, so
                ' that wall sits at x = 640.
                If FarolasCogidas < 357 Then ObjetosParedes("murocueva.bmp", 16, 100, Decorado17, 2)
                If FarolasCogidas < 357 Then ObjetosParedes("murocueva.bmp", 0, -80, Decorado1, 2)

                If FarolasCogidas = 357 Then
                    borrarpared(358, Fase9)
                End If

            Case 10
                If FarolasCogidas < 401 Then
                    ObjetosParedes("cancilla.bmp", 15, 63, Decorado16, 3)
                End If

                If FarolasCogidas < 401 Then
                    ObjetosParedes("cancilla.bmp", 15, 0, Decorado16, 3)
                End If

                If FarolasCogidas < 401 Then
                    ObjetosParedes("cancilla.bmp", 31, 160, Decorado32, 3)
                End If

                If FarolasCogidas = 401 Then
                    borrarpared(402, Fase10)
                End If

                ' The bridge runs on every phase-10 call, whether or not the gates are open.
                ObjetoPuente()
            Case 11
                If FarolasCogidas < 405 Then
                    ObjetosParedes("paloscastillo.bmp", 31, 36, Decorado32, 1)
                End If
                If FarolasCogidas = 405 Then
                    borrarpared(406, Fase11)
                End If
            Case 12
                If FarolasCogidas < 415 Then
                    ObjetosParedes("paloscastillou.bmp", 6, 0, Decorado7, 2)
                End If
                If FarolasCogidas < 415 Then
                    ObjetosParedes("paloscastillou.bmp", 6, 45, Decorado7, 2)
                End If
                If FarolasCogidas = 415 Then
                    borrarpared(500, Fase12)
                End If
            Case 13
                If FarolasCogidas < 410 Then
                    ObjetosParedes("paloscastillou.bmp", 0, -38, Decorado1, 2)
                End If
                If FarolasCogidas < 410 Then
                    ObjetosParedes("paloscastillou.bmp", 16, 125, Decorado17, 2)
                End If
                If FarolasCogidas = 410 Then
                    borrarpared(411, Fase13)
                End If
            Case 14
                If FarolasCogidas < 503 Then
                    ObjetosParedes("paloscastillou.bmp", 0, -38, Decorado1, 2)
                End If
                If FarolasCogidas < 503 Then
                    ObjetosParedes("paloscastillou.bmp", 17, 125, Decorado17, 2)
                End If
                If FarolasCogidas = 503 Then
                    borrarpared(504, Fase14)
                End If
            Case 15
                ' Phase 15 has no walls; it sets the count to 600 on every call, below phase 16's
                ' limits of 602, 605 and 608.
                FarolasCogidas = 600
            Case 16
                ' Five posts with ObjetoPintado 5; the post on Decorado23 goes at 602 and the one
                ' on Decorado26 at 605, and at 608 the last three go together.
                If FarolasCogidas < 602 Then
                    ObjetosParedes("palotorre.bmp", 22, 0, Decorado23, 5)
                End If
                If FarolasCogidas < 605 Then
                    ObjetosParedes("palotorre.bmp", 25, 0, Decorado26, 5)
                End If
                If FarolasCogidas < 608 Then
                    ObjetosParedes("palotorre.bmp", 15, -10, Decorado16, 5)
                End If

                If FarolasCogidas < 608 Then
                    ObjetosParedes("palotorre.bmp", 31, 75, Decorado32, 5)
                End If
                If FarolasCogidas < 608 Then
                    ObjetosParedes("palotorre.bmp", 31, 120, Decorado32, 5)

                End If

                If FarolasCogidas = 602 Then
                    borrarpared(603, Fase16)
                End If
                If FarolasCogidas = 605 Then
                    borrarpared(606, Fase16)
                End If
                If FarolasCogidas = 608 Then
                    borrarpared(609, Fase16)
                End If
            Case 18

                ' Phases 18 to 20 only decorate and block nothing; ObjetoPintado is one shared
                ' limit for all the calls in the case.
                ObjetosFinal("vidriera.bmp", 4, 30, Decorado28, 8, True)
                ObjetosFinal("vidriera.bmp", 4, 30, Decorado26, 8, False)
                ObjetosFinal("colum.bmp", 0, -36, Decorado6, 8, False)
                ObjetosFinal("colum.bmp", 0, 0, Decorado22, 8, False)
                ObjetosFinal("colum.bmp", 0, -36, Decorado14, 8, False)
                ObjetosFinal("colum.bmp", 0, 0, Decorado30, 8, False)
                ObjetosFinal("colum.bmp", 0, -36, Decorado16, 8, False)
                ObjetosFinal("colum.bmp", 0, 0, Decorado32, 8, False)
            Case 19
                ObjetosFinal("vidriera.bmp", 4, 30, Decorado30, 15, True)
                ObjetosFinal("vidriera.bmp", 4, 30, Decorado25, 15, False)
                ObjetosFinal("vidriera.bmp", 4, 30, Decorado20, 15, False)
                ObjetosFinal("colum.bmp", 0, -36, Decorado6, 15, False)
                ObjetosFinal("colum.bmp", 0, 0, Decorado22, 15, False)
                ObjetosFinal("colum.bmp", 0, -36, Decorado12, 15, False)
                ObjetosFinal("colum.bmp", 0, 0, Decorado28, 15, False)
                ObjetosFinal("colum.bmp", 0, -36, Decorado14, 15, False)
                ObjetosFinal("colum.bmp", 0, 0, Decorado30, 15, False)
                ObjetosFinal("colum.bmp", 0, -36, Decorado16, 15, False)
                ObjetosFinal("colum.bmp", 0, 0, Decorado32, 15, False)
                ObjetosFinal("colum.bmp", 0, -36, Decorado2, 15, False)
                ObjetosFinal("colum.bmp", 0, 0, Decorado18, 15, False)
                ObjetosFinal("colum.bmp", 0, -36, Decorado4, 15, False)
                ObjetosFinal("colum.bmp", 0, 0, Decorado20, 15, False)


            Case 20
                ObjetosFinal("vidriera.bmp", 4, 30, Decorado29, 12, False)
                ObjetosFinal("vidriera.bmp", 4, 30, Decorado28, 12, True)
                ObjetosFinal("cancilla.bmp", 5, 30, Decorado21, 12, False)
                ObjetosFinal("vidriera.bmp", 4, 30, Decorado25, 12, False)
                ObjetosFinal("vidriera.bmp", 4, 30, Decorado24, 12, True)
                ObjetosFinal("colum.bmp", 0, -36, Decorado2, 12, False)
                ObjetosFinal("colum.bmp", 0, 0, Decorado18, 12, False)
                ObjetosFinal("colum.bmp", 0, -36, Decorado4, 12, False)
                ObjetosFinal("colum.bmp", 0, 0, Decorado20, 12, False)
                ObjetosFinal("colum.bmp", 0, -36, Decorado16, 12, False)
                ObjetosFinal("colum.bmp", 0, 0, Decorado32, 12, False)

        End Select

    End Sub
    ''' <summary>
    ''' Frees the bitmap copies that each frame leaves behind.
    ''' </summary>
    Private Sub ReciclarMemoria()
        GC.Collect()
    End Sub
    ''' <summary>
    ''' Flashes goo.bmp over an image on a 20-call cycle kept by ctObjeto: calls 5 to 15 return a
    ''' copy with the sprite at (0, 0), with sound 13 on call 5, and the others return the image
    ''' unchanged. Call 16 puts the unchanged image on PanelRefresco, and 20 wraps the counter to 0.
    ''' </summary>
    Private Function ObjetoGO(ByVal OBJdecorado As System.Drawing.Image, ByVal PanelRefresco As Panel)


        ctObjeto += 1
        If ctObjeto >= 5 And ctObjeto <= 15 Then
            Dim ITEMgo As Bitmap
            Dim IMGgo As Bitmap
            Dim LOCgo As String = APPpath & "graficos/goo.bmp"
            ITEMgo = New Bitmap(System.Drawing.Bitmap.FromFile(LOCgo, False))
            ITEMgo.MakeTransparent(Color.Magenta)
            ' The copy is drawn on with its white made transparent, not the caller's image, so the
            ' flash ends as soon as calls stop returning it.
            IMGgo = New Bitmap(OBJdecorado)

            IMGgo.MakeTransparent(Color.White)
            Dim grafico As Graphics

            grafico = Graphics.FromImage(IMGgo)
            grafico.DrawImage(ITEMgo, 0, 0)
            grafico.Dispose()
            LOCgo = Nothing
            ITEMgo = Nothing
            OBJdecorado = IMGgo
            If ctObjeto = 5 Then
                playsonido(13)
            End If
        End If

        If ctObjeto = 16 Then
            PanelRefresco.BackgroundImage = OBJdecorado
        End If
        If ctObjeto >= 20 Then
            ctObjeto = 0
        End If

        Return OBJdecorado
    End Function
    ''' <summary>
    ''' Takes a life through RestarVida; only when none remain does it end the game and draw the
    ''' game-over picture, placing G_O1 to G_O7 at y 120 on Decorado22 to Decorado28 in that order.
    ''' Each piece goes onto a copy of its panel's image, with white made transparent in the copy
    ''' and magenta in the piece.
    ''' </summary>
    Private Sub ObjetoGAMEOVER()

        If RestarVida() = True Then


            BorrarArrayObjetos()
            BorrarArrayFarolas()
            GameOverActivo = True
            FinalizarJuego()
            Dim IMG1 As Bitmap
            Dim IMG2 As Bitmap
            Dim grafico As Graphics

            Dim ITEMgo As Bitmap


            Dim IMG3 As Bitmap
            Dim grafico3 As Graphics
            Dim ARCHIVOgo1 As String = APPpath & "graficos/G_O1.bmp"


            ITEMgo = New Bitmap(System.Drawing.Bitmap.FromFile(ARCHIVOgo1, False))
            ITEMgo.MakeTransparent(Color.Magenta)


            IMG1 = New Bitmap(Decorado22.BackgroundImage)
            IMG1.MakeTransparent(Color.White)
            grafico = Graphics.FromImage(IMG1)
            grafico.DrawImage(ITEMgo, 0, 120)
            Decorado22.BackgroundImage = IMG1
            grafico.Dispose()
            ARCHIVOgo1 = Nothing


            '2
            Dim ARCHIVOgo2 As String = APPpath & "graficos/G_O2.bmp"


            ITEMgo = New Bitmap(System.Drawing.Bitmap.FromFile(ARCHIVOgo2, False))
            ITEMgo.MakeTransparent(Color.Magenta)


            IMG2 = New Bitmap(Decorado23.BackgroundImage)
            IMG2.MakeTransparent(Color.White)
            grafico = Graphics.FromImage(IMG2)
            grafico.DrawImage(ITEMgo, 0, 120)
            Decorado23.BackgroundImage = IMG2
            grafico.Dispose()
            ARCHIVOgo2 = Nothing

            '3
            Dim ARCHIVOgo3 As String = APPpath & "graficos/G_O3.bmp"


            ITEMgo = New Bitmap(System.Drawing.Bitmap.FromFile(ARCHIVOgo3, False))
            ITEMgo.MakeTransparent(Color.Magenta)


            IMG3 = New Bitmap(Decorado24.BackgroundImage)
            IMG3.MakeTransparent(Color.White)
            grafico3 = Graphics.FromImage(IMG3)
            grafico3.DrawImage(ITEMgo, 0, 120)
            Decorado24.BackgroundImage = IMG3
            grafico3.Dispose()
            ARCHIVOgo3 = Nothing

            Dim IMG4 As Bitmap
            Dim grafico4 As Graphics
            '4
            Dim ARCHIVOgo4 As String = APPpath & "graficos/G_O4.bmp"


            ITEMgo = New Bitmap(System.Drawing.Bitmap.FromFile(ARCHIVOgo4, False))
            ITEMgo.MakeTransparent(Color.Magenta)


            IMG4 = New Bitmap(Decorado25.BackgroundImage)
            IMG4.MakeTransparent(Color.White)
            grafico4 = Graphics.FromImage(IMG4)
            grafico4.DrawImage(ITEMgo, 0, 120)
            Decorado25.BackgroundImage = IMG4
            grafico4.Dispose()
            ARCHIVOgo4 = Nothing

            Dim IMG5 As Bitmap
            Dim grafico5 As Graphics
            '5
            Dim ARCHIVOgo5 As String = APPpath & "graficos/G_O5.bmp"


            ITEMgo = New Bitmap(System.Drawing.Bitmap.FromFile(ARCHIVOgo5, False))
            ITEMgo.MakeTransparent(Color.Magenta)


            IMG5 = New Bitmap(Decorado26.BackgroundImage)
            IMG5.MakeTransparent(Color.White)
            grafico5 = Graphics.FromImage(IMG5)
            grafico5.DrawImage(ITEMgo, 0, 120)
            Decorado26.BackgroundImage = IMG5
            grafico5.Dispose()
            ARCHIVOgo5 = Nothing

            Dim IMG6 As Bitmap
            Dim grafico6 As Graphics
            '6
            Dim ARCHIVOgo6 As String = APPpath & "graficos/G_O6.bmp"


            ITEMgo = New Bitmap(System.Drawing.Bitmap.FromFile(ARCHIVOgo6, False))
            ITEMgo.MakeTransparent(Color.Magenta)


            IMG6 = New Bitmap(Decorado27.BackgroundImage)
            IMG6.MakeTransparent(Color.White)
            grafico6 = Graphics.FromImage(IMG6)
            grafico6.DrawImage(ITEMgo, 0, 120)
            Decorado27.BackgroundImage = IMG6
            grafico6.Dispose()
            ARCHIVOgo6 = Nothing

            Dim IMG7 As Bitmap
            Dim grafico7 As Graphics
            '7
            Dim ARCHIVOgo7 As String = APPpath & "graficos/G_O7.bmp"


            ITEMgo = New Bitmap(System.Drawing.Bitmap.FromFile(ARCHIVOgo7, False))
            ITEMgo.MakeTransparent(Color.Magenta)


            IMG7 = New Bitmap(Decorado28.BackgroundImage)
            IMG7.MakeTransparent(Color.White)
            grafico7 = Graphics.FromImage(IMG7)
            grafico7.DrawImage(ITEMgo, 0, 120)
            Decorado28.BackgroundImage = IMG7
            grafico7.Dispose()
            ARCHIVOgo7 = Nothing
            Canciones(4)

            Dim i, j As Int16
            ' The empty nested loop makes 10,000 × 10,000 = 100,000,000 passes on the calling
            ' thread after Canciones(4), holding the finished screen for a time that depends on
            ' processor speed; 10000 fits within Int16's limit of 32767.
            For i = 1 To 10000 Step 1
                For j = 1 To 10000 Step 1

                Next
            Next

        End If

    End Sub

    ''' <summary>
    ''' Takes a life. With one left Bruce revives at BrucePosX, BrucePosY and it returns False;
    ''' with none it asks for the game-over song and returns True.
    ''' </summary>
    Private Function RestarVida() As Boolean
        ' Any count still above zero after the decrement revives Bruce. The icons show Vidas - 1:
        ' going from 3 to 2 hides vida3 and vida2 and keeps vida1, and going from 1 to 0 hides all
        ' three and returns True.
        Vidas -= 1
        vida3.Visible = Vidas > 3
        vida2.Visible = Vidas > 2
        vida1.Visible = Vidas > 1
        If Vidas > 0 Then
            BruceResucitado = True
            GameOver = False
            Return False
        End If
        SonarCancion = 4
        Return True
    End Function

End Class
