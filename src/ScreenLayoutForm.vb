Partial Public NotInheritable Class ScreenLayoutForm

    ''' <summary>
    ''' Position in ScreenRecord.All of the screen that Button2 last selected; it wraps to zero
    ''' after the last entry.
    ''' </summary>
    Private _screenIndex As Integer = 0
    Private _targetControl As Control
    Private _refreshTimer As System.Timers.Timer
    Private ReadOnly _timerInterval As Integer = 1000
    Private _countdownTimer As System.Timers.Timer
    Private _countdown As Integer = 5
    Private _selectedScreen As ScreenRecord

    Public Sub New()
        InitializeComponent()
        ' Set here, not in the field's initializer, which runs before InitializeComponent creates PictureBox1.
        _targetControl = PictureBox1
        ' SynchronizingObject raises Elapsed on the form's UI thread, so the handler can touch
        ' controls; the timer stays off until CheckBox1 enables it.
        _refreshTimer = New System.Timers.Timer(_timerInterval) With {.SynchronizingObject = Me}
        AddHandler _refreshTimer.Elapsed, AddressOf Button1_Click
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
        ' _selectedScreen is Nothing until Button2 is first clicked, so DrawLayout receives
        ' Nothing on early paints.
        DrawingResources.DrawLayout(e.Graphics, PictureBox1.ClientSize, _selectedScreen)
    End Sub

    ''' <summary>
    ''' Enumerates the displays again; also the context menu's Refresh and each tick of _refreshTimer.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click, ToolStripMenuItem1.Click
        Dim enumerator As New DisplayDeviceEnumerator()
    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button2.Click
        ' With no screens, Mod by zero would throw, so nothing changes.
        If ScreenRecord.All.Count = 0 Then Return
        ' The index advances before it is read, so with three screens, clicks select 1, 2, 0, 1
        ' and the first click skips index 0.
        _screenIndex = (_screenIndex + 1) Mod ScreenRecord.All.Count
        _selectedScreen = ScreenRecord.All(_screenIndex)
        Label1.Text = _selectedScreen.Describe()
        ' Forces a Paint so DrawLayout redraws with the new selection.
        PictureBox1.Invalidate()
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBox1.CheckedChanged
        ' Checking starts the periodic re-enumeration each second; unchecking stops it.
        _refreshTimer.Enabled = CheckBox1.Checked
    End Sub

    Private Sub Button3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button3.Click, ToolStripMenuItem3.Click
        Me.Close()
    End Sub

End Class
