' Wraps the Win32 display, icon and debug-output functions and defines the managed layouts they
' read and write. Callers enumerate adapters with EnumDisplayDevicesA into a DisplayDevice, list
' each adapter's modes with EnumDisplaySettings into a DeviceMode, then pass a chosen DeviceMode
' to ChangeDisplaySettingsExA. The flag enums supply the bit values these calls expect. Structure
' field order and marshalling sizes must match the native layouts exactly, or the native side
' reads the wrong offsets.
Imports System.Runtime.InteropServices

Partial Friend NotInheritable Class DisplayInterop

#Region "API Calls"

    ''' <summary>
    ''' Returns a Win32 DISP_CHANGE code, where 0 means success; hwnd and lParam are normally passed
    ''' as 0.
    ''' </summary>
    Public Declare Function ChangeDisplaySettingsExA Lib "user32.dll" (
                                 ByVal lpszDeviceName As String,
                                 ByRef lpDevMode As DeviceMode,
                                 ByVal hwnd As Integer, ByVal dwflags As DisplaySettingsFlags,
                                 ByVal lParam As Integer) As Integer

    ''' <summary>
    ''' lpDisplayDevice.Size must hold the marshalled size of DisplayDevice before the call; iDevNum
    ''' counts up from 0 until the result is [False].
    ''' </summary>
    Public Declare Function EnumDisplayDevicesA Lib "user32.dll" (
    <MarshalAs(UnmanagedType.LPStr)> ByVal lpDevice As String, ByVal iDevNum As Integer,
    ByRef lpDisplayDevice As DisplayDevice,
    ByVal dwFlags As Integer) As NativeBoolResult

    ''' <summary>
    ''' EntryPoint has no A or W suffix, so with DllImport's default Ansi character set the runtime
    ''' binds to the ANSI export, which matches DeviceMode's 32-byte strings.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="EnumDisplaySettings")>
    Public Shared Function EnumDisplaySettings(ByVal deviceName As String, ByVal modeNum As Integer,
                                               ByRef devMode As DeviceMode) As Integer
    End Function

    ' for messages
    Public Declare Sub OutputDebugStringA Lib "kernel32.dll" (
                         <MarshalAs(UnmanagedType.LPStr)> ByVal lpOutputString As String)

    ''' <summary>
    ''' Bound by export ordinal rather than by name; Unicode makes pszIconFile marshal as a UTF-16
    ''' string, and the icon handle comes back through phicon.
    ''' </summary>
    Public Declare Unicode Function ExtractShellIcon Lib "shell32.dll" _
    Alias "#62" (ByVal hInst As IntPtr, ByVal pszIconFile As String,
    ByVal iIndex As Int32, ByRef phicon As Int32) As Int32

    ''' <summary>
    ''' The returned icon handle belongs to the caller and is released with DestroyIcon.
    ''' </summary>
    Public Declare Function ExtractIconA Lib "shell32.dll" _
    (ByVal hInst As IntPtr, ByVal lpszExeFileName As String,
    ByVal nIconIndex As Integer) As Integer

    Public Declare Function DestroyIcon Lib "user32.dll" (ByVal hIcon As Integer) As Integer

