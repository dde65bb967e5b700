''' <summary>The song test and the MIDI player's errors (jobs 3 and 16).</summary>
Public Class SonidoTests

    <Fact>
    Sub F3PasaDeCancionEnCancion()
        ' Registro captures standard error while F3 is pressed three times on the menu, and the
        ' three song names must appear in order.
        Using juego As FormJuego = Abrir()
            Dim salida As String = Registro(Sub()
                                                  Pulsar(juego, Keys.F3)
                                                  Pulsar(juego, Keys.F3)
                                                  Pulsar(juego, Keys.F3)
                                              End Sub)
            Assert.Matches("(?s)DOS-bruce1\.mid.*DOS-bruce2\.mid.*DOS-bruce3\.mid", salida)
        End Using
    End Sub

    <Fact>
    Sub UnaCancionQueFaltaLanzaMediaException()
        ' Only a non-empty message is required, not its wording.
        Dim fallo As MediaException = Assert.Throws(Of MediaException)(Function() New MidiFile("no-existe.mid"))
        Assert.NotEqual("", fallo.Message)
    End Sub

End Class
