''' <summary>
''' Checks publicMode's conversions: text to bytes and to uppercase hex with no separators, bytes
''' back to text, and hex text to bytes, where spaces, hyphens and colons are skipped and empty or
''' non-hex text gives Nothing.
''' </summary>
Public Class PublicModeTests
    <Fact>
    Public Sub TextGoesToBytesAndHex()
        Assert.Equal(New Byte() {&H41, &H42, &HD, &HA}, publicMode.StringToByte("AB" & vbCrLf))
        Assert.Equal("41420D0A", publicMode.StringToHexString("AB" & vbCrLf))
        Assert.Equal("41420D0A", publicMode.StringToHex2("AB" & vbCrLf))
        Assert.Equal("AB" & vbCrLf, publicMode.ByteToString(New Byte() {&H41, &H42, &HD, &HA}))
    End Sub

    <Fact>
    Public Sub HexTextWithSeparatorsAndOddDigitsGivesBytes()
        Assert.Equal(New Byte() {&H41, &H42, &HD, &HA}, publicMode.HexStringToByte("41 42-0d:0A"))
        ' A trailing odd digit becomes its own byte: ABC gives AB, then 0C.
        Assert.Equal(New Byte() {&HAB, &HC}, publicMode.HexStringToByte("ABC"))
    End Sub

    <Fact>
    Public Sub TextThatIsNotHexGivesNothing()
        Assert.Null(publicMode.HexStringToByte("hello"))
        Assert.Null(publicMode.HexStringToByte(""))
    End Sub
End Class
