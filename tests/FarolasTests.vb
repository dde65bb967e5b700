''' <summary>Lanterns: taking them, what they open, and that a taken one stays taken (job 11).</summary>
Public Class FarolasTests

    ''' <summary>
    ''' The lanterns are the controls kept in the form's private MyControlArray field.
    ''' </summary>
    Private Shared Function Farolas(ByVal juego As FormJuego) As AddFarolas
        Return CType(Leer(juego, "MyControlArray"), AddFarolas)
    End Function

    Private Shared Function Visibles(ByVal juego As FormJuego) As Integer
        Return Farolas(juego).Cast(Of PictureBox)().Count(Function(farola) farola.Visible)
    End Function

    <Fact>
    Sub CogerUnaFarolaSuma100YLaQuita()
        Using juego As FormJuego = Partida()
            Dim todas As Integer = Farolas(juego).Count
            ' At the start, 11 lanterns are shown.
            Assert.Equal(11, Visibles(juego))
            Mantener(juego, Keys.Right)
            Tics(juego, 12)
            Assert.Equal(1S, Leer(juego, "FarolasCogidas"))
            ' Taking a lantern removes it from the collection and hides it, so both counts drop by
            ' one, and the score gains 100.
            Assert.Equal(todas - 1, Farolas(juego).Count)
            Assert.Equal(10, Visibles(juego))
            Assert.Equal(100100, Leer(juego, "Spuntos"))
        End Using
    End Sub

    <Fact>
    Sub LaFarola22QuitaLaCuerdaYBruceCaeALaPantalla4()
        Using juego As FormJuego = Partida()
            Andar(juego, 1, 612, 20, Keys.Right)
            Andar(juego, 2, 280, 118, Keys.F12)
            Tics(juego, 30)
            Assert.Equal(120S, Leer(juego, "Tbruce"))
            ' Setting the count to 21 makes the next lantern taken the twenty-second, which this
            ' test expects to open the fall to screen 4.
            Poner(juego, "FarolasCogidas", 21)
            Andar(juego, 2, 40, 120, Keys.F12)
            Tics(juego, 4)
            Assert.Equal(100S, Leer(juego, "FarolasCogidas"))
            Assert.True(CInt(Leer(juego, "Spuntos")) >= 100600)
            Andar(juego, 2, 280, 118, Keys.F12)
            Tics(juego, 30)
            Assert.Equal(4S, Leer(juego, "FASE"))
        End Using
    End Sub

    <Fact>
    Sub UnaFarolaCogidaSigueCogidaAlVolver()
        Using juego As FormJuego = Partida()
            Poner(juego, "Lbruce", 40)
            Tics(juego, 1)
            Andar(juego, 1, 612, 20, Keys.Right)
            ' Counts visible lanterns tagged "1" in AccessibleDescription; none should remain once
            ' Bruce has walked across screen 1.
            Assert.Equal(0, Farolas(juego).Cast(Of PictureBox)().Count(Function(farola) farola.Visible And farola.AccessibleDescription = "1"))
            ' Walking left past the edge returns to screen 1, and 10 visible lanterns show that
            ' the taken one does not come back.
            Andar(juego, 2, -30, 22, Keys.Left)
            Assert.Equal(1S, Leer(juego, "FASE"))
            Assert.Equal(10, Visibles(juego))
        End Using
    End Sub

End Class
