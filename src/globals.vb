''' <summary>
''' AppConstants holds one shared resource key. DrawingResources keeps shared pens, brushes and
''' fonts, and draws every ScreenRecord in ScreenRecord.All scaled into a given area, keeping the
''' desktop's proportions. Each screen is numbered in list order, shown with its description, and
''' highlighted when it is the selected record.
''' </summary>
Friend NotInheritable Class AppConstants
    Friend Shared ResourceKey As String = ""
End Class

Friend NotInheritable Class DrawingResources
    Private Shared _counter As Integer
    Private Shared ReadOnly _borderPen As New Pen(Color.Black, 4.0F)
    Private Shared ReadOnly _fillBrush As New SolidBrush(Color.Blue)
    Private Shared ReadOnly _highlightBrush As New SolidBrush(Color.LightSkyBlue)
    Private Shared _titleFont As New Font(FontFamily.GenericSansSerif, 14.0F, GraphicsUnit.Pixel)
    Private Shared _textFont As New Font(FontFamily.GenericSansSerif, 12.0F, GraphicsUnit.Pixel)
    Private Shared _margin As Single = 10.0F

    ''' <summary>
    ''' Draws ScreenRecord.All scaled into an area of the given size, keeping the desktop's proportions,
    ''' inside _margin; each screen shows its number and its description, the selected one highlighted.
    ''' </summary>
    Friend Shared Sub DrawLayout(ByVal g As Graphics, ByVal area As Size, ByVal selected As ScreenRecord)
        ' Reset on each call, so the screens are numbered from 1 in the order they appear in All.
        _counter = 0
        ' Returning early on an empty list avoids Min and Max, which throw on an empty sequence.
        If ScreenRecord.All.Count = 0 Then Return
        Dim left As Integer = ScreenRecord.All.Min(Function(r) r.X)
        Dim top As Integer = ScreenRecord.All.Min(Function(r) r.Y)
        Dim right As Integer = ScreenRecord.All.Max(Function(r) r.X + r.Width)
        Dim bottom As Integer = ScreenRecord.All.Max(Function(r) r.Y + r.Height)
        ' The smaller ratio wins so that the whole desktop fits; for an area of 420 by 220, the
        ' usable space is 400 by 200, and a 3840 by 1080 desktop gives min(0.104, 0.185) = 0.104.
        Dim scale As Single = Math.Min((area.Width - 2 * _margin) / (right - left), (area.Height - 2 * _margin) / (bottom - top))
        For Each record As ScreenRecord In ScreenRecord.All
            _counter += 1
            ' Positions are measured from the desktop's top-left corner, so a screen at X = 1920
            ' with left 0 and scale 0.104 starts at 10 + 200 = 210.
            Dim box As New RectangleF(_margin + (record.X - left) * scale, _margin + (record.Y - top) * scale,
                                      record.Width * scale, record.Height * scale)
            ' Selection is by reference, so only that same record object is highlighted; passing
            ' Nothing highlights none.
            g.FillRectangle(If(record Is selected, _highlightBrush, _fillBrush), box)
            g.DrawRectangle(_borderPen, box.X, box.Y, box.Width, box.Height)
            g.DrawString(_counter.ToString(), _titleFont, Brushes.White, box.X + 6, box.Y + 6)
            ' The description wraps inside the box, inset 6 pixels from each side and starting
            ' below the number at 26 pixels down.
            g.DrawString(record.Describe(), _textFont, Brushes.White,
                         New RectangleF(box.X + 6, box.Y + 26, box.Width - 12, box.Height - 32))
        Next
    End Sub
End Class
