' Holds one screen's rectangle on the desktop together with its name, description and primary
' flag. Every constructed record appends itself to the shared All list, which
' DrawingResources.DrawLayout draws. A record is built either from device values or from an
' XElement's attributes.
Partial Friend NotInheritable Class ScreenRecord
    Friend X As Integer
    Friend Y As Integer
    Friend Width As Integer
    Friend Height As Integer
    Friend Bounds As Rectangle
    Private _deviceName As String
    Friend Description As String
    Friend IsPrimary As Boolean
    Friend Shared All As New List(Of ScreenRecord)

    Friend Sub New(ByVal left As Integer, ByVal top As Integer, ByVal screenWidth As Integer, ByVal screenHeight As Integer,
                   ByVal deviceName As String, ByVal primary As Boolean, Optional ByVal text As String = "")
        X = left
        Y = top
        Width = screenWidth
        Height = screenHeight
        _deviceName = deviceName
        IsPrimary = primary
        Description = text
        ' Each record adds itself to the shared All list; this class never clears it:
        ' DisplayDeviceEnumerator.UpdateDevices does before each enumeration adds its records.
        All.Add(Me)
    End Sub

    ''' <summary>
    ''' Fills each field from an attribute, converting with CInt and CBool; like the other
    ''' constructor it adds itself to All, and it also writes Describe to the log.
    ''' </summary>
    Public Sub New(ByVal element As XElement)
        X = CInt(element.Attribute("").Value)
        Y = CInt(element.Attribute("").Value)
        Width = CInt(element.Attribute("").Value)
        Height = CInt(element.Attribute("").Value)
        _deviceName = element.Attribute("").Value
        IsPrimary = CBool(element.Attribute("").Value)
        Description = element.Attribute("").Value
        All.Add(Me)
        My.Forms.ScreenLayoutForm.LogBox.WriteLine("" & Describe())
    End Sub

    ''' <summary>
    ''' With device name "D1" and description "M", a 1920 by 1080 primary screen at the origin gives
    ''' "D1 M: 1920x1080 at 0,0, primary".
    ''' </summary>
    Friend Function Describe() As String
        Return String.Format("{0} {1}: {2}x{3} at {4},{5}, {6}", _deviceName, Description, Width, Height, X, Y,
                             If(IsPrimary, "primary", "secondary"))
    End Function
End Class
