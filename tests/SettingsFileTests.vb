Imports System.IO

''' <summary>Settings.ini through ClassParams, and .c2b files through BlockSaveFile.</summary>
Public Class SettingsFileTests

    ''' <summary>
    ''' Makes a new empty folder under the temp path on each call, so no test reads a Settings.ini
    ''' that another test wrote.
    ''' </summary>
    Private Shared Function NewFolder() As String
        Return Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
    End Function

    <Fact>
    Public Sub SavedParameters_LoadBack_AndMissingKeysGiveTheDefaults()
        Dim saved As New ClassParams
        saved.SetFilePath(NewFolder())
        saved.mComPortNo = 7
        saved.mBaudRate = 38400
        ' Only indexes 1 and 2 are set; index 0 of both arrays is expected to load back as 0 and
        ' Nothing.
        saved.mSpeedType(1) = 4
        saved.mSpeedType(2) = 12
        saved.mUnitName(1) = "s"
        ' A unit name with spaces checks that the whole value comes back, not just its first word.
        saved.mUnitName(2) = "Hz of the second channel"
        saved.mIsAdvanced = True
        saved.SaveParameters()

        Dim loaded As New ClassParams
        loaded.SetFilePath(saved.mFilePath)
        loaded.LoadParameters()
        Assert.Equal(7, loaded.mComPortNo)
        Assert.Equal(38400, loaded.mBaudRate)
        Assert.Equal({0, 4, 12}, loaded.mSpeedType)
        Assert.Equal({Nothing, "s", "Hz of the second channel"}, loaded.mUnitName)
        Assert.True(loaded.mIsAdvanced)

        ' This folder has no Settings.ini, so every value checked below is the one LoadParameters
        ' gives for a missing key.
        Dim defaults As New ClassParams
        defaults.SetFilePath(NewFolder())
        defaults.LoadParameters()
        Assert.Equal(1, defaults.mComPortNo)
        Assert.Equal(9600, defaults.mBaudRate)
        Assert.Equal({0, 0, 0}, defaults.mSpeedType)
        Assert.Equal({Nothing, "ms", "ms"}, defaults.mUnitName)
        Assert.False(defaults.mIsAdvanced)
    End Sub

    <Fact>
    Public Sub Load_RefusesAFileWhoseVersionIsMissingOrNotOne()
        Dim file As String = Path.Combine(NewFolder(), "data.c2b")
        ' A file that has a section but no version key must be refused.
        System.IO.File.WriteAllText(file, "[SYSTEM ]" & vbLf & "LCD_LIT=0" & vbLf)
        Assert.False(New BlockSaveFile().Load(file))
        ' A version section is present, but its value is not 1.
        System.IO.File.WriteAllText(file, "[version]" & vbLf & "version=2" & vbLf)
        Assert.False(New BlockSaveFile().Load(file))
    End Sub

    <Fact>
    Public Sub SavedControllerSettings_LoadBackAfterTheControllerChanged()
        ' The .c2b file goes in the port's folder, so it is deleted along with the folder.
        Using port As New ControllerPort()
            gController.Connect(port.PortPath, 9600)
            Dim file As String = Path.Combine(port.Folder, "data.c2b")
            gController.SetShutterName(5, "CAM5")
            gController.SetShutterType(5, ClassSSHC2B.stype_t.TYPE_B)
            gController.SetShutterVoltage(5, 20, 10)
            gController.SetShutterTime(5, 12.3, 45.6)
            gController.SetShutterNo(1, 5)
            gController.SetShutterMode(2, ClassSSHC2B.mode_t.TIMER)
            gController.SetShutterSpeed(2, 2.5, ClassSSHC2B.speed_unit_t.SEC)
            gController.SetDelayTime(2, 7.5)
            gController.SetRepeatCount(2, 9)
            gController.SetRepeatFreq(2, 12.5)
            gController.SetLcdBacklight(ClassSSHC2B.lcd_light_t.LCD_5SEC)
            gController.SetButtonLed(ClassSSHC2B.led_light_t.LED_OFF)
            gController.SetIOMode(ClassSSHC2B.io_mode_t.IO_TRIGGER, ClassSSHC2B.io_active_t.IO_LOW)
            Assert.True(New BlockSaveFile().Save(file))

            gController.SetShutterName(5, "OTHER")
            gController.SetShutterType(5, ClassSSHC2B.stype_t.TYPE_A)
            gController.SetShutterVoltage(5, 24, 24)
            gController.SetShutterTime(5, 1, 1)
            gController.SetShutterNo(1, 2)
            gController.SetShutterMode(2, ClassSSHC2B.mode_t.BULB)
            gController.SetShutterSpeed(2, 25, ClassSSHC2B.speed_unit_t.MS)
            gController.SetDelayTime(2, 0)
            gController.SetRepeatCount(2, 1)
            gController.SetRepeatFreq(2, 1)
            gController.SetLcdBacklight(ClassSSHC2B.lcd_light_t.LCD_ON)
            gController.SetButtonLed(ClassSSHC2B.led_light_t.LED_ON)
            gController.SetIOMode(ClassSSHC2B.io_mode_t.IO_GATE, ClassSSHC2B.io_active_t.IO_HIGH)
            Assert.True(New BlockSaveFile().Load(file))

            GatherInformation()
            Assert.Equal("CAM5   ", gShutterParams(5).name)
            Assert.Equal(ClassSSHC2B.stype_t.TYPE_B, gShutterParams(5).stype)
            Assert.Equal({20, 10}, {gShutterParams(5).v_pulses, gShutterParams(5).v_hold})
            Assert.Equal({12.3, 45.6}, {gShutterParams(5).t_open_pulse, gShutterParams(5).t_close_pulse})
            Assert.Equal(5, gChannelParams(1).shutterNo)
            Assert.Equal(ClassSSHC2B.mode_t.TIMER, gChannelParams(2).shutterMode)
            ' 2.5 s was set, which reads back as 2.5 × 1000 = 2500 ms.
            Assert.Equal(2500.0, gChannelParams(2).shutterSpeed_ms)
            Assert.Equal(7.5, gChannelParams(2).delayTime_ms)
            Assert.Equal(9, gChannelParams(2).repeatCount)
            Assert.Equal(12.5, gChannelParams(2).repeatFreq_Hz)
            Dim lcd As ClassSSHC2B.lcd_light_t
            Dim led As ClassSSHC2B.led_light_t
            Dim ioMode As ClassSSHC2B.io_mode_t
            Dim ioActive As ClassSSHC2B.io_active_t
            ' The LCD, LED and IO settings are read directly from the controller.
            gController.GetLcdBacklight(lcd)
            gController.GetButtonLed(led)
            gController.GetIOMode(ioMode, ioActive)
            Assert.Equal(ClassSSHC2B.lcd_light_t.LCD_5SEC, lcd)
            Assert.Equal(ClassSSHC2B.led_light_t.LED_OFF, led)
            Assert.Equal(ClassSSHC2B.io_mode_t.IO_TRIGGER, ioMode)
            Assert.Equal(ClassSSHC2B.io_active_t.IO_LOW, ioActive)
        End Using
    End Sub
End Class
