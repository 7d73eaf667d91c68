<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' The rules every job rests on: the frame CRC and the hex text of a reply.
Public Class RulesTests

    <Fact>
    Public Sub Crc16IsSentLowByteFirst()
        Dim frame As Byte() = {&H89, 0, 0, &H51, 0}
        Dim crc = CRC16Q(frame, 5)
        Assert.Equal(&HE0, crc And &HFF)
        Assert.Equal(&H4F, crc >> 8)
    End Sub

    <Fact>
    Public Sub FormatResponseUsesTheLengthByte()
        Assert.Equal("0A05", FormatResponse(New Byte() {1, &HA, 5, &HFF}))
        Assert.Equal("FFFF0000", FormatResponse(New Byte() {3, &HFF, &HFF, 0, 0, 0, 0}))
        Assert.Equal("", FormatResponse(New Byte() {8, 1, 2, 3, 4, 5, 6, 7, 8, 9}))
    End Sub

End Class
