' Builds the picture for each of 32 background tiles by copying each tile's base image and
' painting moving objects onto the copy. The coordinate math treats the tiles as two rows of 16:
' upper tiles 1 to 16 and lower tiles 17 to 32, spaced 40 pixels apart horizontally, with the
' lower row drawn 174 pixels further down. MezclaBruce lets Posicionamientos run and captures the
' 32 HostImage references, and it can seed tiles 31 and 16 with ObjetoGO and BichoFinal. It then
' paints the Bruce, Ninja and Sumo sprites wherever their coordinates overlap a tile. In certain
' FASE values it also sweeps roller objects along consecutive tiles using five shared counters,
' which it clamps and wraps but never advances. Finally it reassigns BackgroundImage only on tiles
' whose image reference changed.
Partial Public Class FormJuego
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the sprite coordinates (Lbruce/Tbruce, Lninja/Tninja, Lsumo/Tsumo), FASE, GoActivo and
    ''' the roller counters, all of them form fields. Apart from what the called helpers do, it
    ''' writes only the roller counters and the Decorado BackgroundImage properties. It must run
    ''' again after any of those inputs change for the tiles to show the change.
    ''' </summary>
    Private Sub MezclaBruce()
        'mezcla los distintos objetos de los 32 decorados con brucelee
        'y los asigna como fondo de cada decorado.


        'atribuimos las imagenes fijas a cada decorado
        '-------------------------------------------------
        Posicionamientos()
        ' Each Fondo local starts as the very same reference as its HostImage field. The sprite
        ' steps below never paint into it: they replace the local with a new Bitmap copy. That
        ' keeps the HostImage field as it was and lets the reference test at the end tell which
        ' tiles changed.
        Dim Fondo As Image = hostimage 'objeto 1-decorado1
        Dim Fondo2 As Image = HostImage2 'objeto 2-decorado2
        Dim Fondo3 As Image = HostImage3 'objeto 3-decorado3
        Dim Fondo4 As Image = HostImage4 'objeto 4-decorado4
        Dim Fondo5 As Image = HostImage5 'objeto 5-decorado5
        Dim Fondo6 As Image = HostImage6 'objeto 6-decorado6
        Dim Fondo7 As Image = HostImage7 'objeto 7-decorado7
        Dim Fondo8 As Image = HostImage8 'objeto 8-decorado8
        Dim Fondo9 As Image = HostImage9 'objeto 9-decorado9
        Dim Fondo10 As Image = HostImage10 'objeto 10-decorado10
        Dim Fondo11 As Image = HostImage11 'objeto 11-decorado11
        Dim Fondo12 As Image = HostImage12 'objeto 12-decorado12
        Dim Fondo13 As Image = HostImage13 'objeto 13-decorado13
        Dim Fondo14 As Image = HostImage14 'objeto 14-decorado14
        Dim Fondo15 As Image = HostImage15 'objeto 15-decorado15
        Dim Fondo16 As Image = HostImage16 'objeto 16-decorado16
        Dim Fondo17 As Image = HostImage17 'objeto 17-decorado17
        Dim Fondo18 As Image = HostImage18 'objeto 18-decorado18
        Dim Fondo19 As Image = HostImage19 'objeto 19-decorado19
        Dim Fondo20 As Image = HostImage20 'objeto 20-decorado20
        Dim Fondo21 As Image = HostImage21 'objeto 21-decorado21
        Dim Fondo22 As Image = HostImage22 'objeto 22-decorado22
        Dim Fondo23 As Image = HostImage23 'objeto 23-decorado23
        Dim Fondo24 As Image = HostImage24 'objeto 24-decorado24
        Dim Fondo25 As Image = HostImage25 'objeto 25-decorado25
        Dim Fondo26 As Image = HostImage26 'objeto 26-decorado26
        Dim Fondo27 As Image = HostImage27 'objeto 27-decorado27
        Dim Fondo28 As Image = HostImage28 'objeto 28-decorado28
        Dim Fondo29 As Image = HostImage29 'objeto 29-decorado29
        Dim Fondo30 As Image = HostImage30 'objeto 30-decorado30
        Dim Fondo31 As Image = HostImage31 'objeto 31-decorado31
        Dim Fondo32 As Image = HostImage32 'objeto 32-decorado32

        ' The GO object goes onto tile 31 before any sprite, so sprites are drawn over it.
        If GoActivo = True Then

            ' ObjetoGO receives the untouched base image and the tile control itself. Whatever
            ' Image it returns becomes tile 31's starting point, which the sprite and roller steps
            ' then copy from.
            Fondo31 = ObjetoGO(HostImage31, Decorado31)
        End If
        ' Only FASE 18, 19 and 20 pass this test. In those phases BichoFinal supplies tile 16's
        ' starting image, and the sprite passes below copy it and paint over it.
        If FASE > 17 And FASE < 21 Then

            Fondo16 = BichoFinal(HostImage16, Decorado16)

        End If
        '------------------------------------------------------------
        ' coincidencia de brucelee con todos los decorados llenando 
        ' todas las posiciones posibles de la cuadricula .
        '----------------------------------------------------------

        If Lbruce < 40 And Tbruce >= -48 Then
            ' mezcla la imagen de brucelee con la pantalla de juego 
            ' seleccionando una pequeña portion de la imagen que a continuacion 
            ' la incrustara en la pantalla de juego pasándole las coordenadas de
            ' moviemiento del brucelee.
            ' --------------------------------------------------------------------
            ' Lee.
            Dim Composicio0 As New Bitmap(Fondo)
            ' The Graphics object draws on the new copy, not on the bitmap Fondo referred to
            ' before.
            Dim Dibu0 As Graphics = Graphics.FromImage(Composicio0)
            ' BruceImage is drawn at its own size, with its top-left corner at (Lbruce, Tbruce) in
            ' this tile's local pixels. Anything falling outside the tile bitmap is clipped.
            Dibu0.DrawImage(BruceImage, Lbruce, Tbruce)
            ' Every later step copies from the current Fondo. Replacing it here lets the Ninja,
            ' Sumo and roller steps stack on top of Bruce instead of starting again from the bare
            ' tile.
            Fondo = Composicio0
            ' Disposing releases only the Graphics surface. The bitmap it drew on stays usable
            ' because Fondo now refers to it.
            Dibu0.Dispose()

        End If
        ' Upper tile 2, offset 40. Its window of -24 to 80 sets the pattern every later upper tile
        ' k follows: it accepts Lbruce from 40(k-1)-64 up to 40(k-1)+40, inclusive at both ends.
        If Lbruce >= -24 And Lbruce <= 80 And Tbruce >= -48 Then

            ' Lee.
            Dim Composicio10 As New Bitmap(Fondo2)
            Dim Dibu10 As Graphics = Graphics.FromImage(Composicio10)
            ' Subtracting the tile's offset turns the shared horizontal coordinate into this
            ' tile's local one. With Lbruce = 60 the sprite lands at x = 20 here.
            Dibu10.DrawImage(BruceImage, Lbruce - 40, Tbruce)
            Fondo2 = Composicio10
            Dibu10.Dispose()
        End If
        ' Worked case: Lbruce = 100 with Tbruce = -10 passes tiles 3, 4 and 5 (windows 16..120,
        ' 56..160 and 96..200). It is drawn at local x = 20, -20 and -60, so one sprite is split
        ' across three adjacent tiles.
        If Lbruce >= 16 And Lbruce <= 120 And Tbruce >= -48 Then

            ' Lee.
            Dim Composicio1 As New Bitmap(Fondo3)
            Dim Dibu1 As Graphics = Graphics.FromImage(Composicio1)
            ' At Lbruce = 16, the lowest value this tile accepts, the local x is -64, so the
            ' sprite starts 64 pixels left of this tile's edge.
            Dibu1.DrawImage(BruceImage, Lbruce - 80, Tbruce)
            Fondo3 = Composicio1
            Dibu1.Dispose()
        End If
        ' Tile 4 repeats the same copy, draw, replace and dispose sequence. From tile to tile only
        ' the offset (here 120) and its window change.
        If Lbruce >= 56 And Lbruce <= 160 And Tbruce >= -48 Then

            Dim Composicio2 As New Bitmap(Fondo4)
            Dim Dibu2 As Graphics = Graphics.FromImage(Composicio2)
            Dibu2.DrawImage(BruceImage, Lbruce - 120, Tbruce)
            Fondo4 = Composicio2
            Dibu2.Dispose()
        End If
        ' Consecutive windows overlap by 64. Any Lbruce from 96 to 120 therefore satisfies tiles
        ' 3, 4 and 5 together.
        If Lbruce >= 96 And Lbruce <= 200 And Tbruce >= -48 Then

            Dim Composicio3 As New Bitmap(Fondo5)
            Dim Dibu3 As Graphics = Graphics.FromImage(Composicio3)
            Dibu3.DrawImage(BruceImage, Lbruce - 160, Tbruce)
            Fondo5 = Composicio3
            Dibu3.Dispose()
        End If
        ' Tile 6, offset 200. Lbruce = 240, the top of its window, places the sprite's left edge
        ' at local x = 40.
        If Lbruce >= 136 And Lbruce <= 240 And Tbruce >= -48 Then

            ' Lee.
            Dim Composicio4 As New Bitmap(Fondo6)
            Dim Dibu4 As Graphics = Graphics.FromImage(Composicio4)
            Dibu4.DrawImage(BruceImage, Lbruce - 200, Tbruce)
            Fondo6 = Composicio4
            Dibu4.Dispose()
        End If
        If Lbruce >= 176 And Lbruce <= 280 And Tbruce >= -48 Then

            ' Lee.
            Dim Composicio5 As New Bitmap(Fondo7)
            Dim Dibu5 As Graphics = Graphics.FromImage(Composicio5)
            Dibu5.DrawImage(BruceImage, Lbruce - 240, Tbruce)
            Fondo7 = Composicio5
            Dibu5.Dispose()
        End If
        If Lbruce >= 216 And Lbruce <= 320 And Tbruce >= -48 Then

            ' Lee.
            Dim Composicio6 As New Bitmap(Fondo8)
            Dim Dibu6 As Graphics = Graphics.FromImage(Composicio6)
            Dibu6.DrawImage(BruceImage, Lbruce - 280, Tbruce)
            Fondo8 = Composicio6
            Dibu6.Dispose()
        End If
        If Lbruce >= 256 And Lbruce <= 360 And Tbruce >= -48 Then

            ' Lee.
            Dim Composicio7 As New Bitmap(Fondo9)
            Dim Dibu7 As Graphics = Graphics.FromImage(Composicio7)
            Dibu7.DrawImage(BruceImage, Lbruce - 320, Tbruce)
            Fondo9 = Composicio7
            Dibu7.Dispose()
        End If
        ' Tile 10, offset 360. The vertical test Tbruce >= -48 is the same for every upper tile,
        ' so only Lbruce decides which of them receive the sprite.
        If Lbruce >= 296 And Lbruce <= 400 And Tbruce >= -48 Then

            ' Lee.
            Dim Composicio8 As New Bitmap(Fondo10)
            Dim Dibu8 As Graphics = Graphics.FromImage(Composicio8)
            Dibu8.DrawImage(BruceImage, Lbruce - 360, Tbruce)
            Fondo10 = Composicio8
            Dibu8.Dispose()
        End If
        ' Tile 11, offset 400. Lbruce = 400 gives local x = 0 here and also satisfies tile 10 (x =
        ' 40) and tile 12 (x = -40).
        If Lbruce >= 336 And Lbruce <= 440 And Tbruce >= -48 Then

            ' Lee.
            Dim Composicio9 As New Bitmap(Fondo11)
            Dim Dibu9 As Graphics = Graphics.FromImage(Composicio9)
            Dibu9.DrawImage(BruceImage, Lbruce - 400, Tbruce)
            Fondo11 = Composicio9
            Dibu9.Dispose()
        End If
        If Lbruce >= 376 And Lbruce <= 480 And Tbruce >= -48 Then

            ' Lee.
            Dim Composicio10 As New Bitmap(Fondo12)
            ' The names Composicio10 and Dibu10 are also used in the tile 2 block. Each Dim
            ' belongs to its own If block, so the two never clash.
            Dim Dibu10 As Graphics = Graphics.FromImage(Composicio10)
            Dibu10.DrawImage(BruceImage, Lbruce - 440, Tbruce)
            Fondo12 = Composicio10
            Dibu10.Dispose()
        End If
        If Lbruce >= 416 And Lbruce <= 520 And Tbruce >= -48 Then

            ' Lee.
            Dim Composicio11 As New Bitmap(Fondo13)
            Dim Dibu11 As Graphics = Graphics.FromImage(Composicio11)
            Dibu11.DrawImage(BruceImage, Lbruce - 480, Tbruce)
            Fondo13 = Composicio11
            Dibu11.Dispose()
        End If
        If Lbruce >= 456 And Lbruce <= 560 And Tbruce >= -48 Then

            ' Lee.
            Dim Composicio12 As New Bitmap(Fondo14)
            Dim Dibu12 As Graphics = Graphics.FromImage(Composicio12)
            Dibu12.DrawImage(BruceImage, Lbruce - 520, Tbruce)
            Fondo14 = Composicio12
            Dibu12.Dispose()
        End If
        If Lbruce >= 496 And Lbruce <= 600 And Tbruce >= -48 Then

            ' Lee.
            Dim Composicio13 As New Bitmap(Fondo15)
            Dim Dibu13 As Graphics = Graphics.FromImage(Composicio13)
            Dibu13.DrawImage(BruceImage, Lbruce - 560, Tbruce)
            Fondo15 = Composicio13
            Dibu13.Dispose()
        End If
        ' Tile 16, offset 600, is the last upper tile. An Lbruce above 640 reaches no upper tile
        ' at all.
        If Lbruce >= 536 And Lbruce <= 640 And Tbruce >= -48 Then

            ' Lee.
            Dim Composicio14 As New Bitmap(Fondo16)
            ' In FASE 18 to 20, Fondo16 may already hold BichoFinal's result, and Bruce is then
            ' painted over that image.
            Dim Dibu14 As Graphics = Graphics.FromImage(Composicio14)
            Dibu14.DrawImage(BruceImage, Lbruce - 600, Tbruce)
            Fondo16 = Composicio14
            Dibu14.Dispose()
        End If

        ' Lower row, tile 17. This row is gated by Tbruce <= 0 instead of Tbruce >= -48, and it
        ' draws 174 pixels lower. Its window of -84 to 50 is bounded on both sides, unlike tile
        ' 1's.
        If Lbruce >= -84 And Lbruce <= 50 And Tbruce <= 0 Then

            ' Lee.
            Dim Composicio100 As New Bitmap(Fondo17)
            Dim Dibu100 As Graphics = Graphics.FromImage(Composicio100)
            ' Adding 174 maps the shared vertical coordinate into the lower tile. For example,
            ' Tbruce = -20 puts the sprite at y = 154 here.
            Dibu100.DrawImage(BruceImage, Lbruce, Tbruce + 174)
            Fondo17 = Composicio100
            Dibu100.Dispose()

        End If
        ' Lower tiles 18 to 32 use the same windows and offsets as upper tiles 2 to 16. For Tbruce
        ' between -48 and 0 both row tests pass. With Lbruce = 10 and Tbruce = -20, Bruce
        ' therefore appears on tiles 1, 2, 17 and 18 in the same call.
        If Lbruce >= -24 And Lbruce <= 80 And Tbruce <= 0 Then

            ' Lee.
            Dim Composicio102 As New Bitmap(Fondo18)
            Dim Dibu102 As Graphics = Graphics.FromImage(Composicio102)
            Dibu102.DrawImage(BruceImage, Lbruce - 40, Tbruce + 174)
            Fondo18 = Composicio102
            Dibu102.Dispose()
        End If
        If Lbruce >= 16 And Lbruce <= 120 And Tbruce <= 0 Then

            ' Lee.
            Dim Composicio101 As New Bitmap(Fondo19)
            Dim Dibu101 As Graphics = Graphics.FromImage(Composicio101)
            Dibu101.DrawImage(BruceImage, Lbruce - 80, Tbruce + 174)
            Fondo19 = Composicio101
            Dibu101.Dispose()
        End If
        ' Tile 20 mirrors tile 4 above, with window 56..160 and offset 120, plus the lower-row
        ' vertical test and shift.
        If Lbruce >= 56 And Lbruce <= 160 And Tbruce <= 0 Then

            Dim Composicio103 As New Bitmap(Fondo20)
            Dim Dibu103 As Graphics = Graphics.FromImage(Composicio103)
            Dibu103.DrawImage(BruceImage, Lbruce - 120, Tbruce + 174)
            Fondo20 = Composicio103
            Dibu103.Dispose()
        End If
        If Lbruce >= 96 And Lbruce <= 200 And Tbruce <= 0 Then

            Dim Composicio104 As New Bitmap(Fondo21)
            Dim Dibu104 As Graphics = Graphics.FromImage(Composicio104)
            Dibu104.DrawImage(BruceImage, Lbruce - 160, Tbruce + 174)
            Fondo21 = Composicio104
            Dibu104.Dispose()
        End If
        If Lbruce >= 136 And Lbruce <= 240 And Tbruce <= 0 Then

            ' Lee.
            Dim Composicio105 As New Bitmap(Fondo22)
            Dim Dibu105 As Graphics = Graphics.FromImage(Composicio105)
            Dibu105.DrawImage(BruceImage, Lbruce - 200, Tbruce + 174)
            Fondo22 = Composicio105
            Dibu105.Dispose()
        End If
        If Lbruce >= 176 And Lbruce <= 280 And Tbruce <= 0 Then

            ' Lee.
            Dim Composicio106 As New Bitmap(Fondo23)
            Dim Dibu106 As Graphics = Graphics.FromImage(Composicio106)
            Dibu106.DrawImage(BruceImage, Lbruce - 240, Tbruce + 174)
            Fondo23 = Composicio106
            Dibu106.Dispose()
        End If
        If Lbruce >= 216 And Lbruce <= 320 And Tbruce <= 0 Then

            ' Lee.
            Dim Composicio107 As New Bitmap(Fondo24)
            Dim Dibu107 As Graphics = Graphics.FromImage(Composicio107)
            Dibu107.DrawImage(BruceImage, Lbruce - 280, Tbruce + 174)
            Fondo24 = Composicio107
            Dibu107.Dispose()
        End If
        If Lbruce >= 256 And Lbruce <= 360 And Tbruce <= 0 Then

            ' Lee.
            Dim Composicio108 As New Bitmap(Fondo25)
            Dim Dibu108 As Graphics = Graphics.FromImage(Composicio108)
            Dibu108.DrawImage(BruceImage, Lbruce - 320, Tbruce + 174)
            Fondo25 = Composicio108
            Dibu108.Dispose()
        End If
        ' Tile 26, offset 360, pairs with upper tile 10. A Tbruce above 0 skips the whole lower
        ' row even when Lbruce is inside the window.
        If Lbruce >= 296 And Lbruce <= 400 And Tbruce <= 0 Then

            ' Lee.
            Dim Composicio109 As New Bitmap(Fondo26)
            Dim Dibu109 As Graphics = Graphics.FromImage(Composicio109)
            Dibu109.DrawImage(BruceImage, Lbruce - 360, Tbruce + 174)
            Fondo26 = Composicio109
            Dibu109.Dispose()
        End If
        If Lbruce >= 336 And Lbruce <= 440 And Tbruce <= 0 Then

            ' Lee.
            Dim Composicio110 As New Bitmap(Fondo27)
            Dim Dibu110 As Graphics = Graphics.FromImage(Composicio110)
            Dibu110.DrawImage(BruceImage, Lbruce - 400, Tbruce + 174)
            Fondo27 = Composicio110
            Dibu110.Dispose()
        End If
        If Lbruce >= 376 And Lbruce <= 480 And Tbruce <= 0 Then

            ' Lee.
            Dim Composicio111 As New Bitmap(Fondo28)
            Dim Dibu111 As Graphics = Graphics.FromImage(Composicio111)
            Dibu111.DrawImage(BruceImage, Lbruce - 440, Tbruce + 174)
            Fondo28 = Composicio111
            Dibu111.Dispose()
        End If
        If Lbruce >= 416 And Lbruce <= 520 And Tbruce <= 0 Then

            ' Lee.
            Dim Composicio112 As New Bitmap(Fondo29)
            Dim Dibu112 As Graphics = Graphics.FromImage(Composicio112)
            Dibu112.DrawImage(BruceImage, Lbruce - 480, Tbruce + 174)
            Fondo29 = Composicio112
            Dibu112.Dispose()
        End If
        If Lbruce >= 456 And Lbruce <= 560 And Tbruce <= 0 Then

            ' Lee.
            Dim Composicio113 As New Bitmap(Fondo30)
            Dim Dibu113 As Graphics = Graphics.FromImage(Composicio113)
            Dibu113.DrawImage(BruceImage, Lbruce - 520, Tbruce + 174)
            Fondo30 = Composicio113
            Dibu113.Dispose()
        End If
        ' Tile 31 may already hold the ObjetoGO result, in which case Bruce is painted over that
        ' object rather than over the bare base image.
        If Lbruce >= 496 And Lbruce <= 600 And Tbruce <= 0 Then

            ' Lee.
            Dim Composicio114 As New Bitmap(Fondo31)
            Dim Dibu114 As Graphics = Graphics.FromImage(Composicio114)
            Dibu114.DrawImage(BruceImage, Lbruce - 560, Tbruce + 174)
            Fondo31 = Composicio114
            Dibu114.Dispose()
        End If
        ' Tile 32 is the last lower tile, at offset 600.
        If Lbruce >= 536 And Lbruce <= 640 And Tbruce <= 0 Then

            ' Lee.
            Dim Composicio115 As New Bitmap(Fondo32)
            Dim Dibu115 As Graphics = Graphics.FromImage(Composicio115)
            Dibu115.DrawImage(BruceImage, Lbruce - 600, Tbruce + 174)
            Fondo32 = Composicio115
            Dibu115.Dispose()
        End If

        'coincidencia de Ninja con todos los decorados
        '---------------------------------------------
        If Lninja <= 40 And Tninja >= -48 Then


            ' Ninja.
            Dim Composicion0 As New Bitmap(Fondo)
            Dim Dibujo0 As Graphics = Graphics.FromImage(Composicion0)
            ' NinjaImage is positioned from (Lninja, Tninja) exactly as BruceImage is from its own
            ' pair.
            Dibujo0.DrawImage(NinjaImage, Lninja, Tninja)
            Fondo = Composicion0
            Dibujo0.Dispose()
        End If
        ' Worked case: Lninja = 70 with Tninja >= -48 passes tiles 2, 3 and 4, landing at local x
        ' = 30, -10 and -50. Tile 1 is skipped because 70 > 40.
        If Lninja >= -24 And Lninja <= 80 And Tninja >= -48 Then

            ' Ninja.
            Dim Composicion10 As New Bitmap(Fondo2)
            Dim Dibujo10 As Graphics = Graphics.FromImage(Composicion10)
            Dibujo10.DrawImage(NinjaImage, Lninja - 40, Tninja)
            Fondo2 = Composicion10
            Dibujo10.Dispose()
        End If
        If Lninja >= 16 And Lninja <= 120 And Tninja >= -48 Then

            ' Ninja.
            Dim Composicion1 As New Bitmap(Fondo3)
            Dim Dibujo1 As Graphics = Graphics.FromImage(Composicion1)
            Dibujo1.DrawImage(NinjaImage, Lninja - 80, Tninja)
            Fondo3 = Composicion1
            Dibujo1.Dispose()
        End If
        ' Tile 4, offset 120. The copy is taken from Fondo4 as Bruce's pass left it, not from
        ' HostImage4.
        If Lninja >= 56 And Lninja <= 160 And Tninja >= -48 Then

            ' Ninja.
            Dim Composicion2 As New Bitmap(Fondo4)
            Dim Dibujo2 As Graphics = Graphics.FromImage(Composicion2)
            Dibujo2.DrawImage(NinjaImage, Lninja - 120, Tninja)
            Fondo4 = Composicion2
            Dibujo2.Dispose()
        End If
        If Lninja >= 96 And Lninja <= 200 And Tninja >= -48 Then

            ' Ninja.
            Dim Composicion3 As New Bitmap(Fondo5)
            Dim Dibujo3 As Graphics = Graphics.FromImage(Composicion3)
            Dibujo3.DrawImage(NinjaImage, Lninja - 160, Tninja)
            Fondo5 = Composicion3
            Dibujo3.Dispose()
        End If
        If Lninja >= 136 And Lninja <= 240 And Tninja >= -48 Then

            ' Ninja.
            Dim Composicion4 As New Bitmap(Fondo6)
            Dim Dibujo4 As Graphics = Graphics.FromImage(Composicion4)
            Dibujo4.DrawImage(NinjaImage, Lninja - 200, Tninja)
            Fondo6 = Composicion4
            Dibujo4.Dispose()
        End If
        If Lninja >= 176 And Lninja <= 280 And Tninja >= -48 Then

            ' Ninja.
            Dim Composicion5 As New Bitmap(Fondo7)
            Dim Dibujo5 As Graphics = Graphics.FromImage(Composicion5)
            Dibujo5.DrawImage(NinjaImage, Lninja - 240, Tninja)
            Fondo7 = Composicion5
            Dibujo5.Dispose()
        End If
        If Lninja >= 216 And Lninja <= 320 And Tninja >= -48 Then

            ' Ninja.
            Dim Composicion6 As New Bitmap(Fondo8)
            Dim Dibujo6 As Graphics = Graphics.FromImage(Composicion6)
            Dibujo6.DrawImage(NinjaImage, Lninja - 280, Tninja)
            Fondo8 = Composicion6
            Dibujo6.Dispose()
        End If
        ' Tile 9, offset 320, window 256..360. Like every tile step, this makes one full bitmap
        ' copy per sprite that touches the tile.
        If Lninja >= 256 And Lninja <= 360 And Tninja >= -48 Then

            ' Ninja.
            Dim Composicion7 As New Bitmap(Fondo9)
            Dim Dibujo7 As Graphics = Graphics.FromImage(Composicion7)
            Dibujo7.DrawImage(NinjaImage, Lninja - 320, Tninja)
            Fondo9 = Composicion7
            Dibujo7.Dispose()
        End If
        If Lninja >= 296 And Lninja <= 400 And Tninja >= -48 Then

            ' Ninja.
            Dim Composicion8 As New Bitmap(Fondo10)
            Dim Dibujo8 As Graphics = Graphics.FromImage(Composicion8)
            Dibujo8.DrawImage(NinjaImage, Lninja - 360, Tninja)
            Fondo10 = Composicion8
            Dibujo8.Dispose()
        End If
        If Lninja >= 336 And Lninja <= 440 And Tninja >= -48 Then

            ' Ninja.
            Dim Composicion9 As New Bitmap(Fondo11)
            Dim Dibujo9 As Graphics = Graphics.FromImage(Composicion9)
            Dibujo9.DrawImage(NinjaImage, Lninja - 400, Tninja)
            Fondo11 = Composicion9
            Dibujo9.Dispose()
        End If
        If Lninja >= 376 And Lninja <= 480 And Tninja >= -48 Then

            ' Ninja.
            Dim Composicion10 As New Bitmap(Fondo12)
            Dim Dibujo10 As Graphics = Graphics.FromImage(Composicion10)
            Dibujo10.DrawImage(NinjaImage, Lninja - 440, Tninja)
            Fondo12 = Composicion10
            Dibujo10.Dispose()
        End If
        If Lninja >= 416 And Lninja <= 520 And Tninja >= -48 Then

            ' Ninja.
            Dim Composicion11 As New Bitmap(Fondo13)
            Dim Dibujo11 As Graphics = Graphics.FromImage(Composicion11)
            Dibujo11.DrawImage(NinjaImage, Lninja - 480, Tninja)
            Fondo13 = Composicion11
            Dibujo11.Dispose()
        End If
        If Lninja >= 456 And Lninja <= 560 And Tninja >= -48 Then

            ' Ninja.
            Dim Composicion12 As New Bitmap(Fondo14)
            Dim Dibujo12 As Graphics = Graphics.FromImage(Composicion12)
            Dibujo12.DrawImage(NinjaImage, Lninja - 520, Tninja)
            Fondo14 = Composicion12
            Dibujo12.Dispose()
        End If
        If Lninja >= 496 And Lninja <= 600 And Tninja >= -48 Then

            ' Ninja.
            Dim Composicion13 As New Bitmap(Fondo15)
            Dim Dibujo13 As Graphics = Graphics.FromImage(Composicion13)
            Dibujo13.DrawImage(NinjaImage, Lninja - 560, Tninja)
            Fondo15 = Composicion13
            Dibujo13.Dispose()
        End If
        ' Tile 16. In FASE 18 to 20 this copy starts from BichoFinal's result, with Bruce already
        ' on it if he was there.
        If Lninja >= 536 And Lninja <= 640 And Tninja >= -48 Then

            ' Ninja.
            Dim Composicion14 As New Bitmap(Fondo16)
            Dim Dibujo14 As Graphics = Graphics.FromImage(Composicion14)
            Dibujo14.DrawImage(NinjaImage, Lninja - 600, Tninja)
            Fondo16 = Composicion14
            Dibujo14.Dispose()
        End If

        ' Lower row for Ninja: gated by Tninja <= 0 and shifted down by 174. A Tninja between -48
        ' and 0 therefore paints both rows.
        If Lninja >= -84 And Lninja <= 50 And Tninja <= 0 Then

            ' Ninja.
            Dim Composicion100 As New Bitmap(Fondo17)
            Dim Dibujo100 As Graphics = Graphics.FromImage(Composicion100)
            Dibujo100.DrawImage(NinjaImage, Lninja, Tninja + 174)
            Fondo17 = Composicion100
            Dibujo100.Dispose()
        End If
        If Lninja >= -24 And Lninja <= 80 And Tninja <= 0 Then

            ' Ninja.
            Dim Composicion102 As New Bitmap(Fondo18)
            Dim Dibujo102 As Graphics = Graphics.FromImage(Composicion102)
            Dibujo102.DrawImage(NinjaImage, Lninja - 40, Tninja + 174)
            Fondo18 = Composicion102
            Dibujo102.Dispose()
        End If
        If Lninja >= 16 And Lninja <= 120 And Tninja <= 0 Then

            ' Ninja.
            Dim Composicion101 As New Bitmap(Fondo19)
            Dim Dibujo101 As Graphics = Graphics.FromImage(Composicion101)
            Dibujo101.DrawImage(NinjaImage, Lninja - 80, Tninja + 174)
            Fondo19 = Composicion101
            Dibujo101.Dispose()
        End If
        ' Tile 20, offset 120, pairs with upper tile 4. Lninja = 100 with Tninja = -30 lands here
        ' at (-20, 144).
        If Lninja >= 56 And Lninja <= 160 And Tninja <= 0 Then

            ' Ninja.
            Dim Composicion103 As New Bitmap(Fondo20)
            Dim Dibujo103 As Graphics = Graphics.FromImage(Composicion103)
            Dibujo103.DrawImage(NinjaImage, Lninja - 120, Tninja + 174)
            Fondo20 = Composicion103
            Dibujo103.Dispose()
        End If
        If Lninja >= 96 And Lninja <= 200 And Tninja <= 0 Then

            ' Ninja.
            Dim Composicion104 As New Bitmap(Fondo21)
            Dim Dibujo104 As Graphics = Graphics.FromImage(Composicion104)
            Dibujo104.DrawImage(NinjaImage, Lninja - 160, Tninja + 174)
            Fondo21 = Composicion104
            Dibujo104.Dispose()
        End If
        If Lninja >= 136 And Lninja <= 240 And Tninja <= 0 Then

            ' Ninja.
            Dim Composicion105 As New Bitmap(Fondo22)
            Dim Dibujo105 As Graphics = Graphics.FromImage(Composicion105)
            Dibujo105.DrawImage(NinjaImage, Lninja - 200, Tninja + 174)
            Fondo22 = Composicion105
            Dibujo105.Dispose()
        End If
        If Lninja >= 176 And Lninja <= 280 And Tninja <= 0 Then

            ' Ninja.
            Dim Composicion106 As New Bitmap(Fondo23)
            Dim Dibujo106 As Graphics = Graphics.FromImage(Composicion106)
            Dibujo106.DrawImage(NinjaImage, Lninja - 240, Tninja + 174)
            Fondo23 = Composicion106
            Dibujo106.Dispose()
        End If
        If Lninja >= 216 And Lninja <= 320 And Tninja <= 0 Then

            ' Ninja.
            Dim Composicion107 As New Bitmap(Fondo24)
            Dim Dibujo107 As Graphics = Graphics.FromImage(Composicion107)
            Dibujo107.DrawImage(NinjaImage, Lninja - 280, Tninja + 174)
            Fondo24 = Composicion107
            Dibujo107.Dispose()
        End If
        If Lninja >= 256 And Lninja <= 360 And Tninja <= 0 Then

            ' Ninja.
            Dim Composicion108 As New Bitmap(Fondo25)
            Dim Dibujo108 As Graphics = Graphics.FromImage(Composicion108)
            Dibujo108.DrawImage(NinjaImage, Lninja - 320, Tninja + 174)
            Fondo25 = Composicion108
            Dibujo108.Dispose()
        End If
        If Lninja >= 296 And Lninja <= 400 And Tninja <= 0 Then

            ' Ninja.
            Dim Composicion109 As New Bitmap(Fondo26)
            Dim Dibujo109 As Graphics = Graphics.FromImage(Composicion109)
            Dibujo109.DrawImage(NinjaImage, Lninja - 360, Tninja + 174)
            Fondo26 = Composicion109
            Dibujo109.Dispose()
        End If
        If Lninja >= 336 And Lninja <= 440 And Tninja <= 0 Then

            ' Ninja.
            Dim Composicion110 As New Bitmap(Fondo27)
            Dim Dibujo110 As Graphics = Graphics.FromImage(Composicion110)
            Dibujo110.DrawImage(NinjaImage, Lninja - 400, Tninja + 174)
            Fondo27 = Composicion110
            Dibujo110.Dispose()
        End If
        If Lninja >= 376 And Lninja <= 480 And Tninja <= 0 Then

            ' Ninja.
            Dim Composicion111 As New Bitmap(Fondo28)
            Dim Dibujo111 As Graphics = Graphics.FromImage(Composicion111)
            Dibujo111.DrawImage(NinjaImage, Lninja - 440, Tninja + 174)
            Fondo28 = Composicion111
            Dibujo111.Dispose()
        End If
        If Lninja >= 416 And Lninja <= 520 And Tninja <= 0 Then

            ' Ninja.
            Dim Composicion112 As New Bitmap(Fondo29)
            Dim Dibujo112 As Graphics = Graphics.FromImage(Composicion112)
            Dibujo112.DrawImage(NinjaImage, Lninja - 480, Tninja + 174)
            Fondo29 = Composicion112
            Dibujo112.Dispose()
        End If
        If Lninja >= 456 And Lninja <= 560 And Tninja <= 0 Then

            ' Ninja.
            Dim Composicion113 As New Bitmap(Fondo30)
            Dim Dibujo113 As Graphics = Graphics.FromImage(Composicion113)
            Dibujo113.DrawImage(NinjaImage, Lninja - 520, Tninja + 174)
            Fondo30 = Composicion113
            Dibujo113.Dispose()
        End If
        ' Tile 31: Ninja lands over both the ObjetoGO result and any Bruce drawing already
        ' present.
        If Lninja >= 496 And Lninja <= 600 And Tninja <= 0 Then

            ' Ninja.
            Dim Composicion114 As New Bitmap(Fondo31)
            Dim Dibujo114 As Graphics = Graphics.FromImage(Composicion114)
            Dibujo114.DrawImage(NinjaImage, Lninja - 560, Tninja + 174)
            Fondo31 = Composicion114
            Dibujo114.Dispose()
        End If
        ' Last Ninja test, on tile 32 at offset 600.
        If Lninja >= 536 And Lninja <= 640 And Tninja <= 0 Then

            ' Ninja.
            Dim Composicion115 As New Bitmap(Fondo32)
            Dim Dibujo115 As Graphics = Graphics.FromImage(Composicion115)
            Dibujo115.DrawImage(NinjaImage, Lninja - 600, Tninja + 174)
            Fondo32 = Composicion115
            Dibujo115.Dispose()
        End If

        'coincidencia de Sumo con todos los decorados
        '------------------------------------------------------
        If Lsumo < 40 And Tsumo >= -48 Then

            Dim Composicion20 As New Bitmap(Fondo)
            Dim Dibujo20 As Graphics = Graphics.FromImage(Composicion20)
            Dibujo20.DrawImage(SumoImage, Lsumo, Tsumo)
            Fondo = Composicion20
            Dibujo20.Dispose()
        End If
        ' With strict bounds, Lsumo = 80 misses tile 2 even though Lbruce = 80 is accepted there.
        ' Lsumo = -24 misses it as well.
        If Lsumo > -24 And Lsumo < 80 And Tsumo >= -48 Then

            Dim Composicion30 As New Bitmap(Fondo2)
            Dim Dibujo30 As Graphics = Graphics.FromImage(Composicion30)
            Dibujo30.DrawImage(SumoImage, Lsumo - 40, Tsumo)
            Fondo2 = Composicion30
            Dibujo30.Dispose()
        End If
        If Lsumo > 16 And Lsumo < 120 And Tsumo >= -48 Then

            Dim Composicion21 As New Bitmap(Fondo3)
            Dim Dibujo21 As Graphics = Graphics.FromImage(Composicion21)
            Dibujo21.DrawImage(SumoImage, Lsumo - 80, Tsumo)
            Fondo3 = Composicion21
            Dibujo21.Dispose()
        End If
        If Lsumo > 56 And Lsumo < 160 And Tsumo >= -48 Then

            Dim Composicion22 As New Bitmap(Fondo4)
            Dim Dibujo22 As Graphics = Graphics.FromImage(Composicion22)
            Dibujo22.DrawImage(SumoImage, Lsumo - 120, Tsumo)
            Fondo4 = Composicion22
            Dibujo22.Dispose()
        End If
        ' Lsumo = 96 misses tile 5, although the same value for Bruce or Ninja would be accepted.
        If Lsumo > 96 And Lsumo < 200 And Tsumo >= -48 Then

            Dim Composicion23 As New Bitmap(Fondo5)
            Dim Dibujo23 As Graphics = Graphics.FromImage(Composicion23)
            Dibujo23.DrawImage(SumoImage, Lsumo - 160, Tsumo)
            Fondo5 = Composicion23
            Dibujo23.Dispose()
        End If
        If Lsumo > 136 And Lsumo < 240 And Tsumo >= -48 Then

            Dim Composicion24 As New Bitmap(Fondo6)
            Dim Dibujo24 As Graphics = Graphics.FromImage(Composicion24)
            Dibujo24.DrawImage(SumoImage, Lsumo - 200, Tsumo)
            Fondo6 = Composicion24
            Dibujo24.Dispose()
        End If
        If Lsumo > 176 And Lsumo < 280 And Tsumo >= -48 Then

            Dim Composicion25 As New Bitmap(Fondo7)
            Dim Dibujo25 As Graphics = Graphics.FromImage(Composicion25)
            Dibujo25.DrawImage(SumoImage, Lsumo - 240, Tsumo)
            Fondo7 = Composicion25
            Dibujo25.Dispose()
        End If
        If Lsumo > 216 And Lsumo < 320 And Tsumo >= -48 Then

            Dim Composicion26 As New Bitmap(Fondo8)
            Dim Dibujo26 As Graphics = Graphics.FromImage(Composicion26)
            Dibujo26.DrawImage(SumoImage, Lsumo - 280, Tsumo)
            Fondo8 = Composicion26
            Dibujo26.Dispose()
        End If
        If Lsumo > 256 And Lsumo < 360 And Tsumo >= -48 Then

            Dim Composicion27 As New Bitmap(Fondo9)
            Dim Dibujo27 As Graphics = Graphics.FromImage(Composicion27)
            Dibujo27.DrawImage(SumoImage, Lsumo - 320, Tsumo)
            Fondo9 = Composicion27
            Dibujo27.Dispose()
        End If
        If Lsumo > 296 And Lsumo < 400 And Tsumo >= -48 Then

            Dim Composicion28 As New Bitmap(Fondo10)
            Dim Dibujo28 As Graphics = Graphics.FromImage(Composicion28)
            Dibujo28.DrawImage(SumoImage, Lsumo - 360, Tsumo)
            Fondo10 = Composicion28
            Dibujo28.Dispose()
        End If
        If Lsumo > 336 And Lsumo < 440 And Tsumo >= -48 Then

            Dim Composicion29 As New Bitmap(Fondo11)
            Dim Dibujo29 As Graphics = Graphics.FromImage(Composicion29)
            Dibujo29.DrawImage(SumoImage, Lsumo - 400, Tsumo)
            Fondo11 = Composicion29
            Dibujo29.Dispose()
        End If
        If Lsumo > 376 And Lsumo < 480 And Tsumo >= -48 Then

            Dim Composicion210 As New Bitmap(Fondo12)
            Dim Dibujo210 As Graphics = Graphics.FromImage(Composicion210)
            Dibujo210.DrawImage(SumoImage, Lsumo - 440, Tsumo)
            Fondo12 = Composicion210
            Dibujo210.Dispose()
        End If
        If Lsumo > 416 And Lsumo < 520 And Tsumo >= -48 Then

            Dim Composicion211 As New Bitmap(Fondo13)
            Dim Dibujo211 As Graphics = Graphics.FromImage(Composicion211)
            Dibujo211.DrawImage(SumoImage, Lsumo - 480, Tsumo)
            Fondo13 = Composicion211
            Dibujo211.Dispose()
        End If
        If Lsumo > 456 And Lsumo < 560 And Tsumo >= -48 Then

            Dim Composicion212 As New Bitmap(Fondo14)
            Dim Dibujo212 As Graphics = Graphics.FromImage(Composicion212)
            Dibujo212.DrawImage(SumoImage, Lsumo - 520, Tsumo)
            Fondo14 = Composicion212
            Dibujo212.Dispose()
        End If
        If Lsumo > 496 And Lsumo < 600 And Tsumo >= -48 Then

            Dim Composicion213 As New Bitmap(Fondo15)
            Dim Dibujo213 As Graphics = Graphics.FromImage(Composicion213)
            Dibujo213.DrawImage(SumoImage, Lsumo - 560, Tsumo)
            Fondo15 = Composicion213
            Dibujo213.Dispose()
        End If
        ' Tile 16. Lsumo must stay strictly below 640, so a value of exactly 640 reaches no upper
        ' tile.
        If Lsumo > 536 And Lsumo < 640 And Tsumo >= -48 Then

            Dim Composicion214 As New Bitmap(Fondo16)
            Dim Dibujo214 As Graphics = Graphics.FromImage(Composicion214)
            Dibujo214.DrawImage(SumoImage, Lsumo - 600, Tsumo)
            Fondo16 = Composicion214
            Dibujo214.Dispose()
        End If

        ' Lower row for Sumo, starting at tile 17 with window -84..50, exclusive at both ends. It
        ' is still gated by Tsumo <= 0 and shifted down by 174.
        If Lsumo > -84 And Lsumo < 50 And Tsumo <= 0 Then

            Dim Composicion200 As New Bitmap(Fondo17)
            Dim Dibujo200 As Graphics = Graphics.FromImage(Composicion200)
            Dibujo200.DrawImage(SumoImage, Lsumo, Tsumo + 174)
            Fondo17 = Composicion200
            Dibujo200.Dispose()
        End If
        If Lsumo > -24 And Lsumo < 80 And Tsumo <= 0 Then

            Dim Composicion230 As New Bitmap(Fondo18)
            Dim Dibujo230 As Graphics = Graphics.FromImage(Composicion230)
            Dibujo230.DrawImage(SumoImage, Lsumo - 40, Tsumo + 174)
            Fondo18 = Composicion230
            Dibujo230.Dispose()
        End If
        If Lsumo > 16 And Lsumo < 120 And Tsumo <= 0 Then

            Dim Composicion201 As New Bitmap(Fondo19)
            Dim Dibujo201 As Graphics = Graphics.FromImage(Composicion201)
            Dibujo201.DrawImage(SumoImage, Lsumo - 80, Tsumo + 174)
            Fondo19 = Composicion201
            Dibujo201.Dispose()
        End If
        If Lsumo > 56 And Lsumo < 160 And Tsumo <= 0 Then

            Dim Composicion202 As New Bitmap(Fondo20)
            Dim Dibujo202 As Graphics = Graphics.FromImage(Composicion202)
            Dibujo202.DrawImage(SumoImage, Lsumo - 120, Tsumo + 174)
            Fondo20 = Composicion202
            Dibujo202.Dispose()
        End If
        If Lsumo > 96 And Lsumo < 200 And Tsumo <= 0 Then

            Dim Composicion203 As New Bitmap(Fondo21)
            Dim Dibujo203 As Graphics = Graphics.FromImage(Composicion203)
            Dibujo203.DrawImage(SumoImage, Lsumo - 160, Tsumo + 174)
            Fondo21 = Composicion203
            Dibujo203.Dispose()
        End If
        If Lsumo > 136 And Lsumo < 240 And Tsumo <= 0 Then

            Dim Composicion204 As New Bitmap(Fondo22)
            Dim Dibujo204 As Graphics = Graphics.FromImage(Composicion204)
            Dibujo204.DrawImage(SumoImage, Lsumo - 200, Tsumo + 174)
            Fondo22 = Composicion204
            Dibujo204.Dispose()
        End If
        If Lsumo > 176 And Lsumo < 280 And Tsumo <= 0 Then

            Dim Composicion205 As New Bitmap(Fondo23)
            Dim Dibujo205 As Graphics = Graphics.FromImage(Composicion205)
            Dibujo205.DrawImage(SumoImage, Lsumo - 240, Tsumo + 174)
            Fondo23 = Composicion205
            Dibujo205.Dispose()
        End If
        If Lsumo > 216 And Lsumo < 320 And Tsumo <= 0 Then

            Dim Composicion206 As New Bitmap(Fondo24)
            Dim Dibujo206 As Graphics = Graphics.FromImage(Composicion206)
            Dibujo206.DrawImage(SumoImage, Lsumo - 280, Tsumo + 174)
            Fondo24 = Composicion206
            Dibujo206.Dispose()
        End If
        ' Tile 25, offset 320. Lsumo = 300 lands here at local x = -20 and, if Tsumo = 0, at y =
        ' 174.
        If Lsumo > 256 And Lsumo < 360 And Tsumo <= 0 Then

            Dim Composicion207 As New Bitmap(Fondo25)
            Dim Dibujo207 As Graphics = Graphics.FromImage(Composicion207)
            Dibujo207.DrawImage(SumoImage, Lsumo - 320, Tsumo + 174)
            Fondo25 = Composicion207
            Dibujo207.Dispose()
        End If
        If Lsumo > 296 And Lsumo < 400 And Tsumo <= 0 Then

            Dim Composicion208 As New Bitmap(Fondo26)
            Dim Dibujo208 As Graphics = Graphics.FromImage(Composicion208)
            Dibujo208.DrawImage(SumoImage, Lsumo - 360, Tsumo + 174)
            Fondo26 = Composicion208
            Dibujo208.Dispose()
        End If
        If Lsumo > 336 And Lsumo < 440 And Tsumo <= 0 Then

            Dim Composicion209 As New Bitmap(Fondo27)
            Dim Dibujo209 As Graphics = Graphics.FromImage(Composicion209)
            Dibujo209.DrawImage(SumoImage, Lsumo - 400, Tsumo + 174)
            Fondo27 = Composicion209
            Dibujo209.Dispose()
        End If
        If Lsumo > 376 And Lsumo < 480 And Tsumo <= 0 Then

            Dim Composicion2010 As New Bitmap(Fondo28)
            Dim Dibujo2010 As Graphics = Graphics.FromImage(Composicion2010)
            Dibujo2010.DrawImage(SumoImage, Lsumo - 440, Tsumo + 174)
            Fondo28 = Composicion2010
            Dibujo2010.Dispose()
        End If
        If Lsumo > 416 And Lsumo < 520 And Tsumo <= 0 Then

            Dim Composicion2011 As New Bitmap(Fondo29)
            Dim Dibujo2011 As Graphics = Graphics.FromImage(Composicion2011)
            Dibujo2011.DrawImage(SumoImage, Lsumo - 480, Tsumo + 174)
            Fondo29 = Composicion2011
            Dibujo2011.Dispose()
        End If
        If Lsumo > 456 And Lsumo < 560 And Tsumo <= 0 Then

            Dim Composicion2012 As New Bitmap(Fondo30)
            Dim Dibujo2012 As Graphics = Graphics.FromImage(Composicion2012)
            Dibujo2012.DrawImage(SumoImage, Lsumo - 520, Tsumo + 174)
            Fondo30 = Composicion2012
            Dibujo2012.Dispose()
        End If
        If Lsumo > 496 And Lsumo < 600 And Tsumo <= 0 Then

            Dim Composicion2013 As New Bitmap(Fondo31)
            Dim Dibujo2013 As Graphics = Graphics.FromImage(Composicion2013)
            Dibujo2013.DrawImage(SumoImage, Lsumo - 560, Tsumo + 174)
            Fondo31 = Composicion2013
            Dibujo2013.Dispose()
        End If
        ' Last Sumo test. After it, each Fondo holds everything the sprite passes put on that
        ' tile, and the roller steps take that as their input.
        If Lsumo > 536 And Lsumo < 640 And Tsumo <= 0 Then

            Dim Composicion2014 As New Bitmap(Fondo32)
            Dim Dibujo2014 As Graphics = Graphics.FromImage(Composicion2014)
            Dibujo2014.DrawImage(SumoImage, Lsumo - 600, Tsumo + 174)
            Fondo32 = Composicion2014
            Dibujo2014.Dispose()
        End If

        'movimiento abejas rodillos: coincidencia de rodillos con
        ' brucelee y los enemigos.
        '-----------------------------------------------------------

        If FASE = 8 Or FASE = 6 Or FASE = 15 Or FASE = 20 Then

            ' ctarodillo is only clamped and wrapped here, never advanced. Any value below 4,
            ' including the 0 left by a wrap, is raised to 4, so each sweep restarts at tile 4. A
            ' value c then paints tiles c and c+1, as the paired tests below show.
            If ctarodillo < 4 Then
                ctarodillo = 4
            End If

            ' Tile 4 has a single test because the clamp keeps ctarodillo from being 3 at this
            ' point.
            If ctarodillo = 4 Then

                ' RodilloOBJ receives the tile's current composite, sprites included, along with
                ' the tile number. Its result replaces that tile's image.
                Fondo4 = RodilloOBJ(Fondo4, 4)

            End If
            ' Worked case: ctarodillo = 4 matches this test and the one above, so tiles 4 and 5
            ' both go to RodilloOBJ in the same call.
            If ctarodillo = 4 Or ctarodillo = 5 Then

                Fondo5 = RodilloOBJ(Fondo5, 5)

            End If

            If ctarodillo = 5 Or ctarodillo = 6 Then

                Fondo6 = RodilloOBJ(Fondo6, 6)

            End If
            If ctarodillo = 6 Or ctarodillo = 7 Then

                Fondo7 = RodilloOBJ(Fondo7, 7)

            End If
            If ctarodillo = 7 Or ctarodillo = 8 Then

                Fondo8 = RodilloOBJ(Fondo8, 8)

            End If
            If ctarodillo = 8 Or ctarodillo = 9 Then


                Fondo9 = RodilloOBJ(Fondo9, 9)

            End If
            If ctarodillo = 9 Or ctarodillo = 10 Then

                ' al decorado 10.
                Fondo10 = RodilloOBJ(Fondo10, 10)

            End If
            ' In FASE 8 the sweep ends at tile 11. A value of 11 or more is reset to 0 before tile
            ' 11's test, so ctarodillo = 10 (tiles 10 and 11) is the last painted position, and 11
            ' paints nothing.
            If FASE = 8 And ctarodillo >= 11 Then
                ctarodillo = 0
            End If

            If ctarodillo = 10 Or ctarodillo = 11 Then

                ' al decorado 11.    
                Fondo11 = RodilloOBJ(Fondo11, 11)

            End If
            If ctarodillo = 11 Or ctarodillo = 12 Then

                ' al decorado 12.     
                Fondo12 = RodilloOBJ(Fondo12, 12)

            End If
            If ctarodillo = 12 Or ctarodillo = 13 Then

                ' al decorado 13.       
                Fondo13 = RodilloOBJ(Fondo13, 13)

            End If
            If ctarodillo = 13 Or ctarodillo = 14 Then

                ' al decorado 14.
                Fondo14 = RodilloOBJ(Fondo14, 14)

            End If
            ' Tiles 15 and 16 are reached only in FASE 20. In FASE 6 and 15, ctarodillo = 14
            ' paints tile 14 alone, and 15 paints nothing.
            If FASE = 20 AndAlso (ctarodillo = 14 Or ctarodillo = 15) Then

                ' al decorado 15.
                Fondo15 = RodilloOBJ(Fondo15, 15)

            End If

            If FASE = 20 AndAlso (ctarodillo = 15 Or ctarodillo = 16) Then

                ' al decorado 16.
                Fondo16 = RodilloOBJ(Fondo16, 16)

            End If
            ' This wrap sits after every test. In FASE 20 the value 15 still paints tiles 15 and
            ' 16 before becoming 0, and the next call's clamp moves it to 4.
            If ctarodillo >= 15 Then
                ctarodillo = 0
            End If

        End If

        ' The second roller runs along upper tiles 1 to 14 in FASE 15 and 17, through ctarodillo2
        ' and rodillo2OBJ. In FASE 15 it runs after the RodilloOBJ sweep above, so a tile touched
        ' by both gets rodillo2OBJ's result last.
        If FASE = 15 Or FASE = 17 Then

            ' The start depends on the phase. FASE 15 lifts the counter to at least 4, which
            ' leaves tiles 1 to 3 untouched. FASE 17 lifts it only to at least 1.
            If FASE = 15 AndAlso ctarodillo2 < 4 Then
                ctarodillo2 = 4
            End If

            ' In FASE 15 this second clamp changes nothing, because the first one already left the
            ' counter at 4 or more.
            If ctarodillo2 < 1 Then
                ctarodillo2 = 1
            End If

            ' Tile 1 has one test, matched only at value 1, which is the first position of the
            ' FASE 17 sweep.
            If ctarodillo2 = 1 Then

                Fondo = rodillo2OBJ(Fondo, 1)

            End If
            If ctarodillo2 = 1 Or ctarodillo2 = 2 Then

                Fondo2 = rodillo2OBJ(Fondo2, 2)

            End If

            ' Worked case: ctarodillo2 = 2 matches this test and the tile 2 test, so tiles 2 and 3
            ' go to rodillo2OBJ with arguments 2 and 3.
            If ctarodillo2 = 2 Or ctarodillo2 = 3 Then

                Fondo3 = rodillo2OBJ(Fondo3, 3)

            End If
            If ctarodillo2 = 3 Or ctarodillo2 = 4 Then

                Fondo4 = rodillo2OBJ(Fondo4, 4)

            End If
            If ctarodillo2 = 4 Or ctarodillo2 = 5 Then

                Fondo5 = rodillo2OBJ(Fondo5, 5)

            End If
            If ctarodillo2 = 5 Or ctarodillo2 = 6 Then

                Fondo6 = rodillo2OBJ(Fondo6, 6)

            End If
            If ctarodillo2 = 6 Or ctarodillo2 = 7 Then

                Fondo7 = rodillo2OBJ(Fondo7, 7)

            End If
            If ctarodillo2 = 7 Or ctarodillo2 = 8 Then

                Fondo8 = rodillo2OBJ(Fondo8, 8)

            End If
            If ctarodillo2 = 8 Or ctarodillo2 = 9 Then

                Fondo9 = rodillo2OBJ(Fondo9, 9)

            End If
            If ctarodillo2 = 9 Or ctarodillo2 = 10 Then

                Fondo10 = rodillo2OBJ(Fondo10, 10)

            End If

            If ctarodillo2 = 10 Or ctarodillo2 = 11 Then

                Fondo11 = rodillo2OBJ(Fondo11, 11)

            End If
            If ctarodillo2 = 11 Or ctarodillo2 = 12 Then

                Fondo12 = rodillo2OBJ(Fondo12, 12)

            End If

            ' FASE 17 stops at tile 12. A value of 12 paints tile 12 through the test above and is
            ' then reset to 0 here, so this counter never paints tile 13 in that phase.
            If FASE <> 15 AndAlso ctarodillo2 >= 12 Then
                ctarodillo2 = 0
            End If

            If ctarodillo2 = 12 Or ctarodillo2 = 13 Then

                Fondo13 = rodillo2OBJ(Fondo13, 13)

            End If
            ' FASE 15 stops one position later. A value of 13 paints tiles 13 and 14, while 14 is
            ' reset to 0 before tile 14's test and paints nothing.
            If FASE = 15 AndAlso ctarodillo2 >= 14 Then
                ctarodillo2 = 0
            End If

            If ctarodillo2 = 13 Or ctarodillo2 = 14 Then

                Fondo14 = rodillo2OBJ(Fondo14, 14)

            End If

            ' The third roller covers lower tiles through ctaRodillo3 and rodillo3OBJ. Its second
            ' argument is the tile number minus 16. FASE 15 raises the counter to at least 3
            ' (tiles 19 and 20 first), and FASE 17 raises it to at least 4 (tiles 20 and 21
            ' first).
            If FASE = 15 AndAlso ctaRodillo3 < 3 Then
                ctaRodillo3 = 3
            End If

            If FASE <> 15 AndAlso ctaRodillo3 < 4 Then
                ctaRodillo3 = 4
            End If

            If ctaRodillo3 = 1 Then

                ' al decorado 17.
                Fondo17 = rodillo3OBJ(Fondo17, 1)

            End If
            If ctaRodillo3 = 1 Or ctaRodillo3 = 2 Then

                ' al decorado 18.
                Fondo18 = rodillo3OBJ(Fondo18, 2)

            End If

            If ctaRodillo3 = 2 Or ctaRodillo3 = 3 Then

                ' al decorado 19.
                Fondo19 = rodillo3OBJ(Fondo19, 3)

            End If

            ' Worked case: ctaRodillo3 = 4 matches this test and the next, so tiles 20 and 21 are
            ' passed to rodillo3OBJ with arguments 4 and 5.
            If ctaRodillo3 = 3 Or ctaRodillo3 = 4 Then

                ' al decorado 20.
                Fondo20 = rodillo3OBJ(Fondo20, 4)

            End If

            If ctaRodillo3 = 4 Or ctaRodillo3 = 5 Then

                ' al decorado 21.
                Fondo21 = rodillo3OBJ(Fondo21, 5)

            End If

            If ctaRodillo3 = 5 Or ctaRodillo3 = 6 Then

                ' al decorado 22.
                Fondo22 = rodillo3OBJ(Fondo22, 6)

            End If

            If ctaRodillo3 = 6 Or ctaRodillo3 = 7 Then

                ' al decorado 23.
                Fondo23 = rodillo3OBJ(Fondo23, 7)

            End If

            If ctaRodillo3 = 7 Or ctaRodillo3 = 8 Then

                ' al decorado 24.
                Fondo24 = rodillo3OBJ(Fondo24, 8)

            End If

            ' Value 8 paints tiles 24 and 25, value 9 paints 25 and 26. Each value advances the
            ' pair by exactly one tile.
            If ctaRodillo3 = 8 Or ctaRodillo3 = 9 Then

                ' al decorado 25.
                Fondo25 = rodillo3OBJ(Fondo25, 9)

            End If
            If ctaRodillo3 = 9 Or ctaRodillo3 = 10 Then

                ' al decorado 26.
                Fondo26 = rodillo3OBJ(Fondo26, 10)

            End If

            If ctaRodillo3 = 10 Or ctaRodillo3 = 11 Then

                ' al decorado 27.
                Fondo27 = rodillo3OBJ(Fondo27, 11)

            End If
            If ctaRodillo3 = 11 Or ctaRodillo3 = 12 Then

                ' al decorado 28.
                Fondo28 = rodillo3OBJ(Fondo28, 12)

            End If
            ' The wrap at 13 comes before tiles 29 and 30 are tested. Value 12 (tiles 28 and 29)
            ' is therefore the last painted position, and 13 paints nothing.
            If ctaRodillo3 >= 13 Then
                ctaRodillo3 = 0
            End If

            If ctaRodillo3 = 12 Or ctaRodillo3 = 13 Then

                ' al decorado 29.
                Fondo29 = rodillo3OBJ(Fondo29, 13)

            End If
            If ctaRodillo3 = 13 Or ctaRodillo3 = 14 Then

                ' al decorado 30.
                Fondo30 = rodillo3OBJ(Fondo30, 14)

            End If

            If ctaRodillo3 >= 15 Then
                ctaRodillo3 = 0
            End If

            ' The fourth roller runs only in FASE 15, because the enclosing test admits just 15
            ' and 17. It repeats the ctaRodillo3 sweep over the lower tiles, with its own counter
            ' and rodillo4OBJ.
            If FASE <> 17 Then

                ' Raising the counter to at least 3 makes value 3 the first position, painting
                ' tiles 19 and 20.
                If ctaRodillo4 < 3 Then
                    ctaRodillo4 = 3
                End If
                If ctaRodillo4 = 1 Then

                    ' al decorado 17.
                    Fondo17 = rodillo4OBJ(Fondo17, 1)

                End If
                If ctaRodillo4 = 1 Or ctaRodillo4 = 2 Then

                    ' al decorado 18.
                    Fondo18 = rodillo4OBJ(Fondo18, 2)

                End If

                If ctaRodillo4 = 2 Or ctaRodillo4 = 3 Then

                    ' al decorado 19.
                    Fondo19 = rodillo4OBJ(Fondo19, 3)
                End If

                If ctaRodillo4 = 3 Or ctaRodillo4 = 4 Then

                    ' al decorado 20.
                    Fondo20 = rodillo4OBJ(Fondo20, 4)

                End If
                If ctaRodillo4 = 4 Or ctaRodillo4 = 5 Then

                    ' al decorado 21.
                    Fondo21 = rodillo4OBJ(Fondo21, 5)

                End If

                If ctaRodillo4 = 5 Or ctaRodillo4 = 6 Then

                    ' al decorado 22.
                    Fondo22 = rodillo4OBJ(Fondo22, 6)

                End If

                If ctaRodillo4 = 6 Or ctaRodillo4 = 7 Then

                    ' al decorado 23.
                    Fondo23 = rodillo4OBJ(Fondo23, 7)

                End If

                If ctaRodillo4 = 7 Or ctaRodillo4 = 8 Then

                    ' al decorado 24.
                    Fondo24 = rodillo4OBJ(Fondo24, 8)

                End If

                ' Value 8 paints tiles 24 and 25. If the third roller is at the same value, both
                ' rollers are drawn on those tiles, rodillo4OBJ's result last.
                If ctaRodillo4 = 8 Or ctaRodillo4 = 9 Then

                    ' al decorado 25.
                    Fondo25 = rodillo4OBJ(Fondo25, 9)

                End If
                If ctaRodillo4 = 9 Or ctaRodillo4 = 10 Then

                    ' al decorado 26.
                    Fondo26 = rodillo4OBJ(Fondo26, 10)

                End If

                If ctaRodillo4 = 10 Or ctaRodillo4 = 11 Then

                    ' al decorado 27.
                    Fondo27 = rodillo4OBJ(Fondo27, 11)

                End If
                If ctaRodillo4 = 11 Or ctaRodillo4 = 12 Then

                    ' al decorado 28.
                    Fondo28 = rodillo4OBJ(Fondo28, 12)

                End If
                ' As with ctaRodillo3, the wrap at 13 precedes the tile 29 and 30 tests, so the
                ' sweep's last painted position is 12.
                If ctaRodillo4 >= 13 Then
                    ctaRodillo4 = 0
                End If

                If ctaRodillo4 = 12 Or ctaRodillo4 = 13 Then

                    ' al decorado 29.
                    Fondo29 = rodillo4OBJ(Fondo29, 13)

                End If
                If ctaRodillo4 = 13 Or ctaRodillo4 = 14 Then

                    ' al decorado 30.
                    Fondo30 = rodillo4OBJ(Fondo30, 14)

                End If
                If ctaRodillo4 >= 15 Then
                    ctaRodillo4 = 0
                End If

            End If
            ' The fifth roller covers lower tiles 17 to 31 through ctarodillo5 and rodillo5OBJ, in
            ' both FASE 15 and 17. The clamps make FASE 15 start at value 4 (tiles 20 and 21) and
            ' FASE 17 at value 1 (tiles 17 and 18).
            If FASE = 15 AndAlso ctarodillo5 < 4 Then
                ctarodillo5 = 4
            End If

            If ctarodillo5 < 1 Then
                ctarodillo5 = 1
            End If

            ' The tile 17 test matches only at value 1, so it is reached only in FASE 17.
            If ctarodillo5 = 1 Then

                ' al decorado 17.
                Fondo17 = rodillo5OBJ(Fondo17, 1)

            End If
            If ctarodillo5 = 1 Or ctarodillo5 = 2 Then

                ' al decorado 18.
                Fondo18 = rodillo5OBJ(Fondo18, 2)

            End If

            If ctarodillo5 = 2 Or ctarodillo5 = 3 Then

                ' al decorado 19.
                Fondo19 = rodillo5OBJ(Fondo19, 3)

            End If

            If ctarodillo5 = 3 Or ctarodillo5 = 4 Then

                ' al decorado 20.
                Fondo20 = rodillo5OBJ(Fondo20, 4)

            End If

            If ctarodillo5 = 4 Or ctarodillo5 = 5 Then

                ' al decorado 21.
                Fondo21 = rodillo5OBJ(Fondo21, 5)

            End If

            If ctarodillo5 = 5 Or ctarodillo5 = 6 Then

                ' al decorado 22.
                Fondo22 = rodillo5OBJ(Fondo22, 6)

            End If

            If ctarodillo5 = 6 Or ctarodillo5 = 7 Then

                ' al decorado 23.
                Fondo23 = rodillo5OBJ(Fondo23, 7)

            End If

            If ctarodillo5 = 7 Or ctarodillo5 = 8 Then

                ' al decorado 24.
                Fondo24 = rodillo5OBJ(Fondo24, 8)

            End If

            If ctarodillo5 = 8 Or ctarodillo5 = 9 Then

                ' al decorado 25.
                Fondo25 = rodillo5OBJ(Fondo25, 9)

            End If
            If ctarodillo5 = 9 Or ctarodillo5 = 10 Then

                ' al decorado 26.
                Fondo26 = rodillo5OBJ(Fondo26, 10)

            End If

            If ctarodillo5 = 10 Or ctarodillo5 = 11 Then

                ' al decorado 27.
                Fondo27 = rodillo5OBJ(Fondo27, 11)

            End If
            If ctarodillo5 = 11 Or ctarodillo5 = 12 Then

                ' al decorado 28.
                Fondo28 = rodillo5OBJ(Fondo28, 12)

            End If
            If ctarodillo5 = 12 Or ctarodillo5 = 13 Then

                ' al decorado 29.
                Fondo29 = rodillo5OBJ(Fondo29, 13)

            End If
            ' FASE 15 ends at value 13, which paints tiles 29 and 30. Value 14 is reset before
            ' tile 30's test and paints nothing.
            If FASE = 15 AndAlso ctarodillo5 >= 14 Then
                ctarodillo5 = 0
            End If

            If ctarodillo5 = 13 Or ctarodillo5 = 14 Then

                ' al decorado 30.
                Fondo30 = rodillo5OBJ(Fondo30, 14)

            End If

            ' In FASE 17, value 14 survives both resets and paints tiles 30 and 31. Value 15 is
            ' reset here before tile 31's test and paints nothing.
            If ctarodillo5 >= 15 Then
                ctarodillo5 = 0
            End If

            ' Tile 31 is painted by this roller only in FASE 17, and then over any ObjetoGO and
            ' sprite drawing already on the tile.
            If ctarodillo5 = 14 Or ctarodillo5 = 15 Then

                ' al decorado 31.
                Fondo31 = rodillo5OBJ(Fondo31, 15)

            End If
        End If


        '  carga la imagen base de fondo y le añade el objeto en su 
        ' posicion relativa.
        '-------------------------------
        If hostimage Is Fondo = False Then
            ' VB gives Is and = the same precedence and evaluates them left to right, so the test
            ' reads (hostimage Is Fondo) = False. The tile is reassigned only when some step
            ' replaced Fondo with a different Image object. A tile that nothing touched in this
            ' call keeps whatever BackgroundImage it already had.
            Decorado1.BackgroundImage = Fondo
        End If
        If HostImage2 Is Fondo2 = False Then
            ' A rodillo helper that hands back the very reference it was given counts as no
            ' change, and leaves the tile as it is.
            Decorado2.BackgroundImage = Fondo2
        End If
        If HostImage3 Is Fondo3 = False Then
            Decorado3.BackgroundImage = Fondo3
        End If
        If HostImage4 Is Fondo4 = False Then
            Decorado4.BackgroundImage = Fondo4
        End If
        If HostImage5 Is Fondo5 = False Then
            Decorado5.BackgroundImage = Fondo5
        End If
        If HostImage6 Is Fondo6 = False Then
            Decorado6.BackgroundImage = Fondo6
        End If
        If HostImage7 Is Fondo7 = False Then
            Decorado7.BackgroundImage = Fondo7
        End If
        If HostImage8 Is Fondo8 = False Then
            Decorado8.BackgroundImage = Fondo8
        End If
        If HostImage9 Is Fondo9 = False Then
            Decorado9.BackgroundImage = Fondo9
        End If
        If HostImage10 Is Fondo10 = False Then
            Decorado10.BackgroundImage = Fondo10
        End If
        If HostImage11 Is Fondo11 = False Then
            Decorado11.BackgroundImage = Fondo11
        End If
        If HostImage12 Is Fondo12 = False Then
            Decorado12.BackgroundImage = Fondo12
        End If
        If HostImage13 Is Fondo13 = False Then
            Decorado13.BackgroundImage = Fondo13
        End If
        If HostImage14 Is Fondo14 = False Then
            Decorado14.BackgroundImage = Fondo14
        End If
        If HostImage15 Is Fondo15 = False Then
            Decorado15.BackgroundImage = Fondo15
        End If
        If HostImage16 Is Fondo16 = False Then
            ' Tile 16's Fondo may come from BichoFinal even with no sprite on it. Whenever that
            ' result is a different object from HostImage16, the tile is updated.
            Decorado16.BackgroundImage = Fondo16
        End If
        If HostImage17 Is Fondo17 = False Then
            Decorado17.BackgroundImage = Fondo17
        End If
        If HostImage18 Is Fondo18 = False Then
            Decorado18.BackgroundImage = Fondo18
        End If
        If HostImage19 Is Fondo19 = False Then
            Decorado19.BackgroundImage = Fondo19
        End If
        If HostImage20 Is Fondo20 = False Then
            Decorado20.BackgroundImage = Fondo20
        End If
        If HostImage21 Is Fondo21 = False Then
            Decorado21.BackgroundImage = Fondo21
        End If
        If HostImage22 Is Fondo22 = False Then
            Decorado22.BackgroundImage = Fondo22
        End If
        If HostImage23 Is Fondo23 = False Then
            Decorado23.BackgroundImage = Fondo23
        End If
        If HostImage24 Is Fondo24 = False Then
            Decorado24.BackgroundImage = Fondo24
        End If
        If HostImage25 Is Fondo25 = False Then
            Decorado25.BackgroundImage = Fondo25
        End If
        If HostImage26 Is Fondo26 = False Then
            Decorado26.BackgroundImage = Fondo26
        End If
        If HostImage27 Is Fondo27 = False Then
            Decorado27.BackgroundImage = Fondo27
        End If
        If HostImage28 Is Fondo28 = False Then
            Decorado28.BackgroundImage = Fondo28
        End If
        If HostImage29 Is Fondo29 = False Then
            Decorado29.BackgroundImage = Fondo29
        End If
        If HostImage30 Is Fondo30 = False Then
            Decorado30.BackgroundImage = Fondo30
        End If
        If HostImage31 Is Fondo31 = False Then
            ' Tile 31 likewise picks up the ObjetoGO result, when GoActivo produced one that
            ' differs from HostImage31.
            Decorado31.BackgroundImage = Fondo31
        End If
        If HostImage32 Is Fondo32 = False Then
            ' Tile 32 is the last tile, and no roller sweep reaches it, so only the three sprite
            ' passes can change its image.
            Decorado32.BackgroundImage = Fondo32
        End If

    End Sub

End Class
