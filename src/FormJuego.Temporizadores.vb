' Runs the game from two form timers over state shared across the partial class. TempGAME_Tick
' moves Bruce, the ninja and the sumo each tick: tile effects from Estado.Objetos, then gravity
' with wall and floor resolution through Estado.Pared and Estado.Suelo, screen exits, enemy chase
' or knockback, and finally Bruce's attacks. TOBJETOS_Tick animates the scenery (birds, lasers
' that switch off and on), flickers lanterns, refreshes the score and music, and returns to the
' menu after game over. ObjetosSuelos and ObjetosTecho paint decoration once, guarded by
' objetospintados, and clamp characters to a floor or ceiling height on every call.
Option Strict Off
Option Explicit On

Partial Public Class FormJuego
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Main game tick. Order matters: animate, gravity and wall/floor resolution, screen exits,
    ''' enemy chase or knockout, then Bruce's attacks.
    ''' </summary>
    Private Sub TempGAME_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TempGAME.Tick
        ' Any runtime error inside the tick is skipped and the next statement runs, so a failed
        ' sprite or tile lookup does not stop the loop.
        On Error Resume Next
        If Err.Number <> 0 Then Err.Clear()

        animaBruce()
        animaNinja()
        animaSumo()
        Refresco()

        ' BruceenBarra is cleared every tick, so it is True only while the tile at Bruce's current
        ' position is BARRA; while it holds, BruceSalta is forced to 33 on each tick.
        BruceenBarra = False
        If Estado.Objetos(FASE, Lbruce, Tbruce) = "BARRA" Then
            BruceenBarra = True
        End If
        If BruceenBarra = True Then
            BruceSalta = 33
        End If
        If Estado.Objetos(FASE, Lbruce, Tbruce) = "PINCHOS" Then
            damagePINCHOS()
        End If

        ' A ninja on a PINCHOSx tile is knocked out with its energy restored to 10, which gives a
        ' bar width of 10 * 3 = 30 pixels, and its revive counter is cleared.
        If Estado.Objetos(FASE, Lninja, Tninja) = "PINCHOSx" Then
            EnergyNinja = 10
            NinjaEnergia.Width = (EnergyNinja * 3)
            KOninja = True
            NinjaResucitar = 0
            If EnergyNinja <= 0 Then
                NinjaMuerto = True
            End If
        End If


        ' The sumo gets the same PINCHOSx treatment; sprite 5 is its knocked-down frame, mirrored
        ' when SumoFlip shows it facing the other way.
        If Estado.Objetos(FASE, Lsumo, Tsumo) = "PINCHOSx" Then
            EnergySumo = 10
            SumoEnergia.Width = (EnergySumo * 3)
            KOsumo = True
            SumoImage = SpriteSumo.Images.Item(5)
            If SumoFlip = True Then
                SumoImage.RotateFlip(RotateFlipType.RotateNoneFlipX)
            End If
        End If


        ' On an ENERGIA tile Bruce stands still with frame 17, and TempPunho is reset to 0, which
        ' makes the punch-off window at 10..20 run again.
        If Estado.Objetos(FASE, Lbruce, Tbruce) = "ENERGIA" Then
            moveBruce = 0
            TempPunho = 0
            BruceImage = SpriteBruce.Images.Item(17)
            If bruceFlip = True Then
                BruceImage.RotateFlip(RotateFlipType.RotateNoneFlipX)
            End If

            ' TEmpTuboEnergia counts ticks from 1, and sound 9 plays when it reaches 8 before
            ' resetting to 1, so the sound repeats every 7 ticks. The counter is shared by all
            ' three ENERGIA blocks, so two characters on such tiles make it advance twice per
            ' tick.
            TEmpTuboEnergia = TEmpTuboEnergia + 1
            If TEmpTuboEnergia >= 8 Then
                playsonido(9)
                TEmpTuboEnergia = 1
            End If

        End If

        If Estado.Objetos(FASE, Lsumo, Tsumo) = "ENERGIA" Then
            ' MoveSumo is set to -12 on every tick the sumo spends on the tile, and frame 12 is
            ' shown.
            MoveSumo = -12
            SumoImage = SpriteSumo.Images.Item(12)
            If SumoFlip = True Then
                SumoImage.RotateFlip(RotateFlipType.RotateNoneFlipX)
            End If

            TEmpTuboEnergia = TEmpTuboEnergia + 1
            If TEmpTuboEnergia >= 8 Then
                playsonido(9)
                TEmpTuboEnergia = 1
            End If

        End If

        If Estado.Objetos(FASE, Lninja, Tninja) = "ENERGIA" Then
            MoveNinja = -12
            NinjaImage = SpriteNinja.Images.Item(13)
            If NinjaFlip = True Then
                NinjaImage.RotateFlip(RotateFlipType.RotateNoneFlipX)
            End If

            TEmpTuboEnergia = TEmpTuboEnergia + 1
            If TEmpTuboEnergia >= 8 Then
                playsonido(9)
                TEmpTuboEnergia = 1
            End If

        End If

        ' A dead enemy's top is reset to -500 on every tick, so gravity and floor resolution never
        ' bring it back into play.
        If NinjaMuerto = True Then
            Tninja = -500
        End If

        If SumoMuerto = True Then
            Tsumo = -500
        End If


        ' TempPunho counts ticks since it was last zeroed and is capped at 100, so the 10..20
        ' window that clears the punch flags runs once per reset.
        TempPunho = TempPunho + 1
        If TempPunho >= 100 Then
            TempPunho = 100
        End If

        If TempPunho >= 10 And TempPunho <= 20 Then
            punho = False
            punhoOFF = True
        End If

        ' The positions from before gravity are kept so that changes made by wall and floor
        ' resolution can be detected further down.
        Dim L1 As Short
        Dim L2 As Short
        Dim L3 As Short
        Dim T1 As Short
        Dim T2 As Short
        Dim T3 As Short

        L1 = Lbruce
        L2 = Lninja
        L3 = Lsumo
        T1 = Tbruce
        T2 = Tninja
        T3 = Tsumo
        ' Gravity adds 2 to every top. If Suelo then hands back the old value, the character is
        ' standing. Example: Tbruce 100 becomes 102 and is clamped back to 100, so T1 = Tbruce and
        ' BruceenAire is False.
        Tbruce = Tbruce + 2
        Tninja = Tninja + 2
        Tsumo = Tsumo + 2

        ' The wall is resolved first against the tentative top, and the floor is then resolved
        ' from the corrected left.
        Lbruce = Estado.Pared(FASE, Lbruce, Tbruce)
        Tbruce = Estado.Suelo(FASE, Lbruce, Tbruce)

        ' ObjetosFASES runs after Bruce has been resolved and before the two enemies.
        ObjetosFASES(FASE)
        ' Sumo SI PRIMERO POR QUE SI CONFLICTÚAN PRIORIDAD A NINJA
        Lninja = Estado.Pared(FASE, Lninja, Tninja)
        Tninja = Estado.Suelo(FASE, Lninja, Tninja)

        ' Ninja SI TELEPORTO POR QUE NINJA TIENE PRIORIDAD

        Lsumo = Estado.Pared(FASE, Lsumo, Tsumo)
        Tsumo = Estado.Suelo(FASE, Lsumo, Tsumo)

        ' A nonzero result from Salidas is the exit target for Bruce's position and loads that
        ' screen at once.
        FaseSalida = Estado.Salidas(FASE, Lbruce, Tbruce)
        If FaseSalida <> 0 Then
            NuevaPantalla(FaseSalida)
        End If

        ' When the final boss is dead, FASE 21 is set and loaded on every tick for as long as the
        ' flag stays True.
        If BichoFinalMuerto = True Then
            FASE = 21
            NuevaPantalla(21)
        End If
        ' Reseeds Rnd, which TOBJETOS_Tick uses to choose lanterns.
        Randomize()
        ' No chase movement has happened yet, so a left that differs from the saved one here can
        ' only come from wall resolution, and it resets the character to its standing frame.
        If L2 <> Lninja Then
            NinjaImage = SpriteNinja.Images.Item(1)
            If NinjaFlip = True Then
                NinjaImage.RotateFlip(RotateFlipType.RotateNoneFlipX)
            End If
        End If
        If L1 <> Lbruce Then
            BruceImage = SpriteBruce.Images.Item(0)
            If bruceFlip = True Then
                BruceImage.RotateFlip(RotateFlipType.RotateNoneFlipX)
            End If
        End If
        ' The airborne flags compare the top before gravity with the resolved top: they are False
        ' only when the floor pushed the character back to where it started.
        If T1 = Tbruce Then
            BruceenAire = False
        Else
            BruceenAire = True
        End If
        If T2 = Tninja Then
            NinjaenAire = False
        Else
            NinjaenAire = True
        End If
        If T3 = Tsumo Then
            SumoenAire = False
        Else
            SumoenAire = True
        End If
        GolpeaNinja()
        GolpeaSumo()
        ' While the ninja is not knocked out, lninjaTEMP is kept at 0 so each knockback starts
        ' from zero.
        If KOninja = False Then
            lninjaTEMP = 0
            ' When Bruce's top is at or below the ninja's, the ninja steps 2 toward him, but only
            ' if it is more than 40 away. In the air the step is undone, so chasing happens only
            ' on the ground. Example: Lbruce 200, Lninja 150; since 150 < 160, Lninja becomes 152.
            ' When Bruce is higher, the ninja stays idle on frame 0, turned toward him.
            If Tbruce >= Tninja Then
                If Lninja < Lbruce - 40 Then
                    Lninja = Lninja + 2
                    If NinjaenAire = True Then Lninja = Lninja - 2
                    MoveNinja = MoveNinja + 1
                    NinjaFlip = False
                End If

            Else

                If Lninja < Lbruce And NinjaGolpe = False Then
                    NinjaImage = SpriteNinja.Images.Item(0)
                End If
            End If
            ' This mirrors the check above, with a dead zone from Lbruce - 40 to Lbruce + 40 where
            ' the ninja doesn't move sideways.
            If Tbruce >= Tninja Then
                If Lninja > Lbruce + 40 Then
                    Lninja = Lninja - 2
                    If NinjaenAire = True Then Lninja = Lninja + 2
                    MoveNinja = MoveNinja + 1
                    NinjaFlip = True
                End If

            Else

                If Lninja >= Lbruce And NinjaGolpe = False Then
                    NinjaImage = SpriteNinja.Images.Item(0)
                    NinjaImage.RotateFlip(RotateFlipType.RotateNoneFlipX)
                End If
            End If
        Else


            ' During knockback, the -3 here against the +2 of gravity makes the ninja rise 1 per
            ' tick. From lninjaTEMP 30 the +2 below turns this into a 1-per-tick fall.
            Tninja = Tninja - 3
            ' The check runs before the increment and lninjaTEMP steps by 2 from 0, so it equals
            ' 20 on exactly one tick per knockout. A ninja with no energy left then gives a sound
            ' and 100 points, once.
            If lninjaTEMP = 20 Then
                If EnergyNinja <= 0 Then
                    playsonido(10)
                    GrabaPuntos = GrabaPuntos + 100
                End If
            End If

            ' A flipped ninja is pushed 4 to the right each tick. From lninjaTEMP 60 the -4
            ' cancels the push, and the +1 makes it fall faster.
            If NinjaFlip = True Then
                Lninja = Lninja + 4
                lninjaTEMP = lninjaTEMP + 2
                NinjaImage = SpriteNinja.Images.Item(6)
                If EnergyNinja <= 0 Then NinjaImage = SpriteNinja.Images.Item(8)
                NinjaImage.RotateFlip(RotateFlipType.RotateNoneFlipX)

                If lninjaTEMP >= 30 Then
                    NinjaImage = SpriteNinja.Images.Item(7)
                    If EnergyNinja <= 0 Then NinjaImage = SpriteNinja.Images.Item(8)
                    NinjaImage.RotateFlip(RotateFlipType.RotateNoneFlipX)
                    Tninja = Tninja + 2
                    ' With no energy left, the -1 slows lninjaTEMP to 1 per tick from 60 onward.
                    ' The knockout then takes 30 + 90 = 120 ticks instead of 75 before NinjaMuerto
                    ' is set at 150.
                    If lninjaTEMP >= 60 Then
                        If EnergyNinja <= 0 Then
                            lninjaTEMP = lninjaTEMP - 1
                        End If
                        Tninja = Tninja + 1
                        Lninja = Lninja - 4
                    End If
                End If

                If lninjaTEMP >= 150 Then
                    KOninja = False
                    NinjaResucitar = 0
                    If EnergyNinja <= 0 Then
                        NinjaMuerto = True
                    End If

                End If


            Else

                ' This mirrors the flipped branch with the horizontal directions reversed, and the
                ' frames are not mirrored.
                Lninja = Lninja - 4
                lninjaTEMP = lninjaTEMP + 2
                NinjaImage = SpriteNinja.Images.Item(6)
                If EnergyNinja <= 0 Then NinjaImage = SpriteNinja.Images.Item(8)

                If lninjaTEMP >= 30 Then
                    NinjaImage = SpriteNinja.Images.Item(7)
                    If EnergyNinja <= 0 Then NinjaImage = SpriteNinja.Images.Item(8)
                    Tninja = Tninja + 2
                    If lninjaTEMP >= 60 Then
                        If EnergyNinja <= 0 Then
                            lninjaTEMP = lninjaTEMP - 1
                        End If
                        Tninja = Tninja + 1
                        Lninja = Lninja + 4
                    End If
                End If

                If lninjaTEMP >= 150 Then
                    KOninja = False
                    NinjaResucitar = 0
                    If EnergyNinja <= 0 Then
                        NinjaMuerto = True
                    End If

                End If

            End If

        End If


        ' Outside a knockout, lsumoTEMP stays at 0. A ladder tile at the sumo's position or 60
        ' above it, with Bruce higher up, makes the sumo climb. A ladder tile at its position with
        ' Bruce lower down makes it descend. Both cases clear SumoGolpe.
        If KOsumo = False Then
            lsumoTEMP = 0
            If (Estado.Objetos(FASE, Lsumo, Tsumo - 60) = "ESCALERA" Or Estado.Objetos(FASE, Lsumo, Tsumo) = "ESCALERA") And Tbruce < Tsumo Then
                SumoBajar = False
                SumoEscalera(False)
                SumoGolpe = False
            End If
            If Estado.Objetos(FASE, Lsumo, Tsumo) = "ESCALERA" And Tbruce > Tsumo Then
                SumoBajar = True
                SumoEscalera(True)
                SumoGolpe = False
            End If

            ' The comparison is evaluated as (tile = "ESCALERA") = False, so the sumo walks
            ' sideways only off ladders and only while not attacking. It steps 3 toward Bruce once
            ' the gap is over 50.
            If SumoGolpe = False And Lsumo > Lbruce + 50 And Estado.Objetos(FASE, Lsumo, Tsumo) = "ESCALERA" = False Then
                Lsumo = Lsumo - 3
                MoveSumo = MoveSumo + 1
                SumoFlip = True
            End If


            If SumoGolpe = False And Lsumo < Lbruce - 50 And Estado.Objetos(FASE, Lsumo, Tsumo) = "ESCALERA" = False Then
                Lsumo = Lsumo + 3
                MoveSumo = MoveSumo + 1
                SumoFlip = False
            End If
            ' MoveSumo resets only on an exact match. With steps of 3, that needs the gap to be a
            ' multiple of 3 from the stopping point.
            If Lsumo = Lbruce - 50 Then
                MoveSumo = 0
            End If

        Else
            If Lsumo = Lbruce - 50 Then
                MoveSumo = 0
            End If
            ' The sumo's knockback matches the ninja's but with 3-pixel pushes and an end at
            ' lsumoTEMP 200, which is 100 ticks, and it does not slow down at zero energy.
            Tsumo = Tsumo - 3
            ' While SumoGolpe is True, neither push runs and lsumoTEMP does not grow, so the
            ' knockout cannot end until SumoGolpe clears.
            If SumoFlip = True And SumoGolpe = False Then

                Lsumo = Lsumo + 3
                lsumoTEMP = lsumoTEMP + 2
                SumoImage = SpriteSumo.Images.Item(5)
                SumoImage.RotateFlip(RotateFlipType.RotateNoneFlipX)


                If lsumoTEMP >= 30 Then
                    SumoImage = SpriteSumo.Images.Item(6)
                    SumoImage.RotateFlip(RotateFlipType.RotateNoneFlipX)
                    Tsumo = Tsumo + 2
                    If lsumoTEMP >= 60 Then
                        Lsumo = Lsumo - 3
                    End If


                End If

                If lsumoTEMP >= 200 Then
                    KOsumo = False
                    SumoResucitar = 0
                    If EnergySumo <= 0 Then
                        SumoMuerto = True
                    End If

                End If

            Else
                If SumoGolpe = False Then

                    Lsumo = Lsumo - 3
                    lsumoTEMP = lsumoTEMP + 2
                    SumoImage = SpriteSumo.Images.Item(5)


                    If lsumoTEMP >= 30 Then
                        SumoImage = SpriteSumo.Images.Item(6)
                        Tsumo = Tsumo + 2
                        If lsumoTEMP >= 60 Then
                            Lsumo = Lsumo + 3
                        End If
                    End If

                    If lsumoTEMP >= 200 Then
                        KOsumo = False
                        SumoResucitar = 0
                        If EnergySumo <= 0 Then
                            SumoMuerto = True
                        End If
                    End If

                End If
            End If
        End If

        ' Bruce's attacks run last, so they work on positions that have already been resolved this
        ' tick.
        BrucePunoPAtada()
        MezclaBruce()


    End Sub
    Private Sub FormJuego_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        ' When the form closes, the stored ResolucionWidth and ResolucionHeight are passed to
        ' resChanger.changeRes.
        resChanger.changeRes(ResolucionWidth, ResolucionHeight)
    End Sub
    Private Sub animaObjetos()
        Dim DiboPajaro As Bitmap

        ' With no scenery objects there is nothing to animate, and the laser indexing below would
        ' have nothing to guard.
        If MyControlArrayObjetos.Count <= 0 Then Exit Sub

        If FASE = 1 Or FASE = 3 Then
            Dim filename As String
            ' The counter is raised before the file name is built and wraps after it, so the
            ' frames alternate: pajaros1, pajaros2, pajaros1. Each tick loads a fresh bitmap from
            ' disk with magenta keyed out.
            TimeObjArray = TimeObjArray + 1
            filename = APPpath & "graficos/pajaros" & TimeObjArray & ".bmp"
            If TimeObjArray >= 2 Then TimeObjArray = 0
            DiboPajaro = New Bitmap(Image.FromFile(filename, False))
            DiboPajaro.MakeTransparent(Color.Magenta)
            If FASE = 1 Then
                MyControlArrayObjetos.Item(0).BackgroundImage = DiboPajaro
            End If

            If FASE = 3 Then
                MyControlArrayObjetos.Item(0).BackgroundImage = DiboPajaro
                MyControlArrayObjetos.Item(1).BackgroundImage = DiboPajaro
                MyControlArrayObjetos.Item(2).BackgroundImage = DiboPajaro
                MyControlArrayObjetos.Item(3).BackgroundImage = DiboPajaro
            End If
            DiboPajaro = Nothing
        End If


        If FASE >= 4 And FASE <= 8 Then
            Dim lunghezza As Short
            Dim DibLaser As Image
            ' Pestadopuente counts ticks through one laser cycle. TimeObjArray steps the frames
            ' laser1, laser2, laser3 and reads 1, 2, 0 after the wrap, so TimeObjArray = 2 holds
            ' on every third tick.
            Pestadopuente = Pestadopuente + 1
            TimeObjArray = TimeObjArray + 1
            If TimeObjArray = 1 Then DibLaser = laser1
            If TimeObjArray = 2 Then DibLaser = laser2
            If TimeObjArray = 3 Then DibLaser = laser3
            If TimeObjArray >= 3 Then TimeObjArray = 0
            ' Every index is guarded by the panel count, so stages with fewer than seven panels
            ' never index past the end.
            lunghezza = MyControlArrayObjetos.contador
            If lunghezza >= 1 Then MyControlArrayObjetos.Item(0).BackgroundImage = DibLaser
            If lunghezza >= 2 Then MyControlArrayObjetos.Item(1).BackgroundImage = DibLaser
            If lunghezza >= 3 Then MyControlArrayObjetos.Item(2).BackgroundImage = DibLaser


            ' In stage 6 only the first three panels get the animated laser frame.
            If FASE <> 6 Then
                If lunghezza >= 4 Then MyControlArrayObjetos.Item(3).BackgroundImage = DibLaser
                If lunghezza >= 5 Then MyControlArrayObjetos.Item(4).BackgroundImage = DibLaser
                If lunghezza >= 6 Then MyControlArrayObjetos.Item(5).BackgroundImage = DibLaser
                If lunghezza >= 7 Then MyControlArrayObjetos.Item(6).BackgroundImage = DibLaser
            End If


            ' The first pair of lasers switches off in the 50..65 window. That window spans 16
            ' ticks, so it always contains a frame-2 tick.
            If Pestadopuente >= 50 And Pestadopuente <= 65 And TimeObjArray = 2 Then
                If lunghezza >= 1 Then MyControlArrayObjetos.Item(0).Visible = False
                If lunghezza >= 2 Then MyControlArrayObjetos.Item(1).Visible = False
                Pestadopuente = 66
                playsonido(11)
            End If

            ' These checks run on the same tick that set 66, while TimeObjArray is still 2. So in
            ' stages 6 and 8 the third laser goes off at once and the counter jumps to 111. Stage
            ' 7 also drops the fourth and jumps to 81, which skips the 70..80 step.
            If FASE = 6 And Pestadopuente >= 66 And Pestadopuente <= 76 And TimeObjArray = 2 Then
                If lunghezza >= 3 Then MyControlArrayObjetos.Item(2).Visible = False
                Pestadopuente = 111
            End If
            If FASE = 7 And Pestadopuente >= 66 And Pestadopuente <= 76 And TimeObjArray = 2 Then
                If lunghezza >= 3 Then MyControlArrayObjetos.Item(2).Visible = False
                If lunghezza >= 4 Then MyControlArrayObjetos.Item(3).Visible = False
                Pestadopuente = 81
            End If
            If FASE = 8 And Pestadopuente >= 66 And Pestadopuente <= 76 And TimeObjArray = 2 Then
                If lunghezza >= 3 Then MyControlArrayObjetos.Item(2).Visible = False
                Pestadopuente = 111
            End If


            ' Stages 4 and 5 reach this step on a later frame-2 tick, then switch off panels 5..7
            ' in the 85..110 window. Both steps end at 111, which waits for the counter to pass
            ' 124.
            If Pestadopuente >= 70 And Pestadopuente <= 80 And TimeObjArray = 2 Then
                If lunghezza >= 3 Then MyControlArrayObjetos.Item(2).Visible = False
                If lunghezza >= 4 Then MyControlArrayObjetos.Item(3).Visible = False
                Pestadopuente = 81
                playsonido(11)
            End If
            If Pestadopuente >= 85 And Pestadopuente <= 110 And TimeObjArray = 2 Then
                If lunghezza >= 5 Then MyControlArrayObjetos.Item(4).Visible = False
                If lunghezza >= 6 Then MyControlArrayObjetos.Item(5).Visible = False
                If lunghezza >= 7 Then MyControlArrayObjetos.Item(6).Visible = False
                Pestadopuente = 111
                playsonido(11)
            End If

            ' In stage 5, with Bruce at the far left and below top 86, a counter past 120 is moved
            ' to 123. The next tick's increment reaches 124 and turns all lasers back on.
            If FASE = 5 And Lbruce < 28 And Tbruce > 86 And Pestadopuente > 120 Then Pestadopuente = 123

            ' All lasers come back on and the cycle restarts from 0.
            If Pestadopuente >= 124 Then
                playsonido(11)
                If lunghezza >= 1 Then MyControlArrayObjetos.Item(0).Visible = True
                If lunghezza >= 2 Then MyControlArrayObjetos.Item(1).Visible = True
                If lunghezza >= 3 Then MyControlArrayObjetos.Item(2).Visible = True
                If lunghezza >= 4 Then MyControlArrayObjetos.Item(3).Visible = True
                If lunghezza >= 5 Then MyControlArrayObjetos.Item(4).Visible = True
                If lunghezza >= 6 Then MyControlArrayObjetos.Item(5).Visible = True
                If lunghezza >= 7 Then MyControlArrayObjetos.Item(6).Visible = True
                Pestadopuente = 0
            End If

            DibLaser = Nothing

        End If

    End Sub
    Private Sub TOBJETOS_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TOBJETOS.Tick

        ' Scenery keeps animating even after game over.
        animaObjetos()
        If GameOverActivo = False Then

            If GameOver = True Then
                ObjetoGAMEOVER()
            End If

            If MyControlArray.contador > 0 Then

                Dim Farolillo1 As Short
                Dim Farolillo2 As Short
                Dim Farolillo3 As Short
                Dim Farolillodesco As Short

                ' The Rnd products are rounded when stored in a Short, giving 0 to contador - 1.
                ' Example: with contador 5, Rnd * 4 lies in [0, 4) and rounds to 0..4. The same
                ' lantern can be picked more than once.
                Farolillo1 = Rnd() * (MyControlArray.contador - 1)
                Farolillo2 = Rnd() * (MyControlArray.contador - 1)
                Farolillo3 = Rnd() * (MyControlArray.contador - 1)

                Farolillodesco = 0
                ' The lantern image index is CInt(Rnd * 3) plus the offset: 0..3 below stage 10
                ' and 4..7 from stage 10 on. Hidden lanterns keep their image.
                If FASE >= 10 Then Farolillodesco = 4
                If MyControlArray(Farolillo1).Visible = True Then MyControlArray(Farolillo1).Image = farolillos.Images.Item(CInt(Rnd() * 3 + Farolillodesco))
                If MyControlArray(Farolillo2).Visible = True Then MyControlArray(Farolillo2).Image = farolillos.Images.Item(CInt(Rnd() * 3 + Farolillodesco))
                If MyControlArray(Farolillo3).Visible = True Then MyControlArray(Farolillo3).Image = farolillos.Images.Item(CInt(Rnd() * 3 + Farolillodesco))
            End If

            puntos(GrabaPuntos)

            ' Only SonarCancion values 1 to 5 start a song; any other value plays nothing.
            If SonarCancion = 1 Then Canciones(1)
            If SonarCancion = 2 Then Canciones(2)
            If SonarCancion = 3 Then Canciones(3)
            If SonarCancion = 4 Then Canciones(4)
            If SonarCancion = 5 Then Canciones(5)
        End If

        If GameOverActivo = True Then
            ' After game over, Ctatemp counts 100 timer ticks before the flags are cleared and the
            ' menu loads.
            Ctatemp = Ctatemp + 1
            If Ctatemp >= 100 Then
                GameOver = False
                Ctatemp = 0
                CargarMenu()
            End If
        End If

    End Sub
    Private Sub ObjetosSuelos(ByVal imagen1 As String, ByVal imagen2 As String, ByVal imagen3 As String, ByVal xsuelo As Short, ByVal ysuelo As Short, ByVal OBJdeco1 As Panel, ByVal OBJdeco2 As Panel, ByVal OBJdeco3 As Panel)
        ' The decoration is painted only while objetospintados is False. Each image is drawn 162
        ' pixels down onto a copy of the panel's current background, with magenta transparent, and
        ' the copy then replaces the background. After that the flag stops any repaint.
        If objetospintados = False Then
            Dim DiboMesa1, DiboMesa3, DeboMesa4 As Bitmap
            Dim DiboMesa2, DiboMesa5, DiboMesa6 As Bitmap
            Dim alfa3 As Graphics
            Dim filename As String
            filename = APPpath & "graficos/" & imagen1
            DiboMesa2 = New Bitmap(Image.FromFile(filename, False))
            DiboMesa2.MakeTransparent(Color.Magenta)
            DiboMesa1 = New Bitmap(OBJdeco1.BackgroundImage)
            DiboMesa1.MakeTransparent(Color.Magenta)
            alfa3 = Graphics.FromImage(DiboMesa1)
            alfa3.DrawImage(DiboMesa2, 0, 162)
            alfa3.Dispose()
            OBJdeco1.BackgroundImage = DiboMesa1

            filename = APPpath & "graficos/" & imagen2
            DiboMesa5 = New Bitmap(Image.FromFile(filename, False))
            DiboMesa5.MakeTransparent(Color.Magenta)
            DiboMesa3 = New Bitmap(OBJdeco2.BackgroundImage)
            DiboMesa3.MakeTransparent(Color.Magenta)
            alfa3 = Graphics.FromImage(DiboMesa3)
            alfa3.DrawImage(DiboMesa5, 0, 162)
            alfa3.Dispose()
            OBJdeco2.BackgroundImage = DiboMesa3

            filename = APPpath & "graficos/" & imagen3
            DiboMesa6 = New Bitmap(Image.FromFile(filename, False))
            DiboMesa6.MakeTransparent(Color.Magenta)
            DeboMesa4 = New Bitmap(OBJdeco3.BackgroundImage)
            DeboMesa4.MakeTransparent(Color.Magenta)
            alfa3 = Graphics.FromImage(DeboMesa4)
            alfa3.DrawImage(DiboMesa6, 0, 162)
            alfa3.Dispose()
            OBJdeco3.BackgroundImage = DeboMesa4
            objetospintados = True
        End If

        ' A ysuelo of 9999 or more turns the floor off. Otherwise anyone at or below ysuelo and at
        ' or left of xsuelo is clamped to it. Example: ysuelo 300, xsuelo 200, Tbruce 302, Lbruce
        ' 150 gives Tbruce 300.
        If ysuelo < 9999 Then
            If Tbruce >= ysuelo And Lbruce <= xsuelo Then Tbruce = ysuelo
            If Tninja >= ysuelo And Lninja <= xsuelo Then Tninja = ysuelo
            If Tsumo >= ysuelo And Lsumo <= xsuelo Then Tsumo = ysuelo
        End If

    End Sub
    Private Sub ObjetosTecho(ByVal imagen1 As String, ByVal imagen2 As String, ByVal ysuelo As Short, ByVal OBJdeco1 As Panel, ByVal OBJdeco2 As Panel)
        ' This uses the same one-time painting as ObjetosSuelos, but with two images drawn at the
        ' top-left corner.
        If objetospintados = False Then
            Dim DiboMesa1, DiboMesa3 As Bitmap
            Dim DiboMesa2, DiboMesa4 As Bitmap
            Dim alfa3 As Graphics
            Dim filename As String
            filename = APPpath & "graficos/" & imagen1
            DiboMesa2 = New Bitmap(Image.FromFile(filename, False))
            DiboMesa2.MakeTransparent(Color.Magenta)
            DiboMesa1 = New Bitmap(OBJdeco1.BackgroundImage)
            DiboMesa1.MakeTransparent(Color.Magenta)
            alfa3 = Graphics.FromImage(DiboMesa1)
            alfa3.DrawImage(DiboMesa2, 0, 0)
            alfa3.Dispose()
            OBJdeco1.BackgroundImage = DiboMesa1

            filename = APPpath & "graficos/" & imagen2
            DiboMesa4 = New Bitmap(Image.FromFile(filename, False))
            DiboMesa4.MakeTransparent(Color.Magenta)
            DiboMesa3 = New Bitmap(OBJdeco2.BackgroundImage)
            DiboMesa3.MakeTransparent(Color.Magenta)
            alfa3 = Graphics.FromImage(DiboMesa3)
            alfa3.DrawImage(DiboMesa4, 0, 0)
            alfa3.Dispose()
            OBJdeco2.BackgroundImage = DiboMesa3
            objetospintados = True
        End If

        ' Only Bruce is checked. Right of 530 and at or above ysuelo he is held at that height,
        ' and damagePINCHOS runs on every call where this holds.
        If ysuelo < 9999 Then
            If Tbruce <= ysuelo And Lbruce > 530 Then Tbruce = ysuelo : damagePINCHOS()
        End If

    End Sub

End Class
