' Runs the per-frame logic for hazards that sweep across the stage, for the player's punch and
' kick, for choosing the sprites of the player and the two enemies, and for enemy respawn and
' energy regeneration. Each hazard function advances its own shared position field and tests it
' against the player's position Lbruce/Tbruce. It then returns either the image it was given or a
' new copy with the hazard drawn on top. Hits on the player go through BruceDano; KoBruce then
' cancels attacks in BrucePunoPAtada and freezes animaBruce. Player hits on enemies are resolved
' in damage, whose KO flags and energy values Refresco reads when regenerating, and FASE selects
' per-stage geometry, speed and sprites throughout.
Partial Public Class FormJuego
    Inherits System.Windows.Forms.Form
#Region "rodillo z"


    ''' <summary>
    ''' Advances the first hazard, checks it against the player and returns the tile image with the
    ''' hazard drawn when it overlaps this tile. longitud = 40 * xN is the tile's left edge, and the
    ''' hazard is drawn at lrodillo - longitud inside the tile. The position moves on every call
    ''' whatever xN is, so its speed per frame grows with the number of calls made per frame. xN
    ''' must stay at or below 819 for 40 * xN to fit Int16.
    ''' </summary>
    Private Function RodilloOBJ(ByVal TempDecoradoX As System.Drawing.Image, ByVal xN As Int16) As Object
        Dim AltoY As Int16
        Dim TEMP As System.Drawing.Bitmap
        Dim ELRODILLO As Int16
        Dim longitud As Int16 = 0
        ' And binds tighter than Or, so this reads (FASE 8 with FarolasCogidas at least 334) or
        ' FASE 20, and both sides are always evaluated. In those cases the hazard travels
        ' leftward, otherwise rightward.
        If (FASE = 8 And FarolasCogidas >= 334 Or FASE = 20) Then
            If FASE = 20 Then
                ' Stage 20 moves a quarter unit per call, four times slower than the other
                ' leftward case.
                lrodillo = lrodillo - 0.25
            Else
                lrodillo = lrodillo - 1
            End If

            ' Leftward travel wraps from 0 back to the right end at 620.
            If lrodillo <= 0 Then
                lrodillo = 620

            End If

        Else
            ' Rightward travel is 1 per call, or 1.4 in stage 15 once the extra 0.4 below is
            ' added.
            lrodillo = lrodillo + 1
            If FASE = 15 Then
                lrodillo = lrodillo + 0.4

            End If
            ' Rightward travel wraps from 620 back to 0, so the track is 620 units long in both
            ' directions.
            If lrodillo >= 620 Then
                lrodillo = 0

            End If

        End If
        ' The chain leaves ctarodillo at the 1-based column number xN + 1, capped at 15: for xN =
        ' 3, longitud = 120 passes the tests up to 120 and leaves 4. A negative xN leaves
        ' ctarodillo unchanged.
        longitud = 40 * xN
        If longitud >= 0 Then
            ctarodillo = 1

        End If
        If longitud >= 40 Then
            ctarodillo = 2

        End If
        If longitud >= 80 Then
            ctarodillo = 3

        End If
        If longitud >= 120 Then
            ctarodillo = 4

        End If
        If longitud >= 160 Then
            ctarodillo = 5

        End If
        If longitud >= 200 Then
            ctarodillo = 6

        End If
        If longitud >= 240 Then
            ctarodillo = 7

        End If
        If longitud >= 280 Then
            ctarodillo = 8

        End If
        If longitud >= 320 Then
            ctarodillo = 9

        End If
        If longitud >= 360 Then
            ctarodillo = 10

        End If
        If longitud >= 400 Then
            ctarodillo = 11

        End If
        If longitud >= 440 Then
            ctarodillo = 12

        End If
        If longitud >= 480 Then
            ctarodillo = 13

        End If
        If longitud >= 520 Then
            ctarodillo = 14

        End If
        If longitud >= 560 Then
            ctarodillo = 15

        End If

        ' AltoY is both the drawing row and the centre of the vertical hit band, and ELRODILLO is
        ' the right end of the stretch where the hazard can hurt; stages not overridden below keep
        ' these defaults.
        AltoY = 98
        Dim MoveZ As Int16 = 0
        ELRODILLO = 585
        If FASE = 8 Then
            AltoY = 120
            ELRODILLO = 410

        End If
        If FASE = 15 Then
            AltoY = 127

        End If
        If FASE = 20 Then
            AltoY = 95

        End If
        ' Hit test: the hazard hurts only between 130 and ELRODILLO, must be 40 to 60 units right
        ' of Lbruce, and Tbruce must lie from AltoY - 15 to AltoY + 9. Example in stage 8: AltoY
        ' 120 gives a band of 105 to 129, and lrodillo 300 hits when Lbruce is from 240 to 260.
        If lrodillo >= 130 And lrodillo <= ELRODILLO Then
            If lrodillo - 40 >= Lbruce And lrodillo - 40 <= Lbruce + 20 Then
                If (Tbruce - MoveZ) >= (AltoY - 15) And (Tbruce - MoveZ) <= (AltoY + 9) Then
                    ' In stage 20 a crouching player (abj) passes under the hazard and takes no
                    ' damage.
                    If Not (FASE = 20 And abj = True) Then
                        ' KoBruce is set on any hit, even when energy remains, which freezes
                        ' animaBruce and cancels attacks in BrucePunoPAtada.
                        KoBruce = True
                        If FASE = 20 Then
                            ' In stage 20 the hit also shifts Tbruce by -4, the same step a jump
                            ' uses to rise.
                            Tbruce = Tbruce - 4
                        End If
                        ' Every hit costs 10 energy; stage 17 adds 50 more, 60 in total.
                        BruceDano(10)
                        If FASE = 17 Then
                            BruceDano(50)
                        End If
                    End If

                End If

            End If

        End If

        ' The hazard is drawn only when its offset inside this tile is strictly between -30 and
        ' 60, so a tile whose left edge is 120 shows it for lrodillo between 90 and 180.
        If lrodillo - longitud > -30 And lrodillo - longitud < 60 Then
            ' RodilloAni alternates two frames, five calls each: 0 to 4 picks the first image, 5
            ' to 9 the second. Stage 20 uses the bola images, every other stage the corte images.
            ' The counter only advances on calls where the hazard is drawn.
            If RodilloAni < 5 Then
                If FASE = 20 Then
                    TEMP = bola1
                Else
                    TEMP = corte1
                End If
                Rodillo_EST = False '1ª forma

            End If
            If RodilloAni >= 5 Then
                If FASE = 20 Then
                    TEMP = bola2
                Else
                    TEMP = corte2
                End If
                Rodillo_EST = True '2ª forma

            End If
            RodilloAni = RodilloAni + 1
            If RodilloAni >= 10 Then
                RodilloAni = 0

            End If
            ' Magenta pixels become transparent so only the hazard shape covers the background;
            ' the call changes the shared sprite bitmap itself on every draw.
            TEMP.MakeTransparent(Color.Magenta)

            ' Drawing goes onto a new copy so the passed image stays unchanged; the Graphics is
            ' disposed right after the single draw.
            RodilloOBJ = New Bitmap(TempDecoradoX)
            Dim grafx As System.Drawing.Graphics = Graphics.FromImage(RodilloOBJ)
            grafx.DrawImage(TEMP, lrodillo - longitud, AltoY)
            grafx.Dispose()
        Else
            ' No overlap with this tile: the same image object comes back, with no copy made.
            RodilloOBJ = TempDecoradoX
        End If
    End Function

    ''' <summary>
    ''' Second hazard: always travels rightward 1 unit per call and wraps at 620, with no
    ''' stage-dependent speed. Column numbering into ctarodillo2 and the 40-unit tile offset work as
    ''' in RodilloOBJ.
    ''' </summary>
    Private Function rodillo2OBJ(ByVal TempDecoradoX As System.Drawing.Image, ByVal xN As Int16) As Object
        Dim longitud As Int16 = 0
        lrodillo2 = lrodillo2 + 1
        If lrodillo2 >= 620 Then
            lrodillo2 = 0
        End If
        longitud = 40 * xN
        If longitud >= 0 Then
            ctarodillo2 = 1

        End If
        If longitud >= 40 Then
            ctarodillo2 = 2

        End If
        If longitud >= 80 Then
            ctarodillo2 = 3

        End If
        If longitud >= 120 Then
            ctarodillo2 = 4

        End If
        If longitud >= 160 Then
            ctarodillo2 = 5

        End If
        If longitud >= 200 Then
            ctarodillo2 = 6

        End If
        If longitud >= 240 Then
            ctarodillo2 = 7

        End If
        If longitud >= 280 Then
            ctarodillo2 = 8

        End If
        If longitud >= 320 Then
            ctarodillo2 = 9

        End If
        If longitud >= 360 Then
            ctarodillo2 = 10

        End If
        If longitud >= 400 Then
            ctarodillo2 = 11

        End If
        If longitud >= 440 Then
            ctarodillo2 = 12

        End If
        If longitud >= 480 Then
            ctarodillo2 = 13

        End If
        If longitud >= 520 Then
            ctarodillo2 = 14

        End If
        If longitud >= 560 Then
            ctarodillo2 = 15

        End If

        ' Fixed drawing row 50 and no vertical offset: by default Tbruce must be 35 to 59 to be
        ' hit, while the hazard is between 130 and 545.
        Dim AltoY As Int16 = 50
        Dim MoveZ As Int16 = 0

        Dim ELRODILLO As Int16 = 545

        Dim quitaAND As Int16 = 130

        Dim subar As Int16 = 9
        ' Stage 17 widens the hurting stretch to 0 through 480 and extends the band down to AltoY
        ' + 35, so Tbruce from 35 to 85 is hit.
        If FASE = 17 Then
            quitaAND = 0
            subar = 35
            ELRODILLO = 480
        End If

        ' Same horizontal test as RodilloOBJ: lrodillo2 must be 40 to 60 units right of Lbruce.
        If lrodillo2 >= quitaAND And lrodillo2 <= ELRODILLO Then
            If lrodillo2 - 40 >= Lbruce And lrodillo2 - 40 <= Lbruce + 20 Then
                If (Tbruce - MoveZ) >= (AltoY - 15) And (Tbruce - MoveZ) <= (AltoY + subar) Then
                    KoBruce = True
                    BruceDano(10)
                    If FASE = 17 Then
                        BruceDano(50)
                    End If
                End If
            End If
        End If

        ' Drawn when the tile offset is above -20 and below 60, a narrower left margin than the
        ' -30 of RodilloOBJ.
        If lrodillo2 - longitud > -20 And lrodillo2 - longitud < 60 Then
            Dim TEMP As System.Drawing.Bitmap
            ' Frames switch every five drawn calls as in RodilloOBJ; stage 17 replaces the corte
            ' images with the bichos images.
            If rodillo2Ani < 5 Then
                TEMP = corte1
                If FASE = 17 Then
                    TEMP = bichos1
                End If
                rodillo2_EST = False '1ª forma
            End If
            If rodillo2Ani >= 5 Then
                TEMP = corte2
                If FASE = 17 Then
                    TEMP = bichos2
                End If
                rodillo2_EST = True '2ª forma
            End If
            rodillo2Ani = rodillo2Ani + 1
            If rodillo2Ani >= 10 Then
                rodillo2Ani = 0
            End If
            TEMP.MakeTransparent(Color.Magenta)

            rodillo2OBJ = New Bitmap(TempDecoradoX)
            Dim grafx As System.Drawing.Graphics = Graphics.FromImage(rodillo2OBJ)
            grafx.DrawImage(TEMP, lrodillo2 - longitud, AltoY)
            grafx.Dispose()
        Else
            rodillo2OBJ = TempDecoradoX
        End If
    End Function

    ''' <summary>
    ''' Third hazard: travels rightward 1 unit per call, wraps at 620 and is drawn at row 135. Its
    ''' vertical test uses Tbruce + 174 instead of Tbruce, so the player is caught at Tbruce values
    ''' far above the drawing row.
    ''' </summary>
    Private Function rodillo3OBJ(ByVal TempDecoradoX As System.Drawing.Image, ByVal xN As Int16) As Object
        Dim longitud As Int16 = 0
        lRodillo3 = lRodillo3 + 1
        If lRodillo3 >= 620 Then
            lRodillo3 = 0

        End If
        longitud = 40 * xN
        If longitud >= 0 Then
            ctaRodillo3 = 1

        End If
        If longitud >= 40 Then
            ctaRodillo3 = 2

        End If
        If longitud >= 80 Then
            ctaRodillo3 = 3

        End If
        If longitud >= 120 Then
            ctaRodillo3 = 4

        End If
        If longitud >= 160 Then
            ctaRodillo3 = 5

        End If
        If longitud >= 200 Then
            ctaRodillo3 = 6

        End If
        If longitud >= 240 Then
            ctaRodillo3 = 7

        End If
        If longitud >= 280 Then
            ctaRodillo3 = 8

        End If
        If longitud >= 320 Then
            ctaRodillo3 = 9

        End If
        If longitud >= 360 Then
            ctaRodillo3 = 10

        End If
        If longitud >= 400 Then
            ctaRodillo3 = 11

        End If
        If longitud >= 440 Then
            ctaRodillo3 = 12

        End If
        If longitud >= 480 Then
            ctaRodillo3 = 13

        End If
        If longitud >= 520 Then
            ctaRodillo3 = 14

        End If
        If longitud >= 560 Then
            ctaRodillo3 = 15

        End If

        ' With MoveZ 174 added, the default band 120 to 144 is met for Tbruce from -54 to -30,
        ' while lRodillo3 is between 95 and 505.
        Dim AltoY As Int16 = 135
        Dim MoveZ As Int16 = 174

        Dim ELRODILLO As Int16 = 505

        Dim quitaAND As Int16 = 95

        Dim subar As Int16 = 9
        ' Stage 17 moves the hurting stretch to 145 through 480 and widens the band to 120 to 170,
        ' that is Tbruce from -54 to -4.
        If FASE = 17 Then
            quitaAND = 145
            subar = 35
            ELRODILLO = 480
        End If

        If lRodillo3 >= quitaAND And lRodillo3 <= ELRODILLO Then
            If lRodillo3 - 40 >= Lbruce And lRodillo3 - 40 <= Lbruce + 20 Then
                If (Tbruce + MoveZ) >= (AltoY - 15) And (Tbruce + MoveZ) <= (AltoY + subar) Then
                    KoBruce = True
                    If FASE = 17 Then
                        ' Stage 17 shifts Tbruce by +2 on each hit, opposite in sign to the
                        ' stage-20 shift in RodilloOBJ.
                        Tbruce = Tbruce + 2
                    End If
                    BruceDano(10)
                    If FASE = 17 Then
                        BruceDano(50)
                    End If
                End If
            End If
        End If

        ' Same tile window and frame alternation as rodillo2OBJ.
        If lRodillo3 - longitud > -20 And lRodillo3 - longitud < 60 Then
            Dim TEMP As System.Drawing.Bitmap
            If Rodillo3Ani < 5 Then
                TEMP = corte1
                If FASE = 17 Then
                    TEMP = bichos1
                End If
                Rodillo3_EST = False '1ª forma
            End If
            If Rodillo3Ani >= 5 Then
                TEMP = corte2
                If FASE = 17 Then
                    TEMP = bichos2
                End If
                Rodillo3_EST = True '2ª forma
            End If
            Rodillo3Ani = Rodillo3Ani + 1
            If Rodillo3Ani >= 10 Then
                Rodillo3Ani = 0
            End If
            TEMP.MakeTransparent(Color.Magenta)

            rodillo3OBJ = New Bitmap(TempDecoradoX)
            Dim grafx As System.Drawing.Graphics = Graphics.FromImage(rodillo3OBJ)
            grafx.DrawImage(TEMP, lRodillo3 - longitud, AltoY)
            grafx.Dispose()
        Else
            rodillo3OBJ = TempDecoradoX
        End If
    End Function

    ''' <summary>
    ''' Fourth hazard: same geometry as rodillo3OBJ's default case but travels leftward 1 unit per
    ''' call, wrapping from 0 to 620. Its hit zone has no stage override; only the extra stage-17
    ''' damage and sprites depend on FASE.
    ''' </summary>
    Private Function rodillo4OBJ(ByVal TempDecoradoX As System.Drawing.Image, ByVal xN As Int16) As Object
        Dim AltoY As Int16
        Dim TEMP As System.Drawing.Bitmap
        Dim ELRODILLO As Int16
        Dim longitud As Int16 = 0
        lRodillo4 = lRodillo4 - 1
        If lRodillo4 <= 0 Then
            lRodillo4 = 620
        End If

        longitud = 40 * xN
        If longitud >= 0 Then
            ctaRodillo4 = 1
        End If
        If longitud >= 40 Then
            ctaRodillo4 = 2
        End If
        If longitud >= 80 Then
            ctaRodillo4 = 3
        End If
        If longitud >= 120 Then
            ctaRodillo4 = 4
        End If
        If longitud >= 160 Then
            ctaRodillo4 = 5
        End If
        If longitud >= 200 Then
            ctaRodillo4 = 6
        End If
        If longitud >= 240 Then
            ctaRodillo4 = 7
        End If
        If longitud >= 280 Then
            ctaRodillo4 = 8
        End If
        If longitud >= 320 Then
            ctaRodillo4 = 9
        End If
        If longitud >= 360 Then
            ctaRodillo4 = 10
        End If
        If longitud >= 400 Then
            ctaRodillo4 = 11
        End If
        If longitud >= 440 Then
            ctaRodillo4 = 12
        End If
        If longitud >= 480 Then
            ctaRodillo4 = 13
        End If
        If longitud >= 520 Then
            ctaRodillo4 = 14
        End If
        If longitud >= 560 Then
            ctaRodillo4 = 15
        End If

        AltoY = 135
        Dim MoveZ As Int16 = 174

        ELRODILLO = 505

        Dim quitaAND As Int16 = 95

        ' Fixed band of +9: hit while lRodillo4 is 95 to 505, 40 to 60 units right of Lbruce, with
        ' Tbruce from -54 to -30.
        If lRodillo4 >= quitaAND And lRodillo4 <= ELRODILLO Then
            If lRodillo4 - 40 >= Lbruce And lRodillo4 - 40 <= Lbruce + 20 Then
                If (Tbruce + MoveZ) >= (AltoY - 15) And (Tbruce + MoveZ) <= (AltoY + 9) Then
                    KoBruce = True
                    BruceDano(10)
                    If FASE = 17 Then
                        BruceDano(50)
                    End If
                End If
            End If
        End If

        ' Uses the -30 left margin of RodilloOBJ rather than -20.
        If lRodillo4 - longitud > -30 And lRodillo4 - longitud < 60 Then
            If Rodillo4Ani < 5 Then
                TEMP = corte1
                If FASE = 17 Then
                    TEMP = bichos1
                End If
                Rodillo4_EST = False '1ª forma
            End If
            If Rodillo4Ani >= 5 Then
                TEMP = corte2
                If FASE = 17 Then
                    TEMP = bichos2
                End If
                Rodillo4_EST = True '2ª forma
            End If
            Rodillo4Ani = Rodillo4Ani + 1
            If Rodillo4Ani >= 10 Then
                Rodillo4Ani = 0
            End If
            TEMP.MakeTransparent(Color.Magenta)

            rodillo4OBJ = New Bitmap(TempDecoradoX)
            Dim grafx As System.Drawing.Graphics = Graphics.FromImage(rodillo4OBJ)
            grafx.DrawImage(TEMP, lRodillo4 - longitud, AltoY)
            grafx.Dispose()
        Else
            rodillo4OBJ = TempDecoradoX
        End If
    End Function

    ''' <summary>
    ''' Fifth hazard: in stage 17 it creeps rightward 0.48 per call and wraps 620 to 0; elsewhere it
    ''' runs leftward 1.4 per call and wraps 0 to 620. A full 620-unit lap takes about 1292 calls in
    ''' stage 17 and about 443 elsewhere.
    ''' </summary>
    Private Function rodillo5OBJ(ByVal TempDecoradoX As System.Drawing.Image, ByVal xN As Int16) As Object
        Dim longitud As Int16 = 0
        If FASE = 17 Then
            lrodillo5 = lrodillo5 + 0.48
            If lrodillo5 >= 620 Then
                lrodillo5 = 0
            End If

        Else
            lrodillo5 = lrodillo5 - 1.4
            If lrodillo5 <= 0 Then
                lrodillo5 = 620

            End If
        End If
        longitud = 40 * xN
        If longitud >= 0 Then
            ctarodillo5 = 1

        End If
        If longitud >= 40 Then
            ctarodillo5 = 2

        End If
        If longitud >= 80 Then
            ctarodillo5 = 3

        End If
        If longitud >= 120 Then
            ctarodillo5 = 4

        End If
        If longitud >= 160 Then
            ctarodillo5 = 5

        End If
        If longitud >= 200 Then
            ctarodillo5 = 6

        End If
        If longitud >= 240 Then
            ctarodillo5 = 7

        End If
        If longitud >= 280 Then
            ctarodillo5 = 8

        End If
        If longitud >= 320 Then
            ctarodillo5 = 9

        End If
        If longitud >= 360 Then
            ctarodillo5 = 10

        End If
        If longitud >= 400 Then
            ctarodillo5 = 11

        End If
        If longitud >= 440 Then
            ctarodillo5 = 12

        End If
        If longitud >= 480 Then
            ctarodillo5 = 13

        End If
        If longitud >= 520 Then
            ctarodillo5 = 14

        End If
        If longitud >= 560 Then
            ctarodillo5 = 15

        End If

        ' Default row 64 with MoveZ 174 gives a band of 49 to 73 for Tbruce + 174, that is Tbruce
        ' from -125 to -101, while the hazard is between 130 and 545.
        Dim AltoY As Int16 = 64
        Dim MoveZ As Int16 = 174

        Dim ELRODILLO As Int16 = 545

        Dim quitaAND As Int16 = 130

        Dim subar As Int16 = 9
        ' Stage 17 draws it at row 10 with band -5 to 45 (Tbruce from -179 to -129) and lowers the
        ' start to -10, below the wrap point 0, so every position up to 545 can hurt; ELRODILLO
        ' keeps its default.
        If FASE = 17 Then
            quitaAND = -10
            subar = 35
            ELRODILLO = 545
            AltoY = 10
        End If

        If lrodillo5 >= quitaAND And lrodillo5 <= ELRODILLO Then
            If lrodillo5 - 40 >= Lbruce And lrodillo5 - 40 <= Lbruce + 20 Then
                If (Tbruce + MoveZ) >= (AltoY - 15) And (Tbruce + MoveZ) <= (AltoY + subar) Then
                    KoBruce = True
                    If FASE = 17 Then
                        ' Stage 17 shifts Tbruce by +1 per hit.
                        Tbruce = Tbruce + 1

                    End If
                    BruceDano(10)
                    If FASE = 17 Then
                        BruceDano(50)
                    End If
                End If
            End If
        End If

        ' Widest left margin of the five hazards: drawn for tile offsets above -35 and below 60.
        If lrodillo5 - longitud > -35 And lrodillo5 - longitud < 60 Then
            Dim TEMP As System.Drawing.Bitmap
            If rodillo5Ani < 5 Then
                TEMP = corte1
                If FASE = 17 Then
                    TEMP = bichos1
                End If
                rodillo5_EST = False '1ª forma
            End If
            If rodillo5Ani >= 5 Then
                TEMP = corte2
                If FASE = 17 Then
                    TEMP = bichos2
                End If
                rodillo5_EST = True '2ª forma
            End If
            rodillo5Ani = rodillo5Ani + 1
            If rodillo5Ani >= 10 Then
                rodillo5Ani = 0
            End If
            TEMP.MakeTransparent(Color.Magenta)

            rodillo5OBJ = New Bitmap(TempDecoradoX)
            Dim grafx As System.Drawing.Graphics = Graphics.FromImage(rodillo5OBJ)
            grafx.DrawImage(TEMP, lrodillo5 - longitud, AltoY)
            grafx.Dispose()
        Else
            rodillo5OBJ = TempDecoradoX
        End If
    End Function

#End Region


#Region "BRUCE DEF"

    ''' <summary>
    ''' Runs an active kick or punch for one frame, after a KO has cancelled both. A kick lasts 20
    ''' calls, lunging 5 units per call in the facing direction, 100 units in all. A punch has no
    ''' timer here and stays active while punho remains set. Both call damage every frame, whose KO
    ''' flags keep the same enemy from being hit again on each frame.
    ''' </summary>
    Private Sub BrucePunoPAtada()
        If KoBruce Then
            patada = False
        End If
        If KoBruce Then
            punho = False
        End If
        If patada = True Then
            moveBruce = 0
            movepatada = movepatada + 1

            ' Kick sprite, mirrored when bruceFlip is set; bruceFlip also sends the lunge toward
            ' lower Lbruce.
            BruceImage = SpriteBruce.Images(5)
            If bruceFlip = True Then
                Lbruce = Lbruce - 5
                BruceImage.RotateFlip(RotateFlipType.RotateNoneFlipX)
            Else
                Lbruce = Lbruce + 5
            End If

            damage()
            ' movepatada counts 1 to 20 before the kick ends and the counter resets.
            If movepatada >= 20 Then
                movepatada = 0
                patada = False
            End If
        End If
        'BRUCE PUNCH
        If punho = True Then
            ' A punch stops walking and clears all four direction flags, so no movement, jump or
            ' crouch continues while punching.
            moveBruce = 0
            der = False
            izq = False
            arr = False
            abj = False

            BruceImage = SpriteBruce.Images(12)

            If bruceFlip = True Then
                BruceImage.RotateFlip(RotateFlipType.RotateNoneFlipX)
            End If
            damage()
        End If
    End Sub

    ''' <summary>
    ''' Resolves punch and kick against the ninja and the sumo. The reach point is 45 units in front
    ''' of Lbruce, on the lower side when bruceFlip is set. It must fall within 30 units of the
    ''' enemy's position on that side, with Tbruce within 10 of the enemy's. Example facing right
    ''' with Lbruce 200: reach 245 hits an enemy at X 215 to 245. A hit plays sound 14, sets the KO
    ''' flag, lowers energy, adds points and resizes the bar at three units per point.
    ''' </summary>
    Private Sub damage()
        '----IMPACTO PUNHO
        If punho = True Then
            ' Punch: the ninja loses 50 energy for 100 points and the sumo 30 for 50 points, so a
            ' ninja at the full 50 drops to 0 from one punch.
            If bruceFlip = True Then
                If Not KOninja Then
                    If Lbruce - 45 <= Lninja Then
                        If Lbruce - 45 >= Lninja - 30 Then
                            If Tbruce + 10 >= Tninja Then
                                If Tbruce - 10 <= Tninja Then
                                    playsonido(14)
                                    KOninja = True '100
                                    GrabaPuntos = GrabaPuntos + 100
                                    EnergyNinja = EnergyNinja - 50
                                    NinjaEnergia.Width = EnergyNinja * 3
                                End If

                            End If

                        End If

                    End If

                End If
                ' The ninja and sumo are tested independently, so one punch can hit both when they
                ' stand close together.
                If Not KOsumo Then
                    If Lbruce - 45 <= Lsumo Then
                        If Lbruce - 45 >= Lsumo - 30 Then
                            If Tbruce + 10 >= Tsumo Then
                                If Tbruce - 10 <= Tsumo Then
                                    GrabaPuntos = GrabaPuntos + 50
                                    EnergySumo = EnergySumo - 30
                                    SumoEnergia.Width = EnergySumo * 3
                                    playsonido(14)
                                    KOsumo = True '50
                                End If

                            End If

                        End If

                    End If

                End If
            Else
                If Not KOninja Then
                    If Lbruce + 45 >= Lninja Then
                        If Lbruce + 45 <= Lninja + 30 Then
                            If Tbruce + 10 >= Tninja Then
                                If Tbruce - 10 <= Tninja Then
                                    playsonido(14)
                                    KOninja = True '100
                                    EnergyNinja = EnergyNinja - 50
                                    NinjaEnergia.Width = EnergyNinja * 3
                                    GrabaPuntos = GrabaPuntos + 100
                                End If

                            End If

                        End If

                    End If

                End If
                If Not KOsumo Then
                    If Lbruce + 45 >= Lsumo Then
                        If Lbruce + 45 <= Lsumo + 30 Then
                            If Tbruce + 10 >= Tsumo Then
                                If Tbruce - 10 <= Tsumo Then
                                    playsonido(14)
                                    KOsumo = True '50
                                    GrabaPuntos = GrabaPuntos + 50
                                    EnergySumo = EnergySumo - 30
                                    SumoEnergia.Width = EnergySumo * 3
                                End If

                            End If

                        End If

                    End If

                End If
            End If

        End If
        '----IMPACTO PATADA
        If patada = True Then
            ' Kick: the ninja loses 30 for 25 points and the sumo 20 for 15 points. If punch and
            ' kick are both set in one call, the punch's KO flag stops the kick from hitting the
            ' same enemy again.
            If bruceFlip = True Then
                If Not KOninja Then
                    If Lbruce - 45 <= Lninja Then
                        If Lbruce - 45 >= Lninja - 30 Then
                            If Tbruce + 10 >= Tninja Then
                                If Tbruce - 10 <= Tninja Then
                                    playsonido(14)
                                    KOninja = True '30
                                    EnergyNinja = EnergyNinja - 30
                                    GrabaPuntos = GrabaPuntos + 25
                                    NinjaEnergia.Width = EnergyNinja * 3
                                End If

                            End If

                        End If

                    End If

                End If
                If Not KOsumo Then
                    If Lbruce - 45 <= Lsumo Then
                        If Lbruce - 45 >= Lsumo - 30 Then
                            If Tbruce + 10 >= Tsumo Then
                                If Tbruce - 10 <= Tsumo Then
                                    playsonido(14)
                                    KOsumo = True '20
                                    EnergySumo = EnergySumo - 20
                                    GrabaPuntos = GrabaPuntos + 15
                                    SumoEnergia.Width = EnergySumo * 3
                                End If

                            End If

                        End If

                    End If

                End If
            Else
                If Not KOninja Then
                    If Lbruce + 45 >= Lninja Then
                        If Lbruce + 45 <= Lninja + 30 Then
                            If Tbruce + 10 >= Tninja Then
                                If Tbruce - 10 <= Tninja Then
                                    playsonido(14)
                                    KOninja = True '30
                                    EnergyNinja = EnergyNinja - 30
                                    GrabaPuntos = GrabaPuntos + 25

                                    NinjaEnergia.Width = EnergyNinja * 3
                                End If

                            End If

                        End If

                    End If

                End If
                If Not KOsumo Then
                    If Lbruce + 45 >= Lsumo Then
                        If Lbruce + 45 <= Lsumo + 30 Then
                            If Tbruce + 10 >= Tsumo Then
                                If Tbruce - 10 <= Tsumo Then
                                    playsonido(14)
                                    KOsumo = True '20
                                    GrabaPuntos = GrabaPuntos + 15
                                    EnergySumo = EnergySumo - 20
                                    SumoEnergia.Width = EnergySumo * 3
                                End If

                            End If

                        End If

                    End If

                End If
            End If
        End If


    End Sub

    ''' <summary>
    ''' Applies walking and jumping and picks the player's sprite for one frame, doing nothing while
    ''' KoBruce is set. moveBruce counts walking steps for a four-frame cycle, and BruceSalta times
    ''' a jump. When Estado.Objetos reports a ladder, up and down become BruceEscalera calls instead
    ''' of jump and crouch.
    ''' </summary>
    Private Sub animaBruce()
        If KoBruce = True Then
            Return

        End If


        ' While airborne the jump sprite is shown and the walk counter held at 0, though
        ' horizontal movement below still applies.
        If BruceenAire = True Then
            BruceImage = SpriteBruce.Images(10)
            moveBruce = 0
            If bruceFlip = True Then
                BruceImage.RotateFlip(RotateFlipType.RotateNoneFlipX)

            End If
        End If

        'BRUCE MOVIMIENTO
        If Not patada And izq = True Then
            ' Walking moves 4 units per call and is blocked while kicking or crouching.
            If Not abj Then
                Lbruce = Lbruce - 4
                moveBruce = moveBruce + 1

            End If
        End If
        If Not patada And der = True Then
            If Not abj Then
                Lbruce = Lbruce + 4
                moveBruce = moveBruce + 1

            End If
        End If

        ' Starting a jump or climb cancels crouching.
        If arr = True Then
            abj = False

            If Estado.Objetos(FASE, Lbruce, Tbruce) <> "ESCALERA" Then
                moveBruce = 0

                ' Sprites 7 and 9 are replaced during the first five counts below, so they only
                ' show from count 5 onward.
                If Not izq And Not der Then
                    BruceImage = SpriteBruce.Images(7)

                Else

                    BruceImage = SpriteBruce.Images(9)
                    If bruceFlip = True Then
                        BruceImage.RotateFlip(RotateFlipType.RotateNoneFlipX)

                    End If
                End If

                ' Jump timeline: counts 0 to 4 hold a take-off pose, and counts 5 to 18 raise
                ' Tbruce by 4 each (14 steps, 56 units), with the sound when the count reaches 10.
                ' Counts 19 to 32 only advance the count without changing Tbruce, and at 33 the
                ' jump ends and resets.
                If BruceSalta <= 4 Then
                    moveBruce = 0

                    If Not izq And Not der Then
                        BruceImage = SpriteBruce.Images(8)

                    Else

                        BruceImage = SpriteBruce.Images(10)
                        If bruceFlip = True Then
                            BruceImage.RotateFlip(RotateFlipType.RotateNoneFlipX)

                        End If
                    End If

                    BruceSalta = BruceSalta + 1
                Else
                    If BruceSalta >= 5 And BruceSalta <= 18 Then
                        BruceSalta = BruceSalta + 1
                        Tbruce = Tbruce - 4
                        If BruceSalta = 10 Then
                            playsonido(1)
                        End If
                    Else
                        BruceSalta = BruceSalta + 1
                    End If
                End If
                If BruceSalta >= 33 Then
                    arr = False
                    BruceSalta = 0
                End If
            Else
                ' On a ladder, up climbs one step through BruceEscalera(False) and arr is cleared,
                ' so each step needs arr set again.
                BruceEscalera(False)
                arr = False
            End If
        End If
        If abj = True Then
            ' Off a ladder, down is a crouch pose; on a ladder it climbs down through
            ' BruceEscalera(True) and abj stays set.
            If Estado.Objetos(FASE, Lbruce, Tbruce) <> "ESCALERA" Then
                moveBruce = 0

                BruceImage = SpriteBruce.Images(6)

                If bruceFlip = True Then
                    BruceImage.RotateFlip(RotateFlipType.RotateNoneFlipX)

                End If
            Else
                BruceEscalera(True)

            End If
        End If
        ' Walk cycle: steps 4, 8, 12 and 16 switch to frames 1 to 4, or to bar frames 18, 20, 19
        ' and 20 when BruceenBarra is set; other step counts keep the previous sprite.
        If moveBruce = 4 Then
            BruceImage = SpriteBruce.Images(1)
            If BruceenBarra = True Then
                BruceImage = SpriteBruce.Images(18)

            End If
            If bruceFlip = True Then
                BruceImage.RotateFlip(RotateFlipType.RotateNoneFlipX)

            End If
        End If
        If moveBruce = 8 Then
            BruceImage = SpriteBruce.Images(2)
            If BruceenBarra = True Then
                BruceImage = SpriteBruce.Images(20)

            End If
            If bruceFlip = True Then
                BruceImage.RotateFlip(RotateFlipType.RotateNoneFlipX)

            End If
        End If
        If moveBruce = 12 Then
            BruceImage = SpriteBruce.Images(3)
            If BruceenBarra = True Then
                BruceImage = SpriteBruce.Images(19)

            End If
            If bruceFlip = True Then
                BruceImage.RotateFlip(RotateFlipType.RotateNoneFlipX)

            End If
        End If
        If moveBruce = 16 Then
            BruceImage = SpriteBruce.Images(4)
            If BruceenBarra = True Then
                BruceImage = SpriteBruce.Images(20)

            End If
            If bruceFlip = True Then
                BruceImage.RotateFlip(RotateFlipType.RotateNoneFlipX)

            End If
        End If


        ' Idle pose when no direction is held and the player is not on a ladder: sprite 0, or 18
        ' while on a bar.
        If Not izq And Not der And Not abj And Not arr And Not Estado.Objetos(FASE, Lbruce, Tbruce) = "ESCALERA" Then
            If BruceenBarra = True Then
                BruceImage = SpriteBruce.Images(18)

            End If
            If Not BruceenBarra Then

                BruceImage = SpriteBruce.Images(0)
            End If

            If bruceFlip = True Then
                BruceImage.RotateFlip(RotateFlipType.RotateNoneFlipX)

            End If
        End If
        ' Wraps after frame 4 so the next step restarts the cycle.
        If moveBruce >= 16 Then
            moveBruce = 0

        End If
    End Sub

    ''' <summary>
    ''' Picks the ninja sprite from MoveNinja, which is never incremented here: 0 to 9 show frame 1
    ''' and 10 to 19 frame 2. The airborne frame 5 overrides both and holds the counter at 0, and
    ''' the counter wraps at 20. Each choice is mirrored when NinjaFlip is set.
    ''' </summary>
    Private Sub animaNinja()
        '----ANIMA NINJA
        If MoveNinja < 10 Then
            NinjaImage = SpriteNinja.Images(1)
            If NinjaFlip = True Then
                NinjaImage.RotateFlip(RotateFlipType.RotateNoneFlipX)
            End If

        End If

        If MoveNinja > 9 Then
            NinjaImage = SpriteNinja.Images(2)
            If NinjaFlip = True Then
                NinjaImage.RotateFlip(RotateFlipType.RotateNoneFlipX)

            End If

        End If

        If NinjaenAire = True Then
            NinjaImage = SpriteNinja.Images(5)
            MoveNinja = 0
            If NinjaFlip = True Then
                NinjaImage.RotateFlip(RotateFlipType.RotateNoneFlipX)

            End If

        End If

        If MoveNinja >= 20 Then
            MoveNinja = 0
        End If
    End Sub

    ''' <summary>
    ''' Picks the sumo sprite from MoveSumo: 1 to 9 show frame 1, 10 to 19 frame 3 and 20 to 29
    ''' frame 2, while at 0 the current sprite is kept. On a ladder the counter is forced to 0,
    ''' freezing the walk frames; in the air frame 0 is shown and the counter reset. The counter
    ''' wraps at 30.
    ''' </summary>
    Private Sub animaSumo()
        If Estado.Objetos(FASE, Lsumo, Tsumo) = "ESCALERA" Then
            MoveSumo = 0
        End If
        If MoveSumo < 10 And MoveSumo > 0 Then
            SumoImage = SpriteSumo.Images(1)
            If SumoFlip = True Then
                SumoImage.RotateFlip(RotateFlipType.RotateNoneFlipX)
            End If
        End If
        If MoveSumo > 9 And MoveSumo < 20 Then
            SumoImage = SpriteSumo.Images(3)
            If SumoFlip = True Then
                SumoImage.RotateFlip(RotateFlipType.RotateNoneFlipX)

            End If
        End If
        If MoveSumo > 19 And MoveSumo < 30 Then
            SumoImage = SpriteSumo.Images(2)
            If SumoFlip = True Then
                SumoImage.RotateFlip(RotateFlipType.RotateNoneFlipX)

            End If
        End If
        If MoveSumo > 49 And MoveSumo < 40 Then
            SumoImage = SpriteSumo.Images(3)
            If SumoFlip = True Then
                SumoImage.RotateFlip(RotateFlipType.RotateNoneFlipX)

            End If
        End If

        If SumoenAire = True Then
            SumoImage = SpriteSumo.Images(0)
            MoveSumo = 0
            If SumoFlip = True Then
                SumoImage.RotateFlip(RotateFlipType.RotateNoneFlipX)

            End If

        End If
        If MoveSumo >= 30 Then
            MoveSumo = 0

        End If

    End Sub

#End Region

#Region "REFRESCO"
    ''' <summary>
    ''' Per-frame timers for enemy respawn and regeneration, followed by BRUCEenKO. Each enemy's
    ''' counter climbs by 1 per call. A dead enemy is restarted when it reaches 250; a living one
    ''' resets it at 50 and, unless knocked out, regains 2 energy capped at 50. Example: a living
    ''' ninja at 30 energy needs ten 50-call intervals, 500 calls, to refill.
    ''' </summary>
    Private Sub Refresco()

        'NINJA RESUCITAR
        NinjaResucitar = NinjaResucitar + 1
        ' IniciarNinja zeroes the counter itself; the reset below catches a counter that reaches
        ' 250 any other way.
        If NinjaResucitar = 250 And NinjaMuerto = True Then
            IniciarNinja()
        End If
        If NinjaResucitar >= 250 Then
            NinjaResucitar = 0
        End If
        ' A knocked-out ninja gains nothing here, but its bar width is still refreshed from
        ' EnergyNinja.
        If NinjaResucitar = 50 And Not NinjaMuerto Then
            NinjaResucitar = 0
            If Not KOninja Then
                EnergyNinja = EnergyNinja + 2
            End If
            If EnergyNinja >= 50 Then
                EnergyNinja = 50
            End If
            NinjaEnergia.Width = EnergyNinja * 3
        End If

        SumoResucitar = SumoResucitar + 1
        If SumoResucitar = 250 And SumoMuerto = True Then
            IniciarSumo()
        End If
        If SumoResucitar >= 250 Then
            SumoResucitar = 0
        End If
        If SumoResucitar = 50 And Not SumoMuerto Then
            SumoResucitar = 0
            If Not KOsumo And Not SumoMuerto Then
                EnergySumo = EnergySumo + 2
            End If
            If EnergySumo >= 50 Then
                EnergySumo = 50
            End If
            SumoEnergia.Width = EnergySumo * 3
        End If
        BRUCEenKO()
    End Sub

    ''' <summary>
    ''' Respawns the ninja at NinjaPosX/NinjaPosY, alive, with energy 50 (bar width 150) and its
    ''' walk counter and respawn timer cleared. Calling animaNinja with MoveNinja at 0 sets the
    ''' standing frame at once. KOninja is left unchanged.
    ''' </summary>
    Private Sub IniciarNinja()
        NinjaResucitar = 0
        EnergyNinja = 50
        NinjaImage = SpriteNinja.Images(1)
        NinjaEnergia.Width = EnergyNinja * 3
        NinjaMuerto = False
        MoveNinja = 0
        lninjaTEMP = 250
        Lninja = NinjaPosX
        Tninja = NinjaPosY

        animaNinja()
    End Sub

    ''' <summary>
    ''' Subtracts dano from EnergyBruce and sets the bar width to the energy itself, one unit per
    ''' point rather than the three per point used for the enemies. Energy is not clamped and can
    ''' drop below zero; at zero or less KoBruce is set, which the hazard routines shown already do
    ''' before calling.
    ''' </summary>
    Private Sub BruceDano(ByVal dano As Int16)
        EnergyBruce = EnergyBruce - dano
        BruceEnergia.Width = EnergyBruce
        If EnergyBruce <= 0 Then KoBruce = True
    End Sub


#End Region

End Class
