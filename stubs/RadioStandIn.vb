' A stand-in for the radio at the other end of the programming cable, so that JALRADOR can read and
' write without the hand-held: it plays the radio's side of the link on a serial device, one end of a
' pseudo-terminal pair, and keeps the radio's memory and write password in a file.
'
'     mono RadioStandIn.exe DEVICE MEMORYFILE
'
' The link: the program's 8-byte handshake (06 4C 49 53 48 45 4E 47) is answered with 06; then
' come the command byte (80, or 82 to change the password) and the write password as its length and its bytes, for 82 the
' new password after it. A password that matches the one held, or any when none is held, is answered
' with 06; another gets no answer. Then each "R" page address length is answered with "W" page
' address length and the bytes, each "W" page address length and bytes is stored and answered with
' 06, until "E" ends the session.
Module RadioStandIn

    ReadOnly Handshake As Byte() = {&H6, &H4C, &H49, &H53, &H48, &H45, &H4E, &H47}
    ''' <summary>
    ''' The memory from &amp;H4000 on: channels, options, DTMF list, version text and calibration.
    ''' </summary>
    Dim Memory(&H3FF) As Byte
    Dim Password As Byte() = {}
    Dim MemoryFile As String
    ''' <summary>
    ''' Two streams on the device: Mono's FileStream echoes bytes it has read when one stream both
    ''' reads and writes a device.
    ''' </summary>
    Dim Input, Output As FileStream

    Sub Main(ByVal Args As String())
        MemoryFile = Args(1)
        If File.Exists(MemoryFile) Then
            Dim Kept = File.ReadAllBytes(MemoryFile)
            Array.Copy(Kept, Memory, Memory.Length)
            Password = Kept.Skip(Memory.Length).ToArray()
        Else
            ' A new radio: no channel in use, and its version text where the program reads it.
            For i = &H30 To &H12F
                Memory(i) = &HFF
            Next
            Encoding.ASCII.GetBytes("STANDIN V1.0").CopyTo(Memory, &H314)
        End If
        Input = New FileStream(Args(0), FileMode.Open, FileAccess.Read, FileShare.ReadWrite, 1)
        Output = New FileStream(Args(0), FileMode.Open, FileAccess.Write, FileShare.ReadWrite, 1)
        Console.WriteLine("Radio stand-in on {0}, memory in {1}", Args(0), MemoryFile)
        Do
            Dim Matched = 0
            Do While Matched < Handshake.Length
                Dim b = Receive()
                Matched = If(b = Handshake(Matched), Matched + 1, If(b = Handshake(0), 1, 0))
            Loop
            Send({&H6})
            Dim Command = Receive()
            Dim Given = Receive(Receive())
            Dim NewPassword = If(Command = &H82, Receive(Receive()), Nothing)
            If Password.Length > 0 AndAlso Not Given.SequenceEqual(Password) Then Continue Do
            If NewPassword IsNot Nothing Then
                Password = NewPassword
                Save()
            End If
            Send({&H6})
            Session()
        Loop
    End Sub

    Sub Session()
        Do
            Dim Command = Receive()
            If Command <> Asc("R") AndAlso Command <> Asc("W") Then Return
            Dim Head = Receive(3)
            Dim At As Integer = Head(0) * 256 + Head(1) - &H4000
            If Command = Asc("R") Then
                Send({CByte(Asc("W"))}.Concat(Head).Concat(Memory.Skip(At).Take(Head(2))).ToArray())
            Else
                Receive(Head(2)).CopyTo(Memory, At)
                Save()
                Send({&H6})
            End If
        Loop
    End Sub

    Function Receive() As Byte
        Dim b = Input.ReadByte()
        If b < 0 Then End
        Return b
    End Function

    Function Receive(ByVal Count As Integer) As Byte()
        Return Enumerable.Range(0, Count).Select(Function(i) Receive()).ToArray()
    End Function

    Sub Send(ByVal Bytes As Byte())
        Output.Write(Bytes, 0, Bytes.Length)
        Output.Flush()
    End Sub

    Sub Save()
        File.WriteAllBytes(MemoryFile, Memory.Concat(Password).ToArray())
    End Sub
End Module
