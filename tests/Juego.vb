Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives FormJuego as a player does: the form is made and enabled as Sub Main makes it, keys go
''' through its KeyDown and KeyUp, and its two timers tick on demand. Private state is read and set
''' by name.
''' </summary>
Module Juego

    Private Const Privado As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance

    ''' <summary>
    ''' The test host is not the program, so the form looks for its files in the program's folder,
    ''' where the build puts them, as it does when BruceLee.exe runs.
    ''' </summary>
    Function Abrir() As FormJuego
        Dim juego As New FormJuego With {.Enabled = True}
        Poner(juego, "APPpath", IO.Path.GetDirectoryName(GetType(FormJuego).Assembly.Location) & IO.Path.DirectorySeparatorChar)
        juego.Show()
        Return juego
    End Function

    Function Partida() As FormJuego
        Dim juego As FormJuego = Abrir()
        Pulsar(juego, Keys.Space)
        Return juego
    End Function

    ''' <summary>Bruce at l, t on screen fase, holding tecla for one tick of the game.</summary>
    Sub Andar(ByVal juego As FormJuego, ByVal fase As Short, ByVal l As Short, ByVal t As Short, ByVal tecla As Keys)
        Poner(juego, "FASE", fase)
        Poner(juego, "Lbruce", l)
        Poner(juego, "Tbruce", t)
        Mantener(juego, tecla)
        Tics(juego, 1)
        Soltar(juego, tecla)
    End Sub

    Sub Pulsar(ByVal juego As FormJuego, ByVal tecla As Keys)
        Mantener(juego, tecla)
        Soltar(juego, tecla)
    End Sub

    Sub Mantener(ByVal juego As FormJuego, ByVal tecla As Keys)
        GetType(Form).GetMethod("OnKeyDown", Privado).Invoke(juego, {New KeyEventArgs(tecla)})
    End Sub

    Sub Soltar(ByVal juego As FormJuego, ByVal tecla As Keys)
        GetType(Form).GetMethod("OnKeyUp", Privado).Invoke(juego, {New KeyEventArgs(tecla)})
    End Sub

    ''' <summary>Runs the game timer, and the objects timer every fourth time, as 25 and 100 ms do.</summary>
    Sub Tics(ByVal juego As FormJuego, ByVal veces As Integer)
        For i As Integer = 1 To veces
            Llamar(juego, "TempGAME_Tick", juego, EventArgs.Empty)
            If i Mod 4 = 0 Then Llamar(juego, "TOBJETOS_Tick", juego, EventArgs.Empty)
        Next
    End Sub

    Function Llamar(ByVal juego As FormJuego, ByVal metodo As String, ParamArray argumentos() As Object) As Object
        Return GetType(FormJuego).GetMethod(metodo, Privado).Invoke(juego, argumentos)
    End Function

    Function Leer(ByVal juego As FormJuego, ByVal campo As String) As Object
        Dim info As FieldInfo = GetType(FormJuego).GetField(campo, Privado)
        If info Is Nothing Then Return GetType(FormJuego).GetProperty(campo, Privado).GetValue(juego)
        Return info.GetValue(juego)
    End Function

    Sub Poner(ByVal juego As FormJuego, ByVal campo As String, ByVal valor As Object)
        Dim info As FieldInfo = GetType(FormJuego).GetField(campo, Privado)
        info.SetValue(juego, Convert.ChangeType(valor, info.FieldType))
    End Sub

    ''' <summary>The colour at the middle of panel n's backdrop.</summary>
    Function Fondo(ByVal juego As FormJuego, ByVal n As Integer) As Color
        Dim imagen As Bitmap = CType(CType(Leer(juego, "Decorado" & n), Panel).BackgroundImage, Bitmap)
        Return imagen.GetPixel(20, 87)
    End Function

    Private Declare Function dup Lib "libc" (ByVal fd As Integer) As Integer
    Private Declare Function dup2 Lib "libc" (ByVal fd As Integer, ByVal fd2 As Integer) As Integer

    ''' <summary>What the stand-ins in stubs/ write on standard error while accion runs.</summary>
    Function Registro(ByVal accion As Action) As String
        Dim archivo As String = IO.Path.GetTempFileName()
        Dim anterior As Integer = dup(2)
        Using destino As New IO.FileStream(archivo, IO.FileMode.Create)
            dup2(CInt(destino.SafeFileHandle.DangerousGetHandle()), 2)
            Try
                accion()
            Finally
                dup2(anterior, 2)
            End Try
        End Using
        Return IO.File.ReadAllText(archivo)
    End Function

End Module
