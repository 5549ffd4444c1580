Public Class CommandLineTests

    <Fact>
    Public Sub ListWritesTheConnectedUnitsOfThatModel()
        ConnectUnits("U1816A, MY001, 2A8D, A018, 1.0", "U1816C, MY002, 957, A018, 1.0", "U1816A, MY003, 957, A018, 1.0",
                     "U1816A, MY004, 1234, A018, 1.0", "U1816A, MY005, 957, A019, 1.0")
        Assert.Equal({"U1816A (S/N: MY001)", "U1816A (S/N: MY003)"}, RunCommandLine("LIST U1816A").Split({vbCrLf}, StringSplitOptions.None))
    End Sub

    <Fact>
    Public Sub HidSendsTheCommandToThatUnitAndWritesItsReply()
        ConnectUnits(TwoUnits)
        RunCommandLine("HID U1816C (S/N: MY002), SYST:RFPATH 1,3")
        Assert.Equal("3", RunCommandLine("HID U1816C (S/N:MY002), SYST:RFPATH 1?"))
        Assert.Equal("0", RunCommandLine("HID U1816A (S/N: MY001), SYST:RFPATH 1?"))
    End Sub

    <Theory>
    <InlineData("LIST", "Syntax error: missing model information!")>
    <InlineData("HID U1816A (S/N: MY003), SYST:FWREV?", "Syntax error: wrong information for [USB Product Info] or [USB Serial Number]!")>
    <InlineData("HID U1816A (S/N: MY001) SYST:FWREV?", "Syntax error!")>
    Public Sub WrongLinesWriteTheirSyntaxError(ByVal commandLine As String, ByVal expected As String)
        ConnectUnits(TwoUnits)
        Assert.Equal(expected, RunCommandLine(commandLine))
    End Sub

End Class
