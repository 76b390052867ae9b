Option Explicit On
Option Strict On

''' <summary>
''' Advanced-mode main window. Timing parameters are edited per channel in s, ms or Hz, kept in
''' gChannelParams, and sent to gController only by the Set buttons. OPEN/CLOSE commands go straight
''' to the controller, and status is polled every 250 ms.
''' </summary>
Public Class FormMain_Adv

    ''' <summary>
    ''' This is set when an OPEN button opens a channel and cleared by the tick once both channels
    ''' report closed. While it is True, the Set, UserDef and Exit buttons stay disabled.
    ''' </summary>
    Dim flagIsOpen As Boolean
    ''' <summary>
    ''' False marks control changes made by code. The CheckOpen, T/B, text and count handlers then
    ''' send no command and leave the Set button colour alone. The unit radio handlers ignore this
    ''' flag.
    ''' </summary>
    Dim flagCallProc As Boolean
    ''' <summary>
    ''' This is indexed by channel, 1 and 2. It holds what this form last commanded or the tick last
    ''' saw.
    ''' </summary>
    Dim openState(2) As Boolean
    Dim preOpenState(2) As Boolean

    Private Sub FormMain_Adv_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Update the screen title with the program version.
        Text = Text & " v" & gIniFile.mVersion.ProductVersion

        ' To show the current mode in the menu.
        MenuModeSimpleA.Checked = False
        MenuModeAdvancedA.Checked = True

        ' Setup number range for number up and down button.
        ' Min is 1, Max is 999999.
        NUDRepeatCount1.Minimum = 1
        NUDRepeatCount1.Maximum = 999999
        NUDRepeatCount2.Minimum = 1
        NUDRepeatCount2.Maximum = 999999

        ' Setup display information.
        SetupGUI()

        ' Set the flag for calling procedure.
        flagCallProc = True

        ' Set the render timer interval.
        TimerA.Interval = 250
        ' Polling starts only after SetupGUI has filled the controls.
        TimerA.Start()

        flagCallProc = True

        ' Set the flag if open.
        flagIsOpen = False
    End Sub

    Private Sub SetupGUI()
        ' SetupGUI leaves flagCallProc False on return, so callers set it True afterwards.
        flagCallProc = False

        ' Setup display information for CH 1.

        ' Set the channel name.
        LabelShutterName1.Text = gShutterParams(gChannelParams(1).shutterNo).name

        ' Set the N/A image to nothing is connected.
        If gChannelParams(1).shutterNo = 0 Then
            PictureWave1.Image = My.Resources.Resources.wave_1N
            ' Disabling the group box disables every control in it, including OPEN and Set. The
            ' channel's other fields are not refreshed.
            GroupBox1.Enabled = False
            ' Set the image according to the shutter type.
        Else
            If gShutterParams(gChannelParams(1).shutterNo).stype = ClassSSHC2B.stype_t.TYPE_B Then
                PictureWave1.Image = My.Resources.Resources.wave_1R
            Else
                PictureWave1.Image = My.Resources.Resources.wave_1S
            End If

            ' Set the exist state.
            GroupBox1.Enabled = True

            ' Set the repeat count. A count of 0 shows as the spinner's minimum, and the spinner
            ' is disabled below.
            NUDRepeatCount1.Value = Math.Max(gChannelParams(1).repeatCount, NUDRepeatCount1.Minimum)

            ' Set the counter.
            LabelCounter1.Text = gChannelParams(1).counter.ToString

            ' Set the timer mode.
            If gChannelParams(1).shutterMode = ClassSSHC2B.mode_t.BULB Then
                RadioBulb1.Checked = True
            Else
                RadioTimer1.Checked = True
            End If

            ' Set the enable repeatCount textbox.
            If gChannelParams(1).repeatCount = 0 Then
                NUDRepeatCount1.Enabled = False
            Else
                NUDRepeatCount1.Enabled = True
            End If

            ' Set the unit.
            Select Case gIniFile.mUnitName(1)
                ' Setting a radio raises its CheckedChanged, and that handler rewrites the unit
                ' labels and the text boxes. A radio that is already checked raises nothing. A
                ' unit name other than Hz, ms or s leaves the radios as they are.
                Case "Hz"
                    RadioUnitHz1.Checked = True
                Case "ms"
                    RadioUnitMSec1.Checked = True
                Case "s"
                    RadioUnitSec1.Checked = True
            End Select
        End If

        ' The unit radio handlers always end by setting flagCallProc to True, so it is cleared
        ' again before channel 2 is set up.
        flagCallProc = False

        ' Setup display information for CH 2.
        ' Set the channel name.
        LabelShutterName2.Text = gShutterParams(gChannelParams(2).shutterNo).name

        ' Set the N/A image to nothing is connected.
        If gChannelParams(2).shutterNo = 0 Then
            PictureWave2.Image = My.Resources.Resources.wave_1N
            GroupBox2.Enabled = False
            ' Set the image according to the shutter type.
        Else
            If gShutterParams(gChannelParams(2).shutterNo).stype = ClassSSHC2B.stype_t.TYPE_B Then
                PictureWave2.Image = My.Resources.Resources.wave_1R
            Else
                PictureWave2.Image = My.Resources.Resources.wave_1S
            End If

            ' Set the exist state.
            GroupBox2.Enabled = True

            ' Set the repeat count.
            NUDRepeatCount2.Value = Math.Max(gChannelParams(2).repeatCount, NUDRepeatCount2.Minimum)

            ' Set the counter.
            LabelCounter2.Text = gChannelParams(2).counter.ToString

            ' Set the timer mode.
            If gChannelParams(2).shutterMode = ClassSSHC2B.mode_t.BULB Then
                RadioBulb2.Checked = True
            Else
                RadioTimer2.Checked = True
            End If

            ' Set the enable repeatCount textbox.
            If gChannelParams(2).repeatCount = 0 Then
                NUDRepeatCount2.Enabled = False
            Else
                NUDRepeatCount2.Enabled = True
            End If

            ' Set the unit.
            Select Case gIniFile.mUnitName(2)
                Case "Hz"
                    RadioUnitHz2.Checked = True
                Case "ms"
                    RadioUnitMSec2.Checked = True
                Case "s"
                    RadioUnitSec2.Checked = True
            End Select
        End If
    End Sub

    Private Sub ButtonUserDef_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonUserDef.Click
        ' Called when user to edit shutter name mode
        ' Stop the timer.
        TimerA.Stop()

        ' Hide this form.
        Hide()

        ' Display the user define form.
        FormUserDef.Owner = Me
        ' TimerA is stopped first, so no status poll runs while the modal dialog is open.
        FormUserDef.ShowDialog()

        ' Check new set values and set error if found.
        If CheckValues(1) = False Then
            ' The user definition dialog may have changed the shutter, so the current values are
            ' checked against it. A failure only marks Set red and sends nothing, but the
            ' corrected values remain in gChannelParams.
            ButtonSet1.BackColor = Color.IndianRed
        End If
        If CheckValues(2) = False Then
            ButtonSet2.BackColor = Color.IndianRed
        End If

        ' Re-setup the Graphic User Interface.
        SetupGUI()

        ' Set the flag for calling procedure.
        flagCallProc = True

        ' Start the timer.
        TimerA.Start()
    End Sub

    Private Sub ButtonExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonExit.Click
        ' This form ends with OK for Exit, Cancel for a switch to simple mode and Abort for a lost
        ' connection.
        DialogResult = System.Windows.Forms.DialogResult.OK
        TimerA.Stop()
        Close()
    End Sub

    Private Sub CheckOpenCh1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckOpen1.CheckedChanged
        If flagCallProc = True Then
            Try
                ' The action follows openState, not CheckOpen1.Checked. This lets the tick clear
                ' the box with flagCallProc False without sending a command.
                If openState(1) = True Then
                    gController.SetClose(1)     ' Close the shutter 1.
                    PictureOpen1.Image = My.Resources.big_led_grn
                    CheckOpen1.Text = "OPEN"
                    openState(1) = False
                Else
                    gController.SetOpen(1)     ' Open the shutter 1.
                    ' The counter is read as soon as the shutter opens. The tick refreshes it only
                    ' when repeatCount is above 1.
                    gController.GetCounter(1, gChannelParams(1).counter)
                    PictureOpen1.Image = My.Resources.big_led_red
                    LabelCounter1.Text = gChannelParams(1).counter.ToString
                    CheckOpen1.Text = "CLOSE"
                    openState(1) = True

                    ' Set the flag that shutter is now open.
                    flagIsOpen = True

                    ' Set button state.
                    SetButtonState(True)
                End If
                LabelError.Text = ""

            Catch ex As Exception
                LabelError.Text = ex.Message
            End Try
        End If

        ' This part runs whether or not flagCallProc is set, including when the tick clears the
        ' check box. The menu, which holds load, save and mode switching, stays disabled while
        ' either channel is open.
        If openState(1) = True Or openState(2) = True Then
            MenuStripA.Enabled = False
        Else
            MenuStripA.Enabled = True
        End If
    End Sub

    Private Sub CheckOpenCh2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckOpen2.CheckedChanged
        If flagCallProc = True Then
            Try
                If openState(2) = True Then
                    gController.SetClose(2)     ' Close the shutter.
                    PictureOpen2.Image = My.Resources.big_led_grn
                    CheckOpen2.Text = "OPEN"
                    openState(2) = False
                Else
                    gController.SetOpen(2)     ' Open the shutter.
                    gController.GetCounter(2, gChannelParams(2).counter)
                    PictureOpen2.Image = My.Resources.big_led_red
                    LabelCounter2.Text = gChannelParams(2).counter.ToString
                    CheckOpen2.Text = "CLOSE"
                    openState(2) = True

                    ' Set the flag that shutter is now open.
                    flagIsOpen = True

                    ' Set button state.
                    SetButtonState(True)
                End If
                LabelError.Text = ""

            Catch ex As Exception
                LabelError.Text = ex.Message
            End Try
        End If

        If openState(1) = True Or openState(2) = True Then
            MenuStripA.Enabled = False
        Else
            MenuStripA.Enabled = True
        End If
    End Sub

    ' Disable ButtonExit, ButtonSet, UserDefine button if RF1 or RF2 open by pressing CheckOpen button.
    ' The buttons are re-enabled by the timer tick when both channels are closed.
    Private Sub SetButtonState(ByVal inIsChannelOpen As Boolean)
        If inIsChannelOpen Then
            ButtonSet1.Enabled = False
            ButtonSet2.Enabled = False
            ButtonUserDef.Enabled = False
            ButtonExit.Enabled = False
        Else
            ButtonSet1.Enabled = True
            ButtonSet2.Enabled = True
            ButtonUserDef.Enabled = True
            ButtonExit.Enabled = True
        End If
    End Sub

    ' Timer A is used to render shutter status and interlock status.
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerA.Tick
        ' isChannelOpen is this tick's reading. flagIsOpen is the field set by the OPEN buttons.
        Dim isChannelOpen As Boolean = False
        Dim resp As String = ""

        If gController.IsConnected() Then
            Try
                ' Call GET-STATUS to get the status of the shutter hardware.
                gController.GetStatus(resp)

                ' GetStatus text is read by position: character 0 is the interlock, 2 is channel 1
                ' and 4 is channel 2, with "C" meaning closed. An empty reply is handled like a
                ' lost connection, and a reply shorter than five characters throws inside this
                ' Try.
                If resp.Length <> 0 Then
                    ' Check the interlock state.
                    If resp(0) = "0" Then
                        ' If 0, indicates the interlock state is ok.
                        PictureInterlock.Image = My.Resources.led_grn_on
                    Else
                        ' If 1, indicates the interlock state is activated.
                        PictureInterlock.Image = My.Resources.led_red_on
                    End If

                    ' Check the shutter channel 1 status.
                    If resp(2) = "C" Then

                        ' Check whether open state is True currently. This mean SSHC2B is set to CLOSE mode when goint to CLOSE state,
                        ' initial state, or timer mode.
                        If openState(1) Then
                            ' Set the shutter state and reset the buttom state to "OPEN" when shutter state is close in OPEN state.
                            openState(1) = False
                            ' The flag is cleared so the CheckOpen1 handler does not send SetClose
                            ' to a shutter the hardware has already closed. The menu enable update
                            ' at the end of that handler still runs.
                            flagCallProc = False
                            CheckOpen1.Checked = False
                            flagCallProc = True
                            CheckOpen1.Text = "OPEN"
                            ' Update the LED.
                            PictureOpen1.Image = My.Resources.big_led_grn
                        End If

                    Else
                        ' If the state is Open, set the flag to True.
                        isChannelOpen = True

                        ' Update the counter every time the shutter is opened.
                        If gChannelParams(1).repeatCount > 1 Then
                            ' The counter is polled only during repeated runs. For a single shot,
                            ' the value read at open time is kept.
                            gController.GetCounter(1, gChannelParams(1).counter)
                            LabelCounter1.Text = gChannelParams(1).counter.ToString
                        End If
                    End If

                    ' Check the shutter channel 2 status.
                    If resp(4) = "C" Then
                        If openState(2) = True Then
                            openState(2) = False
                            flagCallProc = False
                            CheckOpen2.Checked = False
                            flagCallProc = True
                            CheckOpen2.Text = "OPEN"
                            PictureOpen2.Image = My.Resources.big_led_grn
                        End If
                    Else
                        isChannelOpen = True
                        If gChannelParams(2).repeatCount > 1 Then
                            gController.GetCounter(2, gChannelParams(2).counter)
                            LabelCounter2.Text = gChannelParams(2).counter.ToString
                        End If
                    End If
                Else
                    ' Abort tells the caller the connection is gone. Owner is shown again before
                    ' closing, so whoever shows this form must set Owner.
                    DialogResult = Windows.Forms.DialogResult.Abort
                    TimerA.Stop()
                    Owner.Show()
                    Close()
                End If
            Catch ex As Exception
                ' Only exceptions whose message contains "connection" end the form. Any other
                ' exception during polling is dropped, this tick counts as open, so the buttons stay
                ' as they are, and the next tick tries again.
                isChannelOpen = True
                If ex.Message.Contains("connection") = True Then
                    DialogResult = Windows.Forms.DialogResult.Abort
                    TimerA.Stop()
                    Owner.Show()
                    Close()
                End If
            End Try

            ' If shutter is close.
            If isChannelOpen = False And flagIsOpen = True Then
                ' The buttons come back once, on the first tick where neither channel reports open
                ' after an OPEN button had opened one.
                SetButtonState(False)
                flagIsOpen = False
            End If
        Else
            DialogResult = Windows.Forms.DialogResult.Abort
            TimerA.Stop()
            Owner.Show()
            Close()
        End If
    End Sub

    ''' <summary>
    ''' This converts a channel's three text boxes into ms and Hz in gChannelParams, according to
    ''' the checked unit. It returns False if any field fails CDbl, including an empty field or the
    ''' disabled repeat box.
    ''' </summary>
    Private Function GetTextValues(ByVal channelNo As Integer) As Boolean
        Dim tempD As Double

        Try
            If channelNo = 1 Then
                If RadioUnitHz1.Checked Then
                    gChannelParams(1).repeatFreq_Hz = CDbl(TextTRepeat1.Text)
                    ' The text is a frequency, converted to a period in 0.1 ms steps. Speed is
                    ' rounded up and delay is rounded down: 3 Hz gives 10000 / 3 = 3333.3, so
                    ' speed becomes 333.4 ms and delay becomes 333.3 ms.
                    gChannelParams(1).shutterSpeed_ms = 10000 / CDbl(TextTSpeed1.Text)
                    gChannelParams(1).shutterSpeed_ms = Math.Ceiling(gChannelParams(1).shutterSpeed_ms) / 10
                    tempD = CDbl(TextTDelay1.Text)
                    ' A delay of 0 Hz means no delay. Without this case, the Double division would
                    ' give infinity.
                    If tempD = 0 Then
                        gChannelParams(1).delayTime_ms = 0
                    Else
                        gChannelParams(1).delayTime_ms = 10000 / tempD
                        gChannelParams(1).delayTime_ms = Math.Floor(gChannelParams(1).delayTime_ms) / 10
                    End If
                ElseIf RadioUnitSec1.Checked Then
                    ' For s and ms the repeat box holds a period, and for Hz it holds a frequency.
                    ' For example, 0.5 s gives 2 Hz and 250 ms gives 4 Hz.
                    gChannelParams(1).repeatFreq_Hz = 1 / CDbl(TextTRepeat1.Text)
                    gChannelParams(1).shutterSpeed_ms = CDbl(TextTSpeed1.Text) * 1000
                    gChannelParams(1).delayTime_ms = CDbl(TextTDelay1.Text) * 1000
                Else
                    gChannelParams(1).repeatFreq_Hz = 1000 / CDbl(TextTRepeat1.Text)
                    gChannelParams(1).shutterSpeed_ms = CDbl(TextTSpeed1.Text)
                    gChannelParams(1).delayTime_ms = CDbl(TextTDelay1.Text)
                End If

                ' The frequency is floored to 0.1 Hz steps and then clamped to 0.1 to 500. For
                ' example, a 3 ms period gives 333.33, which becomes 333.3 Hz. A period of 0 s or
                ' 0 ms gives infinity and ends at 500 Hz. Because of this clamp, CheckValues' own
                ' frequency range test does not reject such input.
                gChannelParams(1).repeatFreq_Hz = Math.Floor(gChannelParams(1).repeatFreq_Hz * 10)
                gChannelParams(1).repeatFreq_Hz = gChannelParams(1).repeatFreq_Hz / 10

                If gChannelParams(1).repeatFreq_Hz < 0.1 Then
                    gChannelParams(1).repeatFreq_Hz = 0.1
                ElseIf gChannelParams(1).repeatFreq_Hz > 500 Then
                    gChannelParams(1).repeatFreq_Hz = 500
                End If
            Else
                If RadioUnitHz2.Checked Then
                    gChannelParams(2).repeatFreq_Hz = CDbl(TextTRepeat2.Text)
                    gChannelParams(2).shutterSpeed_ms = 10000 / CDbl(TextTSpeed2.Text)
                    gChannelParams(2).shutterSpeed_ms = Math.Ceiling(gChannelParams(2).shutterSpeed_ms) / 10
                    tempD = CDbl(TextTDelay2.Text)
                    If tempD = 0 Then
                        gChannelParams(2).delayTime_ms = 0
                    Else
                        gChannelParams(2).delayTime_ms = 10000 / tempD
                        gChannelParams(2).delayTime_ms = Math.Floor(gChannelParams(2).delayTime_ms) / 10
                    End If
                ElseIf RadioUnitSec2.Checked Then
                    gChannelParams(2).repeatFreq_Hz = 1 / CDbl(TextTRepeat2.Text)
                    gChannelParams(2).shutterSpeed_ms = CDbl(TextTSpeed2.Text) * 1000
                    gChannelParams(2).delayTime_ms = CDbl(TextTDelay2.Text) * 1000
                Else
                    gChannelParams(2).repeatFreq_Hz = 1000 / CDbl(TextTRepeat2.Text)
                    gChannelParams(2).shutterSpeed_ms = CDbl(TextTSpeed2.Text)
                    gChannelParams(2).delayTime_ms = CDbl(TextTDelay2.Text)
                End If

                gChannelParams(2).repeatFreq_Hz = Math.Floor(gChannelParams(2).repeatFreq_Hz * 10)
                gChannelParams(2).repeatFreq_Hz = gChannelParams(2).repeatFreq_Hz / 10

                If gChannelParams(2).repeatFreq_Hz < 0.1 Then
                    gChannelParams(2).repeatFreq_Hz = 0.1
                ElseIf gChannelParams(2).repeatFreq_Hz > 500 Then
                    gChannelParams(2).repeatFreq_Hz = 500
                End If
            End If

            LabelError.Text = ""
        Catch ex As Exception
            LabelError.Text = "Please enter only numbers."
            ' Fields converted before the failing one have already been written to gChannelParams.
            Return False
        End Try

        Return True
    End Function

    ' Set new value of each parameter from shutter on channel (channelNo) to controls
    ' according to the value stored in  global variables.
    ' This function is called when some conditions are occur that can force the application
    ' to change the settings.
    Private Sub SetTextValues(ByVal channelNo As Integer)
        If channelNo = 1 Then
            If RadioUnitHz1.Checked Then
                ' In Hz mode, speed and delay are shown as 1000 / ms. For example, 333.4 ms shows
                ' as 2.9994. Repeat uses F1 because it is kept in 0.1 Hz steps.
                TextTSpeed1.Text = String.Format("{0:F4}", 1000 / gChannelParams(1).shutterSpeed_ms)
                TextTRepeat1.Text = String.Format("{0:F1}", gChannelParams(1).repeatFreq_Hz)
                ' A zero delay is shown as 0 rather than by dividing by zero.
                If gChannelParams(1).delayTime_ms = 0 Then
                    TextTDelay1.Text = "0"
                Else
                    TextTDelay1.Text = String.Format("{0:F4}", 1000 / gChannelParams(1).delayTime_ms)
                End If
            ElseIf RadioUnitSec1.Checked Then
                TextTSpeed1.Text = String.Format("{0:F4}", gChannelParams(1).shutterSpeed_ms / 1000)
                ' For example, 9.9 Hz shows as 0.1010 s.
                TextTRepeat1.Text = String.Format("{0:F4}", 1 / gChannelParams(1).repeatFreq_Hz)
                TextTDelay1.Text = String.Format("{0:F4}", gChannelParams(1).delayTime_ms / 1000)
            Else
                TextTSpeed1.Text = String.Format("{0:F1}", gChannelParams(1).shutterSpeed_ms)
                ' For example, 9.9 Hz shows as 101.0 ms.
                TextTRepeat1.Text = String.Format("{0:F1}", 1000 / gChannelParams(1).repeatFreq_Hz)
                TextTDelay1.Text = String.Format("{0:F1}", gChannelParams(1).delayTime_ms)
            End If
        Else
            If RadioUnitHz2.Checked Then
                TextTSpeed2.Text = String.Format("{0:F4}", 1000 / gChannelParams(2).shutterSpeed_ms)
                TextTRepeat2.Text = String.Format("{0:F1}", gChannelParams(2).repeatFreq_Hz)
                If gChannelParams(2).delayTime_ms = 0 Then
                    TextTDelay2.Text = "0"
                Else
                    TextTDelay2.Text = String.Format("{0:F4}", 1000 / gChannelParams(2).delayTime_ms)
                End If
            ElseIf RadioUnitSec2.Checked Then
                TextTSpeed2.Text = String.Format("{0:F4}", gChannelParams(2).shutterSpeed_ms / 1000)
                TextTRepeat2.Text = String.Format("{0:F4}", 1 / gChannelParams(2).repeatFreq_Hz)
                TextTDelay2.Text = String.Format("{0:F4}", gChannelParams(2).delayTime_ms / 1000)
            Else
                TextTSpeed2.Text = String.Format("{0:F1}", gChannelParams(2).shutterSpeed_ms)
                TextTRepeat2.Text = String.Format("{0:F1}", 1000 / gChannelParams(2).repeatFreq_Hz)
                TextTDelay2.Text = String.Format("{0:F1}", gChannelParams(2).delayTime_ms)
            End If
        End If
    End Sub

    Private Sub RadioUnitSec1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioUnitSec1.CheckedChanged

        LabelUnitSS1.Text = "s"
        LabelUnitRF1.Text = "s"
        LabelUnitDly1.Text = "s"

        gIniFile.mUnitName(1) = "s"
        ' The flag is cleared so the rewritten boxes do not mark Set red. The handler sets it True
        ' at the end whatever it was before.
        flagCallProc = False
        SetTextValues(1)
        flagCallProc = True
    End Sub

    Private Sub RadioUnitMSec1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioUnitMSec1.CheckedChanged

        LabelUnitSS1.Text = "ms"
        LabelUnitRF1.Text = "ms"
        LabelUnitDly1.Text = "ms"

        gIniFile.mUnitName(1) = "ms"
        flagCallProc = False
        SetTextValues(1)
        flagCallProc = True
    End Sub

    Private Sub RadioUnitHz1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioUnitHz1.CheckedChanged

        LabelUnitSS1.Text = "Hz"
        LabelUnitRF1.Text = "Hz"
        LabelUnitDly1.Text = "Hz"

        gIniFile.mUnitName(1) = "Hz"
        flagCallProc = False
        SetTextValues(1)
        flagCallProc = True
    End Sub

    Private Sub RadioUnitSec2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioUnitSec2.CheckedChanged

        LabelUnitSS2.Text = "s"
        LabelUnitRF2.Text = "s"
        LabelUnitDly2.Text = "s"

        gIniFile.mUnitName(2) = "s"
        flagCallProc = False
        SetTextValues(2)
        flagCallProc = True
    End Sub

    Private Sub RadioUnitMSec2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioUnitMSec2.CheckedChanged

        LabelUnitSS2.Text = "ms"
        LabelUnitRF2.Text = "ms"
        LabelUnitDly2.Text = "ms"

        gIniFile.mUnitName(2) = "ms"
        flagCallProc = False
        SetTextValues(2)
        flagCallProc = True
    End Sub

    Private Sub RadioUnitHz2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioUnitHz2.CheckedChanged

        LabelUnitSS2.Text = "Hz"
        LabelUnitRF2.Text = "Hz"
        LabelUnitDly2.Text = "Hz"

        gIniFile.mUnitName(2) = "Hz"
        flagCallProc = False
        SetTextValues(2)
        flagCallProc = True
    End Sub

    ''' <summary>
    ''' One handler serves both the T and B radios of the channel. Any mode change marks Set red
    ''' until it is applied.
    ''' </summary>
    Private Sub RadioTimer1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioTimer1.CheckedChanged, RadioBulb1.CheckedChanged
        If flagCallProc Then
            ButtonSet1.BackColor = Color.IndianRed
        End If
    End Sub

    Private Sub RadioTimer2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioTimer2.CheckedChanged, RadioBulb2.CheckedChanged
        If flagCallProc Then
            ButtonSet2.BackColor = Color.IndianRed
        End If
    End Sub

    Private Sub MenuModeSimple_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuModeSimpleA.Click
        ' Cancel tells the caller this is a mode switch rather than Exit. mIsAdvanced is cleared
        ' after Close has been called.
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        TimerA.Stop()
        Close()
        gIniFile.mIsAdvanced = False
    End Sub

    ' Set new parameters.
    Private Sub ButtonSet1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSet1.Click
        Try
            If GetTextValues(1) = False Then
                LabelError.Text = "Invalid value(s).Please check."
                Exit Sub
            End If

            ' The spinner value is stored first, so CheckValues tests the period against the count
            ' sent with it. The spinner range of 1 to 999999 set at load time keeps this Int32
            ' conversion in range.
            gChannelParams(1).repeatCount = Convert.ToInt32(NUDRepeatCount1.Value)
            If CheckValues(1) Then
                If RadioTimer1.Checked Then
                    gChannelParams(1).shutterMode = ClassSSHC2B.mode_t.TIMER
                    gController.SetShutterMode(1, ClassSSHC2B.mode_t.TIMER)
                Else
                    gChannelParams(1).shutterMode = ClassSSHC2B.mode_t.BULB
                    gController.SetShutterMode(1, ClassSSHC2B.mode_t.BULB)
                End If

                gController.SetDelayTime(1, gChannelParams(1).delayTime_ms)
                gController.SetShutterSpeed_ms(1, gChannelParams(1).shutterSpeed_ms)
                gController.SetRepeatCount(1, gChannelParams(1).repeatCount)

                ' When repeatCount = 1, the application will set the default value of repeatFreq.
                ' We don't have to set the value of repeatFreq when repeatCount = 1.
                If gChannelParams(1).repeatCount <> 1 Then
                    gController.SetRepeatFreq(1, gChannelParams(1).repeatFreq_Hz)
                End If

                ButtonSet1.BackColor = Color.Silver
                LabelError.Text = ""

                ' The flag is cleared so rewriting the boxes with the values just sent leaves the
                ' Set button silver.
                flagCallProc = False
                SetTextValues(1)
                flagCallProc = True
            Else
                ' flagCallProc stays True here, so any text box whose text changes to the
                ' corrected value turns the Set button red. This marks the corrected values as not
                ' yet sent.
                SetTextValues(1)
                LabelError.Text = "Invalid value(s).Please check."
            End If

        Catch ex As Exception
            LabelError.Text = ex.Message
        End Try
    End Sub

    Private Sub ButtonSet2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSet2.Click
        Try
            If GetTextValues(2) = False Then
                LabelError.Text = "Invalid value(s).Please check."
                Exit Sub
            End If

            gChannelParams(2).repeatCount = Convert.ToInt32(NUDRepeatCount2.Value)
            If CheckValues(2) Then
                If RadioTimer2.Checked Then
                    gChannelParams(2).shutterMode = ClassSSHC2B.mode_t.TIMER
                    gController.SetShutterMode(2, ClassSSHC2B.mode_t.TIMER)
                Else
                    gChannelParams(2).shutterMode = ClassSSHC2B.mode_t.BULB
                    gController.SetShutterMode(2, ClassSSHC2B.mode_t.BULB)
                End If

                gController.SetDelayTime(2, gChannelParams(2).delayTime_ms)
                gController.SetShutterSpeed_ms(2, gChannelParams(2).shutterSpeed_ms)
                gController.SetRepeatCount(2, gChannelParams(2).repeatCount)

                ' When repeatCount = 1, the application will set the default value of repeatFreq.
                ' We don't have to set the value of repeatFreq when repeatCount = 1.
                If gChannelParams(2).repeatCount <> 1 Then
                    gController.SetRepeatFreq(2, gChannelParams(2).repeatFreq_Hz)
                End If

                ButtonSet2.BackColor = Color.Silver
                LabelError.Text = ""

                flagCallProc = False
                SetTextValues(2)
                flagCallProc = True
            Else
                SetTextValues(2)
                LabelError.Text = "Invalid value(s).Please check."
            End If

        Catch ex As Exception
            LabelError.Text = ex.Message
        End Try
    End Sub

    ' Check the validity of parameters in each shutter channel (channelNo) and return
    ' value of validation result.  The parameters in each channel should be in
    ' acceptable range, depending on maximal frequency value for each channel configuration.
    ' If parameters are out of range, fix them to nearest limit base on value of both.
    ' Return TRUE for valid parameters or FALSE for invalid parameters.
    Private Function CheckValues(ByVal channelNo As Integer) As Boolean
        Dim retValue As Boolean
        Dim shutterNo As Integer
        Dim total_pd As Double      ' total period in speed clock
        Dim total_t As Double       ' total time requested by this set

        ' Gets the current shutter number being processed.
        shutterNo = gChannelParams(channelNo).shutterNo

        ' CheckValues re-reads the text boxes through GetTextValues and ignores its result. If a
        ' field fails to parse, the checks below run on whatever gChannelParams already holds.
        ' Every correction stays in gChannelParams.
        retValue = True

        ' Get the textbox value.
        GetTextValues(channelNo)

        ' Check the validation of parameters.
        ' The delay must have a value between 0 and 999.9 ms.
        ' Should not exceed the boundary of the value.
        If (gChannelParams(channelNo).delayTime_ms < 0) Then
            gChannelParams(channelNo).delayTime_ms = 0
            retValue = False
        ElseIf gChannelParams(channelNo).delayTime_ms > 999.9 Then
            gChannelParams(channelNo).delayTime_ms = 999.9
            retValue = False
        End If

        ' The speed must have a value between 0.2 and 9.9999E+7 ms.
        ' Should not exceed the boundary of the value.
        If (gChannelParams(channelNo).shutterSpeed_ms < 0.2) Then
            gChannelParams(channelNo).shutterSpeed_ms = 0.2
            retValue = False
        ElseIf gChannelParams(channelNo).shutterSpeed_ms > 99999000.0 Then
            gChannelParams(channelNo).shutterSpeed_ms = 99999000.0
            retValue = False
        End If

        ' The repeat frequency must have a value between 0.1 and 500 Hz.
        ' Should not exceed the boundary of the value.
        If (gChannelParams(channelNo).repeatFreq_Hz < 0.1) Then
            gChannelParams(channelNo).repeatFreq_Hz = 0.1
            retValue = False
        ElseIf gChannelParams(channelNo).repeatFreq_Hz > 500 Then
            gChannelParams(channelNo).repeatFreq_Hz = 500
            retValue = False
        End If

        ' Gets the real value of total period for each set in speed clock.
        total_pd = 1000 / gChannelParams(channelNo).repeatFreq_Hz

        ' Check if the opening time exceed the time frame.
        If gChannelParams(channelNo).shutterSpeed_ms < gShutterParams(shutterNo).t_open_pulse Then
            ' gShutterParams(shutterNo).t_open_pulse is the lower bound on shutterSpeed_ms for
            ' this channel's shutter.
            gChannelParams(channelNo).shutterSpeed_ms = gShutterParams(shutterNo).t_open_pulse
            retValue = False
        End If

        ' Check only if the repeatCount is not equal to 1.
        If gChannelParams(channelNo).repeatCount <> 1 Then
            ' Calculates the total time requested by the current set.
            total_t = gChannelParams(channelNo).shutterSpeed_ms + gChannelParams(channelNo).delayTime_ms
            ' If the shutter type is B...
            If gShutterParams(shutterNo).stype = ClassSSHC2B.stype_t.TYPE_B Then
                total_t = total_t + 0.1  ' adds closing time of 0.1ms
            End If

            ' Check whether the total time is larger than the time frame.
            If total_t > total_pd Then
                ' The total time is larger than the time frame, meaning the time out of
                ' range can occur with this value. Change the repeat frequency to the suitable
                ' value, which the time frame is the same as the total time.
                gChannelParams(channelNo).repeatFreq_Hz = Math.Floor(10000 / total_t)
                ' With the line above, this gives the highest 0.1 Hz step whose period still
                ' covers total_t. For example, 60 ms speed + 40 ms delay + 0.1 ms = 100.1 ms, and
                ' 10000 / 100.1 = 99.9, floored to 99, so the result is 9.9 Hz with a 101 ms
                ' period.
                gChannelParams(channelNo).repeatFreq_Hz = gChannelParams(channelNo).repeatFreq_Hz / 10

                If gChannelParams(channelNo).repeatFreq_Hz < 0.1 Then
                    gChannelParams(channelNo).repeatFreq_Hz = 0.1
                ElseIf gChannelParams(channelNo).repeatFreq_Hz > 500 Then
                    gChannelParams(channelNo).repeatFreq_Hz = 500
                End If

                retValue = False
            End If
        End If

        Return retValue
    End Function

    Private Sub TextTimes1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextTSpeed1.TextChanged, TextTDelay1.TextChanged, TextTRepeat1.TextChanged
        If flagCallProc Then
            ButtonSet1.BackColor = Color.IndianRed
        End If
    End Sub

    ' Disable TextTRepeat1 if repeatCount = 1
    Private Sub NUDRepeatCount1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUDRepeatCount1.ValueChanged
        If flagCallProc Then
            ButtonSet1.BackColor = Color.IndianRed
        End If

        ' With one repetition the repeat frequency is not sent, so its box is disabled.
        ' GetTextValues still parses that box, so it must still hold a number.
        If NUDRepeatCount1.Value = 1 Then
            TextTRepeat1.Enabled = False
        Else
            TextTRepeat1.Enabled = True
        End If
    End Sub

    Private Sub TextTimes2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextTSpeed2.TextChanged, TextTDelay2.TextChanged, TextTRepeat2.TextChanged
        If flagCallProc Then
            ButtonSet2.BackColor = Color.IndianRed
        End If
    End Sub

    Private Sub NUDRepeatCount2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUDRepeatCount2.ValueChanged
        If flagCallProc Then
            ButtonSet2.BackColor = Color.IndianRed
        End If

        If NUDRepeatCount2.Value = 1 Then
            TextTRepeat2.Enabled = False
        Else
            TextTRepeat2.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Only digits, "." and backspace get through, so a minus sign cannot be typed. A second "." is
    ''' not blocked. Text pasted through the context menu does not raise KeyPress, so GetTextValues
    ''' still has to handle non-numeric text.
    ''' </summary>
    Private Sub Handle_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextTSpeed1.KeyPress, TextTRepeat1.KeyPress, TextTDelay1.KeyPress, TextTSpeed2.KeyPress, TextTRepeat2.KeyPress, TextTDelay2.KeyPress
        ' Do not accept other character except 0 to 9, BS and the decimal point.
        If Not e.KeyChar = vbBack And _
           Not e.KeyChar = "." Then
            If e.KeyChar < "0"c Or e.KeyChar > "9"c Then
                ' Do not accept other character except 0 to 9.
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>load data to screen</summary>
    Private Sub LoadToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadToolStripMenuItem.Click
        Dim loadName As New OpenFileDialog
        Dim inData As New BlockSaveFile
        Dim fProcess As New FormProcessing
        Dim ret As DialogResult

        ' Polling stops while the file dialog and loading run. It is restarted on every path,
        ' including Cancel.
        TimerA.Stop()

        ' Display dialog box.
        loadName.FileName = "data.c2b"
        loadName.Filter = "C2B file(*.c2b)|*.c2b"
        loadName.Title = "LOAD FILE:"
        loadName.RestoreDirectory = True
        loadName.CheckFileExists = True
        loadName.CheckPathExists = True

        ret = loadName.ShowDialog()

        ' Called by OK button.
        If ret = Windows.Forms.DialogResult.OK Then

            fProcess.Owner = Me
            fProcess.SetMessage("Loading is in progress.")
            fProcess.Show()
            ' The work runs on the UI thread, so Update paints the progress form before loading
            ' blocks.
            fProcess.Update()

            ' Load parameters from file.
            Try
                If inData.Load(loadName.FileName) = False Then
                    LabelError.Text = "Invalid Data File."
                Else

                    ' Reload parameters.
                    GatherInformation()

                    ' Display new parameters.
                    SetupGUI()

                    ' Set the display values for both channels.
                    flagCallProc = False
                    ' SetupGUI rewrites the text boxes only when a unit radio actually changes, so
                    ' both channels are refreshed here. The flag is cleared so the rewrite does
                    ' not turn the Set buttons red.
                    SetTextValues(1)
                    SetTextValues(2)
                    flagCallProc = True

                    ' Set the error display.
                    LabelError.Text = ""
                End If
            Catch
                LabelError.Text = "Error on Loading Data"
            End Try

            ' Close the progress form when finished.
            fProcess.Dispose()
        End If

        TimerA.Start()
    End Sub

    ''' <summary>save screen data to file.</summary>
    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        Dim saveName As New SaveFileDialog
        Dim ret As DialogResult
        Dim outData As New BlockSaveFile
        Dim fProcess As New FormProcessing

        ' Polling stops during the dialog and the save, and restarts on every path.
        TimerA.Stop()

        ' Show dialog.
        saveName.FileName = "data.c2b"
        saveName.Filter = "C2B file(*.c2b)|*.c2b"
        saveName.Title = "SAVE FILE:"
        saveName.RestoreDirectory = True

        ret = saveName.ShowDialog

        ' Called by OK button.
        If ret = Windows.Forms.DialogResult.OK Then

            fProcess.Owner = Me
            fProcess.SetMessage("Saving is in progress.")
            fProcess.Show()
            fProcess.Update()

            Try
                outData.Save(saveName.FileName)

                LabelError.Text = ""
            Catch
                LabelError.Text = "Error on Saving Data"
            End Try

            fProcess.Dispose()
        End If

        TimerA.Start()
    End Sub
End Class
