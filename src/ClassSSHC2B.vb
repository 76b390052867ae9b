''' <summary>
''' Controls a shutter controller over a serial port using a line-based text protocol. Each method
''' builds one command, and SendAndReceive writes it with CR LF, reads one reply line and throws
''' unless the reply starts with S. Connect opens the port and switches the device to command mode 1
''' before marking the link up; Disconnect closes shutters 1 and 2 and then the port. The connected
''' flag is shared state: Connect sets it and SendAndReceive clears it on any write or read failure.
''' Getters parse fields from the reply with its two leading characters removed and return values
''' through ByRef parameters.
''' </summary>
Public Class ClassSSHC2B

  ' for command mode
  Public Enum cmd_mode_t As Integer
    CMD_C2B = 1
    CMD_C4B = 2
  End Enum

  ' for unit time enummurate
  Public Enum unit_t As Integer
    SEC
    MS
    HZ
  End Enum

  ' for action mode
  Public Enum mode_t As Integer
    BULB
    TIMER
  End Enum

  ' for shutter type
  Public Enum stype_t As Integer
    TYPE_A
    TYPE_B
  End Enum

  ' for LCD backlight 
  Public Enum lcd_light_t As Integer
    LCD_OFF
    LCD_ON
    LCD_5SEC
  End Enum

  ' for shutter speed unit (Ver 2.9 or later)
  Public Enum speed_unit_t As Integer
    MS
    SEC
    HZ
  End Enum

  ' for LED 
  Public Enum led_light_t As Integer
    LED_OFF
    LED_ON
  End Enum

  ' for IO mode
  Public Enum io_mode_t As Integer
    IO_GATE
    IO_TRIGGER
  End Enum

  ' for IO active
  Public Enum io_active_t As Integer
    IO_HIGH
    IO_LOW
  End Enum


  Private thePort As New System.IO.Ports.SerialPort
  Private flagConnected As Boolean

  Public Sub New()
    ' WriteLine appends CR LF and ReadLine waits for CR LF. With the 2000 ms timeouts, a silent
    ' device makes a read fail after about two seconds, which SendAndReceive reports as no
    ' connection.
    thePort.NewLine = vbCrLf
    thePort.PortName = "COM1"
    thePort.ReadTimeout = 2000
    thePort.WriteTimeout = 2000
    thePort.Handshake = IO.Ports.Handshake.RequestToSend
    flagConnected = False
  End Sub
  ''' <summary>
  ''' Raises nothing on failure: the catch only closes the port, so callers check IsConnected
  ''' afterwards.
  ''' </summary>
  Public Sub Connect(ByVal portName As String, ByVal baudRate As Integer)
    Try
      ' Baud rate and port name are set before Open, because the name of an open SerialPort cannot
      ' be changed.
      thePort.BaudRate = baudRate
      thePort.PortName = portName
      thePort.Open()

      ' The mode command doubles as a link check. A missing or non-S reply throws, so
      ' flagConnected is set only after the device has answered.
      Me.SetCommandMode(cmd_mode_t.CMD_C2B)
      flagConnected = True
    Catch
      ' FAILURE
      thePort.Close()
    End Try
  End Sub
  Public Function IsConnected() As Boolean
    IsConnected = flagConnected
  End Function
  ''' <summary>
  ''' Can be True while IsConnected is False, since a failed exchange clears the flag but leaves the
  ''' port open.
  ''' </summary>
  Public Function IsOpen() As Boolean
    IsOpen = thePort.IsOpen
  End Function
  ''' <summary>
  ''' Both shutters are closed before the port is released, but only if connected. Errors are
  ''' ignored, the port is released even when a close command fails, and the flag is always
  ''' cleared.
  ''' </summary>
  Public Sub Disconnect()
    Try
      If (flagConnected = True) Then
        Me.SetClose(1)
        Me.SetClose(2)
      End If
    Catch
    End Try
    Try
      thePort.Close()
    Catch
    End Try
    flagConnected = False
  End Sub

  ''' <summary>
  ''' Overload by shutter number. Returns -1 (VB True) when the third character of the trimmed reply
  ''' is O, and 0 otherwise; exceptions from SendAndReceive still reach the caller.
  ''' </summary>
  Public Function IsOpen(ByVal shutterNo As Integer) As Integer
    Try
      Dim resultStr As String = Me.SendAndReceive("OPEN?" & shutterNo.ToString, True)

      If (resultStr(2) = "O") Then
        IsOpen = -1
      Else
        IsOpen = 0
      End If
    Catch ex As Exception
      IsOpen = 0
      Throw ex
    End Try
  End Function
  ''' <summary>
  ''' Each command gets exactly one reply line. With trimResult True the first two characters are
  ''' removed, e.g. S:12 becomes 12; setters pass False and ignore the text, getters pass True and
  ''' parse it.
  ''' </summary>
  Private Function SendAndReceive(ByVal sendStr As String, ByVal trimResult As Boolean) As String
    Dim resultStr As String

    ' Send command
    Try
      ' Any write or read failure, including a timeout, clears flagConnected and is replaced by a
      ' generic no-connection exception.
      thePort.WriteLine(sendStr)
      resultStr = thePort.ReadLine   ' ex: S:XXXX
    Catch ex As Exception
      SendAndReceive = ""
      Me.flagConnected = False
      Throw New Exception("ERROR: No connection")
    End Try

    ' Trim result
    Select Case resultStr(0)
      Case "S"
        If (trimResult = True) Then
          SendAndReceive = resultStr.Remove(0, 2)   ' remove S:
        Else
          SendAndReceive = resultStr
        End If

      Case "P"
        SendAndReceive = ""
        Throw New Exception("ERROR: invalid parameter")
      Case "C"
        SendAndReceive = ""
        Throw New Exception("ERROR: invalid command")
      Case "B"
        SendAndReceive = ""
        Throw New Exception("ERROR: system busy")
      Case Else
        SendAndReceive = ""
        Throw New Exception("ERROR: invalid command")
    End Select
  End Function

  ' Set/Get shutter
  Public Sub SetShutterNo(ByVal channelNo As Integer, ByVal shutterNo As Integer)
    ' For example, channel 1 and shutter 3 send SEL:1,3; the reply is only checked for an error
    ' prefix.
    Dim sendingCmd As String = "SEL:" & channelNo.ToString & "," & shutterNo.ToString
    Dim resultStr As String = Me.SendAndReceive(sendingCmd, False)
  End Sub
  Public Sub GetShutterNo(ByVal channelNo As Integer, ByRef shutterNo As Integer)
    Dim sendingCmd As String = "SEL?" & channelNo.ToString
    Dim resultStr As String = Me.SendAndReceive(sendingCmd, True)
    ' The second comma field holds the shutter number; the first field is skipped.
    Dim resultStrs() As String = resultStr.Split(",")
    shutterNo = Int(resultStrs(1))
  End Sub

  ' Shutter open/close
  Public Sub SetOpen(ByVal channelNo As Integer)
    Dim sendingCmd As String = "OPEN:" & channelNo.ToString
    Dim resultStr As String = Me.SendAndReceive(sendingCmd, False)
  End Sub
  Public Sub SetClose(ByVal channelNo As Integer)
    Dim sendingCmd As String = "CLOSE:" & channelNo.ToString
    Dim resultStr As String = Me.SendAndReceive(sendingCmd, False)
  End Sub

  ' Set/Get shutter mode
  Public Sub SetShutterMode(ByVal channelNo As Integer, ByVal mode As mode_t)
    Dim sendingCmd As String = "MODE:" & channelNo.ToString & ","
    ' BULB sends B and every other value sends T.
    If mode = mode_t.BULB Then
      sendingCmd = sendingCmd & "B"
    Else
      sendingCmd = sendingCmd & "T"
    End If
    Dim resultStr As String = Me.SendAndReceive(sendingCmd, False)
  End Sub
  Public Sub GetShutterMode(ByVal channelNo As Integer, ByRef mode As mode_t)
    Dim sendingCmd As String = "MODE?" & channelNo.ToString
    Dim resultStr As String = Me.SendAndReceive(sendingCmd, True)
    ' T at the third character means TIMER; anything else reads as BULB.
    If resultStr(2) = "T" Then
      mode = mode_t.TIMER
    Else
      mode = mode_t.BULB
    End If
  End Sub

  ' Set/Get delay time 
  Public Sub SetDelayTime(ByVal channelNo As Integer, ByVal time As Double)
    ' Clamped to 0..999.9 and sent with one decimal, so -3 sends DLY:1,0.0 and 1234 sends
    ' DLY:1,999.9.
    If time < 0 Then
      time = 0
    ElseIf time > 999.9 Then
      time = 999.9
    End If

    Dim sendingCmd As String = "DLY:" & channelNo.ToString & "," & String.Format("{0:F1}", time)
    Dim resultStr As String = Me.SendAndReceive(sendingCmd, False)
  End Sub
  Public Sub GetDelayTime(ByVal channelNo As Integer, ByRef time As Double)
    Dim sendingCmd As String = "DLY?" & channelNo.ToString
    Dim resultStr As String = Me.SendAndReceive(sendingCmd, True)
    ' CDbl throws if anything other than a number remains after the two extra characters are
    ' dropped.
    time = CDbl(resultStr.Remove(0, 2))   ' remove D:
  End Sub

  ' Set/Get Repeat interval
  Public Sub SetRepeatFreq(ByVal channelNo As Integer, ByVal freq As Double)
    ' Clamped to 0.1..500 before formatting, so 0 sends REPF:1,0.1 and 750 sends REPF:1,500.0.
    If freq < 0.1 Then
      freq = 0.1
    ElseIf freq > 500 Then
      freq = 500
    End If
    Dim sendingCmd As String = "REPF:" & channelNo.ToString & "," & String.Format("{0:F1}", freq)
    Dim resultStr As String = Me.SendAndReceive(sendingCmd, False)
  End Sub
  Public Sub GetRepeatFreq(ByVal channelNo As Integer, ByRef freq As Double)
    Dim sendingCmd As String = "REPF?" & channelNo.ToString
    Dim resultStr As String = Me.SendAndReceive(sendingCmd, True)
    freq = CDbl(resultStr.Remove(0, 2))   ' remove D:
  End Sub

  ' Set/Get repeat count
  Public Sub SetRepeatCount(ByVal channelNo As Integer, ByVal count As Integer)
    ' The count is sent as given, with no range check.
    Dim sendingCmd As String = "REPT:" & channelNo.ToString & "," & count.ToString
    Dim resultStr As String = Me.SendAndReceive(sendingCmd, False)
  End Sub
  Public Sub GetRepeatCount(ByVal channelNo As Integer, ByRef count As Integer)
    Dim sendingCmd As String = "REPT?" & channelNo.ToString
    Dim resultStr As String = Me.SendAndReceive(sendingCmd, True)
    count = CInt(resultStr.Remove(0, 2))   ' remove D:
  End Sub

  ' Set/Get shutter speed
  Public Sub GetCounter(ByVal channelNo As Integer, ByRef counter As Integer)
    Dim sendingCmd As String = "CNT?" & channelNo.ToString
    Dim resultStr As String = Me.SendAndReceive(sendingCmd, True)
    ' Parsed the same way as the repeat count.
    counter = CInt(resultStr.Remove(0, 2))   ' remove D:
  End Sub
  Public Sub SetShutterSpeed(ByVal channelNo As Integer, ByVal speed As Double, _
      ByVal unit As speed_unit_t)
    ' The speed always carries one decimal and a unit suffix: 2.5 in MS sends SPD:1,2.5ms and 50
    ' in HZ sends SPD:1,50.0hz. A unit outside the three cases sends no suffix.
    Dim sendingCmd As String = "SPD:" & channelNo.ToString & "," & speed.ToString("F1")
    Select Case unit
      Case speed_unit_t.MS
        sendingCmd = sendingCmd & "ms"
      Case speed_unit_t.SEC
        sendingCmd = sendingCmd & "s"
      Case speed_unit_t.HZ
        sendingCmd = sendingCmd & "hz"
    End Select
    Dim resultStr As String = Me.SendAndReceive(sendingCmd, False)
  End Sub
  Public Sub GetShutterSpeed(ByVal channelNo As Integer, ByRef speed As Double, _
      ByRef unit As speed_unit_t)
    Dim sendingCmd As String = "SPD?" & channelNo.ToString
    Dim resultStr As String = Me.SendAndReceive(sendingCmd, True)
    resultStr = resultStr.Remove(0, 2)  ' remove D:

    ' ms is tested before hz, and anything else is taken as seconds with a one-character suffix.
    ' So 12.5ms gives 12.5 with MS, while 3s gives 3 with SEC.
    If resultStr.Contains("ms") Then
      unit = speed_unit_t.MS
      resultStr = resultStr.Remove(resultStr.Length - 2, 2)
    ElseIf resultStr.Contains("hz") Then
      unit = speed_unit_t.HZ
      resultStr = resultStr.Remove(resultStr.Length - 2, 2)
    Else
      unit = speed_unit_t.SEC
      resultStr = resultStr.Remove(resultStr.Length - 1, 1)
    End If
    speed = CDbl(resultStr)
  End Sub

  ' For old command -----------------------------
  Public Sub SetShutterSpeed_ms(ByVal channelNo As Integer, ByVal speed_ms As Double)
    Dim sendingCmd As String = "SPD:" & channelNo.ToString & ","
    ' Values above 99000 ms go out in seconds with default formatting, e.g. 120000 sends 120s.
    ' Smaller values keep one decimal, e.g. 1500 sends 1500.0ms.
    If speed_ms > 99000.0R Then
      Dim tmpdbl As Double = speed_ms / 1000.0R
      sendingCmd = sendingCmd & tmpdbl.ToString & "s"
    Else
      sendingCmd = sendingCmd & String.Format("{0:F1}ms", speed_ms)
    End If
    Dim resultStr As String = Me.SendAndReceive(sendingCmd, False)
  End Sub
  Public Sub GetShutterSpeed_ms(ByVal channelNo As Integer, ByRef speed_ms As Double)
    Dim sendingCmd As String = "SPD?" & channelNo.ToString
    Dim resultStr As String = Me.SendAndReceive(sendingCmd, True)
    resultStr = resultStr.Remove(0, 2)  ' remove D:

    ' Every unit is converted to milliseconds: 50hz gives 1000/50 = 20 and 2s gives 2000. A 0 hz
    ' value yields positive infinity, because the division is done on Double.
    If resultStr.Contains("ms") Then
      resultStr = resultStr.Remove(resultStr.Length - 2, 2)
      speed_ms = CDbl(resultStr)
    ElseIf resultStr.Contains("hz") Then
      resultStr = resultStr.Remove(resultStr.Length - 2, 2)
      speed_ms = 1000.0R / CDbl(resultStr)
    Else
      resultStr = resultStr.Remove(resultStr.Length - 1, 1)
      speed_ms = 1000.0R * CDbl(resultStr)
    End If
  End Sub
  ' For old command -----------------------------

  ' Set/Get shutter name
  Public Sub SetShutterName(ByVal shutterNo As Integer, ByVal name As String)
    ' The name is wrapped in double quotes, e.g. shutter 2 named Left sends NAME:2,"Left".
    Dim sendingCmd As String = "NAME:" & shutterNo.ToString() & ",""" & name & """"
    Dim resultStr As String = Me.SendAndReceive(sendingCmd, False)

  End Sub
  Public Sub GetShutterName(ByVal shutterNo As Integer, ByRef name As String)
    Dim lastPos, firstPos As Integer
    Dim sendingCmd As String = "NAME?" & shutterNo.ToString
    Dim resultStr As String = Me.SendAndReceive(sendingCmd, True)

    ' Extract name str
    firstPos = resultStr.IndexOf(""""c)      ' Find the first "
    lastPos = resultStr.IndexOf(""""c, firstPos + 1)
    name = resultStr.Substring(firstPos + 1, lastPos - firstPos - 1)
  End Sub

  ' Set/Get shutter voltage
  Public Sub SetShutterVoltage(ByVal shutterNo As Integer, ByVal v_pulses As Integer, ByVal v_hold As Integer)
    ' Both voltages are sent as integers after the shutter number, separated by commas.
    Dim sendingCmd As String = "VOLT:" & shutterNo.ToString & "," & _
                                         v_pulses.ToString & "," & v_hold.ToString
    Dim resultStr As String = Me.SendAndReceive(sendingCmd, False)
  End Sub
  Public Sub GetShutterVoltage(ByVal shutterNo As Integer, ByRef v_pulses As Integer, ByRef v_hold As Integer)
    Dim sendingCmd As String = "VOLT?" & shutterNo.ToString
    Dim resultStr As String = Me.SendAndReceive(sendingCmd, True)
    ' Fields 1 and 2 hold the pulse and hold values; field 0 is skipped.
    Dim resultStrs() As String = resultStr.Split(",")
    v_pulses = Int(resultStrs(1))
    v_hold = Int(resultStrs(2))
  End Sub

  ' Set/Get shutter type
  Public Sub SetShutterType(ByVal shutterNo As Integer, ByVal stype As stype_t)
    Dim sendingCmd As String = "TYPE:" & shutterNo.ToString & ","
    ' TYPE_A sends A and any other value sends B.
    If stype = stype_t.TYPE_A Then
      sendingCmd = sendingCmd & "A"
    Else
      sendingCmd = sendingCmd & "B"
    End If
    Dim resultStr As String = Me.SendAndReceive(sendingCmd, False)
  End Sub
  Public Sub GetShutterType(ByVal shutterNo As Integer, ByRef stype As stype_t)
    Dim sendingCmd As String = "TYPE?" & shutterNo.ToString
    Dim resultStr As String = Me.SendAndReceive(sendingCmd, True)
    If resultStr(2) = "A" Then
      stype = stype_t.TYPE_A
    Else
      stype = stype_t.TYPE_B
    End If
  End Sub

  ' Set/Get shutter time constant 
  Public Sub SetShutterTime(ByVal shutterNo As Integer, ByVal t_open_pulse As Double, ByVal t_close_pulse As Double)
    Dim sendingCmd As String = "TIME:" & shutterNo.ToString & ","
    ' Each time is sent with one decimal, so 3 and 0.5 give TIME:1,3.0,0.5.
    sendingCmd = sendingCmd & String.Format("{0:F1},", t_open_pulse)
    sendingCmd = sendingCmd & String.Format("{0:F1}", t_close_pulse)
    Dim resultStr As String = Me.SendAndReceive(sendingCmd, False)
  End Sub
  Public Sub GetShutterTime(ByVal shutterNo As Integer, ByRef t_open_pulse As Double, ByRef t_close_pulse As Double)
    Dim sendingCmd As String = "TIME?" & shutterNo.ToString
    Dim resultStr As String = Me.SendAndReceive(sendingCmd, True)
    ' Fields 1 and 2 are the open and close pulse times; field 0 is skipped.
    Dim resultStrs() As String = resultStr.Split(",")
    t_open_pulse = CDbl(resultStrs(1))
    t_close_pulse = CDbl(resultStrs(2))
  End Sub

  ' Get/Set command mode
  Public Sub SetCommandMode(ByVal mode As cmd_mode_t)
    ' Uses a space instead of a colon and the enum's numeric value, so CMD_C2B sends SC 1. Connect
    ' relies on this call to verify the link.
    Dim sendingCmd As String = "SC " & CInt(mode).ToString
    Dim resultStr As String = Me.SendAndReceive(sendingCmd, False)
  End Sub
  Public Sub GetCommandMode(ByRef mode As cmd_mode_t)
    Dim sendingCmd As String = "GC"
    Dim resultStr As String = Me.SendAndReceive(sendingCmd, True)
    ' The whole trimmed reply is read as the mode number.
    mode = CInt(resultStr)
  End Sub

  ' Get status
  Public Sub GetStatus(ByRef resultStr As String)
    Dim lastPos, firstPos As Integer
    Dim sendingCmd As String = "STAT?"
    resultStr = Me.SendAndReceive(sendingCmd, False)

    ' Extract name str
    firstPos = resultStr.IndexOf(""""c)      ' Find the first "
    lastPos = resultStr.IndexOf(""""c, firstPos + 1)
    ' Requested untrimmed, so Substring from index 2 drops the same two leading characters that
    ' trimming would remove.
    resultStr = resultStr.Substring(2, resultStr.Length - 2)
  End Sub

  ' Set LCD backlight
  Public Sub SetLcdBacklight(ByVal mode As lcd_light_t)
    Dim sendingCmd As String = "LCD:"
    Select Case mode
      Case lcd_light_t.LCD_OFF
        sendingCmd = sendingCmd & "0"
      Case lcd_light_t.LCD_ON
        sendingCmd = sendingCmd & "1"
      ' LCD_5SEC sends the digit 5, not its enum value 2.
      Case lcd_light_t.LCD_5SEC
        sendingCmd = sendingCmd & "5"
    End Select
    Dim resultStr As String = Me.SendAndReceive(sendingCmd, False)
  End Sub
  Public Sub GetLcdBacklight(ByRef mode As lcd_light_t)
    Dim sendingCmd As String = "LCD?"
    Dim resultStr As String = Me.SendAndReceive(sendingCmd, True)
    ' Only the first character of the trimmed reply is checked; an unexpected character leaves
    ' mode unchanged.
    Select Case resultStr(0)
      Case "0"
        mode = lcd_light_t.LCD_OFF
      Case "1"
        mode = lcd_light_t.LCD_ON
      Case "5"
        mode = lcd_light_t.LCD_5SEC
    End Select
  End Sub

  ' Set/get button LED
  Public Sub SetButtonLed(ByVal mode As led_light_t)
    Dim sendingCmd As String = "LED:"
    Select Case mode
      Case led_light_t.LED_OFF
        sendingCmd = sendingCmd & "0"
      Case led_light_t.LED_ON
        sendingCmd = sendingCmd & "1"
    End Select
    Dim resultStr As String = Me.SendAndReceive(sendingCmd, False)
  End Sub
  Public Sub GetButtonLed(ByRef mode As led_light_t)
    Dim sendingCmd As String = "LED?"
    Dim resultStr As String = Me.SendAndReceive(sendingCmd, True)
    ' As with the backlight, an unmatched character leaves mode unchanged.
    Select Case resultStr(0)
      Case "0"
        mode = led_light_t.LED_OFF
      Case "1"
        mode = led_light_t.LED_ON
    End Select
  End Sub

  ' Set/get IO mode
  Public Sub SetIOMode(ByVal mode As io_mode_t, ByVal active As io_active_t)
    ' Builds IO:G or IO:T followed by ,H or ,L, e.g. trigger mode with active low sends IO:T,L.
    Dim sendingCmd As String = "IO:"
    If mode = io_mode_t.IO_GATE Then
      sendingCmd = sendingCmd & "G,"
    Else
      sendingCmd = sendingCmd & "T,"
    End If
    If active = io_active_t.IO_HIGH Then
      sendingCmd = sendingCmd & "H"
    Else
      sendingCmd = sendingCmd & "L"
    End If
    Dim resultStr As String = Me.SendAndReceive(sendingCmd, False)
  End Sub
  Public Sub GetIOMode(ByRef mode As io_mode_t, ByRef active As io_active_t)
    Dim sendingCmd As String = "IO?"
    Dim resultStr As String = Me.SendAndReceive(sendingCmd, True)
    ' Unlike the other split replies, field 0 is used here. G means gate and H means active high;
    ' any other character selects the other value.
    Dim resultStrs() As String = resultStr.Split(",")

    If resultStrs(0) = "G" Then
      mode = io_mode_t.IO_GATE
    Else
      mode = io_mode_t.IO_TRIGGER
    End If

    If resultStrs(1) = "H" Then
      active = io_active_t.IO_HIGH
    Else
      active = io_active_t.IO_LOW
    End If
  End Sub

  ' Get status of interrupt Packet mode
  Public Sub GetInterruptPacketMode(ByRef imode As Integer)
  End Sub

End Class
