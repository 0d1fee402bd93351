Partial Public NotInheritable Class ScreenLayoutForm

    Private _screenIndex As Integer = 0
    Private _targetControl As Control = PictureBox1
    Private _refreshTimer As System.Timers.Timer
    Private ReadOnly _timerInterval As Integer = 1000
    Private _countdownTimer As System.Timers.Timer
    Private _countdown As Integer = 5
    Private _selectedScreen As ScreenRecord

    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub OnResize(ByVal e As EventArgs)
        MyBase.OnResize(e)
        ' Invalidate(True) also repaints child controls, so the drawn layout follows the new size.
        Me.Invalidate(True)
    End Sub

    Private Sub ScreenLayoutForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim enumerator As New DisplayDeviceEnumerator()
    End Sub

    Private Sub PictureBox1_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles PictureBox1.Paint
        DrawingResources.DrawLayout(e.Graphics, PictureBox1.ClientSize)
    End Sub

End Class