#End Region

    Public Shared Sub DebugLog(message As String)
        ' The appended CRLF keeps each message on its own line in the debugger's output.
        OutputDebugStringA(message & vbCrLf)
    End Sub

    ''' <summary>
    ''' The field order follows the display variant of the native DEVMODE; the Size field must be
    ''' set before EnumDisplaySettings, and Fields marks which members ChangeDisplaySettingsExA
    ''' applies.
    ''' </summary>
    Public Structure DeviceMode
        <MarshalAs(UnmanagedType.ByValTStr, sizeconst:=32)>
        Public DeviceName As String
        <MarshalAs(UnmanagedType.U2)>
        Public SpecVersion As UShort
        <MarshalAs(UnmanagedType.U2)>
        Public DriverVersion As UShort
        <MarshalAs(UnmanagedType.U2)>
        Public Size As UShort
        <MarshalAs(UnmanagedType.U2)>
        Public DriverExtra As UShort
        <MarshalAs(UnmanagedType.U4)>
        Public Fields As DeviceModeFields
        Public Position As DevicePosition
        <MarshalAs(UnmanagedType.U4)>
        Public DisplayOrientation As UInteger
        <MarshalAs(UnmanagedType.U4)>
        Public DisplayFixedOutput As UInteger
        <MarshalAs(UnmanagedType.I2)>
        Public Color As Short
        <MarshalAs(UnmanagedType.I2)>
        Public Duplex As Short
        <MarshalAs(UnmanagedType.I2)>
        Public YResolution As Short
        <MarshalAs(UnmanagedType.I2)>
        Public TTOption As Short
        <MarshalAs(UnmanagedType.I2)>
        Public Collate As Short
        <MarshalAs(UnmanagedType.ByValTStr, sizeconst:=32)>
        Public FormName As String
        <MarshalAs(UnmanagedType.U2)>
        Public LogPixels As UShort
        <MarshalAs(UnmanagedType.U4)>
        Public BitsPerPel As UInteger
        <MarshalAs(UnmanagedType.U4)>
        Public PelsWidth As UInteger
        <MarshalAs(UnmanagedType.U4)>
        Public PelsHeight As UInteger
        <MarshalAs(UnmanagedType.U4)>
        Public DisplayFlags As UInteger
        <MarshalAs(UnmanagedType.U4)>
        Public DisplayFrequency As UInteger
        <MarshalAs(UnmanagedType.U4)>
        Public ICMMethod As UInteger
        <MarshalAs(UnmanagedType.U4)>
        Public ICMIntent As UInteger
        <MarshalAs(UnmanagedType.U4)>
        Public MediaType As UInteger
        <MarshalAs(UnmanagedType.U4)>
        Public DitherType As UInteger
        <MarshalAs(UnmanagedType.U4)>
        Public Reserved1 As UInteger
        <MarshalAs(UnmanagedType.U4)>
        Public Reserved2 As UInteger
        <MarshalAs(UnmanagedType.U4)>
        Public PanningWidth As UInteger
        <MarshalAs(UnmanagedType.U4)>
        Public PanningHeight As UInteger

        Public Overrides Function ToString() As String
            ' The placeholders are out of order on purpose, so frequency comes before depth, for
            ' example 1920x1080@60Hz BPP=32.
            Return String.Format("{0}x{1}@{3}Hz BPP={2}", PelsWidth, PelsHeight, BitsPerPel, DisplayFrequency)
        End Function

    End Structure

    ''' <summary>
    ''' DeviceName from this structure is the adapter name passed to EnumDisplaySettings and
    ''' ChangeDisplaySettingsExA.
    ''' </summary>
    Public Structure DisplayDevice
        Public Size As Integer
        <MarshalAs(UnmanagedType.ByValTStr, sizeconst:=32)>
        <VBFixedString(32)>
        Public DeviceName As String
        <MarshalAs(UnmanagedType.ByValTStr, sizeconst:=128)>
        <VBFixedString(128)>
        Public DeviceString As String
        Public StateFlags As DisplayDeviceFlags
        ' Not used
        <MarshalAs(UnmanagedType.ByValTStr, sizeconst:=128)>
        <VBFixedString(128)>
        Public DeviceID As String
        ' Not used
        <MarshalAs(UnmanagedType.ByValTStr, sizeconst:=128)>
        <VBFixedString(128)>
        Public DeviceKey As String
    End Structure

    ''' <summary>
    ''' These are bit values, tested against StateFlags with And, so one device can be primary and
    ''' attached at once.
    ''' </summary>
    Public Enum DisplayDeviceFlags As Integer
        DISPLAY_DEVICE_ATTACHED_TO_DESKTOP = 1
        DISPLAY_DEVICE_MULTI_DRIVER = 2
        DISPLAY_DEVICE_PRIMARY_DEVICE = 4
        DISPLAY_DEVICE_MIRRORING_DRIVER = 8
        DISPLAY_DEVICE_VGA_COMPATIBLE = 16
        DISPLAY_DEVICE_MODESPRUNED = 134217728
    End Enum

    ''' <summary>
    ''' ChangeDisplaySettingsExA's dwflags (Win32 CDS_ values).
    ''' </summary>
    Public Enum DisplaySettingsFlags As Integer
        ''' <summary>
        ''' CDS_TEST checks a mode without applying it; CDS_NORESET stores a change without applying
        ''' it until a later call.
        ''' </summary>
        CDS_UPDATEREGISTRY = 1
        CDS_TEST = 2
        CDS_FULLSCREEN = 4
        CDS_SET_PRIMARY = 16
        CDS_NORESET = 268435456
    End Enum

    ''' <summary>
    ''' A Win32 BOOL: 0 is false, any other value true.
    ''' </summary>
    Public Enum NativeBoolResult As Integer
        [False] = 0
        [True] = 1
    End Enum

    ''' <summary>
    ''' DEVMODE's dmFields (Win32 DM_ values): which members of the structure hold values.
    ''' </summary>
    Public Enum DeviceModeFields As Integer
        DM_POSITION = 32
        DM_BITSPERPEL = 262144
        DM_PELSWIDTH = 524288
        DM_PELSHEIGHT = 1048576
        DM_DISPLAYFREQUENCY = 4194304
    End Enum

    ''' <summary>
    ''' Gives the display's origin in desktop coordinates and is read only when DM_POSITION is set.
    ''' </summary>
    Public Structure DevicePosition
        <MarshalAs(UnmanagedType.I4)>
        Public X As Int32
        <MarshalAs(UnmanagedType.I4)>
        Public Y As Int32
    End Structure

End Class
