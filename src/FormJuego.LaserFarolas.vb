' Checks each frame's contacts between the fighters and two control collections on the game form,
' and places the lanterns for each phase. DanoLaser scans MyControlArrayObjetos for an active
' object overlapping Bruce, Sumo or Ninja, then damages Bruce or knocks out the other two.
' CogeFarolas scans MyControlArray for a lantern touching Bruce, removes it and adds 100 points.
' iniciarFarolas fills MyControlArray, ActivarFarolas shows only the lanterns tagged with the
' current FASE, and the two Borrar methods dispose and empty each collection. Both scans read
' AccessibleName as a horizontal offset from Left: below 1500 it is used as is, otherwise 2000 is
' taken off it and 174 off Top.
Partial Public Class FormJuego
    Inherits System.Windows.Forms.Form

    ' --------------------------------------------
    ' MUERTE A LOS ENEMIGOS POR GOLPE LASER
    ' --------------------------------------------
    Private Sub DanoLaser()
        ' Set once a hit is found, so the scan ends after the first object that touches anyone.
        Dim Alcanzado As Boolean
        ' DanoFauces to DanoFauces6 each hold the rounded Rnd result that decides whether one
        ' sprite is mirrored.
        Dim DanoFauces As Short
        Dim DanoFauces2 As Short
        Dim DanoFauces3 As Short
        Dim DanoFauces4 As Short
        Dim DanoFauces5 As Short
        Dim DanoFauces6 As Short
        Dim CFauces As Short

        ' With an empty collection the loop bound below would be -1, so the method returns at
        ' once.
        If (MyControlArrayObjetos.contador <= 0) Then
            Exit Sub
        End If

        Alcanzado = False

        ' A VB For reads its upper bound only once, on entry, so the loop does not see later
        ' changes to the count.
        For CFauces = 0 To (MyControlArrayObjetos.contador - 1)

            ' Repeats the empty check inside the loop, so the loop stops if the count reaches zero
            ' during the scan.
            If ((MyControlArrayObjetos.contador <= 0)) Then
                Exit For
            End If

            ' AccessibleName must parse as a number, or CType throws. The 1500 threshold picks the
            ' plain offset or the 2000-shifted form.
            If (CType(MyControlArrayObjetos.Item(CFauces).AccessibleName, Integer) < 1500) Then

                ' VB's And evaluates every operand, so all conversions run even after one test
                ' fails. The hit needs AccessibleDescription = 1, the control visible, Left +
                ' offset within [Lbruce - 56, Lbruce], and Top within [Tbruce - 15, Tbruce + 40].
                ' For example, with Left = 100 and offset 20, Lbruce must lie between 120 and 176.
                If (((CType(MyControlArrayObjetos.Item(CFauces).AccessibleDescription, Integer) = 1) And (CType(MyControlArrayObjetos.Item(CFauces).AccessibleName, Integer) <= (Lbruce - MyControlArrayObjetos.Item(CFauces).Left)) And (CType(MyControlArrayObjetos.Item(CFauces).AccessibleName, Integer) >= (Lbruce - 56 - MyControlArrayObjetos.Item(CFauces).Left)) And (MyControlArrayObjetos.Item(CFauces).Top <= (Tbruce + 40)) And (MyControlArrayObjetos.Item(CFauces).Top >= (Tbruce - 15))) And (MyControlArrayObjetos.Item(CFauces).Visible = True)) Then
                    Call BruceDano(10)
                    BruceImage = SpriteBruce.Images(21)
                    ' Rnd with a positive argument returns a value in [0, 1). Converting it to
                    ' Short rounds to even, so the result is 0 or 1, and 1 comes when the value is
                    ' above 0.5.
                    DanoFauces = CType(Rnd(2), Short)
                    If (DanoFauces = 1) Then
                        BruceImage.RotateFlip(Drawing.RotateFlipType.RotateNoneFlipX)
                    End If
                    ' Clears patada, so a kick in progress is cancelled by the hit.
                    patada = False
                    Call playsonido(16)
                    ' Below 10 energy the hero switches to image 13 instead of 21.
                    If (EnergyBruce < 10) Then
                        BruceImage = SpriteBruce.Images(13)
                    End If
                    ' Bruce, Sumo and Ninja are all tested against the same object before the exit
                    ' check below, so one object can hit more than one fighter in the same pass.
                    Alcanzado = True
                End If
            Else
                ' Shifted form: AccessibleName 2030 gives offset 30, and Top is lowered by 174
                ' before the vertical test. Otherwise this branch matches the one above.
                If (((CType(MyControlArrayObjetos.Item(CFauces).AccessibleDescription, Integer) = 1) And (CInt(CType(MyControlArrayObjetos.Item(CFauces).AccessibleName, Double) - (2000)) <= (Lbruce - MyControlArrayObjetos.Item(CFauces).Left)) And (CInt(CType(MyControlArrayObjetos.Item(CFauces).AccessibleName, Double) - (2000)) >= (Lbruce - 56 - MyControlArrayObjetos.Item(CFauces).Left)) And ((MyControlArrayObjetos.Item(CFauces).Top - 174) <= (Tbruce + 40)) And ((MyControlArrayObjetos.Item(CFauces).Top - 174) >= (Tbruce - 15))) And (MyControlArrayObjetos.Item(CFauces).Visible = True)) Then
                    Call BruceDano(10)
                    BruceImage = SpriteBruce.Images(21)
                    DanoFauces2 = CType(Rnd(2), Short)
                    If (DanoFauces2 = 1) Then
                        BruceImage.RotateFlip(Drawing.RotateFlipType.RotateNoneFlipX)
                    End If
                    patada = False
                    Call playsonido(16)
                    If (EnergyBruce < 10) Then
                        BruceImage = SpriteBruce.Images(13)
                    End If
                    Alcanzado = True
                End If
            End If

            ' Same overlap test as for Bruce, with the same 56-wide and -15 to +40 windows, but
            ' against Lsumo and Tsumo.
            If (CType(MyControlArrayObjetos.Item(CFauces).AccessibleName, Integer) < 1500) Then

                If (((CType(MyControlArrayObjetos.Item(CFauces).AccessibleDescription, Integer) = 1) And (CType(MyControlArrayObjetos.Item(CFauces).AccessibleName, Integer) <= (Lsumo - MyControlArrayObjetos.Item(CFauces).Left)) And (CType(MyControlArrayObjetos.Item(CFauces).AccessibleName, Integer) >= (Lsumo - 56 - MyControlArrayObjetos.Item(CFauces).Left)) And (MyControlArrayObjetos.Item(CFauces).Top <= (Tsumo + 40)) And (MyControlArrayObjetos.Item(CFauces).Top >= (Tsumo - 15))) And (MyControlArrayObjetos.Item(CFauces).Visible = True)) Then
                    ' Unlike Bruce, Sumo takes no graded damage. Energy is set straight to -10 and
                    ' KOsumo is raised.
                    EnergySumo = -10
                    KOsumo = True
                    SumoImage = SpriteSumo.Images(1)
                    DanoFauces3 = CType(Rnd(2), Short)
                    If (DanoFauces3 = 1) Then
                        SumoImage.RotateFlip(Drawing.RotateFlipType.RotateNoneFlipX)
                    End If
                    patada = False
                    Call playsonido(16)
                    If (EnergySumo < 10) Then
                        SumoImage = SpriteSumo.Images(1)
                    End If
                    Alcanzado = True
                End If
            Else
                If (((CType(MyControlArrayObjetos.Item(CFauces).AccessibleDescription, Integer) = 1) And (CInt(CType(MyControlArrayObjetos.Item(CFauces).AccessibleName, Double) - (2000)) <= (Lsumo - MyControlArrayObjetos.Item(CFauces).Left)) And (CInt(CType(MyControlArrayObjetos.Item(CFauces).AccessibleName, Double) - (2000)) >= (Lsumo - 56 - MyControlArrayObjetos.Item(CFauces).Left)) And ((MyControlArrayObjetos.Item(CFauces).Top - 174) <= (Tsumo + 40)) And ((MyControlArrayObjetos.Item(CFauces).Top - 174) >= (Tsumo - 15))) And (MyControlArrayObjetos.Item(CFauces).Visible = True)) Then
                    EnergySumo = -10
                    KOsumo = True
                    SumoImage = SpriteSumo.Images(1)
                    DanoFauces4 = CType(Rnd(2), Short)
                    If (DanoFauces4 = 1) Then
                        SumoImage.RotateFlip(Drawing.RotateFlipType.RotateNoneFlipX)
                    End If
                    patada = False
                    Call playsonido(16)
                    If (EnergySumo < 10) Then
                        SumoImage = SpriteSumo.Images(1)
                    End If
                    Alcanzado = True
                End If
            End If

            ' Same overlap test again, this time against Lninja and Tninja.
            If (CType(MyControlArrayObjetos.Item(CFauces).AccessibleName, Integer) < 1500) Then

                If (((CType(MyControlArrayObjetos.Item(CFauces).AccessibleDescription, Integer) = 1) And (CType(MyControlArrayObjetos.Item(CFauces).AccessibleName, Integer) <= (Lninja - MyControlArrayObjetos.Item(CFauces).Left)) And (CType(MyControlArrayObjetos.Item(CFauces).AccessibleName, Integer) >= (Lninja - 56 - MyControlArrayObjetos.Item(CFauces).Left)) And (MyControlArrayObjetos.Item(CFauces).Top <= (Tninja + 40)) And (MyControlArrayObjetos.Item(CFauces).Top >= (Tninja - 15))) And (MyControlArrayObjetos.Item(CFauces).Visible = True)) Then
                    ' Ninja is knocked out the same way as Sumo: energy becomes -10, KOninja is
                    ' set and image 1 is shown.
                    EnergyNinja = -10
                    KOninja = True
                    NinjaImage = SpriteNinja.Images(1)
                    DanoFauces5 = CType(Rnd(2), Short)
                    If (DanoFauces5 = 1) Then
                        NinjaImage.RotateFlip(Drawing.RotateFlipType.RotateNoneFlipX)
                    End If
                    patada = False
                    Call playsonido(16)
                    If (EnergyNinja < 10) Then
                        NinjaImage = SpriteNinja.Images(1)
                    End If
                    Alcanzado = True
                End If
            Else
                If (((CType(MyControlArrayObjetos.Item(CFauces).AccessibleDescription, Integer) = 1) And (CInt(CType(MyControlArrayObjetos.Item(CFauces).AccessibleName, Double) - (2000)) <= (Lninja - MyControlArrayObjetos.Item(CFauces).Left)) And (CInt(CType(MyControlArrayObjetos.Item(CFauces).AccessibleName, Double) - (2000)) >= (Lninja - 56 - MyControlArrayObjetos.Item(CFauces).Left)) And ((MyControlArrayObjetos.Item(CFauces).Top - 174) <= (Tninja + 40)) And ((MyControlArrayObjetos.Item(CFauces).Top - 174) >= (Tninja - 15))) And (MyControlArrayObjetos.Item(CFauces).Visible = True)) Then
                    EnergyNinja = -10
                    KOninja = True
                    NinjaImage = SpriteNinja.Images(1)
                    DanoFauces6 = CType(Rnd(2), Short)
                    If (DanoFauces6 = 1) Then
                        NinjaImage.RotateFlip(Drawing.RotateFlipType.RotateNoneFlipX)
                    End If
                    patada = False
                    Call playsonido(16)
                    If (EnergyNinja < 10) Then
                        NinjaImage = SpriteNinja.Images(1)
                    End If
                    Alcanzado = True
                End If
            End If
            ' Leaves after the first object that scored a hit, so each call applies at most one
            ' object's effects.
            If (Alcanzado = True) Then Exit For
        Next
    End Sub


    ' --------------------------------------------------
    ' RECOGER FAROLAS
    ' --------------------------------------------------
    Private Sub CogeFarolas()

        ' Marks a pickup, which ends the scan. Continuing after RemoveAt would use indices past
        ' the shortened collection, because the loop bound was fixed on entry.
        Dim Cogida As Boolean
        Dim FARO As Short

        ' Returns at once when no lanterns are left, so the loop never starts with a bound of -1.
        If (MyControlArray.contador <= 0) Then
            Exit Sub
        End If
        Cogida = False

        For FARO = 0 To (MyControlArray.contador - 1)

            If (MyControlArray.contador <= 0) Then
                Exit For
            End If

            ' AccessibleName is decoded the same way as in DanoLaser: below 1500 it is a plain
            ' offset, above that 2000 is subtracted and Top is lowered by 174.
            If (CType(MyControlArray.Item(FARO).AccessibleName, Integer) < 1500) Then
                ' The pickup box is narrower than the laser one. Left + offset must lie within
                ' [Lbruce - 36, Lbruce] and Top within [Tbruce - 10, Tbruce]. With Left = 50 and
                ' offset 16, Lbruce must lie between 66 and 102. AccessibleDescription is not
                ' tested here.
                If (((CType(MyControlArray.Item(FARO).AccessibleName, Integer) <= (Lbruce - MyControlArray.Item(FARO).Left)) And (CType(MyControlArray.Item(FARO).AccessibleName, Integer) >= (Lbruce - 36 - MyControlArray.Item(FARO).Left)) And (MyControlArray.Item(FARO).Top <= Tbruce) And (MyControlArray.Item(FARO).Top >= (Tbruce - 10))) And (MyControlArray.Item(FARO).Visible = True)) Then
                    FarolasCogidas = FarolasCogidas + 1
                    Call playsonido(17)
                    ' Hides the control before removing it from the collection, so it stops
                    ' showing on the form.
                    MyControlArray.Item(FARO).Visible = False
                    ' Removal shifts the later items down one index. This is safe only because the
                    ' loop exits right after.
                    MyControlArray.RemoveAt(FARO)
                    GrabaPuntos = GrabaPuntos + 100
                    Cogida = True
                End If
            Else
                ' Shifted form of the same pickup test, with offset = AccessibleName - 2000 and
                ' the vertical test on Top - 174.
                If (((CInt(CType(MyControlArray.Item(FARO).AccessibleName, Double) - (2000)) <= (Lbruce - MyControlArray.Item(FARO).Left)) And (CInt(CType(MyControlArray.Item(FARO).AccessibleName, Double) - (2000)) >= (Lbruce - 36 - MyControlArray.Item(FARO).Left)) And ((MyControlArray.Item(FARO).Top - 174) <= Tbruce) And ((MyControlArray.Item(FARO).Top - 174) >= (Tbruce - 10))) And (MyControlArray.Item(FARO).Visible = True)) Then
                    FarolasCogidas = FarolasCogidas + 1
                    Call playsonido(17)
                    MyControlArray.Item(FARO).Visible = False
                    MyControlArray.RemoveAt(FARO)
                    GrabaPuntos = GrabaPuntos + 100
                    Cogida = True
                End If
            End If

            ' At most one lantern is collected per call.
            If (Cogida = True) Then Exit For
        Next


    End Sub


    ' ---------------------------------
    ' ACTIVAR FAROLAS
    ' ---------------------------------
    Private Sub ActivarFarolas()
        Dim I As Short
        Dim J As Short
        Dim CFauces2 As Short

        ' First pass hides every lantern, so lanterns from earlier phases do not stay on screen.
        For CFauces2 = 0 To MyControlArray.contador - 1
            If (MyControlArray.contador <= 0) Then
                Exit For
            End If
            MyControlArray.Item(CFauces2).Visible = False
        Next

        ' Second pass shows only lanterns whose AccessibleDescription, read as a Double, equals
        ' FASE, and gives them the phase's image.
        For J = 0 To MyControlArray.contador - 1

            If (MyControlArray.contador <= 0) Then
                Exit For
            End If

            I = 0
            If (FASE >= 10) Then
                I = 4
            End If

            ' AccessibleDescription must parse as a number, or CType throws.
            If (CType(MyControlArray.Item(J).AccessibleDescription, Double) = FASE) Then
                MyControlArray.Item(J).Image = farolillos.Images(0 + I)
            End If
            If (CType(MyControlArray.Item(J).AccessibleDescription, Double) = FASE) Then
                MyControlArray.Item(J).Visible = True
            End If

        Next
    End Sub


    ' ---------------------------------
    ' FAROLAS DE CADA FASE
    ' ---------------------------------
    ''' <summary>
    ''' Every lantern of the game, once a game: x and y on its panel, then the panel and the screen.
    ''' Each hangs where Bruce stands on a floor of that screen, so he takes it by walking into it.
    ''' </summary>
    Private Sub iniciarFarolas()
        ' Collection order follows call order, and that order sets the indices both scans walk.
        ' None of these calls passes 3 or 15 as the last argument.
        MyControlArray.AddFarolilla(16, 115, Decorado2, Me, False, 2, 1)
        MyControlArray.AddFarolilla(16, 115, Decorado4, Me, False, 4, 1)
        MyControlArray.AddFarolilla(16, 115, Decorado6, Me, False, 6, 1)
        ' Decorado13 gets two lanterns for phase 1, at y 115 here and at y 17 further down.
        MyControlArray.AddFarolilla(0, 115, Decorado13, Me, False, 13, 1)
        MyControlArray.AddFarolilla(16, 115, Decorado14, Me, False, 14, 1)
        MyControlArray.AddFarolilla(12, 87, Decorado11, Me, False, 11, 1)
        MyControlArray.AddFarolilla(16, 17, Decorado13, Me, False, 13, 1)
        MyControlArray.AddFarolilla(16, 17, Decorado15, Me, False, 15, 1)
        MyControlArray.AddFarolilla(16, 91, Decorado19, Me, False, 19, 1)
        MyControlArray.AddFarolilla(12, 91, Decorado23, Me, False, 23, 1)
        MyControlArray.AddFarolilla(0, 95, Decorado31, Me, False, 31, 1)
        MyControlArray.AddFarolilla(16, 115, Decorado2, Me, False, 2, 2)
        MyControlArray.AddFarolilla(12, 115, Decorado5, Me, False, 5, 2)
        MyControlArray.AddFarolilla(16, 115, Decorado13, Me, False, 13, 2)
        MyControlArray.AddFarolilla(2, 115, Decorado15, Me, False, 15, 2)
        MyControlArray.AddFarolilla(12, 87, Decorado11, Me, False, 11, 2)
        MyControlArray.AddFarolilla(2, 17, Decorado3, Me, False, 3, 2)
        MyControlArray.AddFarolilla(2, 17, Decorado6, Me, False, 6, 2)
        MyControlArray.AddFarolilla(2, 17, Decorado12, Me, False, 12, 2)
        MyControlArray.AddFarolilla(12, 95, Decorado18, Me, False, 18, 2)
        MyControlArray.AddFarolilla(16, 95, Decorado30, Me, False, 30, 2)
        MyControlArray.AddFarolilla(12, 91, Decorado23, Me, False, 23, 2)
        MyControlArray.AddFarolilla(2, 59, Decorado20, Me, False, 20, 4)
        MyControlArray.AddFarolilla(0, 59, Decorado24, Me, False, 24, 4)
        MyControlArray.AddFarolilla(0, 59, Decorado29, Me, False, 29, 4)
        MyControlArray.AddFarolilla(2, 152, Decorado19, Me, False, 19, 4)
        MyControlArray.AddFarolilla(16, 152, Decorado22, Me, False, 22, 4)
        MyControlArray.AddFarolilla(12, 152, Decorado26, Me, False, 26, 4)
        MyControlArray.AddFarolilla(12, 109, Decorado5, Me, False, 5, 4)
        MyControlArray.AddFarolilla(0, 109, Decorado8, Me, False, 8, 4)
        MyControlArray.AddFarolilla(2, 81, Decorado12, Me, False, 12, 5)
        MyControlArray.AddFarolilla(16, 81, Decorado14, Me, False, 14, 5)
        MyControlArray.AddFarolilla(2, 40, Decorado19, Me, False, 19, 6)
        MyControlArray.AddFarolilla(16, 40, Decorado21, Me, False, 21, 6)
        MyControlArray.AddFarolilla(2, 40, Decorado24, Me, False, 24, 6)
        MyControlArray.AddFarolilla(16, 40, Decorado26, Me, False, 26, 6)
        MyControlArray.AddFarolilla(2, 40, Decorado29, Me, False, 29, 6)
        MyControlArray.AddFarolilla(16, 142, Decorado19, Me, False, 19, 6)
        MyControlArray.AddFarolilla(16, 142, Decorado22, Me, False, 22, 6)
        MyControlArray.AddFarolilla(16, 142, Decorado25, Me, False, 25, 6)
        MyControlArray.AddFarolilla(16, 142, Decorado28, Me, False, 28, 6)
        MyControlArray.AddFarolilla(12, 86, Decorado5, Me, False, 5, 6)
        MyControlArray.AddFarolilla(12, 86, Decorado10, Me, False, 10, 6)
        MyControlArray.AddFarolilla(16, 107, Decorado1, Me, False, 1, 7)
        MyControlArray.AddFarolilla(0, 107, Decorado3, Me, False, 3, 7)
        MyControlArray.AddFarolilla(0, 107, Decorado4, Me, False, 4, 7)
        ' Decorado6 gets two lanterns in phase 7, one at x 0 and one at x 16.
        MyControlArray.AddFarolilla(0, 107, Decorado6, Me, False, 6, 7)
        MyControlArray.AddFarolilla(16, 107, Decorado6, Me, False, 6, 7)
        MyControlArray.AddFarolilla(16, 107, Decorado10, Me, False, 10, 7)
        MyControlArray.AddFarolilla(0, 107, Decorado12, Me, False, 12, 7)
        MyControlArray.AddFarolilla(16, 107, Decorado13, Me, False, 13, 7)
        MyControlArray.AddFarolilla(0, 107, Decorado15, Me, False, 15, 7)
        MyControlArray.AddFarolilla(2, 107, Decorado16, Me, False, 16, 7)
        MyControlArray.AddFarolilla(2, 109, Decorado4, Me, False, 4, 8)
        MyControlArray.AddFarolilla(8, 109, Decorado7, Me, False, 7, 8)
        MyControlArray.AddFarolilla(12, 109, Decorado10, Me, False, 10, 8)
        MyControlArray.AddFarolilla(16, 97, Decorado3, Me, False, 3, 9)
        MyControlArray.AddFarolilla(16, 97, Decorado5, Me, False, 5, 9)
        MyControlArray.AddFarolilla(16, 97, Decorado7, Me, False, 7, 9)
        MyControlArray.AddFarolilla(16, 97, Decorado9, Me, False, 9, 9)
        MyControlArray.AddFarolilla(16, 97, Decorado11, Me, False, 11, 9)
        MyControlArray.AddFarolilla(16, 97, Decorado13, Me, False, 13, 9)
        MyControlArray.AddFarolilla(12, 141, Decorado21, Me, False, 21, 9)
        MyControlArray.AddFarolilla(2, 115, Decorado14, Me, False, 14, 10)
        MyControlArray.AddFarolilla(12, 116, Decorado5, Me, False, 5, 11)
        MyControlArray.AddFarolilla(2, 116, Decorado9, Me, False, 9, 11)
        MyControlArray.AddFarolilla(0, 116, Decorado13, Me, False, 13, 11)
        MyControlArray.AddFarolilla(16, 103, Decorado4, Me, False, 4, 12)
        MyControlArray.AddFarolilla(2, 103, Decorado9, Me, False, 9, 12)
        MyControlArray.AddFarolilla(16, 103, Decorado11, Me, False, 11, 12)
        MyControlArray.AddFarolilla(2, 103, Decorado14, Me, False, 14, 12)
        MyControlArray.AddFarolilla(12, 115, Decorado5, Me, False, 5, 13)
        MyControlArray.AddFarolilla(0, 115, Decorado8, Me, False, 8, 13)
        MyControlArray.AddFarolilla(12, 115, Decorado10, Me, False, 10, 13)
        MyControlArray.AddFarolilla(0, 115, Decorado13, Me, False, 13, 13)
        MyControlArray.AddFarolilla(16, 115, Decorado6, Me, False, 6, 14)
        MyControlArray.AddFarolilla(12, 115, Decorado10, Me, False, 10, 14)
        MyControlArray.AddFarolilla(2, 115, Decorado14, Me, False, 14, 14)
        MyControlArray.AddFarolilla(16, 117, Decorado3, Me, False, 3, 16)
        MyControlArray.AddFarolilla(2, 117, Decorado6, Me, False, 6, 16)
        MyControlArray.AddFarolilla(16, 117, Decorado8, Me, False, 8, 16)
        MyControlArray.AddFarolilla(2, 117, Decorado11, Me, False, 11, 16)
        MyControlArray.AddFarolilla(16, 117, Decorado13, Me, False, 13, 16)
        ' Of all the phase 16 lanterns, this is the only one placed at y 14.
        MyControlArray.AddFarolilla(2, 14, Decorado9, Me, False, 9, 16)
    End Sub


    ''' <summary>
    ''' Frees every object control and then empties the collection. The order matters, because after
    ''' Clear the controls can no longer be reached through this collection to be disposed.
    ''' </summary>
    Private Sub BorrarArrayObjetos()
        Dim L As Short
        ' Disposing a WinForms control also detaches it from its parent's Controls.
        For L = 0 To MyControlArrayObjetos.contador - 1
            MyControlArrayObjetos.Item(L).Dispose()
        Next
        ' Resets the collection, so contador reads zero and DanoLaser returns at once until
        ' objects are added again.
        MyControlArrayObjetos.Clear()
    End Sub


    ''' <summary>
    ''' Same dispose-then-clear sequence for the lanterns. After this, iniciarFarolas must run again
    ''' before ActivarFarolas has anything to show.
    ''' </summary>
    Private Sub BorrarArrayFarolas()
        Dim L As Short
        For L = 0 To MyControlArray.contador - 1
            MyControlArray.Item(L).Dispose()
        Next
        ' Leaves contador at zero, so CogeFarolas and ActivarFarolas make no pass over lanterns.
        MyControlArray.Clear()
    End Sub

End Class
