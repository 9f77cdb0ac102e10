Imports System.Text

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The receive side of the link, polled from Timer1_Tick since Mono never raises
    ''' SerialPort.DataReceived. Stage 0 waits for the radio's &amp;H06 to the handshake and then
    ''' sends UARTCom with the write password; stage 1 waits for the &amp;H06 that accepts the password;
    ''' stage 3 moves one block of RSR232ByteJS bytes at a time, a read answered by "W", page,
    ''' address, length and the bytes, a write by &amp;H06, until GetAddress sets F_RSR232_End.
    ''' </summary>
    Public Sub RSR232_Receive()
        Do While SerialPort1.IsOpen AndAlso Not F_RSR232_End AndAlso SerialPort1.BytesToRead > 0
            Rsr232ReceivedBuffer(UART_RX_Index) = SerialPort1.ReadByte()
            UART_RX_Index += 1
            If RSR232State <> 3 Then
                UART_RX_Index = 0
                If Rsr232ReceivedBuffer(0) = &H6 Then
                    F_UART_RX_State0 = True
                    RSR232Time = RSR232_DELAY
                    If RSR232State = 0 Then
                        RSR232State = 1
                        RSR232_SendPassword()
                    Else
                        RSR232State = 3
                        RSR232_SendBlock()
                    End If
                End If
            ElseIf RSR232Com = Asc("W") Then
                UART_RX_Index = 0
                If Rsr232ReceivedBuffer(0) = &H6 Then RSR232_NextBlock("写频")
            ElseIf UART_RX_Index = 4 + RSR232ByteJS Then
                UART_RX_Index = 0
                If Rsr232ReceivedBuffer(0) = Asc("W") And Rsr232ReceivedBuffer(1) = RSR232Page And Rsr232ReceivedBuffer(2) = RSR232Add Then
                    Array.Copy(Rsr232ReceivedBuffer, 4, Channel_Data_Byte, RSR232Page * 256 + RSR232Add, RSR232ByteJS)
                    RSR232_NextBlock("读频")
                End If
            End If
        Loop
    End Sub

    ''' <summary>
    ''' Sends UARTCom, then the write password as its length and its bytes; for &amp;H82 the new
    ''' password follows the same way.
    ''' </summary>
    Public Sub RSR232_SendPassword()
        Dim Sent As New List(Of Byte) From {UARTCom}
        For Each Password As String In If(UARTCom = &H82, {UARTPassword, UARTNewPassword}, {UARTPassword})
            Sent.Add(Encoding.Default.GetByteCount(Password))
            Sent.AddRange(Encoding.Default.GetBytes(Password))
        Next
        SerialPort1.Write(Sent.ToArray(), 0, Sent.Count)
    End Sub

    ''' <summary>
    ''' Sends the block at RSR232Page, RSR232Add: "R", page, address and length, or "W" with the same
    ''' and the block's bytes from Channel_Data_Byte.
    ''' </summary>
    Public Sub RSR232_SendBlock()
        Rsr232SendBuffer(0) = RSR232Com
        Rsr232SendBuffer(1) = RSR232Page
        Rsr232SendBuffer(2) = RSR232Add
        Rsr232SendBuffer(3) = RSR232ByteJS
        If RSR232Com = Asc("R") Then
            SerialPort1.Write(Rsr232SendBuffer, 0, 4)
        Else
            Array.Copy(Channel_Data_Byte, RSR232Page * 256 + RSR232Add, Rsr232SendBuffer, 4, RSR232ByteJS)
            SerialPort1.Write(Rsr232SendBuffer, 0, 4 + RSR232ByteJS)
        End If
    End Sub

    ''' <summary>
    ''' Counts a finished block for the progress bars, moves the address and sends the next block
    ''' until the last one is done.
    ''' </summary>
    Sub RSR232_NextBlock(ByVal UARTCOM As String)
        JianDouValue += RSR232ByteJS
        RSR232Time = RSR232_DELAY
        GetAddress(UARTCOM)
        If Not F_RSR232_End Then RSR232_SendBlock()
    End Sub
End Class
