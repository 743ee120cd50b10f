' Wraps the user32 display-mode API to list a screen's modes and to switch the display to a
' requested mode. Each enumerating function asks EnumDisplaySettings for mode 0, 1, 2 and so on
' until it returns False, each time into the shared DM structure. Each distinct value is kept as a
' string in first-seen order. ChangeResolution starts from the current mode, overwrites size,
' depth and frequency, checks the result with CDS_TEST and applies it only when that check
' succeeds. The Info_ fields are shared with Form2, which fills them from a selected mode line.
Imports System
Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Imports System.Drawing.Font

Module Show_Update_Display
    ''' <summary>
    ''' GetSizes_Bits_Hertz sets these to its label prefixes; Form2 then replaces them with bare
    ''' values such as 800x600, 60 and 32 parsed from a list line.
    ''' </summary>
    Public Info_Auflösung As String
    Public Info_HzFrequenz As String
    Public Info_Farbtiefe As String

    ''' <summary>
    ''' Inhaltet alle Informationen die dafür benötigt werden, damit das ausgewählte Display gewechselt/angewendet/gesetzt werden kann.
    ''' Wird auch für den enummierenden Überblick über das Gerät benötigt.
    ''' </summary>
    ''' <remarks></remarks>
    <StructLayout(LayoutKind.Sequential)> Public Structure DEVMODEA
        ''' <summary>
        ''' Sequential layout marshals the fields in declaration order with ANSI strings, so the
        ''' order, types and 32-character name buffers must match the native DEVMODEA that the
        ''' A-suffixed functions expect.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=32)> Public dmDeviceName As String
        Public dmSpecVersion As Short
        Public dmDriverVersion As Short
        ''' <summary>
        ''' The API reads this to learn the structure's size; every function here sets it from
        ''' Marshal.SizeOf before calling.
        ''' </summary>
        Public dmSize As UShort
        Public dmDriverExtra As Short
        Public dmFields As UInteger
        Public dmOrientation As Short
        Public dmPaperSize As Short
        Public dmPaperLength As Short
        Public dmPaperWidth As Short
        Public dmScale As Short
        Public dmCopies As Short
        Public dmDefaultSource As Short
        Public dmPrintQuality As Short
        Public dmColor As Short
        Public dmDuplex As Short
        Public dmYResolution As Short
        Public dmTTOption As Short
        Public dmCollate As Short
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=32)> Public dmFormName As String
        Public dmLogPixels As Short
        ''' <summary>
        ''' Colour depth, size and refresh rate are the members the enumeration and the mode change
        ''' work with; the printer members above are never read or set here but still hold their
        ''' place in the layout.
        ''' </summary>
        Public dmBitsPerPel As Int32
        Public dmPelsWidth As UInteger
        Public dmPelsHeight As UInteger
        Public dmDisplayFlags As Int32
        Public dmDisplayFrequency As Int32
        Public dmICMMethod As Int32
        Public dmICMIntent As Int32
        Public dmMediaType As Int32
        Public dmDitherType As Int32
        Public dmReserved1 As Int32
        Public dmReserved2 As Int32
        Public dmPanningWidth As Int32
        Public dmPanningHeight As Int32
        Public dmPositionX As Int32
        Public dmPositionY As Int32
    End Structure
    ''' <summary>
    ''' Return codes of ChangeDisplaySettings; ChangeResolution compares its results against them.
    ''' </summary>
    Public Enum Para_DisplayStatus
        DISP_CHANGE_SUCCESSFUL = 0
        DISP_CHANGE_RESTART = 1
        DISP_CHANGE_FAILED = -1
        DISP_CHANGE_BADMODE = -2
        DISP_CHANGE_NOTUPDATED = -3
        DISP_CHANGE_BADFLAGS = -4
        DISP_CHANGE_BADPARAM = -5
        DISP_CHANGE_BADDUALVIEW = -6
    End Enum
    ''' <summary>
    ''' Bit flags for dmFields, combined with Or to tell the API which members of DM to use.
    ''' </summary>
    Public Enum Para_DM
        'mit einem M vorn weil enum DM löst .net h nicht auf
        DM_POSITION = &H20
        DM_BITSPERPEL = &H40000
        DM_PELSWIDTH = &H80000
        DM_PELSHEIGHT = &H100000
        DM_DISPLAYFLAGS = &H200000
        DM_DISPLAYFREQUENCY = &H400000
    End Enum
    ''' <summary>
    ''' Flags for the dwflags argument of ChangeDisplaySettings; ChangeResolution uses CDS_TEST to
    ''' check a mode and CDS_UPDATEREGISTRY to apply and store it.
    ''' </summary>
    Public Enum Para_CDSFlags
        CDS_NONE = 0
        CDS_UPDATEREGISTRY = 1
        CDS_TEST = &H2
        CDS_FULLSCREEN = 4
        CDS_GLOBAL = 8
        CDS_SET_PRIMARY = &H10
        CDS_VIDEOPARAMETERS = &H20
        CDS_ENABLE_UNSAFE_MODES = &H100
        CDS_DISABLE_UNSAFE_MODES = &H200
        CDS_NORESET = &H10000000
        CDS_RESET_EX = &H20000000
        CDS_RESET = &H40000000
        CDS_NULL = &H80000000
    End Enum
    Public Enum Para_Enum
        ''' <summary>
        ''' As Integer literals these are -1 and -2, the special mode numbers that make
        ''' EnumDisplaySettings return the current or the stored settings instead of a numbered
        ''' mode.
        ''' </summary>
        ENUM_CURRENT_SETTINGS = &HFFFFFFFF
        ENUM_REGISTRY_SETTINGS = &HFFFFFFFE
    End Enum
    ''' <summary>
    ''' Shared buffer for every API call in this module; each function overwrites it, so its
    ''' contents after a call belong to whichever function ran last.
    ''' </summary>
    Public DM As DEVMODEA
    Private Declare Function EnumDisplayDevices Lib "user32.dll" (ByVal lpDevice As String, ByVal iDevNum As UInt32, ByRef lpDisplayDevice As DISPLAY_DEVICE, ByVal dwFlags As UInt32) As Boolean
    ''' <summary>
    ''' The ANSI entry point is paired with LPStr marshalling and the ANSI DEVMODEA layout.
    ''' </summary>
    Public Declare Function EnumDisplaySettings Lib "user32.dll" Alias "EnumDisplaySettingsA" (<MarshalAs(UnmanagedType.LPStr)> ByVal deviceName As String, ByVal modeNum As Int32, ByRef devMode As DEVMODEA) As Boolean
    Public Declare Function ChangeDisplaySettings Lib "User32.dll" Alias "ChangeDisplaySettingsA" (ByRef lpDevMode As DEVMODEA, <MarshalAs(UnmanagedType.U4)> ByVal dwflags As UInteger) As <MarshalAs(UnmanagedType.I4)> Int32
    Public Declare Function GetDC Lib "user32.dll" (ByVal hwnd As Integer) As Integer
    Public Declare Function GetDeviceCaps Lib "gdi32.dll" (ByVal hdc As IntPtr, ByVal nIndex As Integer) As Integer   'Alternative: System.Drawing.Graphics.GetHdc.ToInt32
    Private Structure DISPLAY_DEVICE
        Public cb As Int32
        Public DeviceName As String
        Public DeviceString As String
        Public StateFlags As UInt32
        Public DeviceID As String
        Public DeviceKey As String
    End Structure
    Public Structure POINTL
        Public x As Int32
        Public y As Int32
    End Structure



    ''' <summary>
    ''' An empty device name means the primary screen; modes 1280x1024, 1024x768 and 1280x1024 again
    ''' give {"1280x1024", "1024x768"}.
    ''' </summary>
    Public Function GetSizes(Optional gDeviceName As String = "") As String()
        If gDeviceName = "" Then gDeviceName = Screen.PrimaryScreen.DeviceName
        Dim strList As New List(Of String)
        Dim strListBack As New List(Of String)
        Dim DeviceMode As Integer = 0
        strList.Clear()
        strListBack.Clear()
        DeviceMode = 0
        DM.dmFields = Para_DM.DM_PELSWIDTH Or Para_DM.DM_PELSHEIGHT
        DM.dmSize = Marshal.SizeOf(GetType(DEVMODEA))
        ' Mode numbers start at 0 and rise by one; the first number the API rejects ends the loop,
        ' so a device name it does not know yields an empty array.
        Do While EnumDisplaySettings(gDeviceName, DeviceMode, DM)
            Dim str As String() = {CStr(DM.dmPelsWidth), CStr(DM.dmPelsHeight)}
            If Not strList.Contains(str(0) + "x" + str(1)) Then  'Nur andere Auflösungen werden angezeigt.
                strList.Add(str(0) + "x" + str(1))
            End If
            DeviceMode += 1
        Loop
        ' The check above already skips a size seen before (800x600 at 60 Hz and at 75 Hz give one
        ' "800x600"), so this copy keeps strList's first-seen order as it is.
        For i = 0 To strList.Count - 1
            If strListBack.Contains(strList(i)) = False Then
                strListBack.Add(strList(i))
            End If
        Next
        Return strListBack.ToArray
    End Function
    ''' <summary>
    ''' Same enumeration as GetSizes, keeping each distinct colour depth once; modes at 32, 32 and
    ''' 16 bits give {"32", "16"}.
    ''' </summary>
    Public Function GetBits(Optional gDeviceName As String = "") As String()
        If gDeviceName = "" Then gDeviceName = Screen.PrimaryScreen.DeviceName
        Dim strList As New List(Of String)
        Dim DeviceMode As Integer = 0
        DM.dmFields = Para_DM.DM_PELSWIDTH Or Para_DM.DM_PELSHEIGHT
        DM.dmSize = Marshal.SizeOf(GetType(DEVMODEA))
        Do While EnumDisplaySettings(gDeviceName, DeviceMode, DM)
            Dim str As String = CStr(DM.dmBitsPerPel)
            If Not strList.Contains(str) Then
                strList.Add(str)
            End If
            DeviceMode += 1
        Loop
        Return strList.ToArray
    End Function
    ''' <summary>
    ''' Same enumeration, keeping each distinct refresh rate once in the order the driver lists
    ''' them.
    ''' </summary>
    Public Function GetHertz(Optional gDeviceName As String = "") As String()
        If gDeviceName = "" Then gDeviceName = Screen.PrimaryScreen.DeviceName
        Dim strList As New List(Of String)
        Dim DeviceMode As Integer = 0
        DM.dmFields = Para_DM.DM_PELSWIDTH Or Para_DM.DM_PELSHEIGHT
        DM.dmSize = Marshal.SizeOf(GetType(DEVMODEA))
        Do While EnumDisplaySettings(gDeviceName, DeviceMode, DM)
            Dim str As String = CStr(DM.dmDisplayFrequency)
            If Not strList.Contains(str) Then
                strList.Add(str)
            End If
            DeviceMode += 1
        Loop
        Return strList.ToArray
    End Function

    ''' <summary>
    ''' Whatever devName is passed, it is replaced below with the primary screen's device name, so
    ''' every call lists that screen.
    ''' </summary>
    Public Function GetSizes_Bits_Hertz(Optional devName As String = "") As String()
        Dim AuflösungInfo As String
        Dim HzInfo As String
        Dim FarbtiefeInfo As String
        AuflösungInfo = "Auflösung: "
        ' The eight leading spaces in these two labels fix where Form2 finds the frequency and
        ' depth after splitting a line.
        HzInfo = "        Hz-Frequenz: "
        FarbtiefeInfo = "        Farbtiefe: "
        ' Writing the prefixes here overwrites any values Form2 stored from an earlier selection.
        Info_Auflösung = AuflösungInfo
        Info_HzFrequenz = HzInfo
        Info_Farbtiefe = FarbtiefeInfo
        devName = Screen.PrimaryScreen.DeviceName 'Boot/Aktueller Screen
        Dim strList As New List(Of String)
        Dim DeviceMode As Integer = 0
        DM.dmFields = Para_DM.DM_PELSWIDTH Or Para_DM.DM_PELSHEIGHT
        DM.dmSize = Marshal.SizeOf(GetType(DEVMODEA))
        Do While Show_Update_Display.EnumDisplaySettings(devName, DeviceMode, DM)
            Dim strX As String() = {CStr(DM.dmPelsWidth), CStr(DM.dmPelsHeight)}
            Dim strHz, strFarbtiefe As String
            strHz = CStr(DM.dmDisplayFrequency)
            strFarbtiefe = CStr(DM.dmBitsPerPel)
            ' Duplicates are judged on the whole line, so modes that agree in size, frequency and
            ' depth but differ in other DEVMODEA members appear once.
            If strList.Contains(AuflösungInfo + strX(0) + "x" + strX(1) + HzInfo + strHz + FarbtiefeInfo + strFarbtiefe) = False Then
                strList.Add(AuflösungInfo + strX(0) + "x" + strX(1) + HzInfo + strHz + FarbtiefeInfo + strFarbtiefe)
            End If
            DeviceMode += 1
        Loop
        Return strList.ToArray
    End Function

    ''' <summary>
    ''' Der Rohe Versuch, (Windows) Bildschirmauflösungen zu ändern, wenn das kompatible Display in Frage kommt.
    ''' </summary>
    ''' <param name="Display">Zielscreen/Monitorauswahl, nicht zwingend nötig!</param>
    ''' <param name="ResWidth">Frame/Breite untergrund der Auflösung</param>
    ''' <param name="ResHeight">Frame/Höhe untergrund der Auflösung</param>
    ''' <param name="Bits">Farbtiefe</param>
    ''' <param name="Frequenz">Bildaktive Performance</param>
    ''' <remarks></remarks>
    Sub ChangeResolution(Display As UInt16, ResWidth As UInt32, ResHeight As UInt32, Optional Bits As UInt16 = Nothing, Optional Frequenz As UInt16 = Nothing)
        Dim lResult As Integer
        Dim lresult2 As Integer
        ' dmSize must be set before the first call; the Integer from Marshal.SizeOf is narrowed to
        ' UShort.
        DM.dmSize = CUShort(Marshal.SizeOf(DM))
        ' Passing Nothing as device name makes the API use the current display device; starting
        ' from its current settings keeps the members not changed below at their present values.
        If EnumDisplaySettings(Nothing, Para_Enum.ENUM_CURRENT_SETTINGS, DM) Then
            ' New Char(31) holds 32 elements, so each name becomes 32 NUL characters, filling the
            ' 32-character buffers.
            DM.dmDeviceName = New [String](New [Char](31) {})
            DM.dmFormName = New [String](New [Char](31) {})
            DM.dmDisplayFlags = Display 'Not named in dmFields, so the driver keeps the current grayscale/interlace flags
            DM.dmPelsWidth = ResWidth '1920
            DM.dmPelsHeight = ResHeight '1200
            ' Bits and Frequenz are 0 when omitted, and that 0 is still sent because dmFields
            ' below names both members.
            DM.dmBitsPerPel = Bits '32
            DM.dmDisplayFrequency = Frequenz '60

            ' Only these four members are taken from DM by ChangeDisplaySettings.
            DM.dmFields = Para_DM.DM_PELSWIDTH Or Para_DM.DM_PELSHEIGHT Or Para_DM.DM_BITSPERPEL Or Para_DM.DM_DISPLAYFREQUENCY
            ' The CDS_TEST call only checks whether the mode can be set; the second call, made
            ' only after DISP_CHANGE_SUCCESSFUL, switches the mode and stores it in the registry.
            lResult = ChangeDisplaySettings(DM, Para_CDSFlags.CDS_TEST)
            Select Case lResult
                Case = Para_DisplayStatus.DISP_CHANGE_SUCCESSFUL
                    lresult2 = ChangeDisplaySettings(DM, Para_CDSFlags.CDS_UPDATEREGISTRY)
                    Select Case lresult2

                        Case = Para_DisplayStatus.DISP_CHANGE_SUCCESSFUL

                        Case = Para_DisplayStatus.DISP_CHANGE_RESTART
                        ' &H80000000 is Integer.MinValue in VB, so only that exact result shows
                        ' the message; a restart request or any other code passes silently.
                        Case &H80000000
                            MsgBox("Unbekannter Fehler!", MsgBoxStyle.Critical, "Fehler:")
                        Case Else

                    End Select
                ' These codes leave through Exit Sub and skip the reset of DM below, so DM keeps
                ' the requested mode; DISP_CHANGE_NOTUPDATED and unlisted codes fall through to
                ' the reset.
                Case = Para_DisplayStatus.DISP_CHANGE_FAILED
                    Exit Sub
                Case = Para_DisplayStatus.DISP_CHANGE_RESTART
                    Exit Sub
                Case = Para_DisplayStatus.DISP_CHANGE_BADMODE
                    Exit Sub
                Case = Para_DisplayStatus.DISP_CHANGE_BADFLAGS
                    Exit Sub
                Case = Para_DisplayStatus.DISP_CHANGE_BADPARAM
                    Exit Sub
                Case = Para_DisplayStatus.DISP_CHANGE_BADDUALVIEW
                    Exit Sub

            End Select
        End If
        ResWidth = Nothing
        ResHeight = Nothing
        Bits = Nothing
        Frequenz = Nothing
        lResult = Nothing
        lresult2 = Nothing
        ' DM auf zurücksetzen um die Struktur wieder voll verfügbar zu haben
        ' 'DM.dmFields' mus auf Null gesetzt werden, um es an DisplaySettingsEx weiterzugeben
        DM = Nothing
        DM.dmDeviceName = Nothing
        DM.dmFormName = Nothing
        DM.dmDisplayFlags = Nothing
        DM.dmPelsWidth = Nothing
        DM.dmPelsHeight = Nothing
        DM.dmBitsPerPel = Nothing
        DM.dmDisplayFrequency = Nothing
        DM.dmFields = Nothing
    End Sub

End Module
