''' <summary>
''' Checks the helper routines. BildeStringBC turns a string into a two-digit hex check value; the
''' expected values fit an XOR of the character codes, since 0x41 xor 0x42 = 0x03 and an empty
''' string gives "00". GetIecItem returns the value of the first line that starts with the key, up
''' to its closing bracket, and returns False when the bracket or the file is missing.
''' </summary>
Public Class ModBibTests
    <Fact>
    Public Sub BlockCheckAndTrim()
        Assert.Equal("03", ModBib.BildeStringBC("AB"))
        Assert.Equal("00", ModBib.BildeStringBC(""))
        Assert.Equal("ab", ModBib.TrimN("   ab   ", 2))
        Assert.Equal("  ", ModBib.TrimN("  ", 2))
        Assert.Equal("AB", ModBib.EntferneStZ(Chr(2) & "A" & vbCrLf & "B" & vbTab))
    End Sub

    <Fact>
    Public Sub GetIecItemReadsFirstMatchingLineUpToBracket()
        Dim sDatei As String = Path.GetTempFileName()
        File.WriteAllText(sDatei, "/ABC5" & vbCrLf & "0.9.1(00)(x)" & vbCrLf & "0.9.1(99)" & vbCrLf & "0.9.2(kein Ende" & vbCrLf)
        Dim sWert As String = ""
        Assert.True(ModBib.GetIecItem(sDatei, "0.9.1(", sWert))
        Assert.Equal("00", sWert)
        Assert.False(ModBib.GetIecItem(sDatei, "0.9.2(", sWert))
        Assert.False(ModBib.GetIecItem(sDatei & ".fehlt", "0.9.1(", sWert))
        File.Delete(sDatei)
    End Sub
End Class
