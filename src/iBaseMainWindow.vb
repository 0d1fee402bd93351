''' <summary>
''' A state source hands out a display state that reports enablement, exposes untyped data and
''' resets.
''' </summary>
Friend Interface IStateSource
    Function GetState() As IDisplayState
End Interface

Friend Interface IRefreshable
    Sub Refresh()
End Interface

Friend Interface IDisplayState
    Function IsEnabled() As Boolean
    Function GetData() As Object
    Sub Reset()
End Interface
