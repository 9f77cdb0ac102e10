''' <summary>
''' A radio for one test: a pseudo-terminal pair standing in for the cable, and the radio stand-in of
''' stubs/ at its far end, keeping its memory in a file of its own; with Silent, a cable that opens
''' and no radio at its far end.
''' </summary>
Friend NotInheritable Class Radio
    Implements IDisposable

    ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "jalrador-radio-" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' The cable's end for the program.
    ''' </summary>
    ReadOnly Property Port As String
        Get
            Return Path.Combine(Folder, "cable")
        End Get
    End Property
    Dim Cable, StandIn As Process

    Sub New(Optional ByVal Silent As Boolean = False)
        Directory.CreateDirectory(Folder)
        Cable = Process.Start("socat", String.Format("pty,raw,echo=0,link={0} pty,raw,echo=0,link={1}", Port, Path.Combine(Folder, "radio")))
        WaitUntil(Function() File.Exists(Port) AndAlso File.Exists(Path.Combine(Folder, "radio")), 10)
        If Not Silent Then Restart()
    End Sub

    ''' <summary>
    ''' Sets one byte of the radio's memory, as a radio holding what this program does not write, and
    ''' restarts the radio on it.
    ''' </summary>
    Sub Poke(ByVal Address As Integer, ByVal Value As Byte)
        Dim Kept = File.ReadAllBytes(Path.Combine(Folder, "memory"))
        Kept(Address - &H4000) = Value
        File.WriteAllBytes(Path.Combine(Folder, "memory"), Kept)
        Restart()
    End Sub

    ''' <summary>
    ''' Starts the stand-in anew on the same memory file, as the radio switched off and on again, and
    ''' waits until it listens.
    ''' </summary>
    Sub Restart()
        Stop_(StandIn)
        StandIn = Process.Start(New ProcessStartInfo("mono", String.Format("""{0}"" {1} {2}", Path.Combine(Application.StartupPath, "RadioStandIn.exe"), Path.Combine(Folder, "radio"), Path.Combine(Folder, "memory"))) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        StandIn.StandardOutput.ReadLine()
    End Sub

    Private Shared Sub Stop_(ByVal Running As Process)
        If Running Is Nothing OrElse Running.HasExited Then Return
        Running.Kill()
        Running.WaitForExit()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Stop_(StandIn)
        Stop_(Cable)
        Directory.Delete(Folder, True)
    End Sub
End Class
