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

End Class
