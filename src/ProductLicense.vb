''' <summary>
''' Holds shared license state: a passed-check flag, a code, a license type and a registry of module
''' profiles. Each ModuleProfile adds itself to the shared Profiles list when it is constructed. As
''' a result, initializing ProductLicense's shared fields creates one StandAlone profile for
''' CHECK_SCREEN_LAYOUT and registers it.
''' </summary>
Public NotInheritable Class ProductLicense
    Private _moduleKind As ModuleKind
    Public Shared CheckPassed As Boolean = False
    ''' <summary>
    ''' Building this profile adds it to ModuleProfile.Profiles as a side effect, so the list has
    ''' this entry once ProductLicense's shared fields are initialized.
    ''' </summary>
    Private Shared _profile As New ModuleProfile(7, 7, 3, 3, 1, 5, 21.1, ModuleKind.CHECK_SCREEN_LAYOUT, LicenseType.StandAlone)
    Private Shared _code As String = ""
    Private Shared _licenseType As LicenseType = LicenseType.None

    Public Sub New()
    End Sub

    Private NotInheritable Class ModuleProfile
        Private _value1 As Integer
        Private _value2 As Integer
        Private _value3 As Integer
        Private _value4 As Integer
        Private _value5 As Integer
        Private _value6 As Integer
        Private _value7 As Double
        Friend [Module] As ModuleKind
        Private _license As LicenseType
        Friend Shared Profiles As New List(Of ModuleProfile)

        Public Sub New(ByVal value1 As Integer, ByVal value2 As Integer, ByVal value3 As Integer, ByVal value4 As Integer,
                       ByVal value5 As Integer, ByVal value6 As Integer, ByVal value7 As Double,
                       ByVal kind As ModuleKind, ByVal license As LicenseType)
            _value1 = value1
            _value2 = value2
            _value3 = value3
            _value4 = value4
            _value5 = value5
            _value6 = value6
            _value7 = value7
            [Module] = kind
            _license = license
            ' Profiles grows by one on every construction and does not check for duplicates, so
            ' building the same values twice gives two entries.
            Profiles.Add(Me)
        End Sub
    End Class

    ''' <summary>
    ''' The values are explicit integers, so code that stores them as numbers relies on this
    ''' numbering; for example, CHECK_SCREEN_LAYOUT is 6.
    ''' </summary>
    Public Enum ModuleKind As Integer
        FS_INSTRUCTOR = 0
        SOFT_LAUNCHER = 1
        SOFT_LAUNCHER_REMOTE_SERVER = 2
        RUDDER_STEERING_MANAGER = 3
        QUALIFICATION_TEST_STUDIO = 4
        LOCK_SESSION = 5
        CHECK_SCREEN_LAYOUT = 6
    End Enum

    Public Enum LicenseType As Integer
        None = 0
        Home = 1
        StandAlone = 2
        Commercial = 3
        Commercial_and_RFID = 4
    End Enum
End Class
