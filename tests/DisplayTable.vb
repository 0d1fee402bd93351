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
