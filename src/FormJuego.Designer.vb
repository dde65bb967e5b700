Option Strict Off
Option Explicit On 

Partial Public Class FormJuego
    Inherits System.Windows.Forms.Form

#Region " Código generado por el Diseñador de Windows Forms "
    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Puede modificarse utilizando el Diseñador de Windows Forms. 
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FormJuego))
        Me.SpriteBruce = New System.Windows.Forms.ImageList(Me.components)
        Me.TempGAME = New System.Windows.Forms.Timer(Me.components)
        Me.SpriteNinja = New System.Windows.Forms.ImageList(Me.components)
        Me.Decorado1 = New System.Windows.Forms.Panel
        Me.farolillos = New System.Windows.Forms.ImageList(Me.components)
        Me.Decorado2 = New System.Windows.Forms.Panel
        Me.Decorado3 = New System.Windows.Forms.Panel
        Me.Decorado4 = New System.Windows.Forms.Panel
        Me.Decorado5 = New System.Windows.Forms.Panel
        Me.Decorado7 = New System.Windows.Forms.Panel
        Me.Decorado8 = New System.Windows.Forms.Panel
        Me.SpriteSumo = New System.Windows.Forms.ImageList(Me.components)
        Me.Decorado6 = New System.Windows.Forms.Panel
        Me.Fase1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Decorado9 = New System.Windows.Forms.Panel
        Me.Decorado16 = New System.Windows.Forms.Panel
        Me.Decorado15 = New System.Windows.Forms.Panel
        Me.Decorado14 = New System.Windows.Forms.Panel
        Me.Decorado10 = New System.Windows.Forms.Panel
        Me.Decorado11 = New System.Windows.Forms.Panel
        Me.Decorado12 = New System.Windows.Forms.Panel
        Me.Decorado13 = New System.Windows.Forms.Panel
        Me.Decorado32 = New System.Windows.Forms.Panel
        Me.Decorado31 = New System.Windows.Forms.Panel
        Me.Decorado30 = New System.Windows.Forms.Panel
        Me.Decorado26 = New System.Windows.Forms.Panel
        Me.Decorado27 = New System.Windows.Forms.Panel
        Me.Decorado28 = New System.Windows.Forms.Panel
        Me.Decorado29 = New System.Windows.Forms.Panel
        Me.Decorado25 = New System.Windows.Forms.Panel
        Me.Decorado24 = New System.Windows.Forms.Panel
        Me.Decorado23 = New System.Windows.Forms.Panel
        Me.Decorado22 = New System.Windows.Forms.Panel
        Me.Decorado21 = New System.Windows.Forms.Panel
        Me.Decorado17 = New System.Windows.Forms.Panel
        Me.Decorado18 = New System.Windows.Forms.Panel
        Me.Decorado19 = New System.Windows.Forms.Panel
        Me.Decorado20 = New System.Windows.Forms.Panel
        Me.TOBJETOS = New System.Windows.Forms.Timer(Me.components)
        Me.NinjaEnergia = New System.Windows.Forms.PictureBox
        Me.SumoEnergia = New System.Windows.Forms.PictureBox
        Me.BruceEnergia = New System.Windows.Forms.PictureBox
        Me.y = New System.Windows.Forms.Label
        Me.x = New System.Windows.Forms.Label
        Me.txtobjeto = New System.Windows.Forms.Label
        Me.INTERFACE1 = New System.Windows.Forms.PictureBox
        Me.interface2 = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.PictureBox7 = New System.Windows.Forms.PictureBox
        Me.PictureBox8 = New System.Windows.Forms.PictureBox
        Me.PictureBox9 = New System.Windows.Forms.PictureBox
        Me.PictureBox10 = New System.Windows.Forms.PictureBox
        Me.vida1 = New System.Windows.Forms.PictureBox
        Me.vida2 = New System.Windows.Forms.PictureBox
        Me.vida3 = New System.Windows.Forms.PictureBox
        Me.Fase2 = New System.Windows.Forms.ImageList(Me.components)
        Me.Fase3 = New System.Windows.Forms.ImageList(Me.components)
        Me.Fase4 = New System.Windows.Forms.ImageList(Me.components)
        Me.FontDialog1 = New System.Windows.Forms.FontDialog
        Me.Fase5 = New System.Windows.Forms.ImageList(Me.components)
        Me.Fase6 = New System.Windows.Forms.ImageList(Me.components)
        Me.Fase7 = New System.Windows.Forms.ImageList(Me.components)
        Me.Fase8 = New System.Windows.Forms.ImageList(Me.components)
        Me.Fase9 = New System.Windows.Forms.ImageList(Me.components)
        Me.Fase10 = New System.Windows.Forms.ImageList(Me.components)
        Me.Fase11 = New System.Windows.Forms.ImageList(Me.components)
        Me.Fase12 = New System.Windows.Forms.ImageList(Me.components)
        Me.Fase13 = New System.Windows.Forms.ImageList(Me.components)
        Me.Fase14 = New System.Windows.Forms.ImageList(Me.components)
        Me.Fase15 = New System.Windows.Forms.ImageList(Me.components)
        Me.Fase16 = New System.Windows.Forms.ImageList(Me.components)
        Me.Fase17 = New System.Windows.Forms.ImageList(Me.components)
        Me.Puntos1 = New System.Windows.Forms.PictureBox
        Me.Puntos2 = New System.Windows.Forms.PictureBox
        Me.Puntos4 = New System.Windows.Forms.PictureBox
        Me.Puntos3 = New System.Windows.Forms.PictureBox
        Me.Puntos5 = New System.Windows.Forms.PictureBox
        Me.Puntos6 = New System.Windows.Forms.PictureBox
        Me.numeros = New System.Windows.Forms.ImageList(Me.components)
        Me.SuspendLayout()
        '
        'SpriteBruce
        '
        Me.SpriteBruce.ColorDepth = System.Windows.Forms.ColorDepth.Depth24Bit
        Me.SpriteBruce.ImageSize = New System.Drawing.Size(64, 48)
        Me.SpriteBruce.ImageStream = CType(resources.GetObject("SpriteBruce.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.SpriteBruce.TransparentColor = System.Drawing.Color.White
        '
        'TempGAME
        '
        Me.TempGAME.Interval = 25
        '
        'SpriteNinja
        '
        Me.SpriteNinja.ColorDepth = System.Windows.Forms.ColorDepth.Depth24Bit
        Me.SpriteNinja.ImageSize = New System.Drawing.Size(64, 48)
        Me.SpriteNinja.ImageStream = CType(resources.GetObject("SpriteNinja.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.SpriteNinja.TransparentColor = System.Drawing.Color.White
        '
        'Decorado1
        '
        Me.Decorado1.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.Decorado1.CausesValidation = False
        Me.Decorado1.Enabled = False
        Me.Decorado1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Decorado1.Location = New System.Drawing.Point(72, 288)
        Me.Decorado1.Name = "Decorado1"
        Me.Decorado1.Size = New System.Drawing.Size(40, 174)
        Me.Decorado1.TabIndex = 4
        '
        'farolillos
        '
        Me.farolillos.ColorDepth = System.Windows.Forms.ColorDepth.Depth24Bit
        Me.farolillos.ImageSize = New System.Drawing.Size(20, 20)
        Me.farolillos.ImageStream = CType(resources.GetObject("farolillos.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.farolillos.TransparentColor = System.Drawing.Color.White
        '
        'Decorado2
        '
        Me.Decorado2.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.Decorado2.CausesValidation = False
        Me.Decorado2.Enabled = False
        Me.Decorado2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Decorado2.Location = New System.Drawing.Point(112, 288)
        Me.Decorado2.Name = "Decorado2"
        Me.Decorado2.Size = New System.Drawing.Size(40, 174)
        Me.Decorado2.TabIndex = 4
        '
        'Decorado3
        '
        Me.Decorado3.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.Decorado3.CausesValidation = False
        Me.Decorado3.Enabled = False
        Me.Decorado3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Decorado3.Location = New System.Drawing.Point(152, 288)
        Me.Decorado3.Name = "Decorado3"
        Me.Decorado3.Size = New System.Drawing.Size(40, 174)
        Me.Decorado3.TabIndex = 4
        '
        'Decorado4
        '
        Me.Decorado4.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.Decorado4.CausesValidation = False
        Me.Decorado4.Enabled = False
        Me.Decorado4.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Decorado4.Location = New System.Drawing.Point(192, 288)
        Me.Decorado4.Name = "Decorado4"
        Me.Decorado4.Size = New System.Drawing.Size(40, 174)
        Me.Decorado4.TabIndex = 4
        '
        'Decorado5
        '
        Me.Decorado5.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.Decorado5.CausesValidation = False
        Me.Decorado5.Enabled = False
        Me.Decorado5.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Decorado5.Location = New System.Drawing.Point(232, 288)
        Me.Decorado5.Name = "Decorado5"
        Me.Decorado5.Size = New System.Drawing.Size(40, 174)
        Me.Decorado5.TabIndex = 21
        '
        'Decorado7
        '
        Me.Decorado7.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.Decorado7.CausesValidation = False
        Me.Decorado7.Enabled = False
        Me.Decorado7.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Decorado7.Location = New System.Drawing.Point(312, 288)
        Me.Decorado7.Name = "Decorado7"
        Me.Decorado7.Size = New System.Drawing.Size(40, 174)
        Me.Decorado7.TabIndex = 23
        '
        'Decorado8
        '
        Me.Decorado8.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.Decorado8.CausesValidation = False
        Me.Decorado8.Enabled = False
        Me.Decorado8.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Decorado8.Location = New System.Drawing.Point(352, 288)
        Me.Decorado8.Name = "Decorado8"
        Me.Decorado8.Size = New System.Drawing.Size(40, 174)
        Me.Decorado8.TabIndex = 25
        '
        'SpriteSumo
        '
        Me.SpriteSumo.ColorDepth = System.Windows.Forms.ColorDepth.Depth24Bit
        Me.SpriteSumo.ImageSize = New System.Drawing.Size(64, 48)
        Me.SpriteSumo.ImageStream = CType(resources.GetObject("SpriteSumo.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.SpriteSumo.TransparentColor = System.Drawing.Color.White
        '
        'Decorado6
        '
        Me.Decorado6.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.Decorado6.BackColor = System.Drawing.Color.Black
        Me.Decorado6.CausesValidation = False
        Me.Decorado6.Cursor = System.Windows.Forms.Cursors.No
        Me.Decorado6.Enabled = False
        Me.Decorado6.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Decorado6.Location = New System.Drawing.Point(272, 288)
        Me.Decorado6.Name = "Decorado6"
        Me.Decorado6.Size = New System.Drawing.Size(40, 174)
        Me.Decorado6.TabIndex = 22
        '
        'Fase1
        '
        Me.Fase1.ColorDepth = System.Windows.Forms.ColorDepth.Depth24Bit
        Me.Fase1.ImageSize = New System.Drawing.Size(40, 174)
        Me.Fase1.ImageStream = CType(resources.GetObject("Fase1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.Fase1.TransparentColor = System.Drawing.Color.Transparent
        '
        'Decorado9
        '
        Me.Decorado9.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.Decorado9.CausesValidation = False
        Me.Decorado9.Enabled = False
        Me.Decorado9.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Decorado9.Location = New System.Drawing.Point(392, 288)
        Me.Decorado9.Name = "Decorado9"
        Me.Decorado9.Size = New System.Drawing.Size(40, 174)
        Me.Decorado9.TabIndex = 35
        '
        'Decorado16
        '
        Me.Decorado16.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.Decorado16.CausesValidation = False
        Me.Decorado16.Enabled = False
        Me.Decorado16.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Decorado16.Location = New System.Drawing.Point(672, 288)
        Me.Decorado16.Name = "Decorado16"
        Me.Decorado16.Size = New System.Drawing.Size(40, 174)
        Me.Decorado16.TabIndex = 42
        '
        'Decorado15
        '
        Me.Decorado15.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.Decorado15.BackColor = System.Drawing.Color.Black
        Me.Decorado15.CausesValidation = False
        Me.Decorado15.Cursor = System.Windows.Forms.Cursors.No
        Me.Decorado15.Enabled = False
        Me.Decorado15.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Decorado15.Location = New System.Drawing.Point(632, 288)
        Me.Decorado15.Name = "Decorado15"
        Me.Decorado15.Size = New System.Drawing.Size(40, 174)
        Me.Decorado15.TabIndex = 41
        '
        'Decorado14
        '
        Me.Decorado14.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.Decorado14.CausesValidation = False
        Me.Decorado14.Enabled = False
        Me.Decorado14.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Decorado14.Location = New System.Drawing.Point(592, 288)
        Me.Decorado14.Name = "Decorado14"
        Me.Decorado14.Size = New System.Drawing.Size(40, 174)
        Me.Decorado14.TabIndex = 40
        '
        'Decorado10
        '
        Me.Decorado10.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.Decorado10.CausesValidation = False
        Me.Decorado10.Enabled = False
        Me.Decorado10.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Decorado10.Location = New System.Drawing.Point(432, 288)
        Me.Decorado10.Name = "Decorado10"
        Me.Decorado10.Size = New System.Drawing.Size(40, 174)
        Me.Decorado10.TabIndex = 37
        '
        'Decorado11
        '
        Me.Decorado11.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.Decorado11.CausesValidation = False
        Me.Decorado11.Enabled = False
        Me.Decorado11.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Decorado11.Location = New System.Drawing.Point(472, 288)
        Me.Decorado11.Name = "Decorado11"
        Me.Decorado11.Size = New System.Drawing.Size(40, 174)
        Me.Decorado11.TabIndex = 36
        '
        'Decorado12
        '
        Me.Decorado12.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.Decorado12.CausesValidation = False
        Me.Decorado12.Enabled = False
        Me.Decorado12.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Decorado12.Location = New System.Drawing.Point(512, 288)
        Me.Decorado12.Name = "Decorado12"
        Me.Decorado12.Size = New System.Drawing.Size(40, 174)
        Me.Decorado12.TabIndex = 39
        '
        'Decorado13
        '
        Me.Decorado13.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.Decorado13.CausesValidation = False
        Me.Decorado13.Enabled = False
        Me.Decorado13.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Decorado13.Location = New System.Drawing.Point(552, 288)
        Me.Decorado13.Name = "Decorado13"
        Me.Decorado13.Size = New System.Drawing.Size(40, 174)
        Me.Decorado13.TabIndex = 38
        '
        'Decorado32
        '
        Me.Decorado32.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.Decorado32.CausesValidation = False
        Me.Decorado32.Enabled = False
        Me.Decorado32.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Decorado32.Location = New System.Drawing.Point(672, 114)
        Me.Decorado32.Name = "Decorado32"
        Me.Decorado32.Size = New System.Drawing.Size(40, 174)
        Me.Decorado32.TabIndex = 58
        '
        'Decorado31
        '
        Me.Decorado31.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.Decorado31.BackColor = System.Drawing.Color.Black
        Me.Decorado31.CausesValidation = False
        Me.Decorado31.Cursor = System.Windows.Forms.Cursors.No
        Me.Decorado31.Enabled = False
        Me.Decorado31.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Decorado31.Location = New System.Drawing.Point(632, 114)
        Me.Decorado31.Name = "Decorado31"
        Me.Decorado31.Size = New System.Drawing.Size(40, 174)
        Me.Decorado31.TabIndex = 57
        '
        'Decorado30
        '
        Me.Decorado30.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.Decorado30.CausesValidation = False
        Me.Decorado30.Enabled = False
        Me.Decorado30.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Decorado30.Location = New System.Drawing.Point(592, 114)
        Me.Decorado30.Name = "Decorado30"
        Me.Decorado30.Size = New System.Drawing.Size(40, 174)
        Me.Decorado30.TabIndex = 56
        '
        'Decorado26
        '
        Me.Decorado26.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.Decorado26.CausesValidation = False
        Me.Decorado26.Enabled = False
        Me.Decorado26.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Decorado26.Location = New System.Drawing.Point(432, 114)
        Me.Decorado26.Name = "Decorado26"
        Me.Decorado26.Size = New System.Drawing.Size(40, 174)
        Me.Decorado26.TabIndex = 53
        '
        'Decorado27
        '
        Me.Decorado27.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.Decorado27.CausesValidation = False
        Me.Decorado27.Enabled = False
        Me.Decorado27.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Decorado27.Location = New System.Drawing.Point(472, 114)
        Me.Decorado27.Name = "Decorado27"
        Me.Decorado27.Size = New System.Drawing.Size(40, 174)
        Me.Decorado27.TabIndex = 52
        '
        'Decorado28
        '
        Me.Decorado28.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.Decorado28.CausesValidation = False
        Me.Decorado28.Enabled = False
        Me.Decorado28.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Decorado28.Location = New System.Drawing.Point(512, 114)
        Me.Decorado28.Name = "Decorado28"
        Me.Decorado28.Size = New System.Drawing.Size(40, 174)
        Me.Decorado28.TabIndex = 55
        '
        'Decorado29
        '
        Me.Decorado29.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.Decorado29.CausesValidation = False
        Me.Decorado29.Enabled = False
        Me.Decorado29.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Decorado29.Location = New System.Drawing.Point(552, 114)
        Me.Decorado29.Name = "Decorado29"
        Me.Decorado29.Size = New System.Drawing.Size(40, 174)
        Me.Decorado29.TabIndex = 54
        '
        'Decorado25
        '
        Me.Decorado25.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.Decorado25.CausesValidation = False
        Me.Decorado25.Enabled = False
        Me.Decorado25.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Decorado25.Location = New System.Drawing.Point(392, 114)
        Me.Decorado25.Name = "Decorado25"
        Me.Decorado25.Size = New System.Drawing.Size(40, 174)
        Me.Decorado25.TabIndex = 51
        '
        'Decorado24
        '
        Me.Decorado24.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.Decorado24.CausesValidation = False
        Me.Decorado24.Enabled = False
        Me.Decorado24.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Decorado24.Location = New System.Drawing.Point(352, 114)
        Me.Decorado24.Name = "Decorado24"
        Me.Decorado24.Size = New System.Drawing.Size(40, 174)
        Me.Decorado24.TabIndex = 50
        '
        'Decorado23
        '
        Me.Decorado23.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.Decorado23.CausesValidation = False
        Me.Decorado23.Enabled = False
        Me.Decorado23.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Decorado23.Location = New System.Drawing.Point(312, 114)
        Me.Decorado23.Name = "Decorado23"
        Me.Decorado23.Size = New System.Drawing.Size(40, 174)
        Me.Decorado23.TabIndex = 49
        '
        'Decorado22
        '
        Me.Decorado22.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.Decorado22.BackColor = System.Drawing.Color.Black
        Me.Decorado22.CausesValidation = False
        Me.Decorado22.Cursor = System.Windows.Forms.Cursors.No
        Me.Decorado22.Enabled = False
        Me.Decorado22.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Decorado22.Location = New System.Drawing.Point(272, 114)
        Me.Decorado22.Name = "Decorado22"
        Me.Decorado22.Size = New System.Drawing.Size(40, 174)
        Me.Decorado22.TabIndex = 48
        '
        'Decorado21
        '
        Me.Decorado21.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.Decorado21.CausesValidation = False
        Me.Decorado21.Enabled = False
        Me.Decorado21.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Decorado21.Location = New System.Drawing.Point(232, 114)
        Me.Decorado21.Name = "Decorado21"
        Me.Decorado21.Size = New System.Drawing.Size(40, 174)
        Me.Decorado21.TabIndex = 47
        '
        'Decorado17
        '
        Me.Decorado17.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.Decorado17.CausesValidation = False
        Me.Decorado17.Enabled = False
        Me.Decorado17.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Decorado17.Location = New System.Drawing.Point(72, 114)
        Me.Decorado17.Name = "Decorado17"
        Me.Decorado17.Size = New System.Drawing.Size(40, 174)
        Me.Decorado17.TabIndex = 44
        '
        'Decorado18
        '
        Me.Decorado18.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.Decorado18.CausesValidation = False
        Me.Decorado18.Enabled = False
        Me.Decorado18.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Decorado18.Location = New System.Drawing.Point(112, 114)
        Me.Decorado18.Name = "Decorado18"
        Me.Decorado18.Size = New System.Drawing.Size(40, 174)
        Me.Decorado18.TabIndex = 43
        '
        'Decorado19
        '
        Me.Decorado19.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.Decorado19.CausesValidation = False
        Me.Decorado19.Enabled = False
        Me.Decorado19.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Decorado19.Location = New System.Drawing.Point(152, 114)
        Me.Decorado19.Name = "Decorado19"
        Me.Decorado19.Size = New System.Drawing.Size(40, 174)
        Me.Decorado19.TabIndex = 46
        '
        'Decorado20
        '
        Me.Decorado20.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.Decorado20.CausesValidation = False
        Me.Decorado20.Enabled = False
        Me.Decorado20.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Decorado20.Location = New System.Drawing.Point(192, 114)
        Me.Decorado20.Name = "Decorado20"
        Me.Decorado20.Size = New System.Drawing.Size(40, 174)
        Me.Decorado20.TabIndex = 45
        '
        'NinjaEnergia
        '
        Me.NinjaEnergia.BackColor = System.Drawing.Color.White
        Me.NinjaEnergia.Image = CType(resources.GetObject("NinjaEnergia.Image"), System.Drawing.Bitmap)
        Me.NinjaEnergia.Location = New System.Drawing.Point(101, 70)
        Me.NinjaEnergia.Name = "NinjaEnergia"
        Me.NinjaEnergia.Size = New System.Drawing.Size(151, 10)
        Me.NinjaEnergia.TabIndex = 65
        Me.NinjaEnergia.TabStop = False
        '
        'SumoEnergia
        '
        Me.SumoEnergia.BackColor = System.Drawing.Color.White
        Me.SumoEnergia.Image = CType(resources.GetObject("SumoEnergia.Image"), System.Drawing.Bitmap)
        Me.SumoEnergia.Location = New System.Drawing.Point(101, 27)
        Me.SumoEnergia.Name = "SumoEnergia"
        Me.SumoEnergia.Size = New System.Drawing.Size(152, 10)
        Me.SumoEnergia.TabIndex = 70
        Me.SumoEnergia.TabStop = False
        '
        'BruceEnergia
        '
        Me.BruceEnergia.BackColor = System.Drawing.Color.White
        Me.BruceEnergia.Image = CType(resources.GetObject("BruceEnergia.Image"), System.Drawing.Bitmap)
        Me.BruceEnergia.Location = New System.Drawing.Point(482, 67)
        Me.BruceEnergia.Name = "BruceEnergia"
        Me.BruceEnergia.Size = New System.Drawing.Size(232, 10)
        Me.BruceEnergia.TabIndex = 71
        Me.BruceEnergia.TabStop = False
        '
        'y
        '
        Me.y.BackColor = System.Drawing.Color.White
        Me.y.Location = New System.Drawing.Point(288, 0)
        Me.y.Name = "y"
        Me.y.TabIndex = 72
        Me.y.Text = "y"
        Me.y.Visible = False
        '
        'x
        '
        Me.x.BackColor = System.Drawing.Color.White
        Me.x.Location = New System.Drawing.Point(392, 0)
        Me.x.Name = "x"
        Me.x.TabIndex = 72
        Me.x.Text = "x"
        Me.x.Visible = False
        '
        'txtobjeto
        '
        Me.txtobjeto.BackColor = System.Drawing.Color.White
        Me.txtobjeto.Location = New System.Drawing.Point(288, 80)
        Me.txtobjeto.Name = "txtobjeto"
        Me.txtobjeto.TabIndex = 73
        Me.txtobjeto.Text = "0"
        Me.txtobjeto.Visible = False
        '
        'INTERFACE1
        '
        Me.INTERFACE1.Image = CType(resources.GetObject("INTERFACE1.Image"), System.Drawing.Bitmap)
        Me.INTERFACE1.Location = New System.Drawing.Point(0, 472)
        Me.INTERFACE1.Name = "INTERFACE1"
        Me.INTERFACE1.Size = New System.Drawing.Size(794, 103)
        Me.INTERFACE1.TabIndex = 74
        Me.INTERFACE1.TabStop = False
        '
        'interface2
        '
        Me.interface2.Enabled = False
        Me.interface2.Image = CType(resources.GetObject("interface2.Image"), System.Drawing.Bitmap)
        Me.interface2.Name = "interface2"
        Me.interface2.Size = New System.Drawing.Size(30, 473)
        Me.interface2.TabIndex = 75
        Me.interface2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Enabled = False
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Bitmap)
        Me.PictureBox1.Location = New System.Drawing.Point(763, 2)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(30, 473)
        Me.PictureBox1.TabIndex = 76
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Bitmap)
        Me.PictureBox2.Location = New System.Drawing.Point(84, 469)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(612, 5)
        Me.PictureBox2.TabIndex = 77
        Me.PictureBox2.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Bitmap)
        Me.PictureBox3.Location = New System.Drawing.Point(86, 101)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(612, 5)
        Me.PictureBox3.TabIndex = 78
        Me.PictureBox3.TabStop = False
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Bitmap)
        Me.PictureBox4.Location = New System.Drawing.Point(59, 107)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(5, 356)
        Me.PictureBox4.TabIndex = 79
        Me.PictureBox4.TabStop = False
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Bitmap)
        Me.PictureBox5.Location = New System.Drawing.Point(720, 109)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(5, 356)
        Me.PictureBox5.TabIndex = 80
        Me.PictureBox5.TabStop = False
        '
        'PictureBox6
        '
        Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Bitmap)
        Me.PictureBox6.Location = New System.Drawing.Point(93, 8)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(167, 36)
        Me.PictureBox6.TabIndex = 81
        Me.PictureBox6.TabStop = False
        '
        'PictureBox7
        '
        Me.PictureBox7.Image = CType(resources.GetObject("PictureBox7.Image"), System.Drawing.Bitmap)
        Me.PictureBox7.Location = New System.Drawing.Point(93, 51)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(167, 36)
        Me.PictureBox7.TabIndex = 82
        Me.PictureBox7.TabStop = False
        '
        'PictureBox8
        '
        Me.PictureBox8.Enabled = False
        Me.PictureBox8.Image = CType(resources.GetObject("PictureBox8.Image"), System.Drawing.Bitmap)
        Me.PictureBox8.Location = New System.Drawing.Point(312, 27)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(111, 36)
        Me.PictureBox8.TabIndex = 83
        Me.PictureBox8.TabStop = False
        '
        'PictureBox9
        '
        Me.PictureBox9.Image = CType(resources.GetObject("PictureBox9.Image"), System.Drawing.Bitmap)
        Me.PictureBox9.Location = New System.Drawing.Point(468, 62)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(258, 22)
        Me.PictureBox9.TabIndex = 84
        Me.PictureBox9.TabStop = False
        '
        'PictureBox10
        '
        Me.PictureBox10.Image = CType(resources.GetObject("PictureBox10.Image"), System.Drawing.Bitmap)
        Me.PictureBox10.Location = New System.Drawing.Point(472, 27)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(23, 24)
        Me.PictureBox10.TabIndex = 85
        Me.PictureBox10.TabStop = False
        '
        'vida1
        '
        Me.vida1.Image = CType(resources.GetObject("vida1.Image"), System.Drawing.Bitmap)
        Me.vida1.Location = New System.Drawing.Point(504, 31)
        Me.vida1.Name = "vida1"
        Me.vida1.Size = New System.Drawing.Size(15, 16)
        Me.vida1.TabIndex = 86
        Me.vida1.TabStop = False
        '
        'vida2
        '
        Me.vida2.Image = CType(resources.GetObject("vida2.Image"), System.Drawing.Bitmap)
        Me.vida2.Location = New System.Drawing.Point(528, 31)
        Me.vida2.Name = "vida2"
        Me.vida2.Size = New System.Drawing.Size(15, 16)
        Me.vida2.TabIndex = 87
        Me.vida2.TabStop = False
        '
        'vida3
        '
        Me.vida3.Image = CType(resources.GetObject("vida3.Image"), System.Drawing.Bitmap)
        Me.vida3.Location = New System.Drawing.Point(552, 31)
        Me.vida3.Name = "vida3"
        Me.vida3.Size = New System.Drawing.Size(15, 16)
        Me.vida3.TabIndex = 88
        Me.vida3.TabStop = False
        '
        'Fase2
        '
        Me.Fase2.ColorDepth = System.Windows.Forms.ColorDepth.Depth24Bit
        Me.Fase2.ImageSize = New System.Drawing.Size(40, 174)
        Me.Fase2.ImageStream = CType(resources.GetObject("Fase2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.Fase2.TransparentColor = System.Drawing.Color.Transparent
        '
        'Fase3
        '
        Me.Fase3.ColorDepth = System.Windows.Forms.ColorDepth.Depth24Bit
        Me.Fase3.ImageSize = New System.Drawing.Size(40, 174)
        Me.Fase3.ImageStream = CType(resources.GetObject("Fase3.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.Fase3.TransparentColor = System.Drawing.Color.Transparent
        '
        'Fase4
        '
        Me.Fase4.ColorDepth = System.Windows.Forms.ColorDepth.Depth24Bit
        Me.Fase4.ImageSize = New System.Drawing.Size(40, 174)
        Me.Fase4.ImageStream = CType(resources.GetObject("Fase4.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.Fase4.TransparentColor = System.Drawing.Color.Transparent
        '
        'Fase5
        '
        Me.Fase5.ColorDepth = System.Windows.Forms.ColorDepth.Depth24Bit
        Me.Fase5.ImageSize = New System.Drawing.Size(40, 174)
        Me.Fase5.ImageStream = CType(resources.GetObject("Fase5.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.Fase5.TransparentColor = System.Drawing.Color.Transparent
        '
        'Fase6
        '
        Me.Fase6.ColorDepth = System.Windows.Forms.ColorDepth.Depth24Bit
        Me.Fase6.ImageSize = New System.Drawing.Size(40, 174)
        Me.Fase6.ImageStream = CType(resources.GetObject("Fase6.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.Fase6.TransparentColor = System.Drawing.Color.Transparent
        '
        'Fase7
        '
        Me.Fase7.ColorDepth = System.Windows.Forms.ColorDepth.Depth24Bit
        Me.Fase7.ImageSize = New System.Drawing.Size(40, 174)
        Me.Fase7.ImageStream = CType(resources.GetObject("Fase7.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.Fase7.TransparentColor = System.Drawing.Color.Transparent
        '
        'Fase8
        '
        Me.Fase8.ColorDepth = System.Windows.Forms.ColorDepth.Depth24Bit
        Me.Fase8.ImageSize = New System.Drawing.Size(40, 174)
        Me.Fase8.ImageStream = CType(resources.GetObject("Fase8.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.Fase8.TransparentColor = System.Drawing.Color.Transparent
        '
        'Fase9
        '
        Me.Fase9.ColorDepth = System.Windows.Forms.ColorDepth.Depth24Bit
        Me.Fase9.ImageSize = New System.Drawing.Size(40, 174)
        Me.Fase9.ImageStream = CType(resources.GetObject("Fase9.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.Fase9.TransparentColor = System.Drawing.Color.Transparent
        '
        'Fase10
        '
        Me.Fase10.ColorDepth = System.Windows.Forms.ColorDepth.Depth24Bit
        Me.Fase10.ImageSize = New System.Drawing.Size(40, 174)
        Me.Fase10.ImageStream = CType(resources.GetObject("Fase10.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.Fase10.TransparentColor = System.Drawing.Color.Transparent
        '
        'Fase11
        '
        Me.Fase11.ColorDepth = System.Windows.Forms.ColorDepth.Depth24Bit
        Me.Fase11.ImageSize = New System.Drawing.Size(40, 174)
        Me.Fase11.ImageStream = CType(resources.GetObject("Fase11.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.Fase11.TransparentColor = System.Drawing.Color.Transparent
        '
        'Fase12
        '
        Me.Fase12.ColorDepth = System.Windows.Forms.ColorDepth.Depth24Bit
        Me.Fase12.ImageSize = New System.Drawing.Size(40, 174)
        Me.Fase12.ImageStream = CType(resources.GetObject("Fase12.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.Fase12.TransparentColor = System.Drawing.Color.Transparent
        '
        'Fase13
        '
        Me.Fase13.ColorDepth = System.Windows.Forms.ColorDepth.Depth24Bit
        Me.Fase13.ImageSize = New System.Drawing.Size(40, 174)
        Me.Fase13.ImageStream = CType(resources.GetObject("Fase13.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.Fase13.TransparentColor = System.Drawing.Color.Transparent
        '
        'Fase14
        '
        Me.Fase14.ColorDepth = System.Windows.Forms.ColorDepth.Depth24Bit
        Me.Fase14.ImageSize = New System.Drawing.Size(40, 174)
        Me.Fase14.ImageStream = CType(resources.GetObject("Fase14.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.Fase14.TransparentColor = System.Drawing.Color.Transparent
        '
        'Fase15
        '
        Me.Fase15.ColorDepth = System.Windows.Forms.ColorDepth.Depth24Bit
        Me.Fase15.ImageSize = New System.Drawing.Size(40, 174)
        Me.Fase15.ImageStream = CType(resources.GetObject("Fase15.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.Fase15.TransparentColor = System.Drawing.Color.Transparent
        '
        'Fase16
        '
        Me.Fase16.ColorDepth = System.Windows.Forms.ColorDepth.Depth24Bit
        Me.Fase16.ImageSize = New System.Drawing.Size(40, 174)
        Me.Fase16.ImageStream = CType(resources.GetObject("Fase16.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.Fase16.TransparentColor = System.Drawing.Color.Transparent
        '
        'Fase17
        '
        Me.Fase17.ColorDepth = System.Windows.Forms.ColorDepth.Depth24Bit
        Me.Fase17.ImageSize = New System.Drawing.Size(40, 174)
        Me.Fase17.ImageStream = CType(resources.GetObject("Fase17.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.Fase17.TransparentColor = System.Drawing.Color.Transparent
        '
        'Puntos1
        '
        Me.Puntos1.BackColor = System.Drawing.Color.Black
        Me.Puntos1.Enabled = False
        Me.Puntos1.Location = New System.Drawing.Point(400, 43)
        Me.Puntos1.Name = "Puntos1"
        Me.Puntos1.Size = New System.Drawing.Size(15, 15)
        Me.Puntos1.TabIndex = 89
        Me.Puntos1.TabStop = False
        '
        'Puntos2
        '
        Me.Puntos2.BackColor = System.Drawing.Color.Black
        Me.Puntos2.Enabled = False
        Me.Puntos2.Location = New System.Drawing.Point(384, 43)
        Me.Puntos2.Name = "Puntos2"
        Me.Puntos2.Size = New System.Drawing.Size(15, 15)
        Me.Puntos2.TabIndex = 90
        Me.Puntos2.TabStop = False
        '
        'Puntos4
        '
        Me.Puntos4.BackColor = System.Drawing.Color.Black
        Me.Puntos4.Enabled = False
        Me.Puntos4.Location = New System.Drawing.Point(352, 43)
        Me.Puntos4.Name = "Puntos4"
        Me.Puntos4.Size = New System.Drawing.Size(15, 15)
        Me.Puntos4.TabIndex = 92
        Me.Puntos4.TabStop = False
        '
        'Puntos3
        '
        Me.Puntos3.BackColor = System.Drawing.Color.Black
        Me.Puntos3.Enabled = False
        Me.Puntos3.Location = New System.Drawing.Point(368, 43)
        Me.Puntos3.Name = "Puntos3"
        Me.Puntos3.Size = New System.Drawing.Size(15, 15)
        Me.Puntos3.TabIndex = 91
        Me.Puntos3.TabStop = False
        '
        'Puntos5
        '
        Me.Puntos5.BackColor = System.Drawing.Color.Black
        Me.Puntos5.Enabled = False
        Me.Puntos5.Location = New System.Drawing.Point(336, 43)
        Me.Puntos5.Name = "Puntos5"
        Me.Puntos5.Size = New System.Drawing.Size(15, 15)
        Me.Puntos5.TabIndex = 93
        Me.Puntos5.TabStop = False
        '
        'Puntos6
        '
        Me.Puntos6.BackColor = System.Drawing.Color.Black
        Me.Puntos6.Enabled = False
        Me.Puntos6.Location = New System.Drawing.Point(320, 43)
        Me.Puntos6.Name = "Puntos6"
        Me.Puntos6.Size = New System.Drawing.Size(15, 15)
        Me.Puntos6.TabIndex = 94
        Me.Puntos6.TabStop = False
        '
        'numeros
        '
        Me.numeros.ColorDepth = System.Windows.Forms.ColorDepth.Depth16Bit
        Me.numeros.ImageSize = New System.Drawing.Size(16, 16)
        Me.numeros.ImageStream = CType(resources.GetObject("numeros.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.numeros.TransparentColor = System.Drawing.Color.Transparent
        '
        'FormJuego
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.Black
        Me.CausesValidation = False
        Me.ClientSize = New System.Drawing.Size(794, 575)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Puntos6, Me.Puntos5, Me.Puntos4, Me.Puntos3, Me.Puntos2, Me.Puntos1, Me.vida3, Me.vida2, Me.vida1, Me.PictureBox10, Me.PictureBox8, Me.PictureBox5, Me.PictureBox4, Me.PictureBox3, Me.PictureBox2, Me.interface2, Me.INTERFACE1, Me.txtobjeto, Me.y, Me.BruceEnergia, Me.SumoEnergia, Me.NinjaEnergia, Me.Decorado32, Me.Decorado31, Me.Decorado30, Me.Decorado26, Me.Decorado27, Me.Decorado28, Me.Decorado29, Me.Decorado25, Me.Decorado24, Me.Decorado23, Me.Decorado22, Me.Decorado21, Me.Decorado17, Me.Decorado18, Me.Decorado19, Me.Decorado20, Me.Decorado16, Me.Decorado15, Me.Decorado14, Me.Decorado10, Me.Decorado11, Me.Decorado12, Me.Decorado13, Me.Decorado9, Me.Decorado8, Me.Decorado7, Me.Decorado6, Me.Decorado5, Me.Decorado1, Me.Decorado2, Me.Decorado3, Me.Decorado4, Me.x, Me.PictureBox1, Me.PictureBox7, Me.PictureBox6, Me.PictureBox9})
        Me.Cursor = System.Windows.Forms.Cursors.No
        Me.Enabled = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimumSize = New System.Drawing.Size(640, 480)
        Me.Name = "FormJuego"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = "Super Bruce Pc Remake by StudioNova"
        Me.TopMost = True
        Me.TransparencyKey = System.Drawing.Color.Magenta
        Me.ResumeLayout(False)

    End Sub
#End Region


End Class
