''' <summary>
''' Checks the unit ID values, the hex helpers and how Write_uController places a command in
''' BufferOut.
''' </summary>
Public Class SetupTests

    <Fact>
    Public Sub HexDigitsGiveTheUnitIDsAndInvalidOnesAreDroppedAndCounted()
        Assert.Equal(&H957, VID_OLD)
        Assert.Equal(&H2A8D, VID_NEW)
        Assert.Equal(&HA018, PID)
        ' The x is not a hex digit, so it is dropped and HexCheckErr counts one.
        Assert.Equal("01F", HexCheck("0x1F"))
        Assert.Equal(1, HexCheckErr)
        ' Lower case comes back upper case, and the error count starts again at zero for this
        ' call.
        Assert.Equal("AA8D", HexCheck("aa8d"))
        Assert.Equal(0, HexCheckErr)
        Assert.Equal(31, Hex2Dec("0x1F"))
        Assert.Throws(Of FormatException)(Function() Hex2Dec("xyz"))
    End Sub

    <Fact>
    Public Sub WriteSendsReportIDZeroAndZeroFillsWhatALongerCommandLeft()
        ConnectUnits()
        ' Filling BufferOut past index 64 means the shorter write below must clear those bytes.
        Write_uController(New String("A"c, 70))
        Assert.Equal(Asc("A"), CInt(BufferOut(64)))
        Write_uController("SYST:FWREV?")
        Assert.Equal(0, CInt(BufferOut(0)))
        Assert.Equal("SYST:FWREV?", Text.Encoding.ASCII.GetString(BufferOut, 1, 11))
        Assert.All(BufferOut.Skip(12), Sub(b) Assert.Equal(0, CInt(b)))
    End Sub

End Class
