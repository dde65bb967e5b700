' Keeps a list of 24 by 24 transparent picture boxes on a panel, and each one carries two numbers
' as text. AddFarolilla creates a box, appends it, parents it, and writes an offset derived from
' the scene number to AccessibleName and the phase to AccessibleDescription. Remove takes a
' 1-based position and detaches the control from its parent before dropping it from the list.
Option Explicit On
Option Strict On

' Collection class for holding Farola objects
Public Class AddFarolas

    Inherits CollectionBase


    ''' <summary>
    ''' Set once by the constructor; every new control is added to this form before it moves to the
    ''' panel.
    ''' </summary>
    Private ReadOnly HostForm As Form

    Function AddFarolilla(ByVal x As Short, ByVal y As Short, ByVal Decorado As Panel, ByVal MEform As Form, ByVal visible As Boolean, ByVal ndecorado As Short, ByVal fase As Short) As PictureBox
        Dim farolilla As PictureBox
        Dim posX As Short
        ' Scenes 0 to 16 step by 40 from -80, so scene 3 gives 40; scenes 17 to 32 restart at -40,
        ' so scene 20 gives 80. Any other number leaves the offset at 0.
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

        farolilla = New PictureBox

        List.Add(farolilla)

        HostForm.Controls.Add(farolilla)
        farolilla.Size = New System.Drawing.Size(24, 24)

        ' Count is read after the add, so the name is the control's 1-based position when it was
        ' created: the first control gets "1".
        farolilla.Name = CType(Count, String)


        Dim posz As Short = 0
        ' Scenes 17 and up add 2000 to the stored offset, so scene 20 stores "2080" while scene 3
        ' stores "40".
        If ndecorado >= 17 Then
            posz = 2000
        End If
        farolilla.Top = y
        farolilla.Left = x
        farolilla.Height = 24
        farolilla.Width = 24

        farolilla.AccessibleName = CType(posX + posz, String)
        'posZ
        farolilla.AccessibleDescription = CType(fase, String)

        farolilla.TabStop = False
        farolilla.Cursor = Cursors.No
        farolilla.BackColor = System.Drawing.Color.Transparent
        farolilla.Visible = visible


        farolilla.BorderStyle = System.Windows.Forms.BorderStyle.None
        ' A control has only one parent, so this moves it off the host form; Remove later reaches
        ' the panel through Parent.
        Decorado.Controls.AddRange(New System.Windows.Forms.Control() {farolilla})

        Return farolilla
    End Function

    Sub New(ByVal host As Form)
        HostForm = host
    End Sub


    Function contador() As Object
        Return CShort(Count)
    End Function

    ' Remove a farola from collection
    Sub Remove(ByVal itemREM As Short)
        ' The position is 1-based here, unlike ObjetosMovi.Remove, so 1 removes the first control;
        ' an empty list is left unchanged.
        If Count > 0 Then
            Me(itemREM - 1).Parent.Controls.Remove(Me(itemREM - 1))
            List.RemoveAt(itemREM - 1)
        End If
    End Sub

    ' Farola accessor
    Default Public ReadOnly Property Item(ByVal Index As Integer) As PictureBox
        Get
            Return CType(List.Item(Index), PictureBox)
        End Get
    End Property


End Class
