''' <summary>
''' Starts the device stand-in (stubs/device.py) on a new pseudo-terminal that serves the given event
''' and parameter lines; Link is the port name to connect to.
''' </summary>
Friend NotInheritable Class Device
    Implements IDisposable

    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())
    Private ReadOnly stand_in As Process
    ReadOnly Property Link As String = Path.Combine(folder, "port")

    Sub New(ByVal events As String(), ByVal parameters As String())
        Directory.CreateDirectory(folder)
        File.WriteAllLines(Path.Combine(folder, "events.txt"), events)
        File.WriteAllLines(Path.Combine(folder, "parameters.txt"), parameters)
        Dim script As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../stubs/device.py"))
        Dim args As String = String.Join(" ", {script, Link, Path.Combine(folder, "events.txt"), Path.Combine(folder, "parameters.txt")})
        stand_in = Process.Start(New ProcessStartInfo("python3", args) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        stand_in.StandardOutput.ReadLine()
    End Sub

    ''' <summary>
    ''' Stops the stand-in, so that the device answers nothing from then on.
    ''' </summary>
    Sub Pause()
        Process.Start("kill", "-STOP " & stand_in.Id).WaitForExit()
    End Sub

    Sub Dispose() Implements IDisposable.Dispose
        stand_in.Kill()
        stand_in.WaitForExit()
        Directory.Delete(folder, True)
    End Sub
End Class
