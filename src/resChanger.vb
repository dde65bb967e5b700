Imports System.Runtime.InteropServices

''' <summary>
''' Sets the display mode through ChangeDisplaySettings in user32.dll.
''' </summary>
Module resChanger

    ''' <summary>
    ''' These flags tell ChangeDisplaySettings which DEVMODE fields to read, so only width and
    ''' height change and the other display settings stay as they are.
    ''' </summary>
    Private Const DM_PELSWIDTH As Int32 = &H80000
    Private Const DM_PELSHEIGHT As Int32 = &H100000

    ''' <summary>
    ''' The field order and sizes must follow the Win32 DEVMODE layout, because the structure is
    ''' marshalled field by field; CharSet Auto matches the Auto declare so both strings have the
    ''' character width that entry point expects.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Auto)> Private Structure DEVMODE
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=32)> Public dmDeviceName As String
        Public dmSpecVersion, dmDriverVersion, dmSize, dmDriverExtra As Int16
        Public dmFields, dmPositionX, dmPositionY, dmDisplayOrientation, dmDisplayFixedOutput As Int32
        Public dmColor, dmDuplex, dmYResolution, dmTTOption, dmCollate As Int16
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=32)> Public dmFormName As String
        Public dmLogPixels As Int16
        Public dmBitsPerPel, dmPelsWidth, dmPelsHeight, dmDisplayFlags, dmDisplayFrequency As Int32
    End Structure

    Private Declare Auto Function ChangeDisplaySettings Lib "user32.dll" (ByRef lpDevMode As DEVMODE, ByVal dwFlags As Int32) As Int32

    Sub changeRes(ByVal width As Integer, ByVal height As Integer)
        Dim modo As New DEVMODE
        ' dmSize must hold the marshalled size so the API can tell which layout it was given.
        modo.dmSize = CShort(Marshal.SizeOf(modo))
        modo.dmFields = DM_PELSWIDTH Or DM_PELSHEIGHT
        modo.dmPelsWidth = width
        modo.dmPelsHeight = height
        ' Flags 0 apply the mode at once; the return code is ignored, so a rejected mode goes
        ' unnoticed.
        ChangeDisplaySettings(modo, 0)
    End Sub

End Module
