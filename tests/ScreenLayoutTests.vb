Imports Check_screen_Layout
Imports Check_screen_Layout.My

''' <summary>
''' Covers the application start-up, device enumeration and its log, mode reading and ordering, and
''' the to-scale layout drawing.
''' </summary>
Public Class ScreenLayoutTests

    ''' <summary>
    ''' DISPLAY1 has two modes and is primary; DISPLAY2 runs a 16-bit, 75 Hz current mode at 1920,0.
    ''' </summary>
    Private Const Adapter1 As String = "\\.\DISPLAY1|Adapter A|Monitor A|5|0|0|1920x1080x32@60|1920x1080x32@60 1280x1024x32@60"
    Private Const Adapter2 As String = "\\.\DISPLAY2|Adapter B|Monitor B|1|1920|0|1280x1024x16@75|1280x1024x16@75"

    <Fact>
    Public Sub StartOpensTheMainWindowWithItsControls()
        DisplayTable.Use(Adapter1, Adapter2)
        Dim shown As Boolean
        Dim logLines As Integer
        Dim menu As String = ""
        Dim buttons As String = ""
        ' This timer fires inside Run's message loop; it records the form's state and then closes
        ' the form, which lets Run return.
        Dim closer As New Timer With {.Interval = 300}
        AddHandler closer.Tick,
            Sub()
                closer.Stop()
                Dim form As ScreenLayoutForm = MyProject.Forms.ScreenLayoutForm
                shown = form.Visible AndAlso form.PictureBox1.ContextMenuStrip Is form.ContextMenuStrip1
                ' One log line per enumerated device that starts with its name, so two adapters
                ' give 2.
                logLines = form.LogBox.Lines.Count(Function(line) line.StartsWith("\\.\DISPLAY"))
                menu = form.MenuStrip1.Items(0).Text & ">" & form.ToolStripMenuItem2.DropDownItems(0).Text
                buttons = String.Join(",", form.Button1.Text, form.Button2.Text, form.CheckBox1.Text, form.Button3.Text)
                form.Close()
            End Sub
        closer.Start()
        Dim program As New MyApplication()
        ' Run blocks until the main form closes.
        program.Run(New String() {})
        Assert.True(shown)
        Assert.Equal(2, logLines)
        Assert.Equal("File>Exit", menu)
        Assert.Equal("Refresh,Next screen,Auto refresh,Close", buttons)
    End Sub

    <Fact>
    Public Sub EnumerationLogsTheDevicesAndReplacesTheScreenRecords()
        ' Adds DISPLAY3 with flags 0 and no current mode ("-"), plus two mirror-driver rows with
        ' flags 8 and 9 and no modes.
        DisplayTable.Use(Adapter1, Adapter2,
                         "\\.\DISPLAY3|Adapter C||0|0|0|-|1024x768x32@60",
                         "\\.\DISPLAYV1|Mirror Driver||8|0|0|-|",
                         "\\.\DISPLAYV2|Attached Mirror Driver||9|0|0|-|")
        Dim log As StyledRichTextBox = MyProject.Forms.ScreenLayoutForm.LogBox
        Dim before As Integer = log.TextLength
        ' The constructor enumerates at once, writing the log and replacing ScreenRecord.All.
        Dim enumerator As New DisplayDeviceEnumerator()
        ' The written block starts and ends with a line feed, which gives the empty first and last
        ' entries.
        Dim written As String() = log.Text.Substring(before).Split(ControlChars.Lf)
        ' The mirror-driver rows are absent from the log; DISPLAY3, having no current mode, shows
        ' 0x0@0Hz BPP=0 and counts its one listed mode.
        Assert.Equal({"", "\\.\DISPLAY1 | Adapter A | Monitor A | 1920x1080@60Hz BPP=32 at 0,0 | primary | 2 modes",
                      "\\.\DISPLAY2 | Adapter B | Monitor B | 1280x1024@75Hz BPP=16 at 1920,0 | secondary | 1 modes",
                      "\\.\DISPLAY3 | Adapter C |  | 0x0@0Hz BPP=0 at 0,0 | secondary | 1 modes", ""}, written)
        ' DISPLAY3 with flags 0 gets no record; DISPLAY2's size comes from its current mode,
        ' 1280x1024.
        Assert.Equal({"0,0 1920x1080 True", "1920,0 1280x1024 False"},
                     ScreenRecord.All.Select(Function(r) $"{r.X},{r.Y} {r.Width}x{r.Height} {r.IsPrimary}"))

        DisplayTable.Use(Adapter2)
        ' A second enumeration replaces the records rather than adding to them, leaving only
        ' DISPLAY2 at x 1920.
        enumerator = New DisplayDeviceEnumerator()
        Assert.Equal(1920, Assert.Single(ScreenRecord.All).X)
    End Sub

    <Fact>
    Public Sub UpdateModesReadsSortedModesAndTheCurrentMode()
        ' The current mode 1280x1024x32@75 is at -1280,200, and the four listed modes are given
        ' out of order.
        DisplayTable.Use("\\.\DISPLAY1|A|M|5|-1280|200|1280x1024x32@75|1280x1024x32@60 1920x1080x16@60 1280x1024x32@75 1920x1080x32@60")
        Dim adapter As New DisplayInterop.DisplayDevice With {.DeviceName = "\\.\DISPLAY1", .StateFlags = 5}
        Dim device As New DisplayDeviceEnumerator.DisplayDevice(adapter, New DisplayInterop.DisplayDevice())
        Assert.Equal(New Size(1280, 1024), device.ScreenSize)
        Assert.Equal(New Point(-1280, 200), device.Position)
        Assert.Equal({32, 75}, {device.BitsPerPixel, device.Frequency})
        Assert.True(device.Attached AndAlso device.Primary)
        ' Sorted largest first by width, then height, depth and frequency: the 32-bit 1920 mode
        ' comes before the 16-bit one, and at 1280 75 Hz comes before 60 Hz.
        Assert.Equal({"1920x1080x32@60", "1920x1080x16@60", "1280x1024x32@75", "1280x1024x32@60"},
                     ModesOf(device).Select(Function(m) $"{m.GetSize().Width}x{m.GetSize().Height}x{m.GetBitsPerPixel()}@{m.GetFrequency()}"))
    End Sub

    <Fact>
    Public Sub ModeComparerOrdersByWidthHeightDepthThenFrequency()
        ' Compare returns -1 when the first mode is larger: width 1920 beats 1280 whatever the
        ' height, height decides at equal width, then depth (32 before 16), then frequency (75
        ' before 60).
        Dim comparer As New ModeComparer()
        Dim mode = Function(width As UInteger, height As UInteger, bits As UInteger, hertz As UInteger) _
            New DisplayInterop.DeviceMode With {.PelsWidth = width, .PelsHeight = height, .BitsPerPel = bits, .DisplayFrequency = hertz}
        Assert.Equal(-1, comparer.Compare(mode(1920, 1080, 16, 60), mode(1280, 1440, 32, 75)))
        Assert.Equal(1, comparer.Compare(mode(1920, 1080, 32, 75), mode(1920, 1200, 16, 60)))
        Assert.Equal(-1, comparer.Compare(mode(1920, 1080, 32, 60), mode(1920, 1080, 16, 75)))
        Assert.Equal(1, comparer.Compare(mode(1920, 1080, 32, 60), mode(1920, 1080, 32, 75)))
        Assert.Equal(0, comparer.Compare(mode(1920, 1080, 32, 60), mode(1920, 1080, 32, 60)))
        Assert.Equal("1920x1080@60Hz BPP=32", mode(1920, 1080, 32, 60).ToString())
    End Sub

    <Fact>
    Public Sub LayoutIsDrawnToScaleSideBySide()
        ' Clearing leaves only the two records built below, since each ScreenRecord constructor
        ' registers into All.
        ScreenRecord.All.Clear()
        Dim first As New ScreenRecord(0, 0, 1920, 1080, "\\.\DISPLAY1", True)
        Dim second As New ScreenRecord(1920, 0, 1920, 540, "\\.\DISPLAY2", False)
        Using picture As New Bitmap(420, 120)
            Using g As Graphics = Graphics.FromImage(picture)
                g.Clear(Color.White)
                DrawingResources.DrawLayout(g, picture.Size, Nothing)
            End Using
            ' Scale 100 / 1080: the first screen spans x 10..188, y 10..110; the second x 188..366, y 10..60.
            Assert.Equal(Color.Blue.ToArgb(), picture.GetPixel(170, 100).ToArgb())
            ' Point 350,50 lies within the second screen's 10..60 band; 350,90 lies below its half
            ' height; and 400,50 lies past its right edge at 366.
            Assert.Equal(Color.Blue.ToArgb(), picture.GetPixel(350, 50).ToArgb())
            Assert.Equal(Color.White.ToArgb(), picture.GetPixel(350, 90).ToArgb())
            Assert.Equal(Color.White.ToArgb(), picture.GetPixel(400, 50).ToArgb())
        End Using
    End Sub
End Class
