' Fills the form's MyControlArrayObjetos collection with the entries for one fase value.
' iniciarObjetos first calls BorrarArrayObjetos, then picks a Case by fase and loads a bitmap from
' the graficos folder under APPpath. Each loaded bitmap has its magenta pixels made transparent.
' Each AddObjeto call passes a Decorado field of this form, the form itself (Me), True and numeric
' arguments. Every new entry is then fetched by a hard-coded Item position and given that bitmap
' as BackgroundImage; entries whose last AddObjeto argument is 2 also get Name = 0. Those fixed
' positions rely on the collection restarting at index 0 after the clearing and on the calls
' running in the written order.
Partial Public Class FormJuego
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Only fase values 0, 1, 3 to 14 and 18 to 20 have a Case. Any other value (2, 15, 16, 17, a
    ''' negative or anything above 20) matches nothing, so the call only clears the collection and
    ''' returns with no entries. Each call reads its bitmap file from disk again, so calling twice
    ''' with the same fase produces new Bitmap instances rather than reusing the earlier ones.
    ''' </summary>
    Private Sub iniciarObjetos(ByVal fase As Short)
        Dim bmObjeto As Bitmap
        Dim pathBitmap As String
        ' This runs before the Select so that every fase starts from the collection left by
        ' BorrarArrayObjetos. All hard-coded Item indexes below assume the first AddObjeto of a
        ' Case lands at index 0; if entries were left behind, the BackgroundImage and Name
        ' assignments would hit the wrong objects.
        BorrarArrayObjetos()

        '--Fase 0
        Select Case fase
            ' Fases 0, 1 and 3 are the only users of pajaros1.bmp, and each of their AddObjeto
            ' calls ends with 0. Across the whole Select the last argument always pairs with the
            ' file loaded: 0 with pajaros1, 1 with laser2, 2 with fuego1 and 10 with puente. A new
            ' entry should keep that pairing.
            Case 0
                ' APPpath must end in a path separator, because the literal adds none before
                ' "graficos".
                pathBitmap = APPpath & "graficos/pajaros1.bmp"
                ' Image.FromFile throws when the file is missing or is not a valid image, and the
                ' exception leaves this method after BorrarArrayObjetos has already run. The
                ' Bitmap constructor copies the loaded image into a new Bitmap, and that new
                ' instance is the one modified and handed to the entries.
                bmObjeto = New Bitmap(System.Drawing.Image.FromFile(pathBitmap))
                ' MakeTransparent turns every pixel exactly equal to Color.Magenta (255, 0, 255)
                ' transparent in this Bitmap; pixels that are only close to magenta stay opaque.
                ' It runs before any assignment, so every entry receives the already transparent
                ' image.
                bmObjeto.MakeTransparent(Color.Magenta)

                '0
                Call MyControlArrayObjetos.AddObjeto(0, 20, Decorado25, Me, True, 25, 0)
                ' Index 0 is correct here only because this was the first AddObjeto since the
                ' clearing. Throughout the method, Item(n) equals the number of AddObjeto calls
                ' already made in the same Case minus one.
                MyControlArrayObjetos.Item(0).BackgroundImage = bmObjeto
                '-----------------------------------------------------------------------------
                '--Fase 1
            Case 1
                ' This Case uses the same single entry, file and arguments as fase 0.
                pathBitmap = APPpath & "graficos/pajaros1.bmp"
                bmObjeto = New Bitmap(System.Drawing.Image.FromFile(pathBitmap))
                bmObjeto.MakeTransparent(Color.Magenta)

                '0
                Call MyControlArrayObjetos.AddObjeto(0, 20, Decorado25, Me, True, 25, 0)
                MyControlArrayObjetos.Item(0).BackgroundImage = bmObjeto
                '-----------------------------------------------------------------------------
                '--Fase 3
            Case 3
                ' Fase 3 adds all four entries before assigning any image, so the four Item lines
                ' that follow must stay in step with the call order. Index 0 is the first
                ' Decorado31 call, 1 the second Decorado31 call, 2 is Decorado30 and 3 is
                ' Decorado28.
                pathBitmap = APPpath & "graficos/pajaros1.bmp"
                bmObjeto = New Bitmap(System.Drawing.Image.FromFile(pathBitmap))
                bmObjeto.MakeTransparent(Color.Magenta)
                '50m-----------------------------------------------------------
                '0
                Call MyControlArrayObjetos.AddObjeto(0, 10, Decorado31, Me, True, 31, 0)
                ' Decorado31 is passed a second time with different first two arguments (10, 25
                ' against 0, 10), so one Decorado field can be the target of more than one entry.
                ' The sixth argument always repeats the number in the Decorado name throughout
                ' this method, here 31, so the two must be changed together.
                Call MyControlArrayObjetos.AddObjeto(10, 25, Decorado31, Me, True, 31, 0)
                Call MyControlArrayObjetos.AddObjeto(0, 15, Decorado30, Me, True, 30, 0)
                Call MyControlArrayObjetos.AddObjeto(0, 10, Decorado28, Me, True, 28, 0)
                ' All four entries receive one and the same Bitmap instance, not copies. Anything
                ' later done to that bitmap, such as a pixel change or a Dispose, reaches every
                ' entry at once.
                MyControlArrayObjetos.Item(0).BackgroundImage = bmObjeto
                MyControlArrayObjetos.Item(1).BackgroundImage = bmObjeto
                MyControlArrayObjetos.Item(2).BackgroundImage = bmObjeto
                MyControlArrayObjetos.Item(3).BackgroundImage = bmObjeto
                ' This clears only the local reference; the bitmap stays reachable through the
                ' BackgroundImage of the four entries. Fases 0, 1, 18, 19 and 20 do not have this
                ' line, and the local goes out of scope at End Sub in either case.
                bmObjeto = Nothing
                '-----------------------------------------------------------------------------
                '--Fase 4
            Case 4
                '50m------------------------------------------------------------
                '0
                pathBitmap = APPpath & "graficos/laser2.bmp"
                ' Fases 4 to 8 load laser2.bmp and pass 1 as the last AddObjeto argument for every
                ' laser2 entry.
                bmObjeto = New Bitmap(System.Drawing.Image.FromFile(pathBitmap))
                bmObjeto.MakeTransparent(Color.Magenta)
                ' The first two arguments may be negative, as in the next call (-27, 106), and are
                ' passed through as written. In fase 4 the entries come in groups by second
                ' argument: 106 for indexes 0 and 1, 38 for 2 and 3, and 65 for 4 to 6.
                Call MyControlArrayObjetos.AddObjeto(17, 106, Decorado17, Me, True, 17, 1)
                MyControlArrayObjetos.Item(0).BackgroundImage = bmObjeto
                '1
                Call MyControlArrayObjetos.AddObjeto(-27, 106, Decorado18, Me, True, 18, 1)
                MyControlArrayObjetos.Item(1).BackgroundImage = bmObjeto
                '2
                Call MyControlArrayObjetos.AddObjeto(27, 38, Decorado11, Me, True, 11, 1)
                MyControlArrayObjetos.Item(2).BackgroundImage = bmObjeto
                '3
                Call MyControlArrayObjetos.AddObjeto(-3, 38, Decorado12, Me, True, 12, 1)
                MyControlArrayObjetos.Item(3).BackgroundImage = bmObjeto
                '4
                Call MyControlArrayObjetos.AddObjeto(0, 65, Decorado11, Me, True, 11, 1)
                MyControlArrayObjetos.Item(4).BackgroundImage = bmObjeto
                '5
                Call MyControlArrayObjetos.AddObjeto(0, 65, Decorado12, Me, True, 12, 1)
                MyControlArrayObjetos.Item(5).BackgroundImage = bmObjeto
                '6
                Call MyControlArrayObjetos.AddObjeto(-34, 65, Decorado13, Me, True, 13, 1)
                MyControlArrayObjetos.Item(6).BackgroundImage = bmObjeto
                bmObjeto = Nothing
                '-----------------------------------------------------------------------------
                '--Fase 5
            Case 5
                '50m------------------------------------------------------------
                '0
                pathBitmap = APPpath & "graficos/laser2.bmp"
                ' Fase 5 adds six laser2 entries in pairs by second argument: 120 for indexes 0
                ' and 1, 27 for 2 and 3, and 138 for 4 and 5. Each pair uses two different
                ' Decorado fields.
                bmObjeto = New Bitmap(System.Drawing.Image.FromFile(pathBitmap))
                bmObjeto.MakeTransparent(Color.Magenta)
                ' Within each pair the Decorado numbers can run downward (28 then 27, 2 then 1).
                ' The Item lines follow the call order, not the Decorado number.
                Call MyControlArrayObjetos.AddObjeto(-20, 120, Decorado28, Me, True, 28, 1)
                MyControlArrayObjetos.Item(0).BackgroundImage = bmObjeto
                '1
                Call MyControlArrayObjetos.AddObjeto(29, 120, Decorado27, Me, True, 27, 1)
                MyControlArrayObjetos.Item(1).BackgroundImage = bmObjeto
                '2
                Call MyControlArrayObjetos.AddObjeto(16, 27, Decorado5, Me, True, 5, 1)
                MyControlArrayObjetos.Item(2).BackgroundImage = bmObjeto
                '3
                Call MyControlArrayObjetos.AddObjeto(-6, 27, Decorado6, Me, True, 6, 1)
                MyControlArrayObjetos.Item(3).BackgroundImage = bmObjeto
                '4
                Call MyControlArrayObjetos.AddObjeto(-5, 138, Decorado2, Me, True, 2, 1)
                MyControlArrayObjetos.Item(4).BackgroundImage = bmObjeto
                '5
                Call MyControlArrayObjetos.AddObjeto(18, 138, Decorado1, Me, True, 1, 1)
                MyControlArrayObjetos.Item(5).BackgroundImage = bmObjeto
                bmObjeto = Nothing
                '-----------------------------------------------------------------------------
                '--Fase 6
            Case 6
                '50m------------------------------------------------------------
                '0
                pathBitmap = APPpath & "graficos/laser2.bmp"
                ' Fase 6 is the only Case that mixes two bitmaps. It adds three laser2 entries at
                ' indexes 0 to 2, all with second argument 88, and then one fuego1 entry at index
                ' 3.
                bmObjeto = New Bitmap(System.Drawing.Image.FromFile(pathBitmap))
                bmObjeto.MakeTransparent(Color.Magenta)
                Call MyControlArrayObjetos.AddObjeto(32, 88, Decorado30, Me, True, 30, 1)
                MyControlArrayObjetos.Item(0).BackgroundImage = bmObjeto
                Call MyControlArrayObjetos.AddObjeto(0, 88, Decorado31, Me, True, 31, 1)
                MyControlArrayObjetos.Item(1).BackgroundImage = bmObjeto
                '2
                Call MyControlArrayObjetos.AddObjeto(-25, 88, Decorado32, Me, True, 32, 1)
                MyControlArrayObjetos.Item(2).BackgroundImage = bmObjeto
                ' bmObjeto is released before the second file is loaded. The fuego1 bitmap goes
                ' into its own variables rather than reusing bmObjeto and pathBitmap.
                bmObjeto = Nothing
                '---
                Dim pathBitmap2 As String
                ' pathBitmap2 and bmObjeto2 are declared inside this Case block, so they exist
                ' only within fase 6.
                Dim bmObjeto2 As Bitmap
                pathBitmap2 = APPpath & "graficos/fuego1.bmp"
                ' If loading fuego1.bmp throws here, indexes 0 to 2 have already been added and
                ' given the laser2 bitmap, so the collection is left with three entries.
                bmObjeto2 = New Bitmap(System.Drawing.Image.FromFile(pathBitmap2))
                bmObjeto2.MakeTransparent(Color.Magenta)
                ' Like every fuego1 entry in the method, this one ends with 2. It lands at index 3
                ' because three AddObjeto calls came before it in this Case.
                Call MyControlArrayObjetos.AddObjeto(0, 7, Decorado21, Me, True, 21, 2)
                MyControlArrayObjetos.Item(3).BackgroundImage = bmObjeto2
                ' Every entry added with last argument 2, in any fase, gets Name set to 0, and no
                ' other entry does.
                MyControlArrayObjetos.Item(3).Name = 0
                '-----------------------------------------------------------------------------
                '--Fase 7
            Case 7
                '50m------------------------------------------------------------
                '0
                pathBitmap = APPpath & "graficos/laser2.bmp"
                ' Fase 7 adds seven laser2 entries in two groups. Decorado19 to Decorado22 use
                ' second argument 88 and sit at indexes 0 to 3; Decorado28 to Decorado30 use 90
                ' and sit at indexes 4 to 6.
                bmObjeto = New Bitmap(System.Drawing.Image.FromFile(pathBitmap))
                bmObjeto.MakeTransparent(Color.Magenta)
                Call MyControlArrayObjetos.AddObjeto(25, 88, Decorado19, Me, True, 19, 1)
                MyControlArrayObjetos.Item(0).BackgroundImage = bmObjeto
                '1
                Call MyControlArrayObjetos.AddObjeto(0, 88, Decorado20, Me, True, 20, 1)
                MyControlArrayObjetos.Item(1).BackgroundImage = bmObjeto
                '2
                Call MyControlArrayObjetos.AddObjeto(0, 88, Decorado21, Me, True, 21, 1)
                MyControlArrayObjetos.Item(2).BackgroundImage = bmObjeto
                '3
                Call MyControlArrayObjetos.AddObjeto(-24, 88, Decorado22, Me, True, 22, 1)
                MyControlArrayObjetos.Item(3).BackgroundImage = bmObjeto

                ' The second group continues the index sequence at 4 rather than restarting. The
                ' blank line above only separates the groups visually.
                Call MyControlArrayObjetos.AddObjeto(0, 90, Decorado28, Me, True, 28, 1)
                MyControlArrayObjetos.Item(4).BackgroundImage = bmObjeto
                Call MyControlArrayObjetos.AddObjeto(0, 90, Decorado29, Me, True, 29, 1)
                MyControlArrayObjetos.Item(5).BackgroundImage = bmObjeto
                Call MyControlArrayObjetos.AddObjeto(-14, 90, Decorado30, Me, True, 30, 1)
                MyControlArrayObjetos.Item(6).BackgroundImage = bmObjeto
                bmObjeto = Nothing
                '-----------------------------------------------------------------------------
                '--Fase 8
            Case 8
                '50m------------------------------------------------------------
                '0
                pathBitmap = APPpath & "graficos/laser2.bmp"
                bmObjeto = New Bitmap(System.Drawing.Image.FromFile(pathBitmap))
                bmObjeto.MakeTransparent(Color.Magenta)
                ' Fase 8 adds three laser2 entries, Decorado23 to Decorado25, all with second
                ' argument 115, at indexes 0 to 2.
                Call MyControlArrayObjetos.AddObjeto(28, 115, Decorado23, Me, True, 23, 1)
                MyControlArrayObjetos.Item(0).BackgroundImage = bmObjeto
                '1
                Call MyControlArrayObjetos.AddObjeto(0, 115, Decorado24, Me, True, 24, 1)
                MyControlArrayObjetos.Item(1).BackgroundImage = bmObjeto
                '2
                Call MyControlArrayObjetos.AddObjeto(-7, 115, Decorado25, Me, True, 25, 1)
                MyControlArrayObjetos.Item(2).BackgroundImage = bmObjeto
                bmObjeto = Nothing
                '-----------------------------------------------------------------------------
                '--Fase 9
            Case 9
                '50m------------------------------------------------------------
                pathBitmap = APPpath & "graficos/fuego1.bmp"
                ' Apart from fase 10, every Case from here on loads fuego1.bmp and passes 2 as the
                ' last argument, so each of their entries also gets Name 0.
                bmObjeto = New Bitmap(System.Drawing.Image.FromFile(pathBitmap))
                bmObjeto.MakeTransparent(Color.Magenta)
                '0
                Call MyControlArrayObjetos.AddObjeto(0, 65, Decorado14, Me, True, 14, 2)
                MyControlArrayObjetos.Item(0).BackgroundImage = bmObjeto
                ' Fase 9 has a single entry, so index 0 is the only one that needs the Name.
                MyControlArrayObjetos.Item(0).Name = 0
                bmObjeto = Nothing
                '-----------------------------------------------------------------------------
                '--Fase 10
            Case 10
                '50m------------------------------------------------------------
                pathBitmap = APPpath & "graficos/puente.bmp"
                ' Only fase 10 uses puente.bmp and passes 10 as the last argument. Its eight
                ' entries, Decorado20 to Decorado27, all share the first two arguments 0 and 150
                ' and differ only in the field and the matching sixth argument.
                bmObjeto = New Bitmap(System.Drawing.Image.FromFile(pathBitmap))
                bmObjeto.MakeTransparent(Color.Magenta)
                '0
                Call MyControlArrayObjetos.AddObjeto(0, 150, Decorado20, Me, True, 20, 10)
                MyControlArrayObjetos.Item(0).BackgroundImage = bmObjeto
                Call MyControlArrayObjetos.AddObjeto(0, 150, Decorado21, Me, True, 21, 10)
                MyControlArrayObjetos.Item(1).BackgroundImage = bmObjeto
                Call MyControlArrayObjetos.AddObjeto(0, 150, Decorado22, Me, True, 22, 10)
                MyControlArrayObjetos.Item(2).BackgroundImage = bmObjeto
                Call MyControlArrayObjetos.AddObjeto(0, 150, Decorado23, Me, True, 23, 10)
                MyControlArrayObjetos.Item(3).BackgroundImage = bmObjeto
                Call MyControlArrayObjetos.AddObjeto(0, 150, Decorado24, Me, True, 24, 10)
                MyControlArrayObjetos.Item(4).BackgroundImage = bmObjeto
                Call MyControlArrayObjetos.AddObjeto(0, 150, Decorado25, Me, True, 25, 10)
                MyControlArrayObjetos.Item(5).BackgroundImage = bmObjeto
                Call MyControlArrayObjetos.AddObjeto(0, 150, Decorado26, Me, True, 26, 10)
                MyControlArrayObjetos.Item(6).BackgroundImage = bmObjeto
                Call MyControlArrayObjetos.AddObjeto(0, 150, Decorado27, Me, True, 27, 10)
                MyControlArrayObjetos.Item(7).BackgroundImage = bmObjeto
                bmObjeto = Nothing

                '-----------------------------------------------------------------------------
                '--Fase 11
            Case 11
                ' Fase 11 adds nine fuego1 entries at indexes 0 to 8, in three groups by second
                ' argument. Decorado3, 8 and 13 use 85 (indexes 0 to 2); Decorado5 and 12 use -10
                ' (indexes 3 and 4); Decorado19, 22, 23 and 30 use 65 (indexes 5 to 8).
                pathBitmap = APPpath & "graficos/fuego1.bmp"
                bmObjeto = New Bitmap(System.Drawing.Image.FromFile(pathBitmap))
                bmObjeto.MakeTransparent(Color.Magenta)
                '0
                Call MyControlArrayObjetos.AddObjeto(0, 85, Decorado3, Me, True, 3, 2)
                MyControlArrayObjetos.Item(0).BackgroundImage = bmObjeto

                Call MyControlArrayObjetos.AddObjeto(0, 85, Decorado8, Me, True, 8, 2)
                MyControlArrayObjetos.Item(1).BackgroundImage = bmObjeto
                Call MyControlArrayObjetos.AddObjeto(0, 85, Decorado13, Me, True, 13, 2)
                MyControlArrayObjetos.Item(2).BackgroundImage = bmObjeto
                '***************************************
                Call MyControlArrayObjetos.AddObjeto(0, -10, Decorado5, Me, True, 5, 2)
                MyControlArrayObjetos.Item(3).BackgroundImage = bmObjeto
                Call MyControlArrayObjetos.AddObjeto(0, -10, Decorado12, Me, True, 12, 2)
                MyControlArrayObjetos.Item(4).BackgroundImage = bmObjeto

                Call MyControlArrayObjetos.AddObjeto(0, 65, Decorado19, Me, True, 19, 2)
                MyControlArrayObjetos.Item(5).BackgroundImage = bmObjeto
                Call MyControlArrayObjetos.AddObjeto(0, 65, Decorado22, Me, True, 22, 2)
                MyControlArrayObjetos.Item(6).BackgroundImage = bmObjeto
                Call MyControlArrayObjetos.AddObjeto(0, 65, Decorado23, Me, True, 23, 2)
                MyControlArrayObjetos.Item(7).BackgroundImage = bmObjeto

                Call MyControlArrayObjetos.AddObjeto(0, 65, Decorado30, Me, True, 30, 2)
                MyControlArrayObjetos.Item(8).BackgroundImage = bmObjeto
                ' The Name assignments come only after all nine adds and must cover exactly
                ' indexes 0 to 8, one per AddObjeto call. Adding or removing a call in this Case
                ' therefore means editing both lists.
                MyControlArrayObjetos.Item(0).Name = 0
                MyControlArrayObjetos.Item(1).Name = 0
                MyControlArrayObjetos.Item(2).Name = 0
                MyControlArrayObjetos.Item(3).Name = 0
                MyControlArrayObjetos.Item(4).Name = 0
                MyControlArrayObjetos.Item(5).Name = 0
                MyControlArrayObjetos.Item(6).Name = 0
                MyControlArrayObjetos.Item(7).Name = 0
                MyControlArrayObjetos.Item(8).Name = 0
                bmObjeto = Nothing
                '-----------------------------------------------------------------------------
                '--Fase 12
            Case 12
                ' Fase 12 adds nine fuego1 entries. Decorado7 and Decorado12 use second argument
                ' 73 (indexes 0 and 1), Decorado21 to Decorado26 use 20 (indexes 2 to 7), and
                ' Decorado29 uses 17 (index 8).
                pathBitmap = APPpath & "graficos/fuego1.bmp"
                bmObjeto = New Bitmap(System.Drawing.Image.FromFile(pathBitmap))
                bmObjeto.MakeTransparent(Color.Magenta)
                '0
                Call MyControlArrayObjetos.AddObjeto(0, 73, Decorado7, Me, True, 7, 2)
                MyControlArrayObjetos.Item(0).BackgroundImage = bmObjeto

                Call MyControlArrayObjetos.AddObjeto(0, 73, Decorado12, Me, True, 12, 2)
                MyControlArrayObjetos.Item(1).BackgroundImage = bmObjeto
                Call MyControlArrayObjetos.AddObjeto(0, 20, Decorado21, Me, True, 21, 2)
                MyControlArrayObjetos.Item(2).BackgroundImage = bmObjeto
                Call MyControlArrayObjetos.AddObjeto(0, 20, Decorado22, Me, True, 22, 2)
                MyControlArrayObjetos.Item(3).BackgroundImage = bmObjeto
                Call MyControlArrayObjetos.AddObjeto(0, 20, Decorado23, Me, True, 23, 2)
                MyControlArrayObjetos.Item(4).BackgroundImage = bmObjeto
                Call MyControlArrayObjetos.AddObjeto(0, 20, Decorado24, Me, True, 24, 2)
                MyControlArrayObjetos.Item(5).BackgroundImage = bmObjeto
                Call MyControlArrayObjetos.AddObjeto(0, 20, Decorado25, Me, True, 25, 2)
                MyControlArrayObjetos.Item(6).BackgroundImage = bmObjeto
                Call MyControlArrayObjetos.AddObjeto(0, 20, Decorado26, Me, True, 26, 2)
                MyControlArrayObjetos.Item(7).BackgroundImage = bmObjeto
                Call MyControlArrayObjetos.AddObjeto(0, 17, Decorado29, Me, True, 29, 2)
                MyControlArrayObjetos.Item(8).BackgroundImage = bmObjeto
                ' These are indexes 0 to 8 again, one for each of the nine calls above.
                MyControlArrayObjetos.Item(0).Name = 0
                MyControlArrayObjetos.Item(1).Name = 0
                MyControlArrayObjetos.Item(2).Name = 0
                MyControlArrayObjetos.Item(3).Name = 0
                MyControlArrayObjetos.Item(4).Name = 0
                MyControlArrayObjetos.Item(5).Name = 0
                MyControlArrayObjetos.Item(6).Name = 0
                MyControlArrayObjetos.Item(7).Name = 0
                MyControlArrayObjetos.Item(8).Name = 0
                bmObjeto = Nothing
                '-----------------------------------------------------------------------------
                '--Fase 13
            Case 13
                ' Fase 13 adds six fuego1 entries and uses Decorado8 and Decorado11 twice each.
                ' The first pair uses second argument -12 (indexes 0 and 1) and the second uses 84
                ' (indexes 2 and 3). Decorado21 and Decorado28 follow at 65 (indexes 4 and 5).
                pathBitmap = APPpath & "graficos/fuego1.bmp"
                bmObjeto = New Bitmap(System.Drawing.Image.FromFile(pathBitmap))
                bmObjeto.MakeTransparent(Color.Magenta)
                '0
                Call MyControlArrayObjetos.AddObjeto(0, -12, Decorado8, Me, True, 8, 2)
                MyControlArrayObjetos.Item(0).BackgroundImage = bmObjeto
                Call MyControlArrayObjetos.AddObjeto(0, -12, Decorado11, Me, True, 11, 2)
                MyControlArrayObjetos.Item(1).BackgroundImage = bmObjeto

                Call MyControlArrayObjetos.AddObjeto(0, 84, Decorado8, Me, True, 8, 2)
                MyControlArrayObjetos.Item(2).BackgroundImage = bmObjeto
                Call MyControlArrayObjetos.AddObjeto(0, 84, Decorado11, Me, True, 11, 2)
                MyControlArrayObjetos.Item(3).BackgroundImage = bmObjeto

                Call MyControlArrayObjetos.AddObjeto(0, 65, Decorado21, Me, True, 21, 2)
                MyControlArrayObjetos.Item(4).BackgroundImage = bmObjeto
                Call MyControlArrayObjetos.AddObjeto(0, 65, Decorado28, Me, True, 28, 2)
                MyControlArrayObjetos.Item(5).BackgroundImage = bmObjeto
                ' There are six Name lines for the six entries. Index 5 is the highest, so an
                ' Item(6) here would point past this fase's entries.
                MyControlArrayObjetos.Item(0).Name = 0
                MyControlArrayObjetos.Item(1).Name = 0
                MyControlArrayObjetos.Item(2).Name = 0
                MyControlArrayObjetos.Item(3).Name = 0
                MyControlArrayObjetos.Item(4).Name = 0
                MyControlArrayObjetos.Item(5).Name = 0
                bmObjeto = Nothing
                '-----------------------------------------------------------------------------
                '--Fase 14
            Case 14
                ' Fase 14 puts Decorado7 and Decorado11 at -12 (indexes 0 and 1), then adds
                ' Decorado6 to Decorado12 in order at 84 (indexes 2 to 8). As a result, Decorado7
                ' and Decorado11 each end up with two entries.
                pathBitmap = APPpath & "graficos/fuego1.bmp"
                bmObjeto = New Bitmap(System.Drawing.Image.FromFile(pathBitmap))
                bmObjeto.MakeTransparent(Color.Magenta)
                '0
                Call MyControlArrayObjetos.AddObjeto(0, -12, Decorado7, Me, True, 7, 2)
                MyControlArrayObjetos.Item(0).BackgroundImage = bmObjeto
                Call MyControlArrayObjetos.AddObjeto(0, -12, Decorado11, Me, True, 11, 2)
                MyControlArrayObjetos.Item(1).BackgroundImage = bmObjeto

                Call MyControlArrayObjetos.AddObjeto(0, 84, Decorado6, Me, True, 6, 2)
                MyControlArrayObjetos.Item(2).BackgroundImage = bmObjeto
                Call MyControlArrayObjetos.AddObjeto(0, 84, Decorado7, Me, True, 7, 2)
                MyControlArrayObjetos.Item(3).BackgroundImage = bmObjeto
                Call MyControlArrayObjetos.AddObjeto(0, 84, Decorado8, Me, True, 8, 2)
                MyControlArrayObjetos.Item(4).BackgroundImage = bmObjeto
                Call MyControlArrayObjetos.AddObjeto(0, 84, Decorado9, Me, True, 9, 2)
                MyControlArrayObjetos.Item(5).BackgroundImage = bmObjeto
                Call MyControlArrayObjetos.AddObjeto(0, 84, Decorado10, Me, True, 10, 2)
                MyControlArrayObjetos.Item(6).BackgroundImage = bmObjeto
                Call MyControlArrayObjetos.AddObjeto(0, 84, Decorado11, Me, True, 11, 2)
                MyControlArrayObjetos.Item(7).BackgroundImage = bmObjeto
                Call MyControlArrayObjetos.AddObjeto(0, 84, Decorado12, Me, True, 12, 2)
                MyControlArrayObjetos.Item(8).BackgroundImage = bmObjeto
                MyControlArrayObjetos.Item(0).Name = 0
                MyControlArrayObjetos.Item(1).Name = 0
                MyControlArrayObjetos.Item(2).Name = 0
                MyControlArrayObjetos.Item(3).Name = 0
                MyControlArrayObjetos.Item(4).Name = 0
                MyControlArrayObjetos.Item(5).Name = 0
                MyControlArrayObjetos.Item(6).Name = 0
                MyControlArrayObjetos.Item(7).Name = 0
                MyControlArrayObjetos.Item(8).Name = 0
                bmObjeto = Nothing
                '-----------------------------------------------------------------------------
                '--Fase 18
            Case 18
                ' Fase 18 adds sixteen fuego1 entries, Decorado1 to Decorado16 in numeric order,
                ' all at 0 and 95. Each Item index is therefore the Decorado number minus one:
                ' Decorado1 is at 0 and Decorado16 at 15.
                pathBitmap = APPpath & "graficos/fuego1.bmp"
                bmObjeto = New Bitmap(System.Drawing.Image.FromFile(pathBitmap))
                bmObjeto.MakeTransparent(Color.Magenta)
                '0
                Call MyControlArrayObjetos.AddObjeto(0, 95, Decorado1, Me, True, 1, 2)
                MyControlArrayObjetos.Item(0).BackgroundImage = bmObjeto
                Call MyControlArrayObjetos.AddObjeto(0, 95, Decorado2, Me, True, 2, 2)
                MyControlArrayObjetos.Item(1).BackgroundImage = bmObjeto
                Call MyControlArrayObjetos.AddObjeto(0, 95, Decorado3, Me, True, 3, 2)
                MyControlArrayObjetos.Item(2).BackgroundImage = bmObjeto
                Call MyControlArrayObjetos.AddObjeto(0, 95, Decorado4, Me, True, 4, 2)
                MyControlArrayObjetos.Item(3).BackgroundImage = bmObjeto
                Call MyControlArrayObjetos.AddObjeto(0, 95, Decorado5, Me, True, 5, 2)
                MyControlArrayObjetos.Item(4).BackgroundImage = bmObjeto
                Call MyControlArrayObjetos.AddObjeto(0, 95, Decorado6, Me, True, 6, 2)
                MyControlArrayObjetos.Item(5).BackgroundImage = bmObjeto
                Call MyControlArrayObjetos.AddObjeto(0, 95, Decorado7, Me, True, 7, 2)
                MyControlArrayObjetos.Item(6).BackgroundImage = bmObjeto
                Call MyControlArrayObjetos.AddObjeto(0, 95, Decorado8, Me, True, 8, 2)
                MyControlArrayObjetos.Item(7).BackgroundImage = bmObjeto
                Call MyControlArrayObjetos.AddObjeto(0, 95, Decorado9, Me, True, 9, 2)
                MyControlArrayObjetos.Item(8).BackgroundImage = bmObjeto
                Call MyControlArrayObjetos.AddObjeto(0, 95, Decorado10, Me, True, 10, 2)
                MyControlArrayObjetos.Item(9).BackgroundImage = bmObjeto
                Call MyControlArrayObjetos.AddObjeto(0, 95, Decorado11, Me, True, 11, 2)
                MyControlArrayObjetos.Item(10).BackgroundImage = bmObjeto
                Call MyControlArrayObjetos.AddObjeto(0, 95, Decorado12, Me, True, 12, 2)
                MyControlArrayObjetos.Item(11).BackgroundImage = bmObjeto
                Call MyControlArrayObjetos.AddObjeto(0, 95, Decorado13, Me, True, 13, 2)
                MyControlArrayObjetos.Item(12).BackgroundImage = bmObjeto
                Call MyControlArrayObjetos.AddObjeto(0, 95, Decorado14, Me, True, 14, 2)
                MyControlArrayObjetos.Item(13).BackgroundImage = bmObjeto
                Call MyControlArrayObjetos.AddObjeto(0, 95, Decorado15, Me, True, 15, 2)
                MyControlArrayObjetos.Item(14).BackgroundImage = bmObjeto
                Call MyControlArrayObjetos.AddObjeto(0, 95, Decorado16, Me, True, 16, 2)
                MyControlArrayObjetos.Item(15).BackgroundImage = bmObjeto
                ' Sixteen Name lines cover indexes 0 to 15. This Case, like 19 and 20, ends
                ' without setting bmObjeto to Nothing.
                MyControlArrayObjetos.Item(0).Name = 0
                MyControlArrayObjetos.Item(1).Name = 0
                MyControlArrayObjetos.Item(2).Name = 0
                MyControlArrayObjetos.Item(3).Name = 0
                MyControlArrayObjetos.Item(4).Name = 0
                MyControlArrayObjetos.Item(5).Name = 0
                MyControlArrayObjetos.Item(6).Name = 0
                MyControlArrayObjetos.Item(7).Name = 0
                MyControlArrayObjetos.Item(8).Name = 0
                MyControlArrayObjetos.Item(9).Name = 0
                MyControlArrayObjetos.Item(10).Name = 0
                MyControlArrayObjetos.Item(11).Name = 0
                MyControlArrayObjetos.Item(12).Name = 0
                MyControlArrayObjetos.Item(13).Name = 0
                MyControlArrayObjetos.Item(14).Name = 0
                MyControlArrayObjetos.Item(15).Name = 0
                ''-----------------------------------------------------------------------------
                ''--Fase 19
            Case 19
                ' Fase 19 is fase 18 without Decorado8: fifteen entries, all at 0 and 95, at
                ' indexes 0 to 14.
                pathBitmap = APPpath & "graficos/fuego1.bmp"
                bmObjeto = New Bitmap(System.Drawing.Image.FromFile(pathBitmap))
                bmObjeto.MakeTransparent(Color.Magenta)
                '0
                Call MyControlArrayObjetos.AddObjeto(0, 95, Decorado1, Me, True, 1, 2)
                MyControlArrayObjetos.Item(0).BackgroundImage = bmObjeto
                Call MyControlArrayObjetos.AddObjeto(0, 95, Decorado2, Me, True, 2, 2)
                MyControlArrayObjetos.Item(1).BackgroundImage = bmObjeto
                Call MyControlArrayObjetos.AddObjeto(0, 95, Decorado3, Me, True, 3, 2)
                MyControlArrayObjetos.Item(2).BackgroundImage = bmObjeto
                Call MyControlArrayObjetos.AddObjeto(0, 95, Decorado4, Me, True, 4, 2)
                MyControlArrayObjetos.Item(3).BackgroundImage = bmObjeto
                Call MyControlArrayObjetos.AddObjeto(0, 95, Decorado5, Me, True, 5, 2)
                MyControlArrayObjetos.Item(4).BackgroundImage = bmObjeto
                Call MyControlArrayObjetos.AddObjeto(0, 95, Decorado6, Me, True, 6, 2)
                MyControlArrayObjetos.Item(5).BackgroundImage = bmObjeto
                Call MyControlArrayObjetos.AddObjeto(0, 95, Decorado7, Me, True, 7, 2)
                MyControlArrayObjetos.Item(6).BackgroundImage = bmObjeto
                ' Because Decorado8 is skipped, the index no longer equals the Decorado number
                ' minus one from this call on. Decorado9 is at index 7, and Decorado16 ends at 14.
                Call MyControlArrayObjetos.AddObjeto(0, 95, Decorado9, Me, True, 9, 2)
                MyControlArrayObjetos.Item(7).BackgroundImage = bmObjeto
                Call MyControlArrayObjetos.AddObjeto(0, 95, Decorado10, Me, True, 10, 2)
                MyControlArrayObjetos.Item(8).BackgroundImage = bmObjeto
                Call MyControlArrayObjetos.AddObjeto(0, 95, Decorado11, Me, True, 11, 2)
                MyControlArrayObjetos.Item(9).BackgroundImage = bmObjeto
                Call MyControlArrayObjetos.AddObjeto(0, 95, Decorado12, Me, True, 12, 2)
                MyControlArrayObjetos.Item(10).BackgroundImage = bmObjeto
                Call MyControlArrayObjetos.AddObjeto(0, 95, Decorado13, Me, True, 13, 2)
                MyControlArrayObjetos.Item(11).BackgroundImage = bmObjeto
                Call MyControlArrayObjetos.AddObjeto(0, 95, Decorado14, Me, True, 14, 2)
                MyControlArrayObjetos.Item(12).BackgroundImage = bmObjeto
                Call MyControlArrayObjetos.AddObjeto(0, 95, Decorado15, Me, True, 15, 2)
                MyControlArrayObjetos.Item(13).BackgroundImage = bmObjeto
                Call MyControlArrayObjetos.AddObjeto(0, 95, Decorado16, Me, True, 16, 2)
                MyControlArrayObjetos.Item(14).BackgroundImage = bmObjeto
                ' Fifteen Name lines cover indexes 0 to 14; an Item(15) does not exist in this
                ' fase.
                MyControlArrayObjetos.Item(0).Name = 0
                MyControlArrayObjetos.Item(1).Name = 0
                MyControlArrayObjetos.Item(2).Name = 0
                MyControlArrayObjetos.Item(3).Name = 0
                MyControlArrayObjetos.Item(4).Name = 0
                MyControlArrayObjetos.Item(5).Name = 0
                MyControlArrayObjetos.Item(6).Name = 0
                MyControlArrayObjetos.Item(7).Name = 0
                MyControlArrayObjetos.Item(8).Name = 0
                MyControlArrayObjetos.Item(9).Name = 0
                MyControlArrayObjetos.Item(10).Name = 0
                MyControlArrayObjetos.Item(11).Name = 0
                MyControlArrayObjetos.Item(12).Name = 0
                MyControlArrayObjetos.Item(13).Name = 0
                MyControlArrayObjetos.Item(14).Name = 0
                ''-----------------------------------------------------------------------------
                ''--Fase 20
            Case 20
                ' Fase 20 keeps eight of those fields (Decorado2, 3, 5, 7, 9, 11, 13 and 16), all
                ' at 0 and 95, at indexes 0 to 7. Here the index has no fixed arithmetic link to
                ' the Decorado number.
                pathBitmap = APPpath & "graficos/fuego1.bmp"
                bmObjeto = New Bitmap(System.Drawing.Image.FromFile(pathBitmap))
                bmObjeto.MakeTransparent(Color.Magenta)
                '0
                Call MyControlArrayObjetos.AddObjeto(0, 95, Decorado2, Me, True, 2, 2)
                MyControlArrayObjetos.Item(0).BackgroundImage = bmObjeto
                Call MyControlArrayObjetos.AddObjeto(0, 95, Decorado3, Me, True, 3, 2)
                MyControlArrayObjetos.Item(1).BackgroundImage = bmObjeto
                Call MyControlArrayObjetos.AddObjeto(0, 95, Decorado5, Me, True, 5, 2)
                MyControlArrayObjetos.Item(2).BackgroundImage = bmObjeto
                Call MyControlArrayObjetos.AddObjeto(0, 95, Decorado7, Me, True, 7, 2)
                MyControlArrayObjetos.Item(3).BackgroundImage = bmObjeto
                Call MyControlArrayObjetos.AddObjeto(0, 95, Decorado9, Me, True, 9, 2)
                MyControlArrayObjetos.Item(4).BackgroundImage = bmObjeto
                Call MyControlArrayObjetos.AddObjeto(0, 95, Decorado11, Me, True, 11, 2)
                MyControlArrayObjetos.Item(5).BackgroundImage = bmObjeto
                Call MyControlArrayObjetos.AddObjeto(0, 95, Decorado13, Me, True, 13, 2)
                MyControlArrayObjetos.Item(6).BackgroundImage = bmObjeto
                Call MyControlArrayObjetos.AddObjeto(0, 95, Decorado16, Me, True, 16, 2)
                MyControlArrayObjetos.Item(7).BackgroundImage = bmObjeto
                ' These eight Name lines close the last Case. After End Select, nothing else
                ' touches the entries; their images and Names are exactly what the matched Case
                ' assigned.
                MyControlArrayObjetos.Item(0).Name = 0
                MyControlArrayObjetos.Item(1).Name = 0
                MyControlArrayObjetos.Item(2).Name = 0
                MyControlArrayObjetos.Item(3).Name = 0
                MyControlArrayObjetos.Item(4).Name = 0
                MyControlArrayObjetos.Item(5).Name = 0
                MyControlArrayObjetos.Item(6).Name = 0
                MyControlArrayObjetos.Item(7).Name = 0
                '-----------------------------------------------------------------------------
                '-----------------------------------------------------------------------------
        End Select
    End Sub


End Class
