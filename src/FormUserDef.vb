' Edits one numbered shutter at a time in a local copy of gShutterParams and sends the result to
' gController on Save. Choosing a number in ComboShutterNo loads that entry into the controls
' through UpdateGUI and SetTextValues. ButtonSave reads the controls back with GetTextValues and
' clamps them with CheckValues. Only if nothing was clamped does it send name, type, voltages and
' times and then copy the entry into gShutterParams. flagCallProc is cleared while the code itself
' fills the controls, so the change handlers neither rerun UpdateGUI nor mark Save as pending.
' ButtonSave turns IndianRed on user edits and Silver when an entry is loaded or saved.
Option Explicit On
Option Infer Off
Public Class FormUserDef

    ''' <summary>
    ''' Indexed directly by the shutter number taken from ComboShutterNo; Load replaces this array
    ''' with the clone of gShutterParams, so the size declared here does not bound the index.
    ''' </summary>
    Private shutterParams(8) As shutterParams_t         ' local variable
    ''' <summary>
    ''' True while the user is driving the controls; code that fills the controls sets it False
    ''' around that work, and every such section must set it back to True afterwards.
    ''' </summary>
    Private flagCallProc As Boolean = True

    Private Sub FormEditor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A copy, so edits reach gShutterParams only when Save has sent them.
        shutterParams = CType(gShutterParams.Clone(), shutterParams_t())
        ' Selecting shutter 5 raises ComboShutterNo_SelectedIndexChanged, which fills the controls
        ' for the first time.
        ComboShutterNo.SelectedItem = "5"
    End Sub

    '-----------------------------------------------------------------------------
    Private Sub ButtonClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClose.Click
        ' Owner must be set when this form is shown, otherwise this line throws before the form
        ' closes.
        Owner.Show()
        Me.Close()
    End Sub

    Private Sub ComboShutterNo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboShutterNo.SelectedIndexChanged
        ' UpdateGUI sets ComboShutterType and the text boxes; without the flag their handlers
        ' would call UpdateGUI again and mark Save pending for values that were only loaded.
        flagCallProc = False
        UpdateGUI()
        flagCallProc = True
    End Sub

    Private Sub ComboShutterType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboShutterType.SelectedIndexChanged
        Dim shutterNo As Integer
        shutterNo = CType(ComboShutterNo.SelectedItem, Integer)
        ' The chosen type goes straight into the local copy before any Save; the flag check below
        ' stops the call made from UpdateGUI from re-entering it.
        If ComboShutterType.SelectedItem = "TYPE-A" Then
            shutterParams(shutterNo).stype = ClassSSHC2B.stype_t.TYPE_A
        Else
            shutterParams(shutterNo).stype = ClassSSHC2B.stype_t.TYPE_B
        End If
        If flagCallProc Then
            ' On a user change this redraws the waveform and swaps the hold-voltage and
            ' close-pulse fields; it also reloads the text boxes from the local copy, replacing
            ' unsaved text.
            UpdateGUI()
        End If

    End Sub
    '-----------------------------------------------------------------------------
    Private Sub UpdateGUI()
        Dim num As Integer
        ' Freshly loaded values count as saved, so the pending colour is cleared first.
        ButtonSave.BackColor = Color.Silver

        num = CType(ComboShutterNo.SelectedItem, Integer)
        SetTextValues(num)
        ' TYPE-A shows TextVoh and hides TextTcp, and TYPE-B does the reverse; the hidden value is
        ' still kept, checked and sent on Save.
        If (shutterParams(num).stype = ClassSSHC2B.stype_t.TYPE_A) Then
            ComboShutterType.SelectedItem = "TYPE-A"
            PictureWave.Image = My.Resources.wave_2S
            TextVoh.Visible = True
            TextTcp.Visible = False
            LabelUnitVoh.Visible = True
            LabelUnitTcp.Visible = False

        Else
            ComboShutterType.SelectedItem = "TYPE-B"
            PictureWave.Image = My.Resources.wave_2R
            TextVoh.Visible = False
            TextTcp.Visible = True
            LabelUnitVoh.Visible = False
            LabelUnitTcp.Visible = True
        End If

        If IsBlankName(num) Then
            ButtonSelect1.Enabled = False
            ButtonSelect2.Enabled = False
        Else
            ButtonSelect1.Enabled = True
            ButtonSelect2.Enabled = True
        End If
    End Sub
    '-----------------------------------------------------------------------------
    Private Sub SetTextValues(ByVal shutterNo As Integer)
        Dim i As Integer
        ' Shutters 1 to 3 show the name as stored. Any other number shows exactly its first seven
        ' characters, with each space drawn as '*', so that name must hold at least seven
        ' characters; a stored 'AB_C   ' appears as 'AB_C***'.
        If shutterNo > 0 And shutterNo < 4 Then
            TextName.Text = shutterParams(shutterNo).name
        Else
            TextName.Text = ""
            For i = 0 To 6
                If shutterParams(shutterNo).name(i) = " " Then
                    TextName.Text &= "*"
                Else
                    TextName.Text &= shutterParams(shutterNo).name(i)
                End If

            Next
        End If
        TextVp.Text = CType(shutterParams(shutterNo).v_pulses, String)
        TextVoh.Text = CType(shutterParams(shutterNo).v_hold, String)
        ' Times are shown with one decimal, so 2.26 appears as 2.3, and Save later reads back the
        ' rounded text.
        TextTop.Text = String.Format("{0:F1}", shutterParams(shutterNo).t_open_pulse)
        TextTcp.Text = String.Format("{0:F1}", shutterParams(shutterNo).t_close_pulse)
    End Sub
    '-----------------------------------------------------------------------------
    Private Function GetTextValues(ByVal shutterNo As Integer) As Boolean
        Dim i As Integer

        ' The name is rebuilt from the text: letters are upper-cased, digits, '_' and '-' are
        ' kept, '*' turns back into a space and anything else becomes '_'. For example 'ab c*'
        ' becomes 'AB_C ', then 'AB_C   ' after padding.
        shutterParams(shutterNo).name = ""    ' Reset Name
        For i = 0 To TextName.Text.Length - 1
            Select Case TextName.Text(i)
                Case "a"c To "z"c
                    shutterParams(shutterNo).name &= Char.ToUpper(TextName.Text(i))
                Case "A"c To "Z"c, "0"c To "9"c, "_"c, "-"c
                    shutterParams(shutterNo).name &= TextName.Text(i)
                Case "*"c
                    shutterParams(shutterNo).name &= " "
                Case Else
                    shutterParams(shutterNo).name &= "_"
            End Select
        Next

        ' padding
        If (shutterParams(shutterNo).name.Length <> 7) Then
            ' Short names are padded with spaces to seven characters; a longer name is left whole.
            For i = 0 To 7 - shutterParams(shutterNo).name.Length - 1
                shutterParams(shutterNo).name &= " "
            Next
        End If
        ' Fields are parsed in order, so on failure the name and any fields before the bad one
        ' have already changed in the local copy.
        Try
            shutterParams(shutterNo).v_pulses = CType(TextVp.Text, Integer)
            shutterParams(shutterNo).v_hold = CType(TextVoh.Text, Integer)
            shutterParams(shutterNo).t_open_pulse = CType(TextTop.Text, Double)
            shutterParams(shutterNo).t_close_pulse = CType(TextTcp.Text, Double)
        Catch ex As Exception
            LabelError.Text = "Please enter only numbers."
            Return False
        End Try
        If ComboShutterType.SelectedItem = "TYPE-A" Then
            shutterParams(shutterNo).stype = ClassSSHC2B.stype_t.TYPE_A
        Else
            shutterParams(shutterNo).stype = ClassSSHC2B.stype_t.TYPE_B
        End If

        ' This shows the cleaned name; SetTextValues then replaces it with the '*' form for
        ' shutters outside 1 to 3.
        TextName.Text = shutterParams(shutterNo).name
        flagCallProc = False
        SetTextValues(shutterNo)
        flagCallProc = True
        LabelError.Text = ""
        Return True
    End Function
    '-----------------------------------------------------------------------------
    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
        'Save values to Shutter Class
        Dim shutterNo As Integer
        shutterNo = CType(ComboShutterNo.SelectedItem, Integer)
        ' GetTextValues writes only the local copy, and nothing reaches the controller until
        ' CheckValues passes; on failure this message replaces the one GetTextValues set.
        If Not (GetTextValues(shutterNo)) Then
            LabelError.Text = "Invalid value(s).Please Check."
            Exit Sub
        End If
        Try
            ' If any value had to be clamped, nothing is sent; the clamped values are displayed
            ' instead so the user can save them on a second press.
            If CheckValues(shutterNo) Then
                ' The four settings are sent in this order, and gShutterParams is updated only
                ' after all of them succeed. An exception stops at the failing call, leaving the
                ' earlier calls sent and the message in LabelError.
                gController.SetShutterName(shutterNo, shutterParams(shutterNo).name)
                gController.SetShutterType(shutterNo, shutterParams(shutterNo).stype)
                gController.SetShutterVoltage(shutterNo, shutterParams(shutterNo).v_pulses, shutterParams(shutterNo).v_hold)
                gController.SetShutterTime(shutterNo, shutterParams(shutterNo).t_open_pulse, shutterParams(shutterNo).t_close_pulse)
                gShutterParams(shutterNo) = shutterParams(shutterNo)
                ButtonSave.BackColor = Color.Silver
                ButtonSelect1.Enabled = True
                ButtonSelect2.Enabled = True

            Else
                SetTextValues(shutterNo)
            End If
            If IsBlankName(shutterNo) Then
                ButtonSelect1.Enabled = False
                ButtonSelect2.Enabled = False
            Else
                ButtonSelect1.Enabled = True
                ButtonSelect2.Enabled = True
            End If
            LabelError.Text = ""
        Catch ex As Exception
            LabelError.Text = ex.Message
        End Try
    End Sub
    '-----------------------------------------------------------------------------
    Private Sub ButtonSelect1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSelect1.Click
        Try
            ' The controller call comes first, so gChannelParams records the shutter for channel 1
            ' only when that call did not throw.
            gController.SetShutterNo(1, CType(ComboShutterNo.SelectedItem, Integer))
            gChannelParams(1).shutterNo = CType(ComboShutterNo.SelectedItem, Integer)
            LabelError.Text = ""
        Catch ex As Exception
            LabelError.Text = ex.Message
        End Try
    End Sub

    Private Sub ButtonSelect2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSelect2.Click
        Try
            ' Same order as for channel 1: gChannelParams changes only after the controller
            ' accepts the number for channel 2.
            gController.SetShutterNo(2, CType(ComboShutterNo.SelectedItem, Integer))
            gChannelParams(2).shutterNo = CType(ComboShutterNo.SelectedItem, Integer)
            LabelError.Text = ""
        Catch ex As Exception
            LabelError.Text = ex.Message
        End Try
    End Sub

    '-----------------------------------------------------------------------------
    Private Sub Handle_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextVp.KeyPress, TextVoh.KeyPress, TextTop.KeyPress, TextTcp.KeyPress
        ' event handler for any of the text boxes

        If Not (e.KeyChar = vbBack) And Not (e.KeyChar = ".") Then
            ' Only digits, backspace and '.' reach the box; setting Handled drops any other key.
            If (e.KeyChar < "0"c) Or (e.KeyChar > "9"c) Then
                e.Handled = True
            End If
        End If
    End Sub
    '-----------------------------------------------------------------------------
    Private Sub TextVp_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextVp.TextChanged, TextVoh.TextChanged, TextTop.TextChanged, TextTcp.TextChanged
        Dim num As Integer
        num = CType(ComboShutterNo.SelectedItem, Integer)

        If flagCallProc Then
            ' This checks and clamps the values already stored in the local copy, not the text
            ' being typed, and its result is not used; only the Save colour reflects the edit.
            CheckValues(num)
            ButtonSave.BackColor = Color.IndianRed
        End If

    End Sub

    Private Sub TextName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextName.TextChanged
        If flagCallProc Then
            ButtonSave.BackColor = Color.IndianRed
        End If
    End Sub
    '-----------------------------------------------------------------------------
    Private Function CheckValues(ByVal shutterNo As Integer) As Boolean
        ' Check within range
        Dim flag As Boolean = True
        ' Voltages are held to 5..24 and times to 0.1..999.9, and then the hold voltage is capped
        ' at the pulse voltage. For example, v_pulses 3 and v_hold 10 become 5 and 10, then v_hold
        ' drops to 5, and the result is False because a value changed.
        If shutterParams(shutterNo).v_pulses < 5 Then
            shutterParams(shutterNo).v_pulses = 5
            flag = False
        ElseIf shutterParams(shutterNo).v_pulses > 24 Then
            shutterParams(shutterNo).v_pulses = 24
            flag = False
        End If
        If shutterParams(shutterNo).v_hold < 5 Then
            shutterParams(shutterNo).v_hold = 5
            flag = False
        ElseIf shutterParams(shutterNo).v_hold > 24 Then
            shutterParams(shutterNo).v_hold = 24
            flag = False
        End If

        If shutterParams(shutterNo).t_open_pulse < 0.1 Then
            shutterParams(shutterNo).t_open_pulse = 0.1
            flag = False
        ElseIf shutterParams(shutterNo).t_open_pulse > 999.9 Then
            shutterParams(shutterNo).t_open_pulse = 999.9
            flag = False
        End If
        If shutterParams(shutterNo).t_close_pulse < 0.1 Then
            shutterParams(shutterNo).t_close_pulse = 0.1
            flag = False
        ElseIf shutterParams(shutterNo).t_close_pulse > 999.9 Then
            shutterParams(shutterNo).t_close_pulse = 999.9
            flag = False
        End If
        ' This runs after both voltages are clamped, so on return v_hold is never above v_pulses.
        If (shutterParams(shutterNo).v_hold > shutterParams(shutterNo).v_pulses) Then
            shutterParams(shutterNo).v_hold = shutterParams(shutterNo).v_pulses
            flag = False
        End If
        Return flag
    End Function
    '-----------------------------------------------------------------------------
End Class
