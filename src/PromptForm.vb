' Form built by InitializeComponent that PromptDialog configures for both of its prompt layouts.
Partial Friend NotInheritable Class PromptForm

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
