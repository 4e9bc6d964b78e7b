''' <summary>
''' Converts between strings, byte arrays and hexadecimal text. StringToByte and ByteToString use
''' Encoding.Default, and the hex helpers work from those bytes, from character codes or from UTF-16
''' bytes, so the same text can give different hex. HexStringToByte accepts separated input.
''' IntToByteHB and IntToByteLB keep the low two bytes of an integer, in opposite orders.
''' </summary>
Public Class publicMode
    Public Shared Function StringToByte(ByVal str As String) As Byte()
        Return System.Text.Encoding.Default.GetBytes(str)
    End Function
    Public Shared Function StringToHexString(ByVal str As String) As String
        Return ByteToHex(StringToByte(str))
    End Function
    Public Shared Function ByteToString(ByVal b As Byte()) As String
        Return System.Text.Encoding.Default.GetString(b)
    End Function
    Public Shared Function ByteToHex(ByVal b As Byte()) As String
        Dim value As String = ""
        For Each item As Byte In b
            ' "X2" gives two uppercase digits, so 10 becomes "0A".
            value &= item.ToString("X2")
        Next
        Return value
    End Function
    Public Shared Function StringToHex(ByVal str As String) As String
        Dim hex As String = ""
        For Each item In str
            ' Base-16 Convert output is lowercase, so a newline gives "0a".
            hex &= Convert.ToString(Asc(item), 16).PadLeft(2, "0")
        Next
        Return hex
    End Function

    Public Shared Function StringToHex2(ByVal str As String) As String
        Dim hex As String = ""
        Dim iValue As String = ""
        For i As Integer = 0 To str.Length - 1
            iValue = Asc(str.Substring(i, 1)).ToString("X")
            If iValue.Length = 1 Then
                iValue = "0" + iValue
            End If
            hex += iValue
        Next
        Return hex
    End Function
    Public Shared Function StringToHex3(ByVal str As String) As String
        Dim hex As String = ""
        For Each item In str
            ' Unicode is UTF-16 little-endian, so "A" gives "4100".
            Dim bit As Byte() = System.Text.Encoding.Unicode.GetBytes(item)
            For Each b In bit
                hex &= b.ToString("X2")
            Next
        Next
        Return hex
    End Function

    Public Shared Function HexToByte(ByVal hex As String) As Byte()
        ' With odd-length input, the final two-character Substring runs past the end, and the
        ' Catch returns Nothing. Non-hex characters also return Nothing.
        Dim by(hex.Length / 2 - 1) As Byte
        Try
            For i As Integer = 0 To hex.Length - 1 Step 2
                by(i / 2) = Convert.ToByte(hex.Substring(i, 2), 16)
            Next
        Catch ex As Exception
            Return Nothing
        End Try
        Return by
    End Function
#Region "MyRegion"

    Public Shared Function ByteToHexString(databuff As Byte()) As String
        Dim returnStr As String = String.Empty
        For i As Integer = 0 To databuff.Length - 1
            ' Every byte is preceded by a space, so {10, 255} gives " 0A FF".
            returnStr += $" {Hex(databuff(i)).PadLeft(2, "0")}"
        Next
        Return returnStr
    End Function
#End Region

    '十六进制string转字节
    Public Shared Function HexStringToByte(hexstr As String) As Byte()
        If String.IsNullOrEmpty(hexstr) Then
            Return Nothing
        End If
        hexstr = hexstr.Trim().Replace(" ", "").Replace("-", "").Replace(",", "").Replace(":", "").Replace(";", "").Replace(".", "")
        If (hexstr.Length Mod 2 <> 0) Then
            ' A zero goes before the last digit, so "ABC" becomes "AB0C", giving {&HAB, &H0C}.
            hexstr = hexstr.Insert(hexstr.Length - 1, "0")
        End If
        Dim result As Byte() = Nothing
        Try
                ' Pairs start at even indexes, and any non-hex pair makes the Catch return
                ' Nothing.
                result =
                    Enumerable.Range(0, hexstr.Length).Where(Function(x) x Mod 2 = 0).Select(
                        Function(x) Convert.ToByte(hexstr.Substring(x, 2), 16)).ToArray()
        Catch
            result = Nothing
        End Try
        Return result
    End Function

    Public Shared Function IntToByteHB(ByVal i As Integer) As Byte()
        Dim arr(1) As Byte
        Dim tmp As Byte() = BitConverter.GetBytes(i)
        ' GetBytes follows machine byte order, little-endian on common platforms, so &H1234 gives
        ' {&H34, &H12}. The upper two bytes are dropped.
        arr(0) = tmp(0)
        arr(1) = tmp(1)
        Return arr
    End Function
    Public Shared Function IntToByteLB(ByVal i As Integer) As Byte()
        Dim arr(1) As Byte
        Dim tmp As Byte() = BitConverter.GetBytes(i)
        ' The same two bytes are reversed, so &H1234 gives {&H12, &H34}.
        arr(0) = tmp(1)
        arr(1) = tmp(0)
        Return arr
    End Function

End Class
