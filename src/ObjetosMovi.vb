' Keeps a list of transparent picture boxes on a panel, each sized by its object id. Each box
' holds a scene offset in AccessibleName and the object id in AccessibleDescription. AddObjeto
' builds, lists and parents each control. Remove takes a 0-based position, detaches the control
' from its parent and drops it from the list.
Option Explicit On
Option Strict On

Imports System

#Region "Classes"


' Collection class for holding Objeto objects
Public Class ObjetosMovi
    Inherits CollectionBase

    ''' <summary>
    ''' Set by the constructor; each new control passes through this form's controls before the
    ''' panel takes it.
    ''' </summary>
    Private ReadOnly HostForm As Form

    Function AddObjeto(ByVal x As Short, ByVal y As Short, ByVal Decorado As Panel, ByVal MEform As Form, ByVal visible As Boolean, ByVal ndecorado As Short, ByVal IdObjeto As Short) As PictureBox
        Dim objeto As PictureBox
        Dim posX As Short
        ' This is the same table as in AddFarolas: scenes 0 to 16 map to -80 + 40 × n, and scenes
        ' 17 to 32 map to -40 + 40 × (n - 17), so scene 31 gives 520. Scenes outside these ranges
        ' keep 0.
        If ndecorado = 0 Then posX = -80
        If ndecorado = 1 Then posX = -40
        If ndecorado = 2 Then posX = 0
        If ndecorado = 3 Then posX = 40
        If ndecorado = 4 Then posX = 80
        If ndecorado = 5 Then posX = 120
        If ndecorado = 6 Then posX = 160
        If ndecorado = 7 Then posX = 200
        If ndecorado = 8 Then posX = 240
        If ndecorado = 9 Then posX = 280
        If ndecorado = 10 Then posX = 320
        If ndecorado = 11 Then posX = 360
        If ndecorado = 12 Then posX = 400
        If ndecorado = 13 Then posX = 440
        If ndecorado = 14 Then posX = 480
        If ndecorado = 15 Then posX = 520
        If ndecorado = 16 Then posX = 560

        If ndecorado = 17 Then posX = -40
        If ndecorado = 18 Then posX = 0
        If ndecorado = 19 Then posX = 40
        If ndecorado = 20 Then posX = 80
        If ndecorado = 21 Then posX = 120
        If ndecorado = 22 Then posX = 160
        If ndecorado = 23 Then posX = 200
        If ndecorado = 24 Then posX = 240
        If ndecorado = 25 Then posX = 280
        If ndecorado = 26 Then posX = 320
        If ndecorado = 27 Then posX = 360
        If ndecorado = 28 Then posX = 400
        If ndecorado = 29 Then posX = 440
        If ndecorado = 30 Then posX = 480
        If ndecorado = 31 Then posX = 520
        If ndecorado = 32 Then posX = 560

        objeto = New PictureBox

        List.Add(objeto)

        HostForm.Controls.Add(objeto)
        objeto.Size = New System.Drawing.Size(24, 24)

        ' The count already includes this control, so names run "1", "2" and on in order of
        ' creation.
        objeto.Name = CType(Count, String)

        Dim posz As Short = 0
        ' The extra 2000 marks scenes 17 and up, so scene 31 stores "2520".
        If ndecorado >= 17 Then
            posz = 2000
        End If

        objeto.Top = y
        objeto.Left = x
        ' Id 2 gives a box 25 wide and 82 high, id 4 gives one 20 wide and 40 high, and every
        ' other id gives one 40 wide and 20 high.
        If IdObjeto = 2 Then
            objeto.Height = 82
            objeto.Width = 25


        ElseIf IdObjeto = 4 Then
            objeto.Height = 40
            objeto.Width = 20
        Else
            objeto.Height = 20
            objeto.Width = 40
        End If

        objeto.AccessibleName = CType(posX + posz, String)
        'posX
        objeto.AccessibleDescription = CType(IdObjeto, String)
        'idobjeto
        objeto.TabStop = False
        objeto.Cursor = Cursors.No
        objeto.BackColor = System.Drawing.Color.Transparent
        objeto.Visible = visible

        objeto.BorderStyle = System.Windows.Forms.BorderStyle.None
        ' Moves the control from the host form to the panel, which Remove reaches through Parent.
        Decorado.Controls.AddRange(New System.Windows.Forms.Control() {objeto})

        Return objeto
    End Function

    Sub New(ByVal host As Form)
        HostForm = host
    End Sub


    Function contador() As Object
        Return CShort(Count)
    End Function

    ' Remove an objeto from collection
    Sub Remove(ByVal itemREM As Short)
        ' The position is 0-based here, so 0 removes the first control. The control leaves the
        ' panel before it leaves the list, and an empty list is left unchanged.
        If Count > 0 Then
            Me(itemREM).Parent.Controls.Remove(Me(itemREM))
            List.RemoveAt(itemREM)
        End If
    End Sub

    ' Objeto accessor
    Default Public ReadOnly Property Item(ByVal Index As Integer) As PictureBox
        Get
            Return CType(List.Item(Index), PictureBox)
        End Get
    End Property


End Class

#End Region
