Imports Check_screen_Layout

''' <summary>
''' Checks the PromptDialog both as a message box and as a number box, and checks that a
''' DisplayDevice round-trips through XML and Clone. The dialog tests answer the form from a timer,
''' because the PromptDialog constructor does not return until that form is closed.
''' </summary>
Public Class CallerApiTests

    ''' <summary>
    ''' Lets the test answer the PromptForm that a PromptDialog shows, once it is open.
    ''' </summary>
    Private Shared Sub AnswerWhenOpen(ByVal answer As Action(Of PromptForm))
        ' The Tick event of a Windows Forms timer runs on the UI thread, so it fires inside the
        ' dialog's modal message loop while the constructor is still blocked.
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick,
            Sub()
                Dim form As PromptForm = Application.OpenForms.OfType(Of PromptForm)().FirstOrDefault()
                ' Returning leaves the timer running, so the search for an open, visible form
                ' repeats every 200 ms until it finds one.
                If form Is Nothing OrElse Not form.Visible Then Return
                ' The timer is disposed before the answer runs, so it cannot fire again while the
                ' answer's button click is closing the form.
                timer.Dispose()
                answer(form)
            End Sub
        timer.Start()
    End Sub

    <Fact>
    Public Sub MessageBoxShowsTheStyleButtonsAndReturnsTheTypedText()
        Dim shown As String = ""
        AnswerWhenOpen(
            Sub(form)
                ' Collects the texts of the visible buttons in OK, Cancel, Yes, No order, then the
                ' label colour's name and whether the text box is visible.
                shown = String.Join(",", {form.Button_OK, form.Button_Cancel, form.Button_Yes, form.Button_No}.
                                    Where(Function(b) b.Visible).Select(Function(b) b.Text)) &
                        " " & form.MessageLabel.ForeColor.Name & " " & form.TextBox.Visible
                form.TextBox.Text = "typed answer"
                ' The typed text and the No click should come back as ResultText and DialogOutcome
                ' once the constructor returns.
                form.Button_No.PerformClick()
            End Sub)
        ' With YesNo, only Yes and No show; the Warning level colours the label red; and the typed
        ' text replaces "default text". So the expected record is "Yes,No Red True".
        Dim dialog As New PromptDialog("Save the layout?", "Layout", MsgBoxStyle.YesNo, PromptDialog.WarningLevel.Warning,
                                       True, "default text")
        Assert.Equal("Yes,No Red True", shown)
        Assert.Equal(DialogResult.No, dialog.DialogOutcome)
        Assert.Equal("typed answer", dialog.ResultText)
    End Sub

    <Fact>
    Public Sub NumberBoxReturnsTheNumberWithTheButtonsOutcome()
        Dim shown As String = ""
        AnswerWhenOpen(
            Sub(form)
                shown = $"{form.NumericUpDown1.Visible} {form.TextBox.Visible} {form.Button_Yes.Visible} " &
                        $"{form.NumericUpDown1.Minimum}..{form.NumericUpDown1.Maximum} {form.NumericUpDown1.DecimalPlaces}"
                ' One press of the up button moves the value from 9.1 by a 0.1 step, to 9.2.
                form.NumericUpDown1.UpButton()
                form.Button_OK.PerformClick()
            End Sub)
        ' The value 9.1 must lie within 5..13; the number box should hide the text box and the Yes
        ' button.
        Dim dialog As New PromptDialog("Refresh interval", "Settings", 9.1F, 5, 13, 0.1F, False)
        Assert.Equal("True False False 5..13 1", shown)
        Assert.Equal(DialogResult.OK, dialog.DialogOutcome)
        ' The expected text is formatted in the current culture, so the check holds whatever the
        ' decimal separator is.
        Assert.Equal((9.2D).ToString(), dialog.ResultText)
    End Sub

    <Fact>
    Public Sub DisplayDeviceXmlRoundTripKeepsTheElementNamesAndLeavesModesOut()
        ' A single row for DISPLAY1: flags 5, position 1920,0, current mode 1280x1024x32@75, and
        ' two listed modes.
        DisplayTable.Use("\\.\DISPLAY1|Adapter A|Monitor A|5|1920|0|1280x1024x32@75|1280x1024x32@75 1024x768x32@60")
        ' The name and flags come from the adapter struct and the monitor name from the monitor
        ' struct; size and position are read from the table row.
        Dim device As New DisplayDeviceEnumerator.DisplayDevice(
            New DisplayInterop.DisplayDevice With {.DeviceName = "\\.\DISPLAY1", .DeviceString = "Adapter A", .StateFlags = 5},
            New DisplayInterop.DisplayDevice With {.DeviceString = "Monitor A"})
        Dim xml As String = device.ToXml()
        Dim root As XElement = XElement.Parse(xml)
        Assert.Equal("\\.\DISPLAY1", root.Element("Name").Value)
        Assert.Equal("1280", root.Element("Size").Element("Width").Value)
        Assert.Equal("1920", root.Element("Location").Element("X").Value)
        ' The XML has no top-level element for the mode list.
        Assert.DoesNotContain("Mode", root.Elements().Select(Function(e) e.Name.LocalName))

        Dim copy As DisplayDeviceEnumerator.DisplayDevice = DisplayDeviceEnumerator.DisplayDevice.FromXml(xml)
        Assert.Equal({"\\.\DISPLAY1", "Adapter A", "Monitor A"}, {copy.DeviceName, copy.AdapterName, copy.MonitorName})
        Assert.Equal({device.Flags, device.BitsPerPixel, device.Frequency}, {copy.Flags, copy.BitsPerPixel, copy.Frequency})
        Assert.Equal(device.ScreenSize, copy.ScreenSize)
        Assert.Equal(device.Position, copy.Position)
        Assert.True(copy.Attached AndAlso copy.Primary)
        ' FromXml does not rebuild the mode list, so the copy's private modes field stays Nothing.
        Assert.Null(ModesOf(copy))

        ' An empty string and a root element with none of the expected children fail with
        ' different exception types.
        Assert.Throws(Of ArgumentNullException)(Function() DisplayDeviceEnumerator.DisplayDevice.FromXml(""))
        Assert.Throws(Of InvalidOperationException)(Function() DisplayDeviceEnumerator.DisplayDevice.FromXml("<Screen/>"))

        Dim clone As DisplayDeviceEnumerator.DisplayDevice = CType(device.Clone(), DisplayDeviceEnumerator.DisplayDevice)
        Assert.NotSame(device, clone)
        ' Clone yields a new device, but it shares the original's modes array rather than copying
        ' it.
        Assert.Same(ModesOf(device), ModesOf(clone))
    End Sub
End Class
