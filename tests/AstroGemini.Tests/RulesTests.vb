''' <summary>The small rules the serial protocol and the file menus rest on.</summary>
Public Class RulesTests

    <Fact>
    Public Sub NativeChecksumIsTheXorKeptToSevenBitsPlus64()
        Assert.Equal("F", NativeChecksum("<99:"))
        ' The expected character is the XOR of every character, reduced mod 128, plus 64.
        Assert.Equal(Chr((Asc(">"c) Xor Asc("1"c) Xor Asc("5"c) Xor Asc("0"c) Xor Asc(":"c) Xor Asc("0"c) Xor Asc("."c) Xor Asc("8"c)) Mod 128 + 64), NativeChecksum(">150:0.8"))
    End Sub

    <Fact>
    Public Sub FileTitleDropsTheFolderAndTheExtension()
        ' With 3 as the second argument the extension is dropped, with or without a folder;
        ' without it the extension stays.
        Assert.Equal("b", FileTitle("C:\a\b.txt", 3))
        Assert.Equal("site.kml", FileTitle("C:\sites\site.kml"))
        Assert.Equal("Casa", FileTitle("Casa.kml", 3))
    End Sub

End Class
