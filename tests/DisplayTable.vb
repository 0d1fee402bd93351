Imports System.IO

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Writes the display table that the user32 stand-in (stubs/libuser32.so) reads, and points it there.
''' </summary>
Friend Module DisplayTable
    Friend Sub Use(ByVal ParamArray lines As String())
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), "checkscreenlayout-tests-displays.txt")
        File.WriteAllLines(path, lines)
        Environment.SetEnvironmentVariable("DISPLAY_TABLE", path)
    End Sub
End Module

Friend Module DeviceModes
    ''' <summary>
    ''' The private _modes field of a device, which nothing outside the class reads.
    ''' </summary>
    Friend Function ModesOf(ByVal device As Check_screen_Layout.DisplayDeviceEnumerator.DisplayDevice) As Check_screen_Layout.Mode()
        Return CType(device.GetType().GetField("_modes", Reflection.BindingFlags.NonPublic Or
                     Reflection.BindingFlags.Instance).GetValue(device), Check_screen_Layout.Mode())
    End Function
End Module
