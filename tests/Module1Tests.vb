''' <summary>
''' Checks the save readers and writers against hand-built Ruby Marshal bytes. Each test writes a
''' small file with NewFile and changes it through writeValue, writeItems, writeSkills or writeTF.
''' It then compares the whole file byte for byte and reads the values back. Values can change
''' length, so the bytes after them must shift intact.
''' </summary>
Public Class Module1Tests

    ''' <summary>
    ''' Marshal stores 0 as 0, 1 to 122 as the value plus 5, and larger values as a byte count then
    ''' little-endian bytes: 1234 is &amp;H04D2, giving 2, &amp;HD2, 4.
    ''' </summary>
    <Theory>
    <InlineData(0, New Byte() {0})>
    <InlineData(122, New Byte() {127})>
    <InlineData(123, New Byte() {1, 123})>
    <InlineData(1234, New Byte() {2, &HD2, 4})>
    Public Sub AnIntegerIsWrittenAndReadInItsMarshalForm(value As Integer, form As Byte())
        ' Gold starts as the three-byte 70000 (3, &H70, &H11, 1), so every case changes its length
        ' while the following @steps entry must stay.
        Dim file = NewFile(Bytes(":", 10, "@goldi", 3, &H70, &H11, 1, ":", 11, "@stepsi", 6))
        Assert.True(writeValue("@goldi", file, value))
        Assert.Equal(Bytes(":", 10, "@goldi").Concat(form).Concat(Bytes(":", 11, "@stepsi", 6)), IO.File.ReadAllBytes(file))
        ' Str gives non-negative numbers a leading space.
        Assert.Equal(Str(value), findSignature("@goldi", file))
    End Sub

    <Fact>
    Public Sub ListsGrowAndShrinkAndWhatFollowsThemStays()
        Dim after = Bytes(":", 12, "@armors{", 0)
        ' Count byte 6 means one pair, key 1 with value 5.
        Dim items = NewFile(Bytes(":", 11, "@items{", 6, "i", 6, "i", 10).Concat(after).ToArray())
        Assert.True(writeItems("@items{", items, {"1", "5", "200", "99", "300", "0"}))
        ' Three pairs give count 8; 200 becomes 1, 200, 99 becomes 104, and 300 becomes 2, &H2C,
        ' 1.
        Assert.Equal(Bytes(":", 11, "@items{", 8, "i", 6, "i", 10, "i", 1, 200, "i", 104, "i", 2, &H2C, 1, "i", 0).Concat(after), IO.File.ReadAllBytes(items))
        Assert.Equal({" 1", " 5", " 200", " 99", " 300", " 0"}, findSigForItems("@items{", items))
        Assert.True(writeItems("@items{", items, {}))
        Assert.Equal(Bytes(":", 11, "@items{", 0).Concat(after), IO.File.ReadAllBytes(items))
        Assert.Empty(findSigForItems("@items{", items))

        Dim skills = NewFile(Bytes(":", 12, "@skills[", 7, "i", 6, "i", 2, &HE8, 3).Concat(after).ToArray())
        Assert.True(writeSkills("@skills[", skills, {"130"}))
        ' One skill gives count 6; 130 exceeds 122, so it takes 1, 130.
        Assert.Equal(Bytes(":", 12, "@skills[", 6, "i", 1, 130).Concat(after), IO.File.ReadAllBytes(skills))
        Assert.True(writeSkills("@skills[", skills, {"1", "130", "1000"}))
        Assert.Equal({" 1", " 130", " 1000"}, findSigForSkills("@skills[", skills))
    End Sub

    <Fact>
    Public Sub AWriteToAMissingKeyLeavesTheFileAsItWas()
        ' Only other keys and a cut-off "@immor" are present, so a prefix must not count as a
        ' match.
        Dim data = Bytes(":", 11, "@stepsi", 6, ":", 12, "@hiddenT", ":", 14, "@immor")
        Dim file = NewFile(data)
        Assert.False(writeValue("@goldi", file, 5))
        Assert.False(writeItems("@items{", file, {"1", "1"}))
        Assert.False(writeSkills("@skills[", file, {"1"}))
        Assert.False(writeTF("@immortal", file, 1))
        Assert.Equal(data, IO.File.ReadAllBytes(file))
        Assert.False(IO.File.Exists(file & ".tmp"))
    End Sub

    <Fact>
    Public Sub AMissingKeyOrFileReadsAsUnknown()
        Dim file = NewFile(Bytes(":", 11, "@stepsi", 6, ":", 12, "@hiddenT", ":", 14, "@immor"))
        ' The second path does not exist.
        For Each path In {file, file & ".gone"}
            Assert.Equal("?", findSignature("@goldi", path))
            Assert.Null(findSigForItems("@items{", path))
            Assert.Null(findSigForSkills("@skills[", path))
            Assert.Equal("?", findSigForTF("@immortal", path))
        Next
    End Sub

End Class
