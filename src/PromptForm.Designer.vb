<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class PromptForm
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents MessageLabel As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Button_Yes As Button
    Friend WithEvents Button_No As Button
    Friend WithEvents Button_Cancel As Button
    Friend WithEvents ButtonPanel As FlowLayoutPanel
    Friend WithEvents Button_OK As Button
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents NumericUpDown1 As NumericUpDown
End Class
