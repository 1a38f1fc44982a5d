''' <summary>
''' The ECU link: the ECU button (tspBtnOpenClose) and the timers running proUartTim/proTx100ms,
''' against the ECU stand-in over the pty pair (tests/Ecu.vb).
''' </summary>
Public Class EcuTests
    <Fact>
    Public Sub ConnectShowsTheEcuAndLiveValues()
        Assert.True(Ecu.Connect())
        Try
            Assert.Equal(Lng(112), Ui.Run(Function() Ui.Main.tspLblUart.Text))
            Assert.Equal("STANDIN", Ui.Run(Function() InfoTxt(2).Text))
            Assert.Equal("Ver 10.3", Ui.Run(Function() InfoTxt(7).Text))
            Assert.True(Ui.WaitFor(Function() RT.RPM >= 1500, 5))
            Dim rpm = Ui.Run(Function() RT.RPM), tps = Ui.Run(Function() RT.vTps)
            Assert.True(Ui.WaitFor(Function() RT.RPM <> rpm AndAlso RT.vTps <> tps, 5))
            Assert.True(Ecu.Sent("69 01") >= 2)
        Finally
            Ecu.Disconnect()
        End Try
    End Sub

    <Fact>
    Public Sub EcuButtonClosesAnOpenPort()
        Assert.True(Ecu.Connect())
        Ecu.Disconnect()
        ' A frame sent just before the close reaches the stand-in's log a little later.
        Threading.Thread.Sleep(300)
        Dim n = Ecu.Sent("69")
        Threading.Thread.Sleep(500)
        Assert.False(Ui.Run(Function() Ui.Main.ESP.IsOpen))
        Assert.Equal(0, Ui.Run(Function() Uart.CurState))
        Assert.Equal(Lng(111), Ui.Run(Function() Ui.Main.tspLblUart.Text))
        Assert.Equal(n, Ecu.Sent("69"))
    End Sub

    <Fact>
    Public Sub SilentEcuStaysAtCheckAndIsAskedAgain()
        Ecu.Start("--silent")
        Try
            Ecu.Open()
            Assert.True(Ui.WaitFor(Function() Ecu.Sent("5A 5A 4B B4 05") >= 3, 10))
            Assert.Contains(Ui.Run(Function() Uart.CurState), {1, 90})
            Assert.Equal(Lng(113), Ui.Run(Function() Ui.Main.tspLblUart.Text))
        Finally
            Ecu.Disconnect()
        End Try
    End Sub
End Class
