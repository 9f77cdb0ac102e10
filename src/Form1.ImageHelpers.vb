Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ' The radio image helpers that Channel_Data_Write and Timer1_Tick use. Multi-byte values are
    ' big-endian, as everywhere else in the image.

    ''' <summary>
    ''' A check box as an image byte: 1 when checked, 0 when not. The decode reads it back with CBool.
    ''' </summary>
    Function Get_Flag(ByVal Flag As Boolean) As Byte
        If Flag Then Return 1
        Return 0
    End Function

    ''' <summary>
    ''' Stores a grid frequency, "000.00000" MHz, as 4 bytes in Hz. An empty cell stores &amp;HFFFFFFFF,
    ''' as an unused channel's record does.
    ''' </summary>
    Sub Channel_Freq_Write(ByVal Address As Integer, ByVal Freq As String)
        Dim bp As Byte() = BitConverter.GetBytes(UInt32.MaxValue)
        If Freq <> "" Then bp = BitConverter.GetBytes(CUInt(Math.Round(CDbl(Freq) * 1000000.0)))
        Array.Reverse(bp)
        bp.CopyTo(Channel_Data_Byte, Address)
    End Sub

    ''' <summary>
    ''' Reads the 4 bytes that Channel_Freq_Write stores back as the grid's "000.00000" text, or ""
    ''' for &amp;HFFFFFFFF.
    ''' </summary>
    Function Channel_Freq(ByVal Address As Integer) As String
        Dim bp As Byte() = New Byte(3) {}
        Array.Copy(Channel_Data_Byte, Address, bp, 0, 4)
        Array.Reverse(bp)
        Dim Freq As UInt32 = BitConverter.ToUInt32(bp, 0)
        If Freq = UInt32.MaxValue Then Return ""
        Return String.Format("{0:000.00000}", Freq / 1000000)
    End Function

    ''' <summary>
    ''' Stores a tone in 2 bytes: 0 when off, a CTCSS frequency in tenths of a hertz (67.0 is 670),
    ''' or a DCS code with bit 15 set, bit 14 set when inverted (I) and the octal code in the low bits
    ''' (D023N is &amp;H8013).
    ''' </summary>
    Sub CTCSS_DCS_Freq_Write(ByVal Address As Integer, ByVal Tone As String)
        Dim Code As Integer = 0
        If Tone Like "D[0-7][0-7][0-7][NI]" Then
            Code = &H8000 Or Convert.ToInt32(Tone.Substring(1, 3), 8)
            If Tone.EndsWith("I") Then Code = Code Or &H4000
        ElseIf IsNumeric(Tone) Then
            Code = CInt(CDbl(Tone) * 10)
        End If
        Channel_Data_Byte(Address) = Code >> 8
        Channel_Data_Byte(Address + 1) = Code And &HFF
    End Sub

    ''' <summary>
    ''' Reads a tone that CTCSS_DCS_Freq_Write stores: off as the tone columns' first item, a CTCSS
    ''' frequency as "###.0" and a DCS code as "D023N" or "D023I".
    ''' </summary>
    Function CTCSS_DCS_Freq(ByVal Address As Integer) As String
        Dim Code As Integer = Channel_Data_Byte(Address) * 256 + Channel_Data_Byte(Address + 1)
        If Code = 0 Then Return Column亚音频解码.Items(0)
        If (Code And &H8000) = 0 Then Return String.Format("{0:###.0}", Code / 10)
        Return "D" & Convert.ToString(Code And &H1FF, 8).PadLeft(3, "0"c) & If((Code And &H4000) = 0, "N", "I")
    End Function

    ''' <summary>
    ''' Keeps one bit per channel or DTMF entry from Base on: number No (from 1) is bit (No - 1) Mod 8
    ''' of byte Base + (No - 1) \ 8. "添加" sets the bit and "删除" clears it.
    ''' </summary>
    Sub CHStatus_Write(ByVal No As Integer, ByVal Status As String, ByVal Base As Integer)
        Dim Pos As Integer = Base + (No - 1) \ 8
        Dim Mask As Byte = 1 << ((No - 1) Mod 8)
        If Status = "添加" Then
            Channel_Data_Byte(Pos) = Channel_Data_Byte(Pos) Or Mask
        Else
            Channel_Data_Byte(Pos) = Channel_Data_Byte(Pos) And Not Mask
        End If
    End Sub

    ''' <summary>
    ''' Stores a DTMF code one digit a byte from Address on: 0-9, A-D as &amp;HA-&amp;HD, * as &amp;HE and
    ''' # as &amp;HF, the values the group-code table uses. An empty code writes nothing.
    ''' </summary>
    Sub DTMFCode_Write(ByVal Address As Integer, ByVal Code As String)
        If Code = "" Then Return
        For Each Digit As Char In Code.ToUpper()
            Channel_Data_Byte(Address) = "0123456789ABCD*#".IndexOf(Digit)
            Address += 1
        Next
    End Sub

    ''' <summary>
    ''' Reads back Length digits that DTMFCode_Write stores from Address on.
    ''' </summary>
    Function Get_DTMF(ByVal Address As Integer, ByVal Length As Integer) As String
        Get_DTMF = ""
        For i As Integer = 0 To Length - 1
            Get_DTMF &= "0123456789ABCD*#".Chars(Channel_Data_Byte(Address + i) And &HF)
        Next
    End Function
End Class
