''' <summary>
''' Orders display modes largest first, comparing width, then height, then bits per pixel, then
''' frequency, each in descending order.
''' </summary>
Friend NotInheritable Class ModeComparer
    Implements IComparer(Of DisplayInterop.DeviceMode)

    Friend Function Compare(ByVal x As DisplayInterop.DeviceMode, ByVal y As DisplayInterop.DeviceMode) As Integer Implements IComparer(Of DisplayInterop.DeviceMode).Compare
        Dim result As Integer
        If x.PelsWidth <> y.PelsWidth Then
            ' For widths 1920 and 1280, x = 1920 gives -1, so 1920 sorts before 1280; the later
            ' fields are compared only on ties.
            result = If(x.PelsWidth > y.PelsWidth, -1, 1)
        ElseIf x.PelsHeight <> y.PelsHeight Then
            result = If(x.PelsHeight > y.PelsHeight, -1, 1)
        ElseIf x.BitsPerPel <> y.BitsPerPel Then
            result = If(x.BitsPerPel > y.BitsPerPel, -1, 1)
        ElseIf x.DisplayFrequency <> y.DisplayFrequency Then
            result = If(x.DisplayFrequency > y.DisplayFrequency, -1, 1)
        Else
            result = 0
        End If
        Return result
    End Function
End Class
