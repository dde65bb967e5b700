' Runs the per-tick combat for the form: Bruce's knockdown and recovery, the attacks of the ninja
' and the sumo, a square proximity test and flamethrower damage. GolpeaNinja and GolpeaSumo each
' step a tick counter (TempoNinja, TempoSumo) through a fixed script of frames, hops, lunges and
' sounds. When the lunge reaches Bruce, they set KoBruce, zero BruceResucitar and call BruceDano,
' and BRUCEenKO then plays the fall and get-up from that counter. Radio is the shared distance
' test, but it also runs CogeFarolas, DanoLaser and DanoFuego on every call, so those advance once
' per proximity check rather than once per tick. Flamethrowers are controls in
' MyControlArrayObjetos whose Name holds an animation counter and whose AccessibleName holds their
' hit-zone offset.
Partial Public Class FormJuego
    Inherits System.Windows.Forms.Form

    Private Sub BRUCEenKO()
        ' The counter advances on every call, even when Bruce is not knocked out. Attackers zero
        ' it at the moment of a hit, so the ranges below measure ticks since the knockdown.
        BruceResucitar = BruceResucitar + 1
        ' At 150 ticks Bruce stands up again and the counter restarts from 0.
        If BruceResucitar >= 150 Then BruceResucitar = 0 : KoBruce = False
        ' Frame timeline while knocked out: ticks 1-25 use image 13, 26-39 image 9, 40-45 image
        ' 10, 46-49 image 14 (sound 3 at tick 46), then images 15 and 14 alternate every ten ticks
        ' until 120, and image 16 is shown after 120. Each fetched frame is mirrored again when
        ' Bruce faces the other way.
        If KoBruce = True And BruceResucitar <= 25 Then BruceImage = SpriteBruce.Images(13) : If bruceFlip = True Then BruceImage.RotateFlip(RotateFlipType.RotateNoneFlipX)
        If KoBruce = True And BruceResucitar > 25 And BruceResucitar < 40 Then BruceImage = SpriteBruce.Images(9) : If bruceFlip = True Then BruceImage.RotateFlip(RotateFlipType.RotateNoneFlipX)
        If KoBruce = True And BruceResucitar > 39 And BruceResucitar < 46 Then BruceImage = SpriteBruce.Images(10) : If bruceFlip = True Then BruceImage.RotateFlip(RotateFlipType.RotateNoneFlipX)
        If KoBruce = True And BruceResucitar > 45 And BruceResucitar < 50 Then
            BruceImage = SpriteBruce.Images(14)
            If BruceResucitar = 46 Then playsonido(3)
            If bruceFlip = True Then BruceImage.RotateFlip(RotateFlipType.RotateNoneFlipX)
        End If
        If KoBruce = True And BruceResucitar > 49 And BruceResucitar < 60 Then BruceImage = SpriteBruce.Images(15) : If bruceFlip = True Then BruceImage.RotateFlip(RotateFlipType.RotateNoneFlipX)
        If KoBruce = True And BruceResucitar > 59 And BruceResucitar < 70 Then BruceImage = SpriteBruce.Images(14) : If bruceFlip = True Then BruceImage.RotateFlip(RotateFlipType.RotateNoneFlipX)
        If KoBruce = True And BruceResucitar > 69 And BruceResucitar < 80 Then BruceImage = SpriteBruce.Images(15) : If bruceFlip = True Then BruceImage.RotateFlip(RotateFlipType.RotateNoneFlipX)
        If KoBruce = True And BruceResucitar > 79 And BruceResucitar < 90 Then BruceImage = SpriteBruce.Images(14) : If bruceFlip = True Then BruceImage.RotateFlip(RotateFlipType.RotateNoneFlipX)
        If KoBruce = True And BruceResucitar > 89 And BruceResucitar < 100 Then BruceImage = SpriteBruce.Images(15) : If bruceFlip = True Then BruceImage.RotateFlip(RotateFlipType.RotateNoneFlipX)
        If KoBruce = True And BruceResucitar > 99 And BruceResucitar < 121 Then BruceImage = SpriteBruce.Images(14) : If bruceFlip = True Then BruceImage.RotateFlip(RotateFlipType.RotateNoneFlipX)
        If KoBruce = True And BruceResucitar > 120 Then BruceImage = SpriteBruce.Images(16) : If bruceFlip = True Then BruceImage.RotateFlip(RotateFlipType.RotateNoneFlipX)
        ' Game over is only decided once the fall has finished (after tick 120) and energy is 0 or
        ' less, so the death is seen lying down.
        If KoBruce = True And BruceResucitar > 120 Then If EnergyBruce <= 0 Then GameOver = True
        ' For the first 40 ticks Bruce slides 2 px per tick away from his facing, 80 px in all.
        ' For the first 25 ticks he also rises 3 px per tick, 75 px in all.
        If KoBruce = True And bruceFlip = False And BruceResucitar <= 40 Then Lbruce = Lbruce - 2
        If KoBruce = True And bruceFlip = True And BruceResucitar <= 40 Then Lbruce = Lbruce + 2
        If KoBruce = True And BruceResucitar <= 25 Then Tbruce = Tbruce - 3
    End Sub
    ''' <summary>
    ''' Puts the sumo back to full state: energy 50, the spawn point from SumoPosX/SumoPosY,
    ''' standing frame 1 and recovery counter 0.
    ''' </summary>
    Private Sub IniciarSumo()
        SumoImage = SpriteSumo.Images(0)
        SumoResucitar = 0
        EnergySumo = 50
        Lsumo = SumoPosX
        Tsumo = SumoPosY
        SumoImage = SpriteSumo.Images(1)
        ' The energy bar is 3 px per energy point, so a fresh sumo shows a 150 px bar.
        SumoEnergia.Width = EnergySumo * 3
        SumoMuerto = False
        lsumoTEMP = 500
    End Sub
    Private Sub GolpeaNinja()
        ' A new attack can only start between attacks. TempoNinja is cleared here so a started
        ' attack always begins from tick 1.
        If NinjaGolpe = False Then
            TempoNinja = 0
            ' FormatNumber with 0 decimals rounds, so tempo ranges 0-30 and azar ranges 0-200.
            ' Each equals 1 only when the raw value lies in [0.5, 1.5), about 1 chance in 30 and 1
            ' in 200.
            Dim tempo As Short = CShort(FormatNumber(Rnd() * 30, 0))
            Dim azar As Short = CShort(FormatNumber(Rnd() * 200, 0))
            If Radio(Lbruce, Tbruce, Lninja, Tninja, 70, 70) = True Then NinjaGolpe = True
            If NinjaGolpe = True And tempo <> 1 Then NinjaGolpe = False
            If azar = 1 Then NinjaGolpe = True
            If KoBruce = True Then NinjaGolpe = False
        End If
        If KOninja = True Then NinjaGolpe = False
        If NinjaGolpe = False Then Exit Sub
        ' Standing on an ENERGIA cell of the current FASE cancels the attack for this tick.
        If Estado.Objetos(FASE, Lninja, Tninja) = "ENERGIA" Then NinjaGolpe = False
        If NinjaGolpe = True Then
            TempoNinja = TempoNinja + 1
            ' Script ticks 1-10 are the wind-up with image 9, and the ninja stays still (MoveNinja
            ' = 0).
            If TempoNinja < 11 Then NinjaImage = SpriteNinja.Images(9)
            If NinjaFlip = True Then NinjaImage.RotateFlip(RotateFlipType.RotateNoneFlipX)
            MoveNinja = 0 'PARE NINJA
            ' Ticks 11-20 are the jump: image 11, sound 6 at tick 15, a rise of 3 px per tick
            ' unless abj is set, and a 2 px lunge toward the facing side.
            If TempoNinja > 10 And TempoNinja < 21 Then
                NinjaImage = SpriteNinja.Images(11)
                If TempoNinja = 15 Then playsonido(6)
                If abj = False Then Tninja = Tninja - 3 : ctarodillo = 0
                If NinjaFlip = True Then NinjaImage.RotateFlip(RotateFlipType.RotateNoneFlipX) : Lninja = Lninja - 2
                If NinjaFlip = False Then Lninja = Lninja + 2
                MoveNinja = 0 'PARE NINJA
            End If
            ' From tick 21 the ninja keeps lunging 2 px per tick with image 12 until tick 50, and
            ' then the attack ends.
            If TempoNinja > 20 Then
                NinjaImage = SpriteNinja.Images(12)
                If NinjaFlip = True Then NinjaImage.RotateFlip(RotateFlipType.RotateNoneFlipX) : Lninja = Lninja - 2
                If NinjaFlip = False Then Lninja = Lninja + 2
                MoveNinja = 0 'PARE NINJA
                ' Radio's box is ±30 px on both axes here. The hit can only land on tick 21
                ' itself, so it counts at most once per attack.
                If Radio(Lbruce, Tbruce, Lninja, Tninja, 70, 30) = True And TempoNinja > 20 Then
                    If TempoNinja = 21 And abj = False Then playsonido(14) : KoBruce = True : BruceResucitar = 0 : BruceDano(32)
                End If
                If TempoNinja > 50 Then TempoNinja = 0 : NinjaGolpe = False
            End If
        Else : NinjaGolpe = False
        End If
    End Sub
    Private Sub GolpeaSumo()
        If SumoGolpe = False Then
            TempoSumo = 0
            Dim tempo As Short = CShort(FormatNumber(Rnd() * 30, 0))
            Dim azar As Short = CShort(FormatNumber(Rnd() * 200, 0))

            ' The facing is captured when the attack starts, so the sumo keeps its lunge direction
            ' and mirroring even if SumoFlip changes mid-attack.
            TempSumoFlip = SumoFlip
            If Radio(Lbruce, Tbruce, Lsumo, Tsumo, 70, 70) = True Then SumoGolpe = True
            ' The same trigger odds as the ninja: about 1 in 30 within the 70 px square, and about
            ' 1 in 200 anywhere.
            If SumoGolpe = True And tempo <> 1 Then SumoGolpe = False
            If azar = 1 Then SumoGolpe = True
            If KoBruce = True Then SumoGolpe = False
        End If
        If KOsumo = True Then SumoGolpe = False
        If SumoGolpe = False Then Exit Sub
        If Estado.Objetos(FASE, Lsumo, Tsumo) = "ENERGIA" Then SumoGolpe = False
        If SumoGolpe = True Then
            TempoSumo = TempoSumo + 1
            ' Ticks 1-10 are the wind-up with image 3. Ticks 11-27 use image 9, with sound 4 at
            ' tick 11, a rise of 4 px per tick unless abj, and a 2 px lunge per tick.
            If TempoSumo < 11 Then SumoImage = SpriteSumo.Images(3)
            If TempSumoFlip = True Then SumoImage.RotateFlip(RotateFlipType.RotateNoneFlipX)
            MoveSumo = 0 'PARE Sumo
            If TempoSumo > 10 And TempoSumo < 28 Then
                If TempoSumo = 11 Then playsonido(4)
                SumoImage = SpriteSumo.Images(9)
                If abj = False Then Tsumo = Tsumo - 4
                If TempSumoFlip = True Then SumoImage.RotateFlip(RotateFlipType.RotateNoneFlipX) : Lsumo = Lsumo - 2
                If TempSumoFlip = False Then Lsumo = Lsumo + 2
                MoveSumo = 0 'PARE Sumo
            End If
            ' Tick 28 falls into neither block. After it, the sumo slides 2 + 3 = 5 px per tick
            ' and its frame alternates: image 10 for ticks 29-35, 11 for 36-45, 10 for 46-55 and
            ' 11 for 56-60, with sound 5 at ticks 40 and 50.
            If TempoSumo > 28 Then
                If TempSumoFlip = True Then SumoImage.RotateFlip(RotateFlipType.RotateNoneFlipX) : Lsumo = Lsumo - 2
                If TempSumoFlip = False Then Lsumo = Lsumo + 2
                MoveSumo = 0 'PARE Sumo
                If TempoSumo > 25 Then SumoImage = SpriteSumo.Images(10)
                If TempoSumo = 40 Then playsonido(5)
                If TempoSumo > 35 Then SumoImage = SpriteSumo.Images(11)
                If TempoSumo > 45 Then SumoImage = SpriteSumo.Images(10)
                If TempoSumo = 50 Then playsonido(5)
                If TempoSumo > 55 Then SumoImage = SpriteSumo.Images(11)
                If TempSumoFlip = True Then SumoImage.RotateFlip(RotateFlipType.RotateNoneFlipX) : Lsumo = Lsumo - 3
                If TempSumoFlip = False Then Lsumo = Lsumo + 3
                MoveSumo = 0 'PARE Sumo
                ' Unlike the ninja, any tick from 29 to 60 can land the hit. The KoBruce test
                ' stops the same attack from hitting twice while Bruce is still down.
                If Radio(Lbruce, Tbruce, Lsumo, Tsumo, 70, 30) = True And TempoSumo > 28 Then
                    If abj = False And KoBruce = False Then playsonido(14) : KoBruce = True : BruceResucitar = 0 : BruceDano(32)
                End If
                ' After tick 60 the attack ends and the next call may roll a new one.
                If TempoSumo > 60 Then TempoSumo = 0 : SumoGolpe = False
            End If
        Else : SumoGolpe = False
        End If
    End Sub
    ''' <summary>
    ''' Returns True when the second point lies within a square of ±TRSTDistancia around the first,
    ''' on both axes, edges included. For example, with 30 the points (100, 200) and (130, 170)
    ''' collide, and (131, 200) does not.
    ''' </summary>
    Private Function Radio(ByVal Lpersonaje1 As Short, ByVal Tpersonaje1 As Short, ByVal Lpersonaje2 As Short, ByVal Tpersonaje2 As Short, ByVal LRSTDistancia As Short, ByVal TRSTDistancia As Short)
        Dim Choque As Boolean : Choque = False
        If Lpersonaje1 - TRSTDistancia <= Lpersonaje2 And Lpersonaje1 + TRSTDistancia >= Lpersonaje2 _
        And Tpersonaje1 - TRSTDistancia <= Tpersonaje2 And Tpersonaje1 + TRSTDistancia >= Tpersonaje2 Then
            Choque = True
        End If
        ' These calls run on every proximity check, so each Radio call also steps pickups, laser
        ' and fire damage. Calling Radio more or fewer times per tick changes their speed.
        CogeFarolas()
        DanoLaser()
        DanoFuego()
        Return Choque
    End Function
    Private Sub DanoFuego()
        Dim i As Short, Alcanzado As Boolean
        ' With no objects there is nothing to animate or test.
        If MyControlArrayObjetos.contador() <= 0 Then Exit Sub
        Alcanzado = False
        For i = 0 To MyControlArrayObjetos.contador - 1
            ' Name holds the flamethrower's animation counter as text and must stay numeric. 0 is
            ' idle, and any value above 0 counts up on each call.
            If MyControlArrayObjetos(i).AccessibleDescription = 2 Then 'Lanzafuegos
                'Comprobar Animacion Fuego.
                If MyControlArrayObjetos(i).Name > 0 Then MyControlArrayObjetos(i).Name += 1
                ' The frames run 50 fuego2, 55 fuego3 (with sound 15), 60 fuego4, 65 fuego3, 69
                ' fuego2 and 75 fuego1. Past 75 the counter returns to 0 and the flamethrower
                ' waits for a new trigger.
                If MyControlArrayObjetos(i).Name = 50 Or MyControlArrayObjetos(i).Name = 69 Then MyControlArrayObjetos(i).BackgroundImage = fuego2
                If MyControlArrayObjetos(i).Name = 55 Or MyControlArrayObjetos(i).Name = 65 Then MyControlArrayObjetos(i).BackgroundImage = fuego3
                If MyControlArrayObjetos(i).Name = 60 Then MyControlArrayObjetos(i).BackgroundImage = fuego4
                If MyControlArrayObjetos(i).Name = 75 Then MyControlArrayObjetos(i).BackgroundImage = fuego1
                If MyControlArrayObjetos(i).Name > 75 Then MyControlArrayObjetos(i).Name = 0
                If MyControlArrayObjetos(i).Name = 55 Then playsonido(15)

                If MyControlArrayObjetos.contador() <= 0 Then Exit For
                'Para no permitir un crash. Control.
                If MyControlArrayObjetos(i).AccessibleName < 1500 Then
                    ' Bruce is inside when Lbruce - Left lies between the offset and offset + 44,
                    ' and Top lies between Tbruce - 40 and Tbruce + 30. For example, with Left 300
                    ' and offset 20, Lbruce must be 320 to 364.
                    If MyControlArrayObjetos(i).AccessibleDescription = 2 And MyControlArrayObjetos(i).AccessibleName <= Lbruce - MyControlArrayObjetos(i).Left And MyControlArrayObjetos(i).AccessibleName >= Lbruce - 44 - MyControlArrayObjetos(i).Left And MyControlArrayObjetos(i).Top <= Tbruce + 30 And MyControlArrayObjetos(i).Top >= Tbruce - 40 Then
                        If MyControlArrayObjetos(i).Visible = True Then
                            ' Entering the zone of an idle flamethrower starts its counter. Damage
                            ' is only dealt while the flame phase is active, once the counter
                            ' exceeds 49.
                            If MyControlArrayObjetos(i).Name = 0 Then MyControlArrayObjetos(i).Name = 1
                            If MyControlArrayObjetos(i).Name = 3 Then MyControlArrayObjetos(i).BackgroundImage = fuego0
                            If MyControlArrayObjetos(i).Name > 49 Then
                                Dim Lado1 As Short
                                BruceDano(10)
                                BruceImage = SpriteBruce.Images(22)
                                ' Rnd(2) returns the next value in [0, 1), and CShort rounds it,
                                ' so the hurt frame is mirrored about half the time.
                                Lado1 = CShort(Rnd(2))
                                If Lado1 = 1 Then BruceImage.RotateFlip(RotateFlipType.RotateNoneFlipX)
                                patada = False
                                Alcanzado = True
                            End If
                        End If
                    End If
                Else
                    ' The same test as above, with the offset taken as AccessibleName - 2000 and
                    ' the zone raised 174 px.
                    If MyControlArrayObjetos(i).AccessibleDescription = 2 And CInt(MyControlArrayObjetos(i).AccessibleName - 2000) <= Lbruce - MyControlArrayObjetos(i).Left And CInt(MyControlArrayObjetos(i).AccessibleName - 2000) >= Lbruce - 44 - MyControlArrayObjetos(i).Left And MyControlArrayObjetos(i).Top - 174 <= Tbruce + 30 And MyControlArrayObjetos(i).Top - 174 >= Tbruce - 40 Then
                        If MyControlArrayObjetos(i).Visible = True Then
                            If MyControlArrayObjetos(i).Name = 0 Then MyControlArrayObjetos(i).Name = 1
                            If MyControlArrayObjetos(i).Name = 3 Then MyControlArrayObjetos(i).BackgroundImage = fuego0
                            If MyControlArrayObjetos(i).Name > 49 Then
                                Dim Lado1 As Short
                                BruceDano(10)
                                BruceImage = SpriteBruce.Images(22)
                                Lado1 = CShort(Rnd(2))
                                If Lado1 = 1 Then BruceImage.RotateFlip(RotateFlipType.RotateNoneFlipX)
                                patada = False
                                Alcanzado = True
                            End If
                        End If
                    End If
                End If

                If MyControlArrayObjetos(i).AccessibleName < 1500 Then
                    ' The ninja uses the same zone and loses 17 energy per burning tick, with
                    ' knockout frame 6.
                    If MyControlArrayObjetos(i).AccessibleDescription = 2 And MyControlArrayObjetos(i).AccessibleName <= Lninja - MyControlArrayObjetos(i).Left And MyControlArrayObjetos(i).AccessibleName >= Lninja - 44 - MyControlArrayObjetos(i).Left And MyControlArrayObjetos(i).Top <= Tninja + 30 And MyControlArrayObjetos(i).Top >= Tninja - 40 Then
                        If MyControlArrayObjetos(i).Visible = True Then
                            If MyControlArrayObjetos(i).Name = 0 Then MyControlArrayObjetos(i).Name = 1
                            If MyControlArrayObjetos(i).Name = 3 Then MyControlArrayObjetos(i).BackgroundImage = fuego0
                            If MyControlArrayObjetos(i).Name > 49 Then
                                Dim Lado1 As Short
                                EnergyNinja = EnergyNinja - 17
                                KOninja = True
                                NinjaImage = SpriteNinja.Images(6)
                                Lado1 = CShort(Rnd(2))
                                If Lado1 = 1 Then NinjaImage.RotateFlip(RotateFlipType.RotateNoneFlipX)
                                patada = False
                                Alcanzado = True
                            End If
                        End If
                    End If
                Else
                    If MyControlArrayObjetos(i).AccessibleDescription = 2 And CInt(MyControlArrayObjetos(i).AccessibleName - 2000) <= Lninja - MyControlArrayObjetos(i).Left And CInt(MyControlArrayObjetos(i).AccessibleName - 2000) >= Lninja - 44 - MyControlArrayObjetos(i).Left And MyControlArrayObjetos(i).Top - 174 <= Tninja + 30 And MyControlArrayObjetos(i).Top - 174 >= Tninja - 40 Then
                        If MyControlArrayObjetos(i).Visible = True Then
                            If MyControlArrayObjetos(i).Name = 0 Then MyControlArrayObjetos(i).Name = 1
                            If MyControlArrayObjetos(i).Name = 3 Then MyControlArrayObjetos(i).BackgroundImage = fuego0
                            If MyControlArrayObjetos(i).Name > 49 Then
                                Dim Lado1 As Short
                                EnergyNinja = EnergyNinja - 17
                                KOninja = True
                                NinjaImage = SpriteNinja.Images(6)
                                Lado1 = CShort(Rnd(2))
                                If Lado1 = 1 Then NinjaImage.RotateFlip(RotateFlipType.RotateNoneFlipX)
                                patada = False
                                Alcanzado = True
                            End If
                        End If
                    End If
                End If
                ' After any hit, the scan stops, so later flamethrowers do not advance their
                ' animation on this call. The ninja is tested before this exit, so one
                ' flamethrower can hit both Bruce and the ninja in the same pass.
                If Alcanzado = True Then Exit For
            End If

            ' The sumo test sits outside the flamethrower block, but it repeats the
            ' AccessibleDescription = 2 check. It costs 5 energy per tick, and its hit only stops
            ' the scan at the next flamethrower's exit check.
            If MyControlArrayObjetos(i).AccessibleName < 1500 Then
                If MyControlArrayObjetos(i).AccessibleDescription = 2 And MyControlArrayObjetos(i).AccessibleName <= Lsumo - MyControlArrayObjetos(i).Left And MyControlArrayObjetos(i).AccessibleName >= Lsumo - 44 - MyControlArrayObjetos(i).Left And MyControlArrayObjetos(i).Top <= Tsumo + 30 And MyControlArrayObjetos(i).Top >= Tsumo - 40 Then
                    If MyControlArrayObjetos(i).Visible = True Then
                        If MyControlArrayObjetos(i).Name = 0 Then MyControlArrayObjetos(i).Name = 1
                        If MyControlArrayObjetos(i).Name = 3 Then MyControlArrayObjetos(i).BackgroundImage = fuego0
                        If MyControlArrayObjetos(i).Name > 49 Then
                            Dim Lado1 As Short
                            EnergySumo = EnergySumo - 5
                            KOsumo = True
                            SumoImage = SpriteSumo.Images(6)
                            Lado1 = CShort(Rnd(2))
                            If Lado1 = 1 Then SumoImage.RotateFlip(RotateFlipType.RotateNoneFlipX)
                            patada = False
                            Alcanzado = True
                        End If
                    End If
                End If
            Else
                If MyControlArrayObjetos(i).AccessibleDescription = 2 And CInt(MyControlArrayObjetos(i).AccessibleName - 2000) <= Lsumo - MyControlArrayObjetos(i).Left And CInt(MyControlArrayObjetos(i).AccessibleName - 2000) >= Lsumo - 44 - MyControlArrayObjetos(i).Left And MyControlArrayObjetos(i).Top - 174 <= Tsumo + 30 And MyControlArrayObjetos(i).Top - 174 >= Tsumo - 40 Then
                    If MyControlArrayObjetos(i).Visible = True Then
                        If MyControlArrayObjetos(i).Name = 0 Then MyControlArrayObjetos(i).Name = 1
                        If MyControlArrayObjetos(i).Name = 3 Then MyControlArrayObjetos(i).BackgroundImage = fuego0
                        If MyControlArrayObjetos(i).Name > 49 Then
                            Dim Lado1 As Short
                            EnergySumo = EnergySumo - 5
                            KOsumo = True
                            SumoImage = SpriteSumo.Images(6)
                            Lado1 = CShort(Rnd(2))
                            If Lado1 = 1 Then SumoImage.RotateFlip(RotateFlipType.RotateNoneFlipX)
                            patada = False
                            Alcanzado = True
                        End If
                    End If
                End If
            End If
        Next  'Lanzafuegos
    End Sub
End Class
