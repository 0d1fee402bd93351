''' <summary>
''' Declares an empty, non-inheritable class with no members.
''' </summary>
Public NotInheritable Class ScreenHelpers
End Class
