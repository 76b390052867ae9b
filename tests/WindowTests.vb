Imports System.IO
Imports SSH_C2B_Demo_Software.My

''' <summary>
''' Each window's job, driven through the forms in My.Forms and the handlers wired to their controls,
''' against the controller stand-in on COM3 of the working folder.
''' </summary>
Public Class WindowTests
    Implements IDisposable

    Private ReadOnly port As New ControllerPort()

    Public Sub New()
        ' Points the per-user configuration folder into the port's folder, so settings saved
        ' during a test start from nothing and are deleted with the folder.
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Path.Combine(port.Folder, "config"))
        ' The COM3 link that ControllerPort made is in this folder.
        Environment.CurrentDirectory = port.Folder
        ' Uses a new ClassParams, so nothing loaded or set by an earlier test carries over through
        ' the shared global.
        gIniFile = New ClassParams
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        port.Dispose()
    End Sub

    ''' <summary>Port 3 and the mode, saved as the connection window keeps them.</summary>
    Private Shared Sub SaveSettings(ByVal advanced As Boolean)
        gIniFile.SetFilePath(ClassFile.UserAppDataPath())
        gIniFile.mComPortNo = 3
        gIniFile.mIsAdvanced = advanced
        gIniFile.SaveParameters()
    End Sub

    ''' <summary>
    ''' Loads into a separate ClassParams, so the check sees what was written to the file, not what
    ''' gIniFile holds in memory.
    ''' </summary>
    Private Shared Function SavedSettings() As ClassParams
        Dim saved As New ClassParams
        saved.SetFilePath(ClassFile.UserAppDataPath())
        saved.LoadParameters()
        Return saved
    End Function

    Private Sub ConnectAndGather()
        gController.Connect(port.PortPath, 9600)
        GatherInformation()
    End Sub

    ''' <summary>Shows the window with its owner, as the window that opens it does.</summary>
    Private Shared Function Shown(Of T As Form)(ByVal window As T, ByVal owner As Form) As T
        window.Owner = owner
        window.Show()
        Return window
    End Function

    ''' <summary>
    ''' Turns an action into True so it can end an AndAlso chain: the action runs only once the
    ''' condition before it holds.
    ''' </summary>
    Private Shared Function Done(ByVal action As Action) As Boolean
        action()
        Return True
    End Function

    ''' <summary>
    ''' Reads every value of channel 1 back from the controller; the three Doubles are compared
    ''' together, so one failure shows all three.
    ''' </summary>
    Private Shared Sub AssertChannel(ByVal mode As ClassSSHC2B.mode_t, ByVal delay_ms As Double, ByVal speed_ms As Double,
                                     ByVal count As Integer, ByVal freq_Hz As Double)
        Dim actualMode As ClassSSHC2B.mode_t
        Dim actualDelay, actualSpeed, actualFreq As Double
        Dim actualCount As Integer
        gController.GetShutterMode(1, actualMode)
        gController.GetDelayTime(1, actualDelay)
        gController.GetShutterSpeed_ms(1, actualSpeed)
        gController.GetRepeatCount(1, actualCount)
        gController.GetRepeatFreq(1, actualFreq)
        Assert.Equal(mode, actualMode)
        Assert.Equal({delay_ms, speed_ms, freq_Hz}, {actualDelay, actualSpeed, actualFreq})
        Assert.Equal(count, actualCount)
    End Sub

    <Fact>
    Public Sub ConnectionWindow_ChecksTheSavedPortAtLoad_ResetsOnABaudRate_AndExitDisconnects()
        SaveSettings(False)
        OnUiThread(
            Sub()
                Dim window As FormConnection = MyProject.Forms.FormConnection
                window.Show()
                Assert.Equal("OK", window.LabelResult.Text)
                Assert.True(window.ButtonOk.Enabled)
                Assert.True(gController.IsConnected())

                window.ComboBaudRate.SelectedItem = "19200"
                Assert.False(window.CheckConnect.Checked)
                Assert.Equal("", window.LabelResult.Text)
                Assert.False(window.ButtonOk.Enabled)
                Assert.False(gController.IsConnected())

                ' Checking the box again connects at the new rate of 19200.
                window.CheckConnect.Checked = True
                Assert.Equal("OK", window.LabelResult.Text)
                window.ButtonExit.PerformClick()
                Assert.False(gController.IsConnected())
            End Sub)
        ' This is read after Exit: the baud rate chosen in the window was saved.
        Assert.Equal(19200, SavedSettings().mBaudRate)
    End Sub

    <Fact>
    Public Sub ConnectionWindow_ShowsNGWhereNothingAnswers()
        SaveSettings(False)
        ' A second port whose far side never answers. Moving the working folder to it makes COM3
        ' name the silent port, while the outer port stays up for Dispose.
        Using silent As New ControllerPort("sleep 30")
            Environment.CurrentDirectory = silent.Folder
            OnUiThread(
                Sub()
                    Dim window As FormConnection = MyProject.Forms.FormConnection
                    window.Show()
                    Assert.Equal("NG", window.LabelResult.Text)
                    Assert.False(window.CheckConnect.Checked)
                    Assert.False(window.ButtonOk.Enabled)
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub SimpleWindow_SendsTheChosenSpeed_OpensAndComesBackWhenTheControllerCloses()
        ' Connects and fills the global parameters before the window opens.
        ConnectAndGather()
        OnUiThread(
            Sub()
                Dim window As FormMain = Shown(MyProject.Forms.FormMain, MyProject.Forms.FormConnection)
                Dim mode As ClassSSHC2B.mode_t
                Dim speed_ms As Double

                ' Choosing 1/2 sec should put channel 1 in timer mode at 500 ms.
                window.ComboSpeedCh1.SelectedItem = "1/2 sec"
                gController.GetShutterMode(1, mode)
                gController.GetShutterSpeed_ms(1, speed_ms)
                Assert.Equal(ClassSSHC2B.mode_t.TIMER, mode)
                Assert.Equal(500.0, speed_ms)
                window.ComboSpeedCh1.SelectedItem = "BULB"
                gController.GetShutterMode(1, mode)
                Assert.Equal(ClassSSHC2B.mode_t.BULB, mode)

                window.ComboSpeedCh1.SelectedItem = "1/2 sec"
                window.CheckOpenCh1.Checked = True
                Assert.Equal(-1, gController.IsOpen(1))
                Assert.Equal("CLOSE", window.CheckOpenCh1.Text)
                Assert.False(window.ButtonExit.Enabled)
                Assert.True(PumpUntil(Function() window.CheckOpenCh1.Text = "OPEN"))
                Assert.True(window.ButtonExit.Enabled)
            End Sub)
    End Sub

    <Fact>
    Public Sub SimpleWindow_KeepsExitDisabledWhileTheStatusPollFails()
        ' Every STAT line is answered B and every other line S, so the window's status poll never
        ' reports channel 1 closed.
        Using busy As New ControllerPort(ControllerPort.BusyOn("STAT*"))
            gController.Connect(busy.PortPath, 9600)
            ' GatherInformation is not run against this port, so the channel's shutter number is
            ' set by hand.
            gChannelParams(1).shutterNo = 1
            OnUiThread(
                Sub()
                    Dim window As FormMain = Shown(MyProject.Forms.FormMain, MyProject.Forms.FormConnection)
                    window.CheckOpenCh1.Checked = True
                    Assert.False(window.ButtonExit.Enabled)
                    ' Each status poll is answered busy: the channel may still be open.
                    Pump(600)
                    Assert.False(window.ButtonExit.Enabled)
                    Assert.Equal("CLOSE", window.CheckOpenCh1.Text)
                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub AdvancedWindow_SetSendsTheValuesConvertedFromTheChosenUnit()
        ConnectAndGather()
        OnUiThread(
            Sub()
                Dim window As FormMain_Adv = Shown(MyProject.Forms.FormMain_Adv, MyProject.Forms.FormConnection)
                window.RadioUnitSec1.Checked = True
                window.RadioTimer1.Checked = True
                window.NUDRepeatCount1.Value = 3
                ' In seconds: a delay of 0.1 s is 100 ms, a speed of 0.5 s is 500 ms, and a repeat
                ' every 2 s is 1 / 2 = 0.5 Hz.
                window.TextTDelay1.Text = "0.1"
                window.TextTSpeed1.Text = "0.5"
                window.TextTRepeat1.Text = "2"
                window.ButtonSet1.PerformClick()
                Assert.Equal("", window.LabelError.Text)
                AssertChannel(ClassSSHC2B.mode_t.TIMER, 100, 500, 3, 0.5)

                window.RadioUnitHz1.Checked = True
                window.TextTDelay1.Text = "0"
                ' In hertz: a speed of 4 Hz is 1000 / 4 = 250 ms and the repeat of 1.5 stays 1.5
                ' Hz; the count of 3 is kept from the first set.
                window.TextTSpeed1.Text = "4"
                window.TextTRepeat1.Text = "1.5"
                window.ButtonSet1.PerformClick()
                Assert.Equal("", window.LabelError.Text)
                AssertChannel(ClassSSHC2B.mode_t.TIMER, 0, 250, 3, 1.5)
            End Sub)
    End Sub

    <Fact>
    Public Sub AdvancedWindow_ShowsCorrectedValuesAndSendsNothing()
        ConnectAndGather()
        OnUiThread(
            Sub()
                Dim window As FormMain_Adv = Shown(MyProject.Forms.FormMain_Adv, MyProject.Forms.FormConnection)
                ' Out of range: the delay is limited to 999.9 ms.
                window.TextTDelay1.Text = "1500"
                window.ButtonSet1.PerformClick()
                Assert.Equal("999.9", window.TextTDelay1.Text)
                Assert.Equal("Invalid value(s).Please check.", window.LabelError.Text)
                AssertChannel(ClassSSHC2B.mode_t.BULB, 0, 25, 1, 1)

                ' 900 ms open after 200 ms delay don't fit a 1000 ms repeat period, checked against
                ' the count of 3 set with them: 0.9 Hz fits.
                window.TextTDelay1.Text = "200"
                window.TextTSpeed1.Text = "900"
                window.NUDRepeatCount1.Value = 3
                window.ButtonSet1.PerformClick()
                ' 1111.1 is the period of 0.9 Hz in ms: 1000 / 0.9 ≈ 1111.1.
                Assert.Equal("1111.1", window.TextTRepeat1.Text)
                Assert.Equal("Invalid value(s).Please check.", window.LabelError.Text)
                AssertChannel(ClassSSHC2B.mode_t.BULB, 0, 25, 1, 1)

                window.TextTDelay1.Text = "0"
                window.TextTSpeed1.Text = "100"
                window.ButtonSet1.PerformClick()
                ' With the corrected period kept in its box, this set goes through; REPF? answers
                ' with one decimal, so the rate reads back as 0.9, and the count of 3 comes from
                ' the earlier change.
                AssertChannel(ClassSSHC2B.mode_t.BULB, 0, 100, 3, 0.9)
            End Sub)
    End Sub

    <Fact>
    Public Sub AdvancedWindow_OpenOpensTheChannelAndShowsItsCounter()
        ConnectAndGather()
        ' Set after GatherInformation, so the window opens with this stored count rather than the
        ' one the controller holds.
        gChannelParams(2).repeatCount = 0
        OnUiThread(
            Sub()
                Dim window As FormMain_Adv = Shown(MyProject.Forms.FormMain_Adv, MyProject.Forms.FormConnection)
                ' A stored count of 0 shows the channel with its count disabled.
                Assert.False(window.NUDRepeatCount2.Enabled)
                window.CheckOpen1.Checked = True
                Dim counter As Integer
                gController.GetCounter(1, counter)
                Assert.Equal(-1, gController.IsOpen(1))
                Assert.Equal("CLOSE", window.CheckOpen1.Text)
                Assert.Equal(1, counter)
                Assert.Equal("1", window.LabelCounter1.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub UserDefWindow_SavesTheSlot_KeepsLimitedValuesBack_AndAssignsTheSlotToTheChannels()
        ConnectAndGather()
        OnUiThread(
            Sub()
                Dim window As FormUserDef = Shown(MyProject.Forms.FormUserDef, MyProject.Forms.FormMain_Adv)
                window.ComboShutterNo.SelectedItem = "6"
                window.ComboShutterType.SelectedItem = "TYPE-B"
                window.TextName.Text = "cam*1"
                window.TextVp.Text = "20"
                window.TextVoh.Text = "12"
                window.TextTop.Text = "5.5"
                window.TextTcp.Text = "6.5"
                window.ButtonSave.PerformClick()
                Dim name As String = ""
                Dim stype As ClassSSHC2B.stype_t
                Dim v_pulses, v_hold As Integer
                Dim t_open, t_close As Double
                gController.GetShutterName(6, name)
                gController.GetShutterType(6, stype)
                gController.GetShutterVoltage(6, v_pulses, v_hold)
                gController.GetShutterTime(6, t_open, t_close)
                Assert.Equal("CAM 1  ", name)
                Assert.Equal(ClassSSHC2B.stype_t.TYPE_B, stype)
                Assert.Equal({20, 12}, {v_pulses, v_hold})
                Assert.Equal({5.5, 6.5}, {t_open, t_close})

                ' 30 V is above the 24 V limit: the window puts 24 back in the box and sends
                ' nothing, so the controller and gShutterParams keep 20.
                window.TextVp.Text = "30"
                window.ButtonSave.PerformClick()
                Assert.Equal("24", window.TextVp.Text)
                gController.GetShutterVoltage(6, v_pulses, v_hold)
                Assert.Equal(20, v_pulses)
                Assert.Equal(20, gShutterParams(6).v_pulses)

                ' The select buttons assign the slot chosen above, 6, to both channels, on the
                ' controller and in gChannelParams.
                window.ButtonSelect1.PerformClick()
                window.ButtonSelect2.PerformClick()
                Dim ch1, ch2 As Integer
                gController.GetShutterNo(1, ch1)
                gController.GetShutterNo(2, ch2)
                Assert.Equal({6, 6}, {ch1, ch2})
                Assert.Equal({6, 6}, {gChannelParams(1).shutterNo, gChannelParams(2).shutterNo})
            End Sub)
    End Sub

    <Fact>
    Public Sub ModeMenus_BringUpTheOtherWindow_AndTheChoiceIsKept()
        SaveSettings(False)
        OnUiThread(
            Sub()
                Dim forms As MyProject.MyForms = MyProject.Forms
                forms.FormConnection.Show()
                ' OK opens the main window; each later step acts only once its window is visible.
                ' The path runs simple, advanced, simple, advanced, then Exit from the advanced
                ' window, so advanced is the last mode chosen.
                WhileModal(Sub() forms.FormConnection.ButtonOk.PerformClick(),
                           Function() forms.FormMain.Visible AndAlso Done(AddressOf forms.FormMain.MenuModeAdvancedS.PerformClick),
                           Function() forms.FormMain_Adv.Visible AndAlso Done(AddressOf forms.FormMain_Adv.MenuModeSimpleA.PerformClick),
                           Function() forms.FormMain.Visible AndAlso Done(AddressOf forms.FormMain.MenuModeAdvancedS.PerformClick),
                           Function() forms.FormMain_Adv.Visible AndAlso Done(AddressOf forms.FormMain_Adv.ButtonExit.PerformClick))
            End Sub)
        ' This is read from the file after the windows have closed: the last mode chosen,
        ' advanced, was saved.
        Assert.True(SavedSettings().mIsAdvanced)
    End Sub

    <Fact>
    Public Sub LostLink_ClosesTheMainWindowAndBringsBackTheConnectionWindowUnchecked()
        SaveSettings(False)
        OnUiThread(
            Sub()
                Dim forms As MyProject.MyForms = MyProject.Forms
                forms.FormConnection.Show()
                WhileModal(Sub() forms.FormConnection.ButtonOk.PerformClick(),
                           Function() forms.FormMain.Visible AndAlso Done(AddressOf port.Stop))
                Assert.True(forms.FormConnection.Visible)
                Assert.False(forms.FormConnection.CheckConnect.Checked)
                Assert.Equal("", forms.FormConnection.LabelResult.Text)
                Assert.False(gController.IsConnected())
            End Sub)
    End Sub
End Class
