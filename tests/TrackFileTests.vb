' The track file format: run-length data then a four-byte checksum chosen by the extension.
Public Class TrackFileTests

    <Fact>
    Public Sub TheChecksumFollowsTheExtension()
        ' The single byte 01 is written as 00 01, which leaves a checksum of 8 before the type constant.
        Dim expected As New Dictionary(Of String, Byte()) From {
            {".TD4", {&H8C, &H59, &HFE, &HFF}}, {".td4", {&H8C, &H59, &HFE, &HFF}},
            {".SV4", {&H84, &HA6, &H1, &H0}}, {".TXT", {&H8, &H0, &H0, &H0}}}
        ' Extensions match without regard to case, and .TXT gets the bare sum 8 with no type
        ' constant added.
        For Each pair In expected
            Dim path = TempFile(pair.Key)
            writeRLEFile(path, New Byte() {1})
            Assert.Equal(New Byte() {&H0, &H1}.Concat(pair.Value), IO.File.ReadAllBytes(path))
        Next
    End Sub

    <Fact>
    Public Sub LongRunsAndLiteralsReadBackAsWritten()
        ' 8058 zeros with a run of 300 sevens, 400 varying bytes and a short tail must read back
        ' exactly; a file under 600 bytes shows the runs were compressed.
        Dim data(8057) As Byte
        For i = 0 To 299
            data(1000 + i) = 7
        Next
        For i = 0 To 399
            data(2000 + i) = CByte(i Mod 251)
        Next
        data(8055) = 1 : data(8056) = 1 : data(8057) = 2
        Dim path = TempFile(".TD4")
        writeRLEFile(path, data)
        Dim read(8057) As Byte
        readRLEFile(path, read, 0)
        Assert.Equal(data, read)
        Assert.True(New IO.FileInfo(path).Length < 600)
    End Sub

    <Fact>
    Public Sub NegativeControlBytesRepeatTheNextByte()
        Dim path = TempFile(".TD4")
        ' Control 2 copies the next three bytes, &HFD (−3) repeats 07 four times, 0 copies 09
        ' alone, and the last four bytes are the checksum.
        IO.File.WriteAllBytes(path, {&H2, &HA, &HB, &HC, &HFD, &H7, &H0, &H9, 0, 0, 0, 0})
        Dim read(8057) As Byte
        readRLEFile(path, read, 0)
        Assert.Equal(New Byte() {&HA, &HB, &HC, 7, 7, 7, 7, 9, 0}, read.Take(9))
    End Sub

    <Fact>
    Public Sub SavingOverALongerFileReplacesIt()
        Dim path = TempFile(".TD4")
        Dim busy(8057) As Byte
        For i = 0 To busy.Length - 1
            busy(i) = CByte(i Mod 251)
        Next
        writeRLEFile(path, busy)
        ' Writing shorter output over a longer file must leave no trailing bytes, matching a fresh
        ' file.
        writeRLEFile(path, New Byte(8057) {})
        Dim fresh = TempFile(".TD4")
        writeRLEFile(fresh, New Byte(8057) {})
        Assert.Equal(IO.File.ReadAllBytes(fresh), IO.File.ReadAllBytes(path))
    End Sub

    <Fact>
    Public Sub OpeningAMissingFileLeavesTheTrackAsItWas()
        Dim read = Enumerable.Repeat(CByte(5), 8058).ToArray()
        ' The file was never created, so every byte stays 5.
        readRLEFile(TempFile(".TD4"), read, 0)
        Assert.All(read, Sub(b) Assert.Equal(5, b))
    End Sub

End Class
