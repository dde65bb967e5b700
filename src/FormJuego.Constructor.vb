Partial Public Class FormJuego
    Inherits System.Windows.Forms.Form

    Dim pantallascargadas As Short = 0
    Dim lrodillo As Single = 0
    Dim ltrodillo As Short = 0
    Dim ctarodillo As Short = 0
    Dim lrodillo2 As Single = 0
    Dim ltrodillo2 As Short = 0
    Dim ctarodillo2 As Short = 0
    Dim lRodillo3 As Single = 0
    Dim ltRodillo3 As Short = 0
    Dim ctaRodillo3 As Short = 0
    Dim lRodillo4 As Single = 0
    Dim ltRodillo4 As Short = 0
    Dim ctaRodillo4 As Short = 0
    Dim lrodillo5 As Single = 0
    Dim ltrodillo5 As Short = 0
    Dim ctarodillo5 As Short = 0
    ''' <summary>
    ''' Mid keeps everything up to and including the last path separator, so the result ends in one and a
    ''' file name can be appended directly. For example, "C:\Juego\Bruce.exe" becomes "C:\Juego\".
    ''' </summary>
    Dim APPpath As String = Mid(System.Windows.Forms.Application.ExecutablePath, 1, InStrRev(System.Windows.Forms.Application.ExecutablePath, IO.Path.DirectorySeparatorChar))
    Private WithEvents Decorado24 As System.Windows.Forms.Panel
    Private WithEvents Decorado23 As System.Windows.Forms.Panel
    Private WithEvents Decorado22 As System.Windows.Forms.Panel
    Private WithEvents Decorado21 As System.Windows.Forms.Panel
    Private WithEvents Decorado17 As System.Windows.Forms.Panel
    Private WithEvents Decorado18 As System.Windows.Forms.Panel
    Private WithEvents Decorado19 As System.Windows.Forms.Panel
    Private WithEvents Decorado20 As System.Windows.Forms.Panel
    Private WithEvents Decorado32 As System.Windows.Forms.Panel
    Private WithEvents Decorado31 As System.Windows.Forms.Panel
    Private WithEvents Decorado30 As System.Windows.Forms.Panel
    Private WithEvents Decorado29 As System.Windows.Forms.Panel
    Private WithEvents Decorado9 As System.Windows.Forms.Panel
    Dim addfarola As New Farolas()
    ''' <summary>
    ''' This is read once when the form is built, so a later resolution change is not seen.
    ''' Converting to Short throws OverflowException if the width exceeds 32767.
    ''' </summary>
    Dim ResolucionWidth As Short = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width
    ''' <summary>
    ''' The same one-time read and Short range limit apply to the height.
    ''' </summary>
    Dim ResolucionHeight As Short = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height
    Dim Spuntos As Integer = 100000
    Dim GrabaPuntos As Integer = 0
    Dim SonarCancion As Short = 1
    Dim Vidas As Short = 3
    Dim BruceResucitado As Boolean = False
    Private WithEvents TempGAME As System.Windows.Forms.Timer

#Region " Código generado por el Diseñador de Windows Forms "


    ''' <summary>
    ''' Both helper collections are created before InitializeComponent, so the form they receive has
    ''' none of its designer controls yet.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'Llamada requerida por el Diseñador de Windows Forms.
        MyControlArray = New AddFarolas(Me)
        MyControlArrayObjetos = New ObjetosMovi(Me)

        InitializeComponent()

        'Agregar cualquier inicialización después de la llamada a InitializeComponent()

    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose, not when called from
        ' finalization.
        If disposing Then
            ' components stays Nothing if the designer registered no components, so it must be
            ' checked first.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' This runs in both cases so the base form always releases its handle and child controls.
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms

#End Region

End Class
