' Lists the display adapters Windows reports, skipping mirroring drivers, and pairs each adapter
' with the first monitor attached to it. Each pair becomes a DisplayDevice, which reads its own
' modes and current settings; the enumerator logs it and subscribes to its events. UpdateDevices
' then turns the attached devices into ScreenRecord entries in the shared ScreenRecord.All list
' and asks the layout picture box to repaint. Every device event handler only reruns UpdateDevices
' over the stored array, so all events lead to the same rebuild and redraw.
Imports System.Runtime.InteropServices
Imports System.Xml.Serialization

Partial Public NotInheritable Class DisplayDeviceEnumerator
    ''' <summary>
    ''' Holds the array most recently passed to UpdateDevices; the event handlers rebuild the
    ''' records from it rather than enumerating the hardware again.
    ''' </summary>
    Private _deviceArray As DisplayDevice()
    Private _index As Integer = 0
    Private _interval As Integer = 16
    ''' <summary>
    ''' Shared across instances but replaced in each constructor, so it holds only the devices of
    ''' the latest enumeration.
    ''' </summary>
    Private Shared s_deviceList As New List(Of DisplayDevice)()

    Friend Sub New()
        My.Forms.ScreenLayoutForm.LogBox.WriteHeader("")
        s_deviceList = New List(Of DisplayDevice)()
        Dim adapter As DisplayInterop.DisplayDevice
        adapter = New DisplayInterop.DisplayDevice()
        ' The API reads this size field to know how large the structure is, so it must be set
        ' before the first call.
        adapter.Size = Marshal.SizeOf(adapter)
        Dim index As Integer = 0
        ' Adapter indices are tried from 0 upward until the call reports no adapter; the index
        ' also advances past skipped mirroring adapters, keeping it aligned with the API's
        ' numbering.
        While DisplayInterop.EnumDisplayDevicesA(Nothing, index, adapter, 0) <> DisplayInterop.NativeBoolResult.False
            ' An adapter whose flags include the mirroring bit is skipped, whatever other bits are set.
            If (adapter.StateFlags And DisplayInterop.DisplayDeviceFlags.DISPLAY_DEVICE_MIRRORING_DRIVER) = 0 Then
                Dim monitor As DisplayInterop.DisplayDevice
                monitor = New DisplayInterop.DisplayDevice()
                monitor.Size = Marshal.SizeOf(monitor)
                ' Calling with the adapter's name and index 0 asks for the first monitor attached
                ' to that adapter; the return value is not checked here.
                DisplayInterop.EnumDisplayDevicesA(adapter.DeviceName, 0, monitor, 0)
                ' The DisplayDevice constructor runs UpdateModes, so the log line written next
                ' already contains the current mode, position and mode count.
                Dim device As New DisplayDevice(adapter, monitor)
                My.Forms.ScreenLayoutForm.LogBox.WriteLine(device.GetDescription())
                s_deviceList.Add(device)
                AddHandler device.Changed, AddressOf OnDeviceChanged
                AddHandler device.Refreshed, AddressOf OnDeviceRefreshed
                AddHandler device.ResetRequested, AddressOf OnDeviceReset
                AddHandler device.CheckRequested, AddressOf OnDeviceChecked
                AddHandler device.Tick, AddressOf OnDeviceTick
                AddHandler device.Completed, AddressOf OnDeviceCompleted
                AddHandler device.StateChanged, AddressOf OnDeviceStateChanged
            End If
            index += 1
        End While
        ' The list is passed as an array snapshot; later handlers reuse this same array through
        ' _deviceArray.
        Me.UpdateDevices(s_deviceList.ToArray())
    End Sub

    ''' <summary>
    ''' Replaces ScreenRecord.All with one record per attached device and has the layout repainted.
    ''' </summary>
    Private Sub UpdateDevices(ByVal devices As DisplayDevice())
        _deviceArray = devices
        ' Must be cleared first, because each new ScreenRecord adds itself to All; without this,
        ' every update would append another copy of each screen.
        ScreenRecord.All.Clear()
        For Each device As DisplayDevice In devices
            ' Detached devices stay in the array but get no record, so they are not drawn.
            If device.Attached Then
                ' The record is not kept in a local afterwards; its constructor has already added
                ' it to ScreenRecord.All.
                Dim record As New ScreenRecord(device.Position.X, device.Position.Y, device.ScreenSize.Width,
                                               device.ScreenSize.Height, device.DeviceName, device.Primary, device.MonitorName)
            End If
        Next
        ' Invalidate only schedules a repaint, so the new records appear on the next paint of the
        ' picture box.
        My.Forms.ScreenLayoutForm.PictureBox1.Invalidate()
    End Sub

    ''' <summary>
    ''' The sender and arguments are ignored: whichever device raised the event, every attached
    ''' device's record is rebuilt.
    ''' </summary>
    Private Sub OnDeviceChanged(ByVal sender As Object, ByVal e As EventArgs)
        UpdateDevices(_deviceArray)
    End Sub

    Private Sub OnDeviceRefreshed(ByVal sender As Object, ByVal e As EventArgs)
        UpdateDevices(_deviceArray)
    End Sub

    Private Sub OnDeviceReset(ByVal sender As Object, ByVal e As EventArgs)
        UpdateDevices(_deviceArray)
    End Sub

    Private Sub OnDeviceChecked(ByVal sender As Object, ByVal e As EventArgs)
        UpdateDevices(_deviceArray)
    End Sub

    Private Sub OnDeviceTick(ByVal sender As Object, ByVal e As EventArgs)
        UpdateDevices(_deviceArray)
    End Sub

    Private Sub OnDeviceCompleted(ByVal sender As Object, ByVal e As EventArgs)
        UpdateDevices(_deviceArray)
    End Sub

    Private Sub OnDeviceStateChanged(ByVal sender As Object, ByVal e As EventArgs)
        UpdateDevices(_deviceArray)
    End Sub

    Partial Public NotInheritable Class DisplayDevice
        Inherits Check_screen_Layout.ContractBase(Of DisplayDevice)

        ''' <summary>
        ''' These element names control how ContractBase.ToXml writes the public fields and how
        ''' FromXml maps them back, so renaming one changes the XML format.
        ''' </summary>
        <XmlElement("Name")>
        Public DeviceName As String
        <XmlElement("AdapterName")>
        Public AdapterName As String
        <XmlElement("MonitorName")>
        Public MonitorName As String
        <XmlElement("Flags")>
        Public Flags As Integer
        <XmlElement("Size")>
        Public ScreenSize As Size
        <XmlElement("BitsPerPixel")>
        Public BitsPerPixel As Integer
        <XmlElement("Frequency")>
        Public Frequency As Integer
        <XmlElement("Location")>
        Public Position As Point
        <XmlElement("Attached")>
        Public Attached As Boolean
        <XmlElement("Primary")>
        Public Primary As Boolean
        ''' <summary>
        ''' Filled by UpdateModes with the device's modes, largest first.
        ''' </summary>
        <XmlIgnore>
        Private _modes As Check_screen_Layout.Mode()

        Public Event Completed As DisplayCompleteHandler
        Public Event Refreshed As DisplayRefreshHandler
        Public Event ResetRequested As DisplayResetHandler
        Public Event CheckRequested As DisplayCheckHandler
        Public Event Changed As DisplayEventHandler
        Public Event Tick As DisplayTickHandler
        Public Event StateChanged As DisplayStateHandler

        ''' <summary>
        ''' XmlSerializer needs a public parameterless constructor to create instances in FromXml;
        ''' an instance made this way has no modes until UpdateModes runs.
        ''' </summary>
        Public Sub New()
        End Sub

        Friend Sub New(ByVal adapter As DisplayInterop.DisplayDevice, ByVal monitor As DisplayInterop.DisplayDevice)
            DeviceName = adapter.DeviceName
            AdapterName = adapter.DeviceString
            MonitorName = If(monitor.DeviceString = String.Empty, "", monitor.DeviceString)
            SetFlags(adapter.StateFlags)
            ' UpdateModes queries the API by DeviceName, so DeviceName must be set before this
            ' call.
            UpdateModes()
        End Sub

        ''' <summary>
        ''' Sets Flags, and Attached and Primary from their bits.
        ''' </summary>
        Friend Sub SetFlags(ByVal stateFlags As DisplayInterop.DisplayDeviceFlags)
            ' Attached and Primary are each true when their own bit is set; for example, flags
            ' holding both the attached and the primary bits make both true.
            Flags = stateFlags
            Attached = (stateFlags And DisplayInterop.DisplayDeviceFlags.DISPLAY_DEVICE_ATTACHED_TO_DESKTOP) <> 0
            Primary = (stateFlags And DisplayInterop.DisplayDeviceFlags.DISPLAY_DEVICE_PRIMARY_DEVICE) <> 0
        End Sub

        ''' <summary>
        ''' Reads the device's modes, sorted by ModeComparer, then its current mode and position.
        ''' </summary>
        Public Sub UpdateModes()
            Dim settings As New DisplayInterop.DeviceMode()
            ' The API reads this size field to tell which version of the structure it was given.
            settings.Size = CUShort(Marshal.SizeOf(settings))
            Dim found As New List(Of DisplayInterop.DeviceMode)()
            Dim modeNumber As Integer = 0
            ' Mode numbers are tried from 0 upward until the call returns 0, collecting every mode
            ' the device reports.
            While DisplayInterop.EnumDisplaySettings(DeviceName, modeNumber, settings) <> 0
                found.Add(settings)
                modeNumber += 1
            End While
            ' The sort puts the widest modes first and breaks ties by height, bits per pixel and
            ' then frequency, each in descending order.
            found.Sort(New ModeComparer())
            _modes = found.ConvertAll(Function(m) New Check_screen_Layout.Mode(m)).ToArray()
            Dim current As New DisplayInterop.DeviceMode()
            current.Size = settings.Size
            ' Mode number -1 asks the API for the current settings rather than a listed mode.
            DisplayInterop.EnumDisplaySettings(DeviceName, -1, current)
            ScreenSize = New Size(CInt(current.PelsWidth), CInt(current.PelsHeight))
            BitsPerPixel = CInt(current.BitsPerPel)
            Frequency = CInt(current.DisplayFrequency)
            ' This is the device's place on the virtual desktop; UpdateDevices uses it as the
            ' record's X and Y.
            Position = New Point(current.Position.X, current.Position.Y)
        End Sub

        ''' <summary>
        ''' The device's log line; the current mode is written as DeviceMode.ToString writes one.
        ''' </summary>
        Public Function GetDescription() As String
            ' A temporary DeviceMode is built from the stored fields only so that its ToString
            ' formats the current mode.
            Dim current As New DisplayInterop.DeviceMode With {
                .PelsWidth = CUInt(ScreenSize.Width), .PelsHeight = CUInt(ScreenSize.Height),
                .BitsPerPel = CUInt(BitsPerPixel), .DisplayFrequency = CUInt(Frequency)}
            ' For example, a primary device with 42 modes at the origin gives "name | adapter |
            ' monitor | mode at 0,0 | primary | 42 modes"; this needs _modes to have been filled
            ' by UpdateModes.
            Return String.Format("{0} | {1} | {2} | {3} at {4},{5} | {6} | {7} modes", DeviceName, AdapterName, MonitorName,
                                 current, Position.X, Position.Y, If(Primary, "primary", "secondary"), _modes.Length)
        End Function

        ''' <summary>
        ''' All seven delegates share the same signature, so one handler shape fits every event.
        ''' </summary>
        Public Delegate Sub DisplayEventHandler(ByVal sender As Object, ByVal e As EventArgs)
        Public Delegate Sub DisplayRefreshHandler(ByVal sender As Object, ByVal e As EventArgs)
        Public Delegate Sub DisplayResetHandler(ByVal sender As Object, ByVal e As EventArgs)
        Public Delegate Sub DisplayTickHandler(ByVal sender As Object, ByVal e As EventArgs)
        Public Delegate Sub DisplayCheckHandler(ByVal sender As Object, ByVal e As EventArgs)
        Public Delegate Sub DisplayCompleteHandler(ByVal sender As Object, ByVal e As EventArgs)
        Public Delegate Sub DisplayStateHandler(ByVal sender As Object, ByVal e As EventArgs)
    End Class
End Class
