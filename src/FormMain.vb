''' <summary>
''' A simple-mode control window for a two-channel shutter controller. On load it resets repeat
''' count and delay for both channels, shows each channel's shutter name, restores the saved speed
''' choices, then polls the controller every 250 ms. The open/close check boxes send open or close
''' commands and record each channel's state in openState, which the poll clears once the status
''' string reports that channel closed. flagCallProc stops the check-box handlers from sending
''' commands while the code itself changes a box. The form closes with OK on Exit, Cancel when
''' switching to advanced mode, or Abort when the connection is lost.
''' </summary>
Public Class FormMain

    Private Sub ButtonExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonExit.Click
        ' Exit is enabled only while no channel is open, and stopping the timer first keeps
        ' another poll from running during Close.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        TimerS.Stop()
        Me.Close()
    End Sub

    Private Sub FormMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text &= " v" & gIniFile.mVersion.ProductVersion
        Me.MenuModeSimpleS.Checked = True
        Me.MenuModeAdvancedS.Checked = False

        flagIsOpen = False

        Try
            ' Each channel starts at one repetition and zero delay before the user can open it.
            gController.SetRepeatCount(1, 1)
            gController.SetRepeatCount(2, 1)
            gController.SetDelayTime(1, 0.0)
            gController.SetDelayTime(2, 0.0)

            Me.LabelShutterName1.Text = gShutterParams(gChannelParams(1).shutterNo).Name
            ' Channel controls are enabled only when a shutter is assigned (shutterNo not 0);
            ' otherwise they stay as the form designer left them.
            If gChannelParams(1).shutterNo <> 0 Then
                flagCallProc = True
                Me.ComboSpeedCh1.Enabled = True
                flagCallProc = False
                Me.CheckOpenCh1.Enabled = True
            End If
            ' Setting SelectedIndex raises SelectedIndexChanged, which sends this speed to the
            ' controller only if CheckOpenCh1 was enabled just above.
            Me.ComboSpeedCh1.SelectedIndex = gIniFile.mSpeedType(1)

            Me.LabelShutterName2.Text = gShutterParams(gChannelParams(2).shutterNo).Name
            If gChannelParams(2).shutterNo <> 0 Then
                flagCallProc = True
                Me.ComboSpeedCh2.Enabled = True
                flagCallProc = False
                Me.CheckOpenCh2.Enabled = True
            End If
            Me.ComboSpeedCh2.SelectedIndex = gIniFile.mSpeedType(2)
            Me.LabelError.Text = ""
        Catch ex As Exception
            ' The timer still starts after a failure, so a lost connection is caught by the first
            ' poll.
            Me.LabelError.Text = ex.Message
        End Try
        Me.TimerS.Interval = 250
        Me.TimerS.Start()

        ' flagCallProc becomes true only here, so from now on a user click on an open/close box
        ' sends a command.
        flagCallProc = True
    End Sub

    ''' <summary>
    ''' flagIsOpen is set when either channel is opened and cleared by the poll once neither channel
    ''' reports operating, which re-enables Exit.
    ''' </summary>
    Dim flagIsOpen As Boolean
    Dim flagCallProc As Boolean
    ''' <summary>
    ''' Only indexes 1 and 2 are used, one per channel.
    ''' </summary>
    Dim openState(2) As Boolean  ' open/close state of CH1,2
    Dim preOpenState(2) As Boolean
    ''' <summary>
    ''' The status string is read by position: character 0 is the interlock, character 2 is CH1 and
    ''' character 4 is CH2, where "C" means closed. For example, a status with "0" first and "C" at
    ''' positions 2 and 4 shows a green interlock LED, marks both channels closed and, if a channel
    ''' had been opened, re-enables Exit.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerS.Tick
        Dim isCH1CH2UnderOperation As Boolean = False

        If gController.IsConnected() Then
            Try
                Dim status_code As String = ""

                Call gController.GetStatus(status_code)

                ' An empty status is treated like a lost connection and closes the form with
                ' Abort.
                If status_code.Length Then

                    If status_code(0) = "0" Then
                        'interlock-open
                        PictureInterlock.Image = My.Resources.led_grn_on
                    Else
                        'interlock-close
                        PictureInterlock.Image = My.Resources.led_red_on
                    End If

                    If status_code(2) = "C" Then
                        'CH1 close
                        If openState(1) = True Then
                            ' just operation finished
                            openState(1) = False

                            ' Clearing flagCallProc while unchecking keeps the handler from
                            ' sending a second close command; its bottom block still runs and
                            ' unlocks the speed boxes if CH2 is closed too.
                            flagCallProc = False
                            CheckOpenCh1.Checked = False
                            flagCallProc = True
                            CheckOpenCh1.Text = "OPEN"
                            PictureOpenCh1.Image = My.Resources.big_led_grn
                        End If
                    Else
                        ' under operation
                        isCH1CH2UnderOperation = True
                    End If

                    ' Same handling as CH1, using character 4.
                    If status_code(4) = "C" Then
                        'CH2 close
                        If openState(2) = True Then
                            ' just operation finished
                            openState(2) = False

                            flagCallProc = False
                            CheckOpenCh2.Checked = False
                            flagCallProc = True
                            CheckOpenCh2.Text = "OPEN"
                            PictureOpenCh2.Image = My.Resources.big_led_grn
                        End If
                    Else
                        ' under operation
                        isCH1CH2UnderOperation = True
                    End If
                Else
                    ' Abort tells the caller the link was lost, and the owner window is shown
                    ' again.
                    Me.DialogResult = Windows.Forms.DialogResult.Abort
                    Me.TimerS.Stop()
                    Me.Owner.Show()
                    Me.Close()
                End If
            Catch ex As Exception
                ' Only messages containing "connection" close the form. Other errors are ignored,
                ' this poll counts as under operation, so Exit stays as it is, and polling continues.
                isCH1CH2UnderOperation = True
                If ex.Message.Contains("connection") Then
                    Me.DialogResult = Windows.Forms.DialogResult.Abort
                    Me.TimerS.Stop()
                    Me.Owner.Show()
                    Me.Close()
                End If
            End Try
            ' A failed poll counts as operating, so Exit stays disabled until a poll succeeds with
            ' both channels closed.
            If (isCH1CH2UnderOperation = False) And (flagIsOpen = True) Then
                SetButtonState(False)
                flagIsOpen = False
            End If
        Else
            ' Same Abort path as an empty status.
            Me.DialogResult = Windows.Forms.DialogResult.Abort
            Me.TimerS.Stop()
            Me.Owner.Show()
            Me.Close()
        End If
    End Sub

    Private Sub SetButtonState(ByVal inIsChannelOpen As Boolean)
        If inIsChannelOpen Then
            Me.ButtonExit.Enabled = False
        Else
            Me.ButtonExit.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' The command sent is chosen from openState, not from the box's new Checked value. If the
    ''' controller call throws, openState and the LED stay as they were and the message is shown.
    ''' </summary>
    Private Sub CheckOpenCh1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckOpenCh1.CheckedChanged
        If flagCallProc = True Then
            Try
                If openState(1) Then
                    gController.SetClose(1)

                    Me.PictureOpenCh1.Image = My.Resources.big_led_grn
                    Me.CheckOpenCh1.Text = "OPEN"
                    openState(1) = False
                Else
                    gController.SetOpen(1)

                    Me.PictureOpenCh1.Image = My.Resources.big_led_red
                    Me.CheckOpenCh1.Text = "CLOSE"
                    openState(1) = True

                    flagIsOpen = True
                    Call SetButtonState(True)
                End If
                Me.LabelError.Text = ""
            Catch ex As Exception
                Me.LabelError.Text = ex.Message
            End Try
        End If

        ' Speed boxes and the menu stay locked while either channel is open, so speed or mode
        ' cannot change during an exposure. This block also runs when the poll unchecks the box.
        If (openState(1) = True) Or (openState(2) = True) Then
            Me.ComboSpeedCh1.Enabled = False
            Me.ComboSpeedCh2.Enabled = False
            Me.MenuStripS.Enabled = False
        Else
            Me.ComboSpeedCh1.Enabled = True
            Me.ComboSpeedCh2.Enabled = True
            Me.MenuStripS.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Mirror of the CH1 handler for channel 2.
    ''' </summary>
    Private Sub CheckOpenCh2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckOpenCh2.CheckedChanged
        If flagCallProc = True Then
            Try
                If openState(2) Then
                    gController.SetClose(2)

                    Me.PictureOpenCh2.Image = My.Resources.big_led_grn
                    Me.CheckOpenCh2.Text = "OPEN"
                    openState(2) = False
                Else
                    gController.SetOpen(2)

                    Me.PictureOpenCh2.Image = My.Resources.big_led_red
                    Me.CheckOpenCh2.Text = "CLOSE"
                    openState(2) = True

                    flagIsOpen = True
                    Call SetButtonState(True)
                End If
                Me.LabelError.Text = ""
            Catch ex As Exception
                Me.LabelError.Text = ex.Message
            End Try
        End If

        If (openState(1) = True) Or (openState(2) = True) Then
            Me.ComboSpeedCh1.Enabled = False
            Me.ComboSpeedCh2.Enabled = False
            Me.MenuStripS.Enabled = False
        Else
            Me.ComboSpeedCh1.Enabled = True
            Me.ComboSpeedCh2.Enabled = True
            Me.MenuStripS.Enabled = True
        End If
    End Sub

    Private Sub ComboSpeedCh1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboSpeedCh1.SelectedIndexChanged
        ' The enabled check box marks a channel that has a shutter assigned. Only then is the
        ' speed sent and the choice saved to gIniFile.
        If Me.CheckOpenCh1.Enabled = True Then
            Call SelectSpeed(1, Me.ComboSpeedCh1.SelectedIndex)
            gIniFile.mSpeedType(1) = Me.ComboSpeedCh1.SelectedIndex
        End If
    End Sub

    Private Sub ComboSpeedCh2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboSpeedCh2.SelectedIndexChanged
        If Me.CheckOpenCh2.Enabled = True Then
            Call SelectSpeed(2, Me.ComboSpeedCh2.SelectedIndex)
            gIniFile.mSpeedType(2) = Me.ComboSpeedCh2.SelectedIndex
        End If
    End Sub

    ''' <summary>
    ''' Index 0 selects bulb mode and sends no speed. Indexes 1 to 12 select timer mode with a speed
    ''' from 5000 ms down to 2 ms; for example, index 4 sends TIMER and then 500 ms. Any other index
    ''' keeps timer mode with Speed_ms at 0.
    ''' </summary>
    Private Sub SelectSpeed(ByVal channelNo As Integer, ByVal Index As Integer)
        Dim inputMode As ClassSSHC2B.mode_t = ClassSSHC2B.mode_t.TIMER
        Dim Speed_ms As Double

        Select Case Index
            Case 0
                inputMode = ClassSSHC2B.mode_t.BULB
            Case 1
                Speed_ms = 5000.0#
            Case 2
                Speed_ms = 2000.0#
            Case 3
                Speed_ms = 1000.0#
            Case 4
                Speed_ms = 500.0#
            Case 5
                Speed_ms = 250.0#
            Case 6
                Speed_ms = 125.0#
            Case 7
                Speed_ms = 66.7
            Case 8
                Speed_ms = 33.3
            Case 9
                Speed_ms = 16.7
            Case 10
                Speed_ms = 8.0#
            Case 11
                Speed_ms = 4.0#
            Case 12
                Speed_ms = 2.0#
        End Select

        Try
            gController.SetShutterMode(channelNo, inputMode)
            ' The mode is sent first, and a speed is sent only in timer mode.
            If (inputMode = ClassSSHC2B.mode_t.TIMER) Then
                gController.SetShutterSpeed_ms(channelNo, Speed_ms)
            End If
            Me.LabelError.Text = ""
        Catch ex As Exception
            Me.LabelError.Text = ex.Message
        End Try
    End Sub

    Private Sub MenuModeAdvancedS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuModeAdvancedS.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        TimerS.Stop()
        Me.Close()
        ' Cancel plus mIsAdvanced tells the caller the user chose advanced mode.
        gIniFile.mIsAdvanced = True
    End Sub
End Class
