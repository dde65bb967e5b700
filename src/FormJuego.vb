' Declares the controls and game state of a Windows Forms form, as one part of a partial class.
' The controls are picture boxes, panels, image lists, labels, a timer and a font dialog. After
' them come many private counters, flags, coordinates and images. No method is declared here, so
' each field starts at its language default: False for Boolean, 0 for Short, Integer and Long, and
' Nothing for every object reference. With Option Strict Off, assignments between these Short
' fields and wider numeric types compile with implicit narrowing, so an out-of-range value fails
' at run time with an overflow rather than at compile time.
Option Strict Off
Option Explicit On 

Partial Public Class FormJuego
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents makes each control reachable from other code in the same assembly. It also
    ''' lets any method with a Handles clause on that name receive the control's events, and
    ''' reassigning the field moves those handlers to the new object.
    ''' </summary>
    Friend WithEvents vida3 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' An ImageList keeps its images in a zero-based collection, so a frame counter used as an
    ''' index must stay below the list's image count.
    ''' </summary>
    Friend WithEvents SpriteNinja As System.Windows.Forms.ImageList
    Friend WithEvents vida2 As System.Windows.Forms.PictureBox
    Friend WithEvents SpriteBruce As System.Windows.Forms.ImageList
    Friend WithEvents farolillos As System.Windows.Forms.ImageList
    Friend WithEvents SpriteSumo As System.Windows.Forms.ImageList
    Friend WithEvents Fase1 As System.Windows.Forms.ImageList
    Friend WithEvents vida1 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' The Decorado panels are Private, unlike the Friend controls around them, so only members of
    ''' this class, in any of its partial files, can reach them.
    ''' </summary>
    Private WithEvents Decorado2 As System.Windows.Forms.Panel
    Private WithEvents Decorado3 As System.Windows.Forms.Panel
    Friend WithEvents numeros As System.Windows.Forms.ImageList
    Private WithEvents Decorado4 As System.Windows.Forms.Panel
    Private WithEvents Decorado5 As System.Windows.Forms.Panel
    Private WithEvents Decorado7 As System.Windows.Forms.Panel
    Friend WithEvents Puntos6 As System.Windows.Forms.PictureBox
    Private WithEvents Decorado8 As System.Windows.Forms.Panel
    Private WithEvents Decorado6 As System.Windows.Forms.Panel
    Private WithEvents Decorado1 As System.Windows.Forms.Panel
    Friend WithEvents Puntos5 As System.Windows.Forms.PictureBox
    Private WithEvents Decorado16 As System.Windows.Forms.Panel
    Private WithEvents Decorado15 As System.Windows.Forms.Panel
    Friend WithEvents Puntos3 As System.Windows.Forms.PictureBox
    Private WithEvents Decorado14 As System.Windows.Forms.Panel
    Private WithEvents Decorado10 As System.Windows.Forms.Panel
    Private WithEvents Decorado11 As System.Windows.Forms.Panel
    Friend WithEvents Puntos4 As System.Windows.Forms.PictureBox
    Private WithEvents Decorado12 As System.Windows.Forms.Panel
    Private WithEvents Decorado13 As System.Windows.Forms.Panel
    Private WithEvents Decorado26 As System.Windows.Forms.Panel
    Private WithEvents Decorado27 As System.Windows.Forms.Panel
    Friend WithEvents Puntos2 As System.Windows.Forms.PictureBox
    Private WithEvents Decorado28 As System.Windows.Forms.Panel
    Private WithEvents Decorado25 As System.Windows.Forms.Panel
    Friend WithEvents Puntos1 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the form's UI thread, so a Tick handler can change
    ''' these controls and the private fields below without cross-thread marshalling.
    ''' </summary>
    Friend WithEvents TOBJETOS As System.Windows.Forms.Timer
    Friend WithEvents NinjaEnergia As System.Windows.Forms.PictureBox
    Friend WithEvents SumoEnergia As System.Windows.Forms.PictureBox
    Friend WithEvents y As System.Windows.Forms.Label
    Friend WithEvents x As System.Windows.Forms.Label
    Friend WithEvents txtobjeto As System.Windows.Forms.Label
    Friend WithEvents INTERFACE1 As System.Windows.Forms.PictureBox
    Friend WithEvents interface2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents BruceEnergia As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox10 As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Fase1 through Fase17 are seventeen separate fields rather than an array, so choosing one by
    ''' a number such as FASE needs an explicit branch per field instead of an index.
    ''' </summary>
    Friend WithEvents Fase2 As System.Windows.Forms.ImageList
    Friend WithEvents Fase3 As System.Windows.Forms.ImageList
    Friend WithEvents Fase4 As System.Windows.Forms.ImageList
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents Fase5 As System.Windows.Forms.ImageList
    Friend WithEvents Fase6 As System.Windows.Forms.ImageList
    Friend WithEvents Fase7 As System.Windows.Forms.ImageList
    Friend WithEvents Fase8 As System.Windows.Forms.ImageList
    Friend WithEvents Fase17 As System.Windows.Forms.ImageList
    Friend WithEvents Fase9 As System.Windows.Forms.ImageList
    Friend WithEvents Fase16 As System.Windows.Forms.ImageList
    Friend WithEvents Fase15 As System.Windows.Forms.ImageList
    Friend WithEvents Fase14 As System.Windows.Forms.ImageList
    Friend WithEvents Fase13 As System.Windows.Forms.ImageList
    Friend WithEvents Fase12 As System.Windows.Forms.ImageList
    Friend WithEvents Fase10 As System.Windows.Forms.ImageList
    Friend WithEvents Fase11 As System.Windows.Forms.ImageList

    ''' <summary>
    ''' Short holds only -32768 to 32767, and with VB's default overflow checking, incrementing past
    ''' that range throws an OverflowException rather than wrapping around.
    ''' </summary>
    Private CuentaFarolas As Short	'CONTADOR PARA BUCLES EN DESTRUCCION DE FAROLAS
    Private FASE As Short
    Private TimeObjArray As Short
    ''' <summary>
    ''' The single As Boolean clause applies to all five names in this declaration, so der, abj,
    ''' arr, izq and keyoff are each Boolean and start as False.
    ''' </summary>
    Private der, abj, arr, izq, keyoff As Boolean
    Private moveBruce As Short
    Private patada As Boolean
    Private dondeestaba As Short
    Private Lbruce As Short
    Private Tbruce As Short
    Private Lninja As Short
    Private Tninja As Short
    Private Lsumo As Short
    Private Tsumo As Short
    ''' <summary>
    ''' Each of the three names has its own As Image clause, and all three stay Nothing until
    ''' assigned, so reading one before that raises a NullReferenceException.
    ''' </summary>
    Private BruceImage As Image, NinjaImage As Image, SumoImage As Image
    ''' <summary>
    ''' zona is a 64-bit Long, unlike the Short coordinates around it, so storing it into one of
    ''' them narrows implicitly under Option Strict Off.
    ''' </summary>
    Private zona As Long
    Private GoActivo As Boolean
    Private BruceSalta As Short
    Private BruceenAire As Boolean
    Private ctObjeto As Short
    Private BruceenBarra As Boolean
    Private NinjaenAire As Boolean
    Private SumoenAire As Boolean
    Private BruceMEscalera As Short
    Private SumoMEscalera As Short
    Private MoveNinja As Short
    Private MoveSumo As Short
    Private KOsumo As Boolean
    Private bruceFlip As Boolean
    Private NinjaFlip As Boolean
    Private SumoFlip As Boolean
    Private SumoBajar As Boolean
    ''' <summary>
    ''' hostimage through HostImage32 are thirty-two separate Image fields, not an array, so a loop
    ''' cannot index them and each must be named explicitly.
    ''' </summary>
    Private hostimage As Image
    Private HostImage2 As Image
    Private HostImage3 As Image
    Private HostImage4 As Image
    Private HostImage5 As Image
    Private HostImage6 As Image
    Private HostImage7 As Image
    Private HostImage8 As Image
    Private HostImage9 As Image
    Private HostImage10 As Image
    Private HostImage11 As Image
    Private HostImage12 As Image
    Private HostImage13 As Image
    Private HostImage14 As Image
    Private HostImage15 As Image
    Private HostImage16 As Image
    Private HostImage17 As Image
    Private HostImage18 As Image
    Private HostImage19 As Image
    Private HostImage20 As Image
    Private HostImage21 As Image
    Private HostImage22 As Image
    Private HostImage23 As Image
    Private HostImage24 As Image
    Private HostImage25 As Image
    Private HostImage26 As Image
    Private HostImage27 As Image
    Private HostImage28 As Image
    Private HostImage29 As Image
    Private HostImage30 As Image
    Private HostImage31 As Image
    Private HostImage32 As Image
    Private MyControlArray As AddFarolas 'CONTROL PARA CARGAR LAS FAROLAS
    ''' <summary>
    ''' Like MyControlArray, this field holds Nothing until an instance is assigned, so members must
    ''' not be called on it before then.
    ''' </summary>
    Private MyControlArrayObjetos As ObjetosMovi
    Private TodaPantalla As Boolean
    Private punho As Boolean
    Private TempPunho As Short
    Private punhoOFF As Boolean
    Private lsumoTEMP As Short
    Private lninjaTEMP As Short
    Private KOninja As Boolean
    Private EnergyNinja As Short
    Private EnergySumo As Short
    Private EnergyBruce As Short
    Private NinjaMuerto As Boolean
    Private NinjaResucitar As Short
    Private SumoMuerto As Boolean
    Private SumoResucitar As Short
    Private TempoNinja As Short
    Private KoBruce As Boolean
    Private NinjaGolpe As Boolean
    Private BruceResucitar As Short
    Private TempoSumo As Short
    Private SumoGolpe As Boolean
    Private TempSumoFlip As Boolean
    Private FaseSalida As Short
    Private TEmpTuboEnergia As Short
    ''' <summary>
    ''' ultimospuntos is a 32-bit Integer, so it can exceed the 32767 ceiling of the Short counters
    ''' beside it.
    ''' </summary>
    Private ultimospuntos As Integer
    Private GameOver As Boolean
    Private GameOverActivo As Boolean
    Private movepatada As Short
    Private Ctatemp As Short
    Private SFASE As Short
    Private FarolasCogidas As Short
    Private objetospintados As Boolean
    Private ObjetosaPintar As Short
    Private Pestadopuente As Short
    Private ActivarFuego As Short
    ''' <summary>
    ''' One As Short clause covers all six names, so each X and Y coordinate here is a Short that
    ''' starts at 0.
    ''' </summary>
    Private BrucePosX, BrucePosY, NinjaPosX, NinjaPosY, SumoPosX, SumoPosY As Short
    ''' <summary>
    ''' Assigning one of the Fase lists to this field stores a reference to the same ImageList
    ''' object, so changes made through either name are seen through both.
    ''' </summary>
    Private ultimaFaseCargada As ImageList
    Private UltCancion As Short
    Private IniciandoJuego As Boolean
    '///////////////////////////////////////////////////////////////////////////
    '
    '            DATOS PARA LA PARTE FINAL DE LA FASE 7 (plataforma 7)
    '
    '///////////////////////////////////////////////////////////////////////////
    Private LbichoFinal As Short
    Private VidaBichoFinal As Short
    Private TbichoFinal As Short
    Private KObichofinal As Boolean
    ''' <summary>
    ''' Ltopebichofinal and Ttopebichofinal are Boolean flags, although they share the L and T
    ''' prefixes of the Short coordinate fields LbichoFinal and TbichoFinal.
    ''' </summary>
    Private Ltopebichofinal As Boolean
    Private Ttopebichofinal As Boolean
    Private miVidaExtra As Boolean
    Private BichoFinalMuerto As Boolean
    Private ContBichoFinal As Short
    '///////////////////////////////////////////////////////////////////////////
    '
    '    ANIMACION RODILLO PLATAFORMA 9  *******************************
    '
    '///////////////////////////////////////////////////////////////////////////
    Private Rodillo_EST As Boolean
    ''' <summary>
    ''' Each rodillo block pairs a Boolean _EST flag with a Short Ani counter, and both start as
    ''' False and 0.
    ''' </summary>
    Private RodilloAni As Short
    '///////////////////////////////////////////////////////////////////////////
    '                  RODILLO *******************************
    '///////////////////////////////////////////////////////////////////////////
    Private rodillo2_EST As Boolean
    Private rodillo2Ani As Short
    '///////////////////////////////////////////////////////////////////////////
    '                  RODILLO 3 Plataforma 14*******************************
    '///////////////////////////////////////////////////////////////////////////
    Private Rodillo3_EST As Boolean
    Private Rodillo3Ani As Short 'PLATAFORMA
    '///////////////////////////////////////////////////////////////////////////
    '                  RODILLO 4 Plataforma 16*******************************
    '///////////////////////////////////////////////////////////////////////////
    Private Rodillo4_EST As Boolean
    Private Rodillo4Ani As Short
    '///////////////////////////////////////////////////////////////////////////
    '                  RODILLO 5**************************
    '///////////////////////////////////////////////////////////////////////////
    Private rodillo5_EST As Boolean
    Private rodillo5Ani As Short

    ''' <summary>
    ''' Bitmap derives from Image, so corte1 and corte2 can be passed anywhere an Image is expected,
    ''' such as a PictureBox's Image property.
    ''' </summary>
    Private corte1 As Bitmap
    Private corte2 As Bitmap

    ''' <summary>
    ''' The Bitmap fields come in groups: five fuego, three laser, and two each of bichos and bola.
    ''' </summary>
    Private fuego0 As Bitmap
    Private fuego1 As Bitmap
    Private fuego2 As Bitmap
    Private fuego3 As Bitmap
    Private fuego4 As Bitmap
    Private laser1 As Bitmap
    Private laser2 As Bitmap
    Private laser3 As Bitmap
    Private bichos1 As Bitmap
    Private bichos2 As Bitmap
    Private bola1 As Bitmap
    Private bola2 As Bitmap
    ''' <summary>
    ''' cancion starts as Nothing and holds one MidiFile at a time, so assigning a new one replaces
    ''' the reference without affecting the earlier object.
    ''' </summary>
    Private cancion As MidiFile
    ''' <summary>
    ''' At class level, Dim declares a Private field, and VB keywords are case-insensitive, so the
    ''' lowercase short and boolean here are the same types as Short and Boolean above.
    ''' </summary>
    Dim TestCancion As short
    Dim HistoriaCargada as boolean 
End Class
