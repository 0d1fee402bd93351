Imports Check_screen_Layout
Imports Check_screen_Layout.My

''' <summary>
''' Drives the main form through its buttons, menu items and auto-refresh check box, rewriting the
''' display table between clicks to see each refresh.
''' </summary>
Public Class ScreenLayoutFormTests

    ''' <summary>
    ''' DISPLAY1 is the primary display at 0,0 (flags 5); DISPLAY2 sits to its right at 1920,0
    ''' (flags 1).
    ''' </summary>
    Private Const Adapter1 As String = "\\.\DISPLAY1|Adapter A|Monitor A|5|0|0|1920x1080x32@60|1920x1080x32@60"
    Private Const Adapter2 As String = "\\.\DISPLAY2|Adapter B|Monitor B|1|1920|0|1920x1080x32@60|1920x1080x32@60"

    <Fact>
    Public Sub RefreshNextScreenAndCloseDoTheirJobs()
        DisplayTable.Use(Adapter1)
        ' The My.Forms default instance is shared by all tests; once it is disposed, reading it
        ' again creates a new form.
        Dim form As ScreenLayoutForm = MyProject.Forms.ScreenLayoutForm
        form.Show()
        Assert.Single(ScreenRecord.All)
        DisplayTable.Use(Adapter1, Adapter2)
        ' Both Button1 and ToolStripMenuItem1 re-read the table and replace ScreenRecord.All,
        ' growing it to two records and shrinking it back to one.
        form.Button1.PerformClick()
        Assert.Equal(2, ScreenRecord.All.Count)
        DisplayTable.Use(Adapter2)
        form.ToolStripMenuItem1.PerformClick()
        Assert.Single(ScreenRecord.All)
        DisplayTable.Use(Adapter1, Adapter2)
        form.Button1.PerformClick()

        ' The first press selects record 1, which is drawn blue with the other screen light sky
        ' blue; the second press wraps back to record 0.
        form.Button2.PerformClick()
        Assert.Equal(ScreenRecord.All(1).Describe(), form.Label1.Text)
        Using picture As New Bitmap(form.PictureBox1.Width, form.PictureBox1.Height)
            form.PictureBox1.DrawToBitmap(picture, New Rectangle(Point.Empty, picture.Size))
            ' Half height, at a quarter and three quarters of the width, lands on the left and
            ' right screens.
            Dim bottom As Integer = picture.Height \ 2
            Assert.Equal(Color.Blue.ToArgb(), picture.GetPixel(picture.Width \ 4, bottom).ToArgb())
            Assert.Equal(Color.LightSkyBlue.ToArgb(), picture.GetPixel(picture.Width * 3 \ 4, bottom).ToArgb())
        End Using
        form.Button2.PerformClick()
        Assert.Equal(ScreenRecord.All(0).Describe(), form.Label1.Text)

        ' Button3 and ToolStripMenuItem3 each close and dispose the form.
        form.Button3.PerformClick()
        Assert.True(form.IsDisposed)
        form = MyProject.Forms.ScreenLayoutForm
        form.Show()
        form.ToolStripMenuItem3.PerformClick()
        Assert.True(form.IsDisposed)
    End Sub

    <Fact>
    Public Sub AutoRefreshEnumeratesAtEachTickUntilUnchecked()
        DisplayTable.Use(Adapter1)
        Dim form As ScreenLayoutForm = MyProject.Forms.ScreenLayoutForm
        form.Show()
        Dim length As Integer = form.LogBox.TextLength
        form.CheckBox1.Checked = True
        Dim deadline As Date = Date.Now.AddSeconds(5)
        ' DoEvents pumps the timer ticks; each enumeration appends to LogBox, and the deadline
        ' keeps the test from hanging.
        While form.LogBox.TextLength = length AndAlso Date.Now < deadline
            Application.DoEvents()
        End While
        Assert.NotEqual(length, form.LogBox.TextLength)

        form.CheckBox1.Checked = False
        length = form.LogBox.TextLength
        deadline = Date.Now.AddSeconds(1.5)
        ' No text is added in 1.5 s once the box is unchecked.
        While Date.Now < deadline
            Application.DoEvents()
        End While
        Assert.Equal(length, form.LogBox.TextLength)
        form.Close()
    End Sub
End Class
