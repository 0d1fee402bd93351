Friend NotInheritable Class AppConstants
    Friend Shared ResourceKey As String = ""
End Class

''' <summary>
''' These fonts use GraphicsUnit.Pixel, so 14 and 12 are pixel heights and don't follow the system
''' font scaling.
''' </summary>
Friend NotInheritable Class DrawingResources
    Private Shared _counter As Integer
    Private Shared ReadOnly _borderPen As New Pen(Color.Black, 4.0F)
    Private Shared ReadOnly _fillBrush As New SolidBrush(Color.Blue)
    Private Shared ReadOnly _highlightBrush As New SolidBrush(Color.LightSkyBlue)
    Private Shared _titleFont As New Font(FontFamily.GenericSansSerif, 14.0F, GraphicsUnit.Pixel)
    Private Shared _textFont As New Font(FontFamily.GenericSansSerif, 12.0F, GraphicsUnit.Pixel)
    Private Shared _margin As Single = 10.0F
End Class
