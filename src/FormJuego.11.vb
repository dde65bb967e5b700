Partial Public Class FormJuego
    Inherits System.Windows.Forms.Form

    ' --------------------------------------------
    ' MUERTE A LOS ENEMIGOS POR GOLPE LASER
    ' --------------------------------------------
    Private Sub DanoLaser()
        Const VISIBLE As Boolean = True
        Dim ClickIzquierdo As Boolean
        Dim DanoFauces As Short
        Dim DanoFauces2 As Short
        Dim DanoFauces3 As Short
        Dim DanoFauces4 As Short
        Dim DanoFauces5 As Short
        Dim DanoFauces6 As Short
        Dim CFauces As Short

        If (MyControlArrayObjetos.contador <= 0) Then
            Exit Sub
        End If

        ClickIzquierdo = False
        Dim A As Integer = 0

        For CFauces = A To (MyControlArrayObjetos.contador - 1)

            If ((MyControlArrayObjetos.contador <= 0)) Then
                Exit For
            End If

            ' AccessibleName must hold a number or this conversion throws. Below 1500 it is the
            ' laser's horizontal offset from its Left; from 1500 up it is offset + 2000, and the
            ' laser is checked 174 pixels above Top.
            If (CType(MyControlArrayObjetos.Item(CFauces).AccessibleName, Integer) < 1500) Then

                ' A hit needs AccessibleDescription = 1, a visible control, Left + offset within
                ' 56 pixels left of Lbruce, and Top from Tbruce - 15 to Tbruce + 40. With Left =
                ' 100 and offset 30, Lbruce must be from 130 to 186.
                If (((CType(MyControlArrayObjetos.Item(CFauces).AccessibleDescription, Integer) = 1) And (CType(MyControlArrayObjetos.Item(CFauces).AccessibleName, Integer) <= (Lbruce - MyControlArrayObjetos.Item(CFauces).Left)) And (CType(MyControlArrayObjetos.Item(CFauces).AccessibleName, Integer) >= (Lbruce - 56 - MyControlArrayObjetos.Item(CFauces).Left)) And (MyControlArrayObjetos.Item(CFauces).Top <= (Tbruce + 40)) And (MyControlArrayObjetos.Item(CFauces).Top >= (Tbruce - 15))) And (MyControlArrayObjetos.Item(CFauces).Visible = VISIBLE)) Then
                    Call BruceDano(10)
                    BruceImage = SpriteBruce.Images(21)
                    ' Rnd gives a value from 0 up to 1, so rounding to Short yields 0 or 1 and the
                    ' sprite is mirrored about half the time.
                    DanoFauces = CType(Rnd(2), Short)
                    If (DanoFauces = 1) Then
                        BruceImage.RotateFlip(Drawing.RotateFlipType.RotateNoneFlipX)
                    End If
                    ' A laser hit cancels any kick in progress.
                    patada = False
                    Call playsonido(16)
                    ' 0.5! * 20 is 10, so below 10 energy the hero switches to image 13 instead of
                    ' 21.
                    If (EnergyBruce < (0.5! * 20)) Then
                        BruceImage = SpriteBruce.Images(13)
                    End If
                    ClickIzquierdo = True
                End If
            Else
                ' Offsets from 1500 up carry 2000 to mark the lower row: AccessibleName 2030 gives
                ' offset 30, and Top - 174 is compared.
                If (((CType(MyControlArrayObjetos.Item(CFauces).AccessibleDescription, Integer) = 1) And (CInt(CType(MyControlArrayObjetos.Item(CFauces).AccessibleName, Double) - (2000)) <= (Lbruce - MyControlArrayObjetos.Item(CFauces).Left)) And (CInt(CType(MyControlArrayObjetos.Item(CFauces).AccessibleName, Double) - (2000)) >= (Lbruce - 56 - MyControlArrayObjetos.Item(CFauces).Left)) And ((MyControlArrayObjetos.Item(CFauces).Top - 174) <= (Tbruce + 40)) And ((MyControlArrayObjetos.Item(CFauces).Top - 174) >= (Tbruce - 15))) And (MyControlArrayObjetos.Item(CFauces).Visible = VISIBLE)) Then
                    Call BruceDano(10)
                    BruceImage = SpriteBruce.Images(21)
                    DanoFauces2 = CType(Rnd(2), Short)
                    If (DanoFauces2 = 1) Then
                        BruceImage.RotateFlip(Drawing.RotateFlipType.RotateNoneFlipX)
                    End If
                    patada = False
                    Call playsonido(16)
                    If (EnergyBruce < (0.5! * 20)) Then
                        BruceImage = SpriteBruce.Images(13)
                    End If
                    ClickIzquierdo = True
                End If
            End If

            ' The sumo uses the same hit box as the hero, but a hit knocks him out at once instead
            ' of taking energy.
            If (CType(MyControlArrayObjetos.Item(CFauces).AccessibleName, Integer) < 1500) Then

                If (((CType(MyControlArrayObjetos.Item(CFauces).AccessibleDescription, Integer) = 1) And (CType(MyControlArrayObjetos.Item(CFauces).AccessibleName, Integer) <= (Lsumo - MyControlArrayObjetos.Item(CFauces).Left)) And (CType(MyControlArrayObjetos.Item(CFauces).AccessibleName, Integer) >= (Lsumo - 56 - MyControlArrayObjetos.Item(CFauces).Left)) And (MyControlArrayObjetos.Item(CFauces).Top <= (Tsumo + 40)) And (MyControlArrayObjetos.Item(CFauces).Top >= (Tsumo - 15))) And (MyControlArrayObjetos.Item(CFauces).Visible = VISIBLE)) Then
                    ' Energy is forced to -10, so the check below is always met and image 1 stays.
                    EnergySumo = -(0.5! * 20)
                    KOsumo = True
                    SumoImage = SpriteSumo.Images(1)
                    DanoFauces3 = CType(Rnd(2), Short)
                    If (DanoFauces3 = 1) Then
                        SumoImage.RotateFlip(Drawing.RotateFlipType.RotateNoneFlipX)
                    End If
                    patada = False
                    Call playsonido(16)
                    If (EnergySumo < (0.5! * 20)) Then
                        SumoImage = SpriteSumo.Images(1)
                    End If
                    ClickIzquierdo = True
                End If
            Else
                If (((CType(MyControlArrayObjetos.Item(CFauces).AccessibleDescription, Integer) = 1) And (CInt(CType(MyControlArrayObjetos.Item(CFauces).AccessibleName, Double) - (2000)) <= (Lsumo - MyControlArrayObjetos.Item(CFauces).Left)) And (CInt(CType(MyControlArrayObjetos.Item(CFauces).AccessibleName, Double) - (2000)) >= (Lsumo - 56 - MyControlArrayObjetos.Item(CFauces).Left)) And ((MyControlArrayObjetos.Item(CFauces).Top - 174) <= (Tsumo + 40)) And ((MyControlArrayObjetos.Item(CFauces).Top - 174) >= (Tsumo - 15))) And (MyControlArrayObjetos.Item(CFauces).Visible = VISIBLE)) Then
                    EnergySumo = -(0.5! * 20)
                    KOsumo = True
                    SumoImage = SpriteSumo.Images(1)
                    DanoFauces4 = CType(Rnd(2), Short)
                    If (DanoFauces4 = 1) Then
                        SumoImage.RotateFlip(Drawing.RotateFlipType.RotateNoneFlipX)
                    End If
                    patada = False
                    Call playsonido(16)
                    If (EnergySumo < (0.5! * 20)) Then
                        SumoImage = SpriteSumo.Images(1)
                    End If
                    ClickIzquierdo = True
                End If
            End If

            ' The ninja is tested against the same laser, after the hero and the sumo.
            If (CType(MyControlArrayObjetos.Item(CFauces).AccessibleName, Integer) < 1500) Then

                If (((CType(MyControlArrayObjetos.Item(CFauces).AccessibleDescription, Integer) = 1) And (CType(MyControlArrayObjetos.Item(CFauces).AccessibleName, Integer) <= (Lninja - MyControlArrayObjetos.Item(CFauces).Left)) And (CType(MyControlArrayObjetos.Item(CFauces).AccessibleName, Integer) >= (Lninja - 56 - MyControlArrayObjetos.Item(CFauces).Left)) And (MyControlArrayObjetos.Item(CFauces).Top <= (Tninja + 40)) And (MyControlArrayObjetos.Item(CFauces).Top >= (Tninja - 15))) And (MyControlArrayObjetos.Item(CFauces).Visible = VISIBLE)) Then
                    EnergyNinja = -(0.5! * 20)
                    KOninja = True
                    NinjaImage = SpriteNinja.Images(1)
                    DanoFauces5 = CType(Rnd(2), Short)
                    If (DanoFauces5 = 1) Then
                        NinjaImage.RotateFlip(Drawing.RotateFlipType.RotateNoneFlipX)
                    End If
                    patada = False
                    Call playsonido(16)
                    If (EnergyNinja < (0.5! * 20)) Then
                        NinjaImage = SpriteNinja.Images(1)
                    End If
                    ClickIzquierdo = True
                End If
            Else
                If (((CType(MyControlArrayObjetos.Item(CFauces).AccessibleDescription, Integer) = 1) And (CInt(CType(MyControlArrayObjetos.Item(CFauces).AccessibleName, Double) - (2000)) <= (Lninja - MyControlArrayObjetos.Item(CFauces).Left)) And (CInt(CType(MyControlArrayObjetos.Item(CFauces).AccessibleName, Double) - (2000)) >= (Lninja - 56 - MyControlArrayObjetos.Item(CFauces).Left)) And ((MyControlArrayObjetos.Item(CFauces).Top - 174) <= (Tninja + 40)) And ((MyControlArrayObjetos.Item(CFauces).Top - 174) >= (Tninja - 15))) And (MyControlArrayObjetos.Item(CFauces).Visible = VISIBLE)) Then
                    EnergyNinja = -(0.5! * 20)
                    KOninja = True
                    NinjaImage = SpriteNinja.Images(1)
                    DanoFauces6 = CType(Rnd(2), Short)
                    If (DanoFauces6 = 1) Then
                        NinjaImage.RotateFlip(Drawing.RotateFlipType.RotateNoneFlipX)
                    End If
                    patada = False
                    Call playsonido(16)
                    If (EnergyNinja < (0.5! * 20)) Then
                        NinjaImage = SpriteNinja.Images(1)
                    End If
                    ClickIzquierdo = True
                End If
            End If
            ' One laser hit ends the scan, so a single call handles at most one laser, though that
            ' laser can hit all three fighters.
            If (ClickIzquierdo = True) Then Exit For
        Next
    End Sub


    ' --------------------------------------------------
    ' RECOGER FAROLAS
    ' --------------------------------------------------
    Private Sub CogeFarolas()

        Const VISIBLE As Boolean = True
        Dim ClickIzquierdo As Boolean
        Dim FARO As Short

        If (MyControlArray.contador <= 0) Then
            Exit Sub
        End If
        ClickIzquierdo = False
        Dim A As Integer = 0

        ' The upper bound is read once, before the loop starts, so the list must not shrink while
        ' the loop keeps going.
        For FARO = A To (MyControlArray.contador - 1)

            If (MyControlArray.contador <= 0) Then
                Exit For
            End If

            ' The encoding matches the lasers: below 1500 the offset is used as is, otherwise
            ' subtract 2000 and check 174 pixels above Top.
            If (CType(MyControlArray.Item(FARO).AccessibleName, Integer) < 1500) Then
                ' The lantern box is narrower than the laser box: Left + offset within 36 pixels
                ' left of Lbruce, and Top from Tbruce - 10 to Tbruce.
                If (((CType(MyControlArray.Item(FARO).AccessibleName, Integer) <= (Lbruce - MyControlArray.Item(FARO).Left)) And (CType(MyControlArray.Item(FARO).AccessibleName, Integer) >= (Lbruce - 36 - MyControlArray.Item(FARO).Left)) And (MyControlArray.Item(FARO).Top <= Tbruce) And (MyControlArray.Item(FARO).Top >= (Tbruce - 10))) And (MyControlArray.Item(FARO).Visible = VISIBLE)) Then
                    FarolasCogidas = FarolasCogidas + 1
                    Call playsonido(17)
                    MyControlArray.Item(FARO).Visible = False
                    ' Removing shifts later items down one index; the Exit For below runs before
                    ' any further index is read.
                    MyControlArray.RemoveAt(FARO)
                    ' Each lantern is worth 100 points and counts toward FarolasCogidas.
                    GrabaPuntos = GrabaPuntos + 100
                    ClickIzquierdo = True
                End If
            Else
                If (((CInt(CType(MyControlArray.Item(FARO).AccessibleName, Double) - (2000)) <= (Lbruce - MyControlArray.Item(FARO).Left)) And (CInt(CType(MyControlArray.Item(FARO).AccessibleName, Double) - (2000)) >= (Lbruce - 36 - MyControlArray.Item(FARO).Left)) And ((MyControlArray.Item(FARO).Top - 174) <= Tbruce) And ((MyControlArray.Item(FARO).Top - 174) >= (Tbruce - 10))) And (MyControlArray.Item(FARO).Visible = VISIBLE)) Then
                    FarolasCogidas = FarolasCogidas + 1
                    Call playsonido(17)
                    MyControlArray.Item(FARO).Visible = False
                    MyControlArray.RemoveAt(FARO)
                    GrabaPuntos = GrabaPuntos + 100
                    ClickIzquierdo = True
                End If
            End If

            If (ClickIzquierdo = True) Then Exit For
        Next


    End Sub


    ' ---------------------------------
    ' ACTIVAR FAROLAS
    ' ---------------------------------
    Private Sub ActivarFarolas()
        Dim I As Short
        Dim J As Short
        Dim CFauces2 As Short

        ' Every lantern is hidden first so that lanterns from other stages stay off screen.
        For CFauces2 = 0 To MyControlArray.contador - 1
            If (MyControlArray.contador <= 0) Then
                Exit For
            End If
            MyControlArray.Item(CFauces2).Visible = False
        Next

        For J = 0 To MyControlArray.contador - 1

            If (MyControlArray.contador <= 0) Then
                Exit For
            End If

            I = 0
            ' From stage 10 on, the lantern sprite comes from image 4 instead of image 0.
            If (FASE >= 10) Then
                I = 4
            End If

            ' For lanterns, AccessibleDescription holds the stage number, and only lanterns whose
            ' number equals FASE get the sprite and are shown.
            If (CType(MyControlArray.Item(J).AccessibleDescription, Double) = FASE) Then
                MyControlArray.Item(J).Image = farolillos.Images(0 + I)
            End If
            If (CType(MyControlArray.Item(J).AccessibleDescription, Double) = FASE) Then
                MyControlArray.Item(J).Visible = True
            End If

        Next
    End Sub


    Private Sub BorrarArrayObjetos()
        Dim L As Short
        ' Each control is disposed while it can still be reached through the list, before Clear
        ' drops the references.
        For L = 0 To MyControlArrayObjetos.contador - 1
            MyControlArrayObjetos.Item(L).Dispose()
        Next
        MyControlArrayObjetos.Clear()
    End Sub


    Private Sub BorrarArrayFarolas()
        Dim L As Short
        For L = 0 To MyControlArray.contador - 1
            MyControlArray.Item(L).Dispose()
        Next
        MyControlArrayObjetos.Clear()
    End Sub

End Class
