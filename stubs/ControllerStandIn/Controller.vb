' Stand-in for the two-channel shutter controller: not the device, but a plain program that holds
' its state and answers each CR LF command line from standard input on standard output, in the
' form that ClassSSHC2B reads. socat puts it on a pseudo-terminal in place of a serial port.
Imports System.Globalization

Public Module Program
    Sub Main()
        Dim controller As New Controller
        Dim line As String = Console.In.ReadLine()
        While line IsNot Nothing
            Console.Out.Write(controller.Answer(line) & vbCrLf)
            Console.Out.Flush()
            line = Console.In.ReadLine()
        End While
    End Sub
End Module

Public Class Controller
    Private Class Channel
        Public shutterNo As Integer
        Public mode As String = "B"
        Public speed As Double = 25.0
        Public speedUnit As String = "ms"
        Public delay_ms As Double
        Public repeatCount As Integer = 1
        Public repeatFreq_Hz As Double = 1.0
        Public counter As Integer
        Public isOpen As Boolean
        Public timerStart As DateTime
        Public timerCounter As Integer
    End Class

    Private Class Shutter
        Public name As String
        Public stype As String = "A"
        Public v_pulse As Integer = 24
        Public v_hold As Integer = 12
        Public t_open As Double = 10.0
        Public t_close As Double = 10.0
    End Class

    Private ReadOnly channels(2) As Channel
    Private ReadOnly shutters(7) As Shutter
    Private commandMode As Integer = 1
    Private lcd As String = "1"
    Private led As String = "1"
    Private ioMode As String = "G"
    Private ioActive As String = "H"
    Private Shared ReadOnly inv As CultureInfo = CultureInfo.InvariantCulture

    Public Sub New()
        Dim builtIn() As String = {"SHUT-A1", "SHUT-A2", "SHUT-B1", "SHUT-B2"}
        For s As Integer = 1 To 7
            shutters(s) = New Shutter With {.name = "       "}
            If s <= 4 Then
                shutters(s).name = builtIn(s - 1)
                shutters(s).stype = If(s <= 2, "A", "B")
            End If
        Next
        channels(1) = New Channel With {.shutterNo = 1}
        channels(2) = New Channel With {.shutterNo = 2}
    End Sub

    ' "S" for a set command, "S:" and the value for a query, "P" for an invalid parameter and "C"
    ' for an unknown command.
    Public Function Answer(ByVal line As String) As String
        Dim i As Integer = line.IndexOfAny({":"c, "?"c, " "c})
        Dim command As String = If(i < 0, line, line.Substring(0, i + 1))
        Dim args() As String = If(i < 0, New String() {}, line.Substring(i + 1).Split(","c))
        Try
            Select Case command
                Case "SEL:"
                    Dim no As Integer = InRange(Int(args(1)), 0, 7)
                    ChannelOf(args(0)).shutterNo = no
                Case "SEL?"
                    Return "S:" & args(0) & "," & ChannelOf(args(0)).shutterNo
                Case "OPEN:"
                    Open(ChannelOf(args(0)))
                Case "CLOSE:"
                    Dim ch As Channel = ChannelOf(args(0))
                    Update(ch)
                    ch.isOpen = False
                Case "OPEN?"
                    Return "S:" & args(0) & "," & If(IsOpen(ChannelOf(args(0))), "O", "C")
                Case "MODE:"
                    ChannelOf(args(0)).mode = OneOf(args(1), "B", "T")
                Case "MODE?"
                    Return "S:" & args(0) & "," & ChannelOf(args(0)).mode
                Case "DLY:"
                    ChannelOf(args(0)).delay_ms = InRange(Dbl(args(1)), 0, 999.9)
                Case "DLY?"
                    Return "S:D:" & ChannelOf(args(0)).delay_ms.ToString("F1", inv)
                Case "REPF:"
                    ChannelOf(args(0)).repeatFreq_Hz = InRange(Dbl(args(1)), 0.1, 500)
                Case "REPF?"
                    Return "S:D:" & ChannelOf(args(0)).repeatFreq_Hz.ToString("F1", inv)
                Case "REPT:"
                    ChannelOf(args(0)).repeatCount = InRange(Int(args(1)), 1, 999999)
                Case "REPT?"
                    Return "S:D:" & ChannelOf(args(0)).repeatCount
                Case "CNT?"
                    Dim ch As Channel = ChannelOf(args(0))
                    Update(ch)
                    Return "S:D:" & ch.counter
                Case "SPD:"
                    SetSpeed(ChannelOf(args(0)), args(1))
                Case "SPD?"
                    Dim ch As Channel = ChannelOf(args(0))
                    Return "S:D:" & ch.speed.ToString("F1", inv) & ch.speedUnit
                Case "NAME:"
                    Dim name As String = args(1)
                    If name.Length < 2 OrElse name.Length > 9 OrElse Not name.StartsWith("""") OrElse Not name.EndsWith("""") Then
                        Throw New FormatException()
                    End If
                    UserShutter(args(0)).name = name.Substring(1, name.Length - 2).PadRight(7)
                Case "NAME?"
                    Return "S:" & args(0) & ",""" & ShutterOf(args(0)).name & """"
                Case "TYPE:"
                    UserShutter(args(0)).stype = OneOf(args(1), "A", "B")
                Case "TYPE?"
                    Return "S:" & args(0) & "," & ShutterOf(args(0)).stype
                Case "VOLT:"
                    Dim pulse As Integer = InRange(Int(args(1)), 5, 24)
                    Dim hold As Integer = InRange(Int(args(2)), 5, pulse)
                    Dim s As Shutter = UserShutter(args(0))
                    s.v_pulse = pulse
                    s.v_hold = hold
                Case "VOLT?"
                    Dim s As Shutter = ShutterOf(args(0))
                    Return "S:" & args(0) & "," & s.v_pulse & "," & s.v_hold
                Case "TIME:"
                    Dim t_open As Double = InRange(Dbl(args(1)), 0.1, 999.9)
                    Dim t_close As Double = InRange(Dbl(args(2)), 0.1, 999.9)
                    Dim s As Shutter = UserShutter(args(0))
                    s.t_open = t_open
                    s.t_close = t_close
                Case "TIME?"
                    Dim s As Shutter = ShutterOf(args(0))
                    Return "S:" & args(0) & "," & s.t_open.ToString("F1", inv) & "," & s.t_close.ToString("F1", inv)
                Case "STAT?"
                    Return "S:0," & If(IsOpen(channels(1)), "O", "C") & "," & If(IsOpen(channels(2)), "O", "C")
                Case "SC "
                    commandMode = InRange(Int(args(0)), 1, 2)
                Case "GC"
                    Return "S:" & commandMode
                Case "LCD:"
                    lcd = OneOf(args(0), "0", "1", "5")
                Case "LCD?"
                    Return "S:" & lcd
                Case "LED:"
                    led = OneOf(args(0), "0", "1")
                Case "LED?"
                    Return "S:" & led
                Case "IO:"
                    Dim modeArg As String = OneOf(args(0), "G", "T")
                    ioActive = OneOf(args(1), "H", "L")
                    ioMode = modeArg
                Case "IO?"
                    Return "S:" & ioMode & "," & ioActive
                Case Else
                    Return "C"
            End Select
            Return "S"
        Catch ex As Exception When TypeOf ex Is FormatException OrElse TypeOf ex Is OverflowException _
                OrElse TypeOf ex Is IndexOutOfRangeException OrElse TypeOf ex Is ArgumentException
            Return "P"
        End Try
    End Function

    Private Sub SetSpeed(ByVal ch As Channel, ByVal text As String)
        Dim unit As String = "s"
        If text.EndsWith("ms") Then
            unit = "ms"
        ElseIf text.EndsWith("hz") Then
            unit = "hz"
        ElseIf Not text.EndsWith("s") Then
            Throw New FormatException()
        End If
        Dim value As Double = Dbl(text.Substring(0, text.Length - unit.Length))
        Dim speed_ms As Double = value
        If unit = "s" Then
            speed_ms = value * 1000
        ElseIf unit = "hz" Then
            speed_ms = 1000 / value
        End If
        InRange(speed_ms, 0.2, 99999000.0)
        ch.speed = value
        ch.speedUnit = unit
    End Sub

    Private Function Speed_ms(ByVal ch As Channel) As Double
        Select Case ch.speedUnit
            Case "s"
                Return ch.speed * 1000
            Case "hz"
                Return 1000 / ch.speed
        End Select
        Return ch.speed
    End Function

    ' Bulb mode opens until CLOSE. Timer mode waits the delay, then runs repeatCount exposures of
    ' the set speed, one each repeat period.
    Private Sub Open(ByVal ch As Channel)
        Update(ch)
        If ch.mode = "B" Then
            If Not ch.isOpen Then ch.counter += 1
        Else
            ch.timerStart = DateTime.Now
            ch.timerCounter = 0
        End If
        ch.isOpen = True
    End Sub

    ' Brings a timer run up to now: counts the exposures begun so far, and ends the run after
    ' the last one.
    Private Sub Update(ByVal ch As Channel)
        If ch.mode <> "T" OrElse Not ch.isOpen Then Return
        Dim elapsed As Double = (DateTime.Now - ch.timerStart).TotalMilliseconds - ch.delay_ms
        If elapsed < 0 Then Return
        Dim period As Double = 1000 / ch.repeatFreq_Hz
        Dim started As Integer = CInt(Math.Min(ch.repeatCount, Math.Floor(elapsed / period) + 1))
        ch.counter += started - ch.timerCounter
        ch.timerCounter = started
        If elapsed >= (ch.repeatCount - 1) * period + Speed_ms(ch) Then ch.isOpen = False
    End Sub

    Private Function IsOpen(ByVal ch As Channel) As Boolean
        Update(ch)
        Return ch.isOpen
    End Function

    Private Function ChannelOf(ByVal text As String) As Channel
        Return channels(InRange(Int(text), 1, 2))
    End Function

    Private Function ShutterOf(ByVal text As String) As Shutter
        Return shutters(InRange(Int(text), 1, 7))
    End Function

    ' Only shutters 5 to 7 are user-defined; the built-in ones can't be changed.
    Private Function UserShutter(ByVal text As String) As Shutter
        Return shutters(InRange(Int(text), 5, 7))
    End Function

    Private Shared Function Int(ByVal text As String) As Integer
        Return Integer.Parse(text, NumberStyles.None, inv)
    End Function

    Private Shared Function Dbl(ByVal text As String) As Double
        Return Double.Parse(text, NumberStyles.AllowDecimalPoint, inv)
    End Function

    Private Shared Function InRange(Of T As IComparable)(ByVal value As T, ByVal low As T, ByVal high As T) As T
        If value.CompareTo(low) < 0 OrElse value.CompareTo(high) > 0 Then Throw New ArgumentException()
        Return value
    End Function

    Private Shared Function OneOf(ByVal text As String, ByVal ParamArray allowed() As String) As String
        If Array.IndexOf(allowed, text) < 0 Then Throw New ArgumentException()
        Return text
    End Function
End Class
