''' <summary>
''' Log box of the layout form; headers use 14 pt bold and body text 9 pt.
''' </summary>
Public NotInheritable Class StyledRichTextBox
    Inherits RichTextBox

    Private _handler As EventHandler
    Private _headerFont As New Font("", 14.0F, FontStyle.Bold)
    Private _textFont As New Font("", 9.0F)
    Private _scrollToEnd As Boolean = True
    Private _lineCount As Integer

    Public Sub WriteHeader(ByVal text As String)
        AppendStyledLine(text, _headerFont)
    End Sub

    Public Sub WriteLine(ByVal text As String)
        AppendStyledLine(text, _textFont)
    End Sub

    Private Sub AppendStyledLine(ByVal text As String, ByVal lineFont As Font)
        ' Collapsing the selection at the end first makes SelectionFont apply to the text
        ' AppendText inserts next; setting the font after appending would leave the new line in
        ' the old font.
        Me.SelectionStart = Me.TextLength
        Me.SelectionLength = 0
        Me.SelectionFont = lineFont
        Me.AppendText(text & vbLf)
        _lineCount += 1
        If _scrollToEnd Then
            ' The caret is moved back to the end so ScrollToCaret brings the newest line into
            ' view.
            Me.SelectionStart = Me.TextLength
            Me.ScrollToCaret()
        End If
    End Sub

End Class
