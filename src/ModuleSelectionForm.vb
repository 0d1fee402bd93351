' Form that holds the chosen module, which defaults to CHECK_SCREEN_LAYOUT, and whether it is
' shown at start.
Partial Public NotInheritable Class ModuleSelectionForm

    Private _moduleText As String = ""
    Friend ModuleChoice As ProductLicense.ModuleKind = ProductLicense.ModuleKind.CHECK_SCREEN_LAYOUT
    Friend ShowOnStart As Boolean = True

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
