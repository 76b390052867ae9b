<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>The controller's commands, through ClassSSHC2B against the controller stand-in.</summary>
Public Class ClassSSHC2BTests

    <Fact>
    Public Sub Connect_WhereNothingAnswers_LeavesItUnconnectedWithThePortClosed()
        ' sleep 30 sits on the far side of the pseudo-terminal and never writes anything, so no
        ' command sent during Connect gets an answer.
        Using port As New ControllerPort("sleep 30")
            gController.Connect(port.PortPath, 9600)
            Assert.False(gController.IsConnected())
            Assert.False(gController.IsOpen())
        End Using
    End Sub

    <Fact>
    Public Sub Disconnect_WhereTheControllerAnswersBusyToClose_StillClosesThePort()
        ' The script answers B to every line that starts with CLOSE and S to all other lines, so
        ' connecting passes and only CLOSE commands are refused.
        Using port As New ControllerPort(ControllerPort.BusyOn("CLOSE*"))
            gController.Connect(port.PortPath, 9600)
            Assert.True(gController.IsConnected())
            gController.Disconnect()
            Assert.False(gController.IsConnected())
            Assert.False(gController.IsOpen())
        End Using
    End Sub

    <Fact>
    Public Sub Connect_ToTheController_Passes()
        Using port As New ControllerPort()
            gController.Connect(port.PortPath, 9600)
            Assert.True(gController.IsConnected())
        End Using
    End Sub

    <Fact>
    Public Sub GatherInformation_FillsTheChannelsAndShuttersFromTheController()
        Using port As New ControllerPort()
            gController.Connect(port.PortPath, 9600)
            gController.SetShutterNo(2, 6)
            gController.SetShutterMode(2, ClassSSHC2B.mode_t.TIMER)
            gController.SetShutterSpeed_ms(2, 2500)
            gController.SetDelayTime(2, 12.5)
            gController.SetRepeatCount(2, 4)
            gController.SetRepeatFreq(2, 2.5)
            gController.SetShutterName(6, "CAM6")
            gController.SetShutterType(6, ClassSSHC2B.stype_t.TYPE_B)
            gController.SetShutterVoltage(6, 20, 10)
            gController.SetShutterTime(6, 5.5, 6.5)

            GatherInformation()

            Assert.Equal(6, gChannelParams(2).shutterNo)
            Assert.Equal(ClassSSHC2B.mode_t.TIMER, gChannelParams(2).shutterMode)
            Assert.Equal(2500.0, gChannelParams(2).shutterSpeed_ms)
            Assert.Equal(12.5, gChannelParams(2).delayTime_ms)
            Assert.Equal(4, gChannelParams(2).repeatCount)
            Assert.Equal(2.5, gChannelParams(2).repeatFreq_Hz)
            Assert.Equal("NONE   ", gShutterParams(0).name)
            ' NAME: pads the name with spaces to seven characters, so CAM6 reads back with three
            ' trailing spaces.
            Assert.Equal("CAM6   ", gShutterParams(6).name)
            Assert.Equal(ClassSSHC2B.stype_t.TYPE_B, gShutterParams(6).stype)
            Assert.Equal({20, 10}, {gShutterParams(6).v_pulses, gShutterParams(6).v_hold})
            Assert.Equal({5.5, 6.5}, {gShutterParams(6).t_open_pulse, gShutterParams(6).t_close_pulse})
        End Using
    End Sub

    <Fact>
    Public Sub SpeedInSecondsOrHertz_ReadsBackInItsUnitAndInMilliseconds()
        Using port As New ControllerPort()
            gController.Connect(port.PortPath, 9600)
            Dim speed As Double
            Dim unit As ClassSSHC2B.speed_unit_t

            gController.SetShutterSpeed(1, 20, ClassSSHC2B.speed_unit_t.HZ)
            gController.GetShutterSpeed(1, speed, unit)
            Assert.Equal(ClassSSHC2B.speed_unit_t.HZ, unit)
            Assert.Equal(20.0, speed)
            gController.GetShutterSpeed_ms(1, speed)
            Assert.Equal(50.0, speed)

            ' Above 99000 ms the old command sends seconds.
            gController.SetShutterSpeed_ms(1, 120000)
            gController.GetShutterSpeed(1, speed, unit)
            Assert.Equal(ClassSSHC2B.speed_unit_t.SEC, unit)
            Assert.Equal(120.0, speed)
            gController.GetShutterSpeed_ms(1, speed)
            Assert.Equal(120000.0, speed)
        End Using
    End Sub

    <Fact>
    Public Sub ChannelInTimerMode_ReadsClosedOnceItsTimeIsUp()
        Using port As New ControllerPort()
            gController.Connect(port.PortPath, 9600)
            gController.SetShutterMode(1, ClassSSHC2B.mode_t.TIMER)
            ' Channel 1 starts with a delay of 0 and a repeat count of 1, so Update ends the run
            ' once (1 - 1) × period + 300 ms = 300 ms have passed; the 600 ms sleep leaves room
            ' past that.
            gController.SetShutterSpeed_ms(1, 300)
            Dim status As String = ""

            gController.SetOpen(1)
            gController.GetStatus(status)
            Assert.Equal("0,O,C", status)
            Assert.Equal(-1, gController.IsOpen(1))

            Threading.Thread.Sleep(600)
            gController.GetStatus(status)
            Assert.Equal("0,C,C", status)
            Assert.Equal(0, gController.IsOpen(1))
        End Using
    End Sub

    <Fact>
    Public Sub OutOfRangeValue_RaisesInvalidParameter()
        Using port As New ControllerPort()
            gController.Connect(port.PortPath, 9600)
            ' REPT: takes counts from 1 to 999999, so 0 is answered P; the client is expected to
            ' raise that as an exception with this message and to keep the link up.
            Dim ex As Exception = Assert.Throws(Of Exception)(Sub() gController.SetRepeatCount(1, 0))
            Assert.Equal("ERROR: invalid parameter", ex.Message)
            Assert.True(gController.IsConnected())
        End Using
    End Sub
End Class
