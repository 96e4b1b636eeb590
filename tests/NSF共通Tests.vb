Imports ファミコン音楽V2

Public Class NSF共通Tests

    <Fact>
    Public Sub CRC計算はzipのCRC32を先頭から末尾まで含めて数える()
        Dim 文字 As Byte() = Text.Encoding.ASCII.GetBytes("xx123456789y")
        ' The CRC-32 check value of "123456789".
        Assert.Equal("CBF43926", CRC計算(文字, 2, 10))
        Assert.Equal("00000000", CRC計算(文字, 2, 1))
        ' DISK_BIOS's value for the sample BIOS image.
        Dim bios As Byte() = File.ReadAllBytes(サンプル("disksys.rom"))
        Assert.Equal("1C7AE5D5", CRC計算(bios, 0, bios.Length - 1))
    End Sub

    <Fact>
    Public Sub コマンド実行はCをPRGからXをCHRから16進で写す()
        Dim prg(&H2000 - 1) As Byte
        Dim chr(&H100 - 1) As Byte
        For i As Integer = 0 To prg.Length - 1
            prg(i) = CByte(i And &HFF)
        Next
        For i As Integer = 0 To chr.Length - 1
            chr(i) = CByte(255 - i)
        Next
        Dim data(&H1000 - 1) As Byte

        ' DISK_BIOS's command: the last 1D0 bytes of the 8 KiB BIOS at the end of the 4 KiB data.
        コマンド実行("C 1E30,E30,1D0", data, prg, chr)
        Assert.Equal(prg.Skip(&H1E30).ToArray(), data.Skip(&HE30).ToArray())
        Assert.True(data.Take(&HE30).All(Function(b) b = 0))

        コマンド実行("X 10,0,4", data, prg, chr)
        Assert.Equal(New Byte() {&HEF, &HEE, &HED, &HEC, 0}, data.Take(5).ToArray())

        ' An empty piece, a missing one, or a remark that is no command changes nothing.
        Dim 前 As Byte() = CType(data.Clone(), Byte())
        コマンド実行("", data, prg, chr)
        コマンド実行(Nothing, data, prg, chr)
        コマンド実行("ab", data, prg, chr)
        Assert.Equal(前, data)
    End Sub

    <Fact>
    Public Sub パッチ実行は括弧内の16進バイトを開始から終了まで書く()
        Dim data(&H20 - 1) As Byte
        パッチ実行("0010-0013[A5 01 C9 FF]", data)
        Assert.Equal(New Byte() {0, &HA5, 1, &HC9, &HFF, 0}, data.Skip(&HF).Take(6).ToArray())
        Assert.Equal(&H20, ST2_INT1("F020", 2, 2))
    End Sub

End Class
