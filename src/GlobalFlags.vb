''' <summary>
''' Holds shared settings values: a settings file path, a level, and debug and trial switches.
''' </summary>
Friend NotInheritable Class GlobalFlags
    Private Shared _key As String = ""
    Friend Shared SettingsFile As String = ""
    Friend Shared Level As Integer = 1
    Friend Shared IsDebug As Boolean = False
    Friend Shared IsTrial As Boolean = False
End Class
