' Handles loading screens, graphics, the game start and the keyboard for the game form. A key
' press (Space or Ctrl on FASE 0) runs iniciarJUEGO, which loads the sprites once and calls
' NuevaPantalla. NuevaPantalla places the characters and calls cargarFase, which fills the 32
' Decorado panels and disposes the images that CargarHostimage recorded on the previous load.
' KeyDown and KeyUp only set and clear the movement and attack flags (arr, abj, der, izq, patada,
' punho); the timers started at the end of iniciarJUEGO act on them.
Option Strict Off
Option Explicit On
Partial Public Class FormJuego
	Inherits System.Windows.Forms.Form
	
	
	
	
	
	'Final Bilctri-
	'GRAFICOS GUARDADOS A VARIABLES
	
	
	Private Sub cargarFase(ByVal FaseX As System.Windows.Forms.ImageList)
		' Screens below 18 draw from the image list; from 18 up, FaseX is Nothing and the panels
		' are filled by CargarFaseFinales instead.
		ultimaFaseCargada = FaseX
		If FASE < 18 Then
			' The list is split in halves and crossed over: Decorado1 to Decorado16 show images 16
			' to 31, and Decorado17 to Decorado32 show images 0 to 15. For example, Decorado1 gets
			' image 16 and Decorado17 gets image 0, so the list must hold at least 32 images.
			Decorado1.BackgroundImage = FaseX.Images.Item(16)
			Decorado2.BackgroundImage = FaseX.Images.Item(17)
			Decorado3.BackgroundImage = FaseX.Images.Item(18)
			Decorado4.BackgroundImage = FaseX.Images.Item(19)
			Decorado5.BackgroundImage = FaseX.Images.Item(20)
			Decorado6.BackgroundImage = FaseX.Images.Item(21)
			Decorado7.BackgroundImage = FaseX.Images.Item(22)
			Decorado8.BackgroundImage = FaseX.Images.Item(23)
			Decorado9.BackgroundImage = FaseX.Images.Item(24)
			Decorado10.BackgroundImage = FaseX.Images.Item(25)
			Decorado11.BackgroundImage = FaseX.Images.Item(26)
			Decorado12.BackgroundImage = FaseX.Images.Item(27)
			Decorado13.BackgroundImage = FaseX.Images.Item(28)
			Decorado14.BackgroundImage = FaseX.Images.Item(29)
			Decorado15.BackgroundImage = FaseX.Images.Item(30)
			Decorado16.BackgroundImage = FaseX.Images.Item(31)
			Decorado17.BackgroundImage = FaseX.Images.Item(0)
			Decorado18.BackgroundImage = FaseX.Images.Item(1)
			Decorado19.BackgroundImage = FaseX.Images.Item(2)
			Decorado20.BackgroundImage = FaseX.Images.Item(3)
			Decorado21.BackgroundImage = FaseX.Images.Item(4)
			Decorado22.BackgroundImage = FaseX.Images.Item(5)
			Decorado23.BackgroundImage = FaseX.Images.Item(6)
			Decorado24.BackgroundImage = FaseX.Images.Item(7)
			Decorado25.BackgroundImage = FaseX.Images.Item(8)
			Decorado26.BackgroundImage = FaseX.Images.Item(9)
			Decorado27.BackgroundImage = FaseX.Images.Item(10)
			Decorado28.BackgroundImage = FaseX.Images.Item(11)
			Decorado29.BackgroundImage = FaseX.Images.Item(12)
			Decorado30.BackgroundImage = FaseX.Images.Item(13)
			Decorado31.BackgroundImage = FaseX.Images.Item(14)
			Decorado32.BackgroundImage = FaseX.Images.Item(15)
			
			' The HostImage fields still hold the previous backgrounds, as recorded by
			' CargarHostimage on the last load. They are disposed only after the panels point at
			' the new images, and each one is checked first because none exist before the first
			' load.
			If Not hostimage Is Nothing Then
				hostimage.Dispose()
			End If
			If Not HostImage2 Is Nothing Then
				HostImage2.Dispose()
			End If
			If Not HostImage3 Is Nothing Then
				HostImage3.Dispose()
			End If
			If Not HostImage4 Is Nothing Then
				HostImage4.Dispose()
			End If
			If Not HostImage5 Is Nothing Then
				HostImage5.Dispose()
			End If
			If Not HostImage6 Is Nothing Then
				HostImage6.Dispose()
			End If
			If Not HostImage7 Is Nothing Then
				HostImage7.Dispose()
			End If
			If Not HostImage8 Is Nothing Then
				HostImage8.Dispose()
			End If
			If Not HostImage9 Is Nothing Then
				HostImage9.Dispose()
			End If
			If Not HostImage10 Is Nothing Then
				HostImage10.Dispose()
			End If
			If Not HostImage11 Is Nothing Then
				HostImage11.Dispose()
			End If
			If Not HostImage12 Is Nothing Then
				HostImage12.Dispose()
			End If
			If Not HostImage13 Is Nothing Then
				HostImage13.Dispose()
			End If
			If Not HostImage14 Is Nothing Then
				HostImage14.Dispose()
			End If
			If Not HostImage15 Is Nothing Then
				HostImage15.Dispose()
			End If
			If Not HostImage16 Is Nothing Then
				HostImage16.Dispose()
			End If
			If Not HostImage17 Is Nothing Then
				HostImage17.Dispose()
			End If
			If Not HostImage18 Is Nothing Then
				HostImage18.Dispose()
			End If
			If Not HostImage19 Is Nothing Then
				HostImage19.Dispose()
			End If
			If Not HostImage20 Is Nothing Then
				HostImage20.Dispose()
			End If
			If Not HostImage21 Is Nothing Then
				HostImage21.Dispose()
			End If
			If Not HostImage22 Is Nothing Then
				HostImage22.Dispose()
			End If
			If Not HostImage23 Is Nothing Then
				HostImage23.Dispose()
			End If
			If Not HostImage24 Is Nothing Then
				HostImage24.Dispose()
			End If
			If Not HostImage25 Is Nothing Then
				HostImage25.Dispose()
			End If
			If Not HostImage26 Is Nothing Then
				HostImage26.Dispose()
			End If
			If Not HostImage27 Is Nothing Then
				HostImage27.Dispose()
			End If
			If Not HostImage28 Is Nothing Then
				HostImage28.Dispose()
			End If
			If Not HostImage29 Is Nothing Then
				HostImage29.Dispose()
			End If
			If Not HostImage30 Is Nothing Then
				HostImage30.Dispose()
			End If
			If Not HostImage31 Is Nothing Then
				HostImage31.Dispose()
			End If
			If Not HostImage32 Is Nothing Then
				HostImage32.Dispose()
			End If
		End If
		
		
		' Screens 18 to 20 skip the image list and draw their panels from bitmap files.
		If FASE = 18 Or FASE = 19 Or FASE = 20 Then
			
			LbichoFinal = 0
			CargarFaseFinales()
		End If
		
		If FASE = 21 Then
			CargarFinal()
		End If
		
		' Object drawing is reset before ObjetosFASES sets up this screen. CargarHostimage must
		' come after every panel is assigned, so that the next load disposes exactly these images.
		ObjetosaPintar = 0
		objetospintados = False
		ObjetosFASES(FASE)
		CargarHostimage()
		If FASE = 21 Then
			'TEXTOS FINALES
			TempGAME.Stop()
		End If
		' Counts every screen load, final screens included.
		pantallascargadas += 1
	End Sub
	Private Sub CargarFaseFinales()
		' Song 6 is requested only on entering screen 18, not again on 19 or 20.
		If FASE = 18 Then
			Canciones(6)
		End If
		Dim i As Short
		Dim Depo As String
		Dim imxx As System.Drawing.Image
		
		
		' Fills slots 17 to 32 (i + 16) with ini02.bmp, except on screen 18, where slots 17, 18
		' and 19 get ini01.bmp. A missing file makes Image.FromFile throw.
		For i = 1 To 16
			Depo = "graficos/ini02.bmp"
			
			If FASE = 18 And i = 1 Then Depo = "graficos/ini01.bmp"
			If FASE = 18 And i = 2 Then Depo = "graficos/ini01.bmp"
			If FASE = 18 And i = 3 Then Depo = "graficos/ini01.bmp"
			
			Dim OBJ As String
			OBJ = APPpath & Depo
			imxx = New System.Drawing.Bitmap(System.Drawing.Image.FromFile(OBJ, False))
			LoadDecorado(i + 16, imxx)
		Next 
		
		' Slots 1 to 16 always get ini01.bmp.
		For i = 1 To 16
			Dim OBJ As String
			OBJ = APPpath & "graficos/ini01.bmp"
			imxx = New System.Drawing.Bitmap(System.Drawing.Image.FromFile(OBJ, False))
			LoadDecorado(i, imxx)
			
		Next 
	End Sub
	
	
	Private Sub FormJuego_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		
		CargarMenu()
		
		x.Visible = False
		y.Visible = False
		
	End Sub
	''' <summary>
	''' Each group is loaded from disk only once. Only the group's first bitmap is checked for
	''' Nothing, and later calls reuse what is already loaded. Magenta pixels become transparent so
	''' the sprites can be drawn over the scenery.
	''' </summary>
	Private Sub CargarGraficos()
		'VENTANA =
		If corte1 Is Nothing Then
			
			Dim cadena As String
			cadena = APPpath & "graficos/corte1.bmp"
			
			corte1 = New System.Drawing.Bitmap(System.Drawing.Image.FromFile(cadena, False))
			
			cadena = APPpath & "graficos/corte2.bmp"
			corte2 = New System.Drawing.Bitmap(System.Drawing.Image.FromFile(cadena, False))
			corte1.MakeTransparent(System.Drawing.Color.Magenta)
			corte2.MakeTransparent(System.Drawing.Color.Magenta)
		End If
		
		
		'BICHOS =
		If bichos1 Is Nothing Then
			
			Dim cadena As String
			cadena = APPpath & "graficos/bicho1.bmp"
			
			bichos1 = New System.Drawing.Bitmap(System.Drawing.Image.FromFile(cadena, False))
			
			cadena = APPpath & "graficos/bicho2.bmp"
			bichos2 = New System.Drawing.Bitmap(System.Drawing.Image.FromFile(cadena, False))
			bichos1.MakeTransparent(System.Drawing.Color.Magenta)
			bichos2.MakeTransparent(System.Drawing.Color.Magenta)
		End If
		
		'BOLAS
		If bola1 Is Nothing Then
			
			Dim cadena As String
			cadena = APPpath & "graficos/bola1.bmp"
			
			bola1 = New System.Drawing.Bitmap(System.Drawing.Image.FromFile(cadena, False))
			
			cadena = APPpath & "graficos/bola2.bmp"
			bola2 = New System.Drawing.Bitmap(System.Drawing.Image.FromFile(cadena, False))
			bola1.MakeTransparent(System.Drawing.Color.Magenta)
			bola2.MakeTransparent(System.Drawing.Color.Magenta)
		End If
		
		
		'FUEGOS =
		If fuego0 Is Nothing Then
			
			Dim cadena As String
			cadena = APPpath & "graficos/fuego0.bmp"
			fuego0 = New System.Drawing.Bitmap(System.Drawing.Image.FromFile(cadena, False))
			fuego0.MakeTransparent(System.Drawing.Color.Magenta)
			cadena = APPpath & "graficos/fuego1.bmp"
			fuego1 = New System.Drawing.Bitmap(System.Drawing.Image.FromFile(cadena, False))
			fuego1.MakeTransparent(System.Drawing.Color.Magenta)
			cadena = APPpath & "graficos/fuego2.bmp"
			fuego2 = New System.Drawing.Bitmap(System.Drawing.Image.FromFile(cadena, False))
			fuego2.MakeTransparent(System.Drawing.Color.Magenta)
			cadena = APPpath & "graficos/fuego3.bmp"
			fuego3 = New System.Drawing.Bitmap(System.Drawing.Image.FromFile(cadena, False))
			fuego3.MakeTransparent(System.Drawing.Color.Magenta)
			cadena = APPpath & "graficos/fuego4.bmp"
			fuego4 = New System.Drawing.Bitmap(System.Drawing.Image.FromFile(cadena, False))
			fuego4.MakeTransparent(System.Drawing.Color.Magenta)
		End If
		
		If laser1 Is Nothing Then
			
			Dim cadena As String
			
			cadena = APPpath & "graficos/laser1.bmp"
			laser1 = New System.Drawing.Bitmap(System.Drawing.Image.FromFile(cadena, False))
			laser1.MakeTransparent(System.Drawing.Color.Magenta)
			cadena = APPpath & "graficos/laser2.bmp"
			laser2 = New System.Drawing.Bitmap(System.Drawing.Image.FromFile(cadena, False))
			laser2.MakeTransparent(System.Drawing.Color.Magenta)
			cadena = APPpath & "graficos/laser3.bmp"
			laser3 = New System.Drawing.Bitmap(System.Drawing.Image.FromFile(cadena, False))
			laser3.MakeTransparent(System.Drawing.Color.Magenta)
		End If
	End Sub
	
	''' <summary>
	''' Resets the lives, energy, score and boss state, then builds screen 1. The timers are started
	''' last, so the game loop first runs on a fully set-up state.
	''' </summary>
	Private Sub iniciarJUEGO()

		BichoFinalMuerto = False
		KObichofinal = False
		VidaBichoFinal = 5
		miVidaExtra = False
		BruceResucitado = False
		Vidas = 3
		' Vidas starts at 3, but only the vida1 and vida2 icons are shown.
		vida3.Visible = False
		vida2.Visible = True
		vida1.Visible = True
		
		' Sprites must be loaded before the first screen and the timers use them.
		CargarGraficos()
		MyControlArray.Clear()
		MyControlArrayObjetos.Clear()
		objetospintados = False
		ActivarFuego = 0
		FarolasCogidas = 0
		SFASE = 0
		Spuntos = 100000
		
		GameOverActivo = False
		GameOver = False
		FaseSalida = 0
		' The energy bar's width in pixels is the energy value itself, so 232 means a full bar.
		EnergyBruce = 232
		NinjaEnergia.Width = 125
		BruceEnergia.Width = EnergyBruce
		
		
		TodaPantalla = False
		FASE = 1
		' FASE is already 1, so inside NuevaPantalla SFASE also becomes 1.
		Call NuevaPantalla(FASE)
		
		' Overrides whatever position NuevaPantalla computed, so each game starts at the left
		' edge, 120 down.
		Tbruce = 120
		Lbruce = 0
		
		
		ctObjeto = 0
		
		' TodaPantalla was set to False above, so this block runs only if something called in
		' between sets it back to True.
		If TodaPantalla = True Then
			resChanger.changeRes(800, 600)
			Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
			Me.WindowState = FormWindowState.Maximized
		End If
		
		BruceenAire = False
		Me.Cursor.Dispose()
		CargarHostimage()
		bruceFlip = False
		dondeestaba = 0
		TempGAME.Start()
		TOBJETOS.Start()
	End Sub
	
	''' <summary>
	''' Loads screen n and puts Bruce at the entry that matches the exit he took: a right exit
	''' enters at the left edge, a left exit at the right, a drop at the top and a climb at the
	''' bottom. The ninja and the sumo start on the other side, and the screen's song is asked
	''' for when it changes.
	''' </summary>
	Private Sub NuevaPantalla(ByVal n As Short)
		' Screen n uses fases(n - 1), so screen 1 takes Fase1 and screen 17 takes Fase17; screens
		' above 17 pass Nothing to cargarFase.
		Dim fases() As ImageList = {Fase1, Fase2, Fase3, Fase4, Fase5, Fase6, Fase7, Fase8, Fase9, Fase10, Fase11, Fase12, Fase13, Fase14, Fase15, Fase16, Fase17}
		Dim cancionFase As Short = 1
		SFASE = FASE
		FASE = n
		If Not IniciandoJuego Then
			'comienzo de partida: el mismo sitio que iniciarJUEGO
			Lbruce = 0
			Tbruce = 120
			iniciarFarolas()
		End If
		' Worked example: leaving at Lbruce 620 wraps to 0, and leaving at -40 wraps to 600.
		' Dropping at Tbruce 170 re-enters at -160. Coming from screen 4 or 8 with Tbruce at or
		' above -200 (a climb) re-enters at 120.
		If Lbruce >= 615 Then Lbruce = 0
		If Lbruce <= -32 Then Lbruce = 600
		If Tbruce >= 162 Then Tbruce = -160
		If (SFASE = 4 Or SFASE = 8) And Tbruce <= -200 Then Tbruce = 120
		BrucePosX = Lbruce
		BrucePosY = Tbruce
		NinjaPosX = 560
		SumoPosX = 500
		' Worked example: Bruce entering at 600 (from the right) is at least 320, so the ninja
		' goes to 40 and the sumo to 100; entering at 0 leaves them at 560 and 500.
		If Lbruce >= 320 Then NinjaPosX = 40 : SumoPosX = 100
		NinjaPosY = Tbruce
		SumoPosY = Tbruce
		IniciarNinja()
		IniciarSumo()
		KOninja = False
		KOsumo = False

		' Objects are set up before cargarFase, which calls ObjetosFASES for the same screen.
		iniciarObjetos(FASE)
		If FASE <= 17 Then
			cargarFase(fases(FASE - 1))
		Else
			cargarFase(Nothing)
		End If
		ActivarFarolas()

		' Screens 1 to 9 use song 1, 10 to 14 use song 2 and 15 to 17 use song 3. SonarCancion is
		' set only when that differs from UltCancion, and never above screen 17.
		If FASE >= 10 Then cancionFase = 2
		If FASE >= 15 Then cancionFase = 3
		If FASE <= 17 And cancionFase <> UltCancion Then SonarCancion = cancionFase
	End Sub
	
	Private Sub FinalizarJuego()
		TempGAME.Stop()
	End Sub
	
	Private Sub fullscreen()
		' Full screen is a fixed 800x600 display mode with a borderless, maximized form.
		' NOfullscreen restores ResolucionWidth by ResolucionHeight and a fixed border.
		resChanger.changeRes(800, 600)
		Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
		Me.WindowState = FormWindowState.Maximized
	End Sub
	Private Sub NOfullscreen()
		resChanger.changeRes(ResolucionWidth, ResolucionHeight)
		Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
		Me.WindowState = FormWindowState.Normal
		
	End Sub
	''' <summary>
	''' Records the current panel backgrounds, so the next cargarFase can dispose them once the new
	''' ones are in place.
	''' </summary>
	Private Sub CargarHostimage()
		hostimage = Decorado1.BackgroundImage
		HostImage2 = Decorado2.BackgroundImage
		HostImage3 = Decorado3.BackgroundImage
		HostImage4 = Decorado4.BackgroundImage
		HostImage5 = Decorado5.BackgroundImage
		HostImage6 = Decorado6.BackgroundImage
		HostImage7 = Decorado7.BackgroundImage
		HostImage8 = Decorado8.BackgroundImage
		HostImage9 = Decorado9.BackgroundImage
		HostImage10 = Decorado10.BackgroundImage
		HostImage11 = Decorado11.BackgroundImage
		HostImage12 = Decorado12.BackgroundImage
		HostImage13 = Decorado13.BackgroundImage
		HostImage14 = Decorado14.BackgroundImage
		HostImage15 = Decorado15.BackgroundImage
		HostImage16 = Decorado16.BackgroundImage
		HostImage17 = Decorado17.BackgroundImage
		HostImage18 = Decorado18.BackgroundImage
		HostImage19 = Decorado19.BackgroundImage
		HostImage20 = Decorado20.BackgroundImage
		HostImage21 = Decorado21.BackgroundImage
		HostImage22 = Decorado22.BackgroundImage
		HostImage23 = Decorado23.BackgroundImage
		HostImage24 = Decorado24.BackgroundImage
		HostImage25 = Decorado25.BackgroundImage
		HostImage26 = Decorado26.BackgroundImage
		HostImage27 = Decorado27.BackgroundImage
		HostImage28 = Decorado28.BackgroundImage
		HostImage29 = Decorado29.BackgroundImage
		HostImage30 = Decorado30.BackgroundImage
		HostImage31 = Decorado31.BackgroundImage
		HostImage32 = Decorado32.BackgroundImage
	End Sub
	
	
	
	Private Sub FormJuego_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
		If e.KeyCode = System.Windows.Forms.Keys.Tab Then
			CargarMenu()
		End If

		' The border style tells which mode is active: None means full screen.
		If e.KeyCode = System.Windows.Forms.Keys.F1 Then
			If Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None Then
				NOfullscreen()
			Else
				fullscreen()
			End If
		End If
		
		If FASE = 0 Then
			If e.KeyCode = System.Windows.Forms.Keys.F2 Then
				'PANTALLAS HISTORIA
				If Me.HistoriaCargada = False Then
					CargarHistoria()
					Me.HistoriaCargada = True
				Else
					'Menu ARCADE ABRIR
					CargarMenu()
				End If
			End If
		End If
		If e.KeyCode = System.Windows.Forms.Keys.F3 Then
			' Cycles TestCancion through 1 to 8: from 8 it resets to 0 and then becomes 1.
			If Me.TestCancion >= 8 Then Me.TestCancion = 0
			Me.TestCancion = Me.TestCancion + 1
			Canciones(Me.TestCancion)
		End If
		
		If e.KeyCode = System.Windows.Forms.Keys.Space Or e.KeyCode = System.Windows.Forms.Keys.ControlKey Then
			If FASE = 0 Then
				Canciones(1)
				playsonido(19)
				' iniciarJUEGO sets FASE to 1, so this same key press also reaches the attack
				' block further down.
				iniciarJUEGO()
				IniciandoJuego = True
			End If
		End If
		
		' While Bruce is knocked out, the movement and attack keys are ignored; the keys above
		' still work.
		If KoBruce = True Then Exit Sub
		
		
		If e.KeyCode = System.Windows.Forms.Keys.Q Or e.KeyCode = System.Windows.Forms.Keys.Up Then
			' Up starts a climb or jump only when Bruce is on the ground and not on a bar.
			' moveBruce is reset to restart the animation.
			If BruceenAire = False And BruceenBarra = False Then
				arr = True
				moveBruce = 0
			End If
		End If
		
		
		
		' der and izq are separate flags, so holding both arrows leaves both True.
		If e.KeyCode = System.Windows.Forms.Keys.P Or e.KeyCode = System.Windows.Forms.Keys.Right Then
			der = True
			bruceFlip = False
		End If
		
		
		If e.KeyCode = System.Windows.Forms.Keys.O Or e.KeyCode = System.Windows.Forms.Keys.Left Then
			izq = True
			bruceFlip = True
		End If
		
		
		If e.KeyCode = System.Windows.Forms.Keys.A Or e.KeyCode = System.Windows.Forms.Keys.Down Then
			If BruceenAire = False And BruceenBarra = False Then
				abj = True
			End If
		End If
		
		If e.KeyCode = System.Windows.Forms.Keys.Escape Then
			Me.Close()
		End If
		
		
		
		If e.KeyCode = System.Windows.Forms.Keys.Space Or e.KeyCode = System.Windows.Forms.Keys.ControlKey Then
			If FASE > 0 Then 'no FASE de menus
				' A kick needs a direction held and no kick already running. Otherwise a punch
				' needs punhoOFF, no punch in progress and TempPunho at 30 or more. TempPunho is
				' then reset to 0, so the next punch waits until it climbs back to 30.
				If patada = False And BruceenBarra = False Then
					If der = True Or izq = True Then
						patada = True
						playsonido(7)
					ElseIf punhoOFF = True And punho = False And BruceenBarra = False And TempPunho >= 30 Then 
						TempPunho = TempPunho + 1
						punho = True
						TempPunho = 0
						playsonido(2)
					End If
				End If
			End If
		End If
		
	End Sub
	
	
	
	Private Sub FormJuego_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
		If e.KeyCode = System.Windows.Forms.Keys.Escape Then
			Me.Close()
		End If
		
		' Releasing the attack key ends the punch, except while Bruce hangs on a bar.
		If e.KeyCode = System.Windows.Forms.Keys.Space Or e.KeyCode = System.Windows.Forms.Keys.ControlKey Then
			If FASE > 0 Then
				If BruceenBarra = False Then
					punho = False
				End If
			End If
		End If
		
		
		
		
		If e.KeyCode = System.Windows.Forms.Keys.Q Or e.KeyCode = System.Windows.Forms.Keys.Up Then
			If BruceenAire = False And BruceenBarra = False Then
				arr = True
			End If
		ElseIf e.KeyCode = System.Windows.Forms.Keys.A Or e.KeyCode = System.Windows.Forms.Keys.Down Then 
			If BruceenAire = False And BruceenBarra = False Then
				abj = False
			End If
		End If
		
		
		' Releasing a direction clears only its own flag, so the other direction held stays
		' active.
		If e.KeyCode = System.Windows.Forms.Keys.P Or e.KeyCode = System.Windows.Forms.Keys.Right Then
			der = False
		End If
		
		
		If e.KeyCode = System.Windows.Forms.Keys.O Or e.KeyCode = System.Windows.Forms.Keys.Left Then
			izq = False
		End If
	End Sub
	
	''' <summary>
	''' Climbing uses sprite frame 11 and alternates it by the counter. After the increment, values
	''' 1 to 5 draw it plain and 6 to 11 draw it flipped, and at 11 the counter is reset to 0. Each
	''' call moves Bruce 4 pixels down or 6 pixels up.
	''' </summary>
	Private Sub BruceEscalera(ByVal bajar As Boolean)
		
		moveBruce = 0
		BruceSalta = 0
		
		BruceImage = SpriteBruce.Images.Item(11)
		
		
		BruceMEscalera = BruceMEscalera + 1
		If BruceMEscalera > 5 Then
			BruceImage.RotateFlip(System.Drawing.RotateFlipType.RotateNoneFlipX)
		End If
		
		
		If BruceMEscalera > 10 Then
			BruceMEscalera = 0
		End If
		
		
		If bajar = True Then
			Tbruce = Tbruce + 4
		Else
			Tbruce = Tbruce - 6
		End If
	End Sub
	
	''' <summary>
	''' Same scheme as BruceEscalera for the sumo, with frame 4. Counter values 1 to 15 draw it
	''' plain and 16 to 23 draw it flipped, with a reset at 23. The sumo moves 2 pixels down or 3 up
	''' per call.
	''' </summary>
	Private Sub SumoEscalera(ByVal Sumobajar As Boolean)
		
		
		MoveSumo = 0
		
		SumoImage = SpriteSumo.Images.Item(4)
		
		
		SumoMEscalera = SumoMEscalera + 1
		If SumoMEscalera > 15 Then
			SumoImage.RotateFlip(System.Drawing.RotateFlipType.RotateNoneFlipX)
		End If
		
		
		If SumoMEscalera > 22 Then
			SumoMEscalera = 0
		End If
		
		If Sumobajar = True Then
			Tsumo = Tsumo + 2
		Else
			Tsumo = Tsumo - 3
		End If
	End Sub
	
	Private Sub damagePINCHOS()
		
		
		' Energy of exactly 0 still takes the hit; only negative energy skips it.
		If EnergyBruce < 0 Then Exit Sub
		
		BruceDano(80)
		
		BruceImage = SpriteBruce.Images.Item(13)
		' Knocks Bruce back against his facing: facing right he moves 2 pixels left, and facing
		' left the flip adds 4, for a net 2 pixels right.
		Lbruce = Lbruce - 2
		
		
		If bruceFlip = True Then
			BruceImage.RotateFlip(System.Drawing.RotateFlipType.RotateNoneFlipX)
			Lbruce = Lbruce + 4
		End If
		
		patada = False
		playsonido(8)
		TEmpTuboEnergia = 1
		' KoBruce makes FormJuego_KeyDown ignore movement and attack keys.
		KoBruce = True
	End Sub
	
End Class
