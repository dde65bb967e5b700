' Draws a streetlamp image onto a decoration bitmap at x, y when visible is True and returns that
' bitmap; otherwise it returns Nothing.
Option Strict On

Public Class Farolas
    Public Function FarolaNueva(ByVal visible As Boolean, ByVal x As Int16, ByVal y As Int16, ByVal formulario As System.Windows.Forms.Form, ByVal imagenfarola As System.Drawing.Image, ByVal TempDeco As System.Drawing.Image) As Object
        'esto es un objeto grafico 
        Dim Graphic As Drawing.Graphics

        If visible = True Then
            ' The lamp is painted onto TempDeco itself, so the caller's image is changed and the
            ' same object is returned.
            Graphic = Graphics.FromImage(TempDeco)
            Graphic.DrawImage(imagenfarola, x, y)
            Graphic.Dispose()
            Return TempDeco
        Else

        End If

        ' Reached only when visible is False.
        Return Nothing
    End Function
End Class
