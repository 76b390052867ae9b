' Saves a controller configuration to an INI-style profile file and restores it, using the Windows
' private-profile read and write calls. Save reads each setting from gController and writes it as
' text. The section and key for each value come from indexing sectionNames and keyNames with the
' SEC_NO and KEY_NO enums. Load reads the same keys back, converts the text and passes each value
' to the matching gController setter. Channels 5 to 7 are stored in the user1 to user3 sections,
' channels 1 and 2 in CH1 and CH2, and panel and I/O settings in SYSTEM. Load checks a version
' stamp before it changes anything.
Imports System.Text
Imports System.Runtime.InteropServices

Public Class BlockSaveFile
    ''' <summary>
    ''' Save writes this under the version section and Load compares against it. Changing it makes
    ''' files stamped with the old value fail to load.
    ''' </summary>
    Private Const cVersionStr As String = "1"  ' バージョン識別文字

    ''' <summary>
    ''' Each value is an index into sectionNames, so the member order here must match that array's
    ''' order.
    ''' </summary>
    Public Enum SEC_NO
        CH1 = 0
        CH2 = 1
        SYSTEM = 2
        USER1 = 3
        USER2 = 4
        USER3 = 5
        VERSION = 6
    End Enum

    ''' <summary>
    ''' Each value is an index into keyNames; VERSION = 20 picks the last entry. Inserting a member
    ''' here without inserting its name at the same position in keyNames shifts every later key.
    ''' </summary>
    Public Enum KEY_NO
        S_NAME = 0
        S_TYPE
        S_TIME_OP
        S_TIME_CP
        S_VOLT_PULSE
        S_VOLT_HOLD
        C_MODEL
        C_MODE
        C_SPEED
        C_SPEED_UNIT
        C_DELAY
        C_REP_CNT
        C_REP_FRQ
        S_LCD_LIT
        S_LED_LIT
        S_IO_MODE
        S_IO_ACT
        S_BAUDRATE
        S_COMMAND
        S_IR_PACKET
        VERSION
    End Enum

    ''' <summary>
    ''' Indexed by SEC_NO. The padded strings are passed unchanged to the profile calls, so Save and
    ''' Load agree only because both read this same array.
    ''' </summary>
    Dim sectionNames As Object = New String() {" CH1   ", " CH2   ", "SYSTEM ", "user1  ", "user2  ", "user3  ", "version"}

    ''' <summary>
    ''' Indexed by KEY_NO. The same key name is reused in several sections; for example NAME appears
    ''' under user1, user2 and user3.
    ''' </summary>
    Dim keyNames As Object = New String() {"NAME", "S-TYPE", "TIME-OP", "TIME-CP", "V_PULSE", "V_HOLD", _
                                           "MODEL_NO", "MODE", "SPEED", "SPEED_UNIT", "DELAY", "REP_CNT", _
                                           "REP_FRQ", "LCD_LIT", "LED_LIT", "IO_MODE", "IO_ACT", "B_RATE", _
                                           "CMDMODE", "I_PACKT", "version"}

    ''' <summary>
    ''' Writes every setting from gController to filePath and returns True once all writes have been
    ''' issued; the result of each individual write is not inspected.
    ''' </summary>
    Public Function Save(ByVal filePath As String) As Boolean
        Dim ch As Integer
        Dim str As String = ""

        ' The stamp is written first, so a file produced here always carries the value Load
        ' checks.
        PrivateProfile.WritePrivateProfileString( _
            sectionNames(SEC_NO.VERSION),
            keyNames(KEY_NO.VERSION),
            cVersionStr, filePath)

        ' Channels 5, 6 and 7 map to sections through ch - 2, giving indexes 3, 4 and 5, which are
        ' user1, user2 and user3.
        For ch = 5 To 7
            gController.GetShutterName(ch, str)
            PrivateProfile.WritePrivateProfileString( _
                sectionNames(ch - 2),
                keyNames(KEY_NO.S_NAME),
                str, filePath)

            Dim optime As Double
            Dim cptime As Double
            gController.GetShutterTime(ch, optime, cptime)
            ' Times are written with one decimal place (F1), so 12.34 becomes "12.3". Load reads
            ' back at most five characters for these keys.
            PrivateProfile.WritePrivateProfileString( _
                sectionNames(ch - 2),
                keyNames(KEY_NO.S_TIME_OP),
                optime.ToString("F1"), filePath)
            PrivateProfile.WritePrivateProfileString( _
                sectionNames(ch - 2),
                keyNames(KEY_NO.S_TIME_CP),
                cptime.ToString("F1"), filePath)

            Dim hbias As Integer
            Dim lbias As Integer
            gController.GetShutterVoltage(ch, hbias, lbias)
            PrivateProfile.WritePrivateProfileString( _
                sectionNames(ch - 2),
                keyNames(KEY_NO.S_VOLT_PULSE),
                hbias.ToString(), filePath)
            PrivateProfile.WritePrivateProfileString( _
                sectionNames(ch - 2),
                keyNames(KEY_NO.S_VOLT_HOLD),
                lbias.ToString(), filePath)

            ' Any type other than TYPE_A is written as "B". Load maps anything other than "A" back
            ' to TYPE_B.
            Dim psType As ClassSSHC2B.stype_t
            gController.GetShutterType(ch, psType)
            If psType = ClassSSHC2B.stype_t.TYPE_A Then
                str = "A"
            Else
                str = "B"
            End If
            PrivateProfile.WritePrivateProfileString( _
                sectionNames(ch - 2),
                keyNames(KEY_NO.S_TYPE),
                str, filePath)
        Next

        ' Channels 1 and 2 map to sections through ch - 1, giving CH1 (index 0) and CH2 (index 1).
        For ch = 1 To 2
            Dim model As Integer
            gController.GetShutterNo(ch, model)
            PrivateProfile.WritePrivateProfileString( _
                sectionNames(ch - 1),
                keyNames(KEY_NO.C_MODEL),
                model.ToString(), filePath)

            Dim mode As Integer
            gController.GetShutterMode(ch, mode)
            ' Mode 1 is written as "T" and every other mode as "B". Load turns "T" back into 1 and
            ' anything else into 0.
            If mode = 1 Then
                str = "T"
            Else
                str = "B"
            End If
            PrivateProfile.WritePrivateProfileString( _
                sectionNames(ch - 1),
                keyNames(KEY_NO.C_MODE),
                str, filePath)

            Dim speed As Double
            Dim speedUnit As ClassSSHC2B.speed_unit_t
            gController.GetShutterSpeed(ch, speed, speedUnit)
            PrivateProfile.WritePrivateProfileString( _
                sectionNames(ch - 1),
                keyNames(KEY_NO.C_SPEED),
                speed.ToString("F1"), filePath)

            ' The unit is stored as "ms", "sec" or "Hz", exactly the three spellings Load's Select
            ' Case recognises.
            Select Case speedUnit
                Case ClassSSHC2B.speed_unit_t.MS
                    str = "ms"
                Case ClassSSHC2B.speed_unit_t.SEC
                    str = "sec"
                Case ClassSSHC2B.speed_unit_t.HZ
                    str = "Hz"
            End Select
            PrivateProfile.WritePrivateProfileString( _
                sectionNames(ch - 1),
                keyNames(KEY_NO.C_SPEED_UNIT),
                str, filePath)

            Dim delay As Double
            gController.GetDelayTime(ch, delay)
            PrivateProfile.WritePrivateProfileString( _
                sectionNames(ch - 1),
                keyNames(KEY_NO.C_DELAY),
                delay.ToString("F1"), filePath)

            Dim count As Integer
            gController.GetRepeatCount(ch, count)
            PrivateProfile.WritePrivateProfileString( _
                sectionNames(ch - 1),
                keyNames(KEY_NO.C_REP_CNT),
                count.ToString(), filePath)

            Dim freq As Double
            gController.GetRepeatFreq(ch, freq)
            PrivateProfile.WritePrivateProfileString( _
                sectionNames(ch - 1),
                keyNames(KEY_NO.C_REP_FRQ),
                freq.ToString("F1"), filePath)
        Next

        ' The LCD setting is stored as a single character ("0" off, "1" on, "5" for five seconds),
        ' which fits Load's two-slot read buffer.
        Dim lcd As ClassSSHC2B.lcd_light_t
        gController.GetLcdBacklight(lcd)
        Select Case lcd
            Case ClassSSHC2B.lcd_light_t.LCD_OFF
                str = "0"
            Case ClassSSHC2B.lcd_light_t.LCD_ON
                str = "1"
            Case ClassSSHC2B.lcd_light_t.LCD_5SEC
                str = "5"
        End Select
        PrivateProfile.WritePrivateProfileString( _
            sectionNames(SEC_NO.SYSTEM),
            keyNames(KEY_NO.S_LCD_LIT),
            str, filePath)

        ' LED state is stored as "0" or "1". Load reads it with GetPrivateProfileInt and assigns
        ' the number straight to led_light_t, so the round trip relies on LED_OFF and LED_ON
        ' having those numeric values.
        Dim led As ClassSSHC2B.led_light_t
        gController.GetButtonLed(led)
        Select Case led
            Case ClassSSHC2B.led_light_t.LED_OFF
                str = "0"
            Case ClassSSHC2B.led_light_t.LED_ON
                str = "1"
        End Select
        PrivateProfile.WritePrivateProfileString( _
            sectionNames(SEC_NO.SYSTEM),
            keyNames(KEY_NO.S_LED_LIT),
            str, filePath)

        ' One call returns both the mode and the active level. Each is written as one letter: G or
        ' T for gate or trigger, and H or L for high or low.
        Dim ioMode As ClassSSHC2B.io_mode_t
        Dim ioActive As ClassSSHC2B.io_active_t
        gController.GetIOMode(ioMode, ioActive)
        Select Case ioMode
            Case ClassSSHC2B.io_mode_t.IO_GATE
                str = "G"
            Case ClassSSHC2B.io_mode_t.IO_TRIGGER
                str = "T"
        End Select
        PrivateProfile.WritePrivateProfileString( _
            sectionNames(SEC_NO.SYSTEM),
            keyNames(KEY_NO.S_IO_MODE),
            str, filePath)
        Select Case ioActive
            Case ClassSSHC2B.io_active_t.IO_HIGH
                str = "H"
            Case ClassSSHC2B.io_active_t.IO_LOW
                str = "L"
        End Select
        PrivateProfile.WritePrivateProfileString( _
            sectionNames(SEC_NO.SYSTEM),
            keyNames(KEY_NO.S_IO_ACT),
            str, filePath)

        Save = True
    End Function

    ''' <summary>
    ''' Reads filePath into gController in the same key order Save uses. It returns False before
    ''' applying any setting when the version stamp is missing or different, and True otherwise. The
    ''' two StringBuilders are reused as receive buffers, so paired values can be read first and
    ''' then applied in one setter call.
    ''' </summary>
    Public Function Load(ByVal filePath As String) As Boolean
        Dim ch As Integer
        Dim str As New System.Text.StringBuilder
        Dim dTemp As New System.Text.StringBuilder

        ' check version
        PrivateProfile.GetPrivateProfileString( _
            sectionNames(SEC_NO.VERSION),
            keyNames(KEY_NO.VERSION),
            "X", str, 2, filePath)
        ' The default "X" makes a file without a version key fail this test. The size 2 leaves
        ' room for one character plus the terminator, so a stamp is compared by its first
        ' character only.
        If str.ToString <> cVersionStr Then
            Load = False
            Exit Function
        End If

        ' Uses the same ch - 2 mapping as Save. A missing name falls back to seven spaces, and the
        ' size 2 + 6 = 8 returns at most seven characters.
        For ch = 5 To 7
            PrivateProfile.GetPrivateProfileString( _
                sectionNames(ch - 2),
                keyNames(KEY_NO.S_NAME),
                "       ", str, 2 + 6, filePath)
            gController.SetShutterName(ch, str.ToString)

            Dim cptime As Double
            Dim optime As Double
            PrivateProfile.GetPrivateProfileString( _
                sectionNames(ch - 2),
                keyNames(KEY_NO.S_TIME_OP),
                "10.0", str, 2 + 4, filePath)
            PrivateProfile.GetPrivateProfileString( _
                sectionNames(ch - 2),
                keyNames(KEY_NO.S_TIME_CP),
                "10.0", dTemp, 2 + 4, filePath)
            ' The text is converted to Double implicitly under the current culture, the same
            ' culture Save formats with. A missing key gives "10.0", so optime = 10.0. The size 2
            ' + 4 = 6 caps each value at five characters, such as "123.4".
            optime = str.ToString()
            cptime = dTemp.ToString()
            gController.SetShutterTime(ch, optime, cptime)

            Dim hbias As Integer
            Dim lbias As Integer
            ' GetPrivateProfileInt returns the key's integer value, or 5 when the key is absent.
            hbias = PrivateProfile.GetPrivateProfileInt( _
                sectionNames(ch - 2),
                keyNames(KEY_NO.S_VOLT_PULSE),
                "5", filePath)
            lbias = PrivateProfile.GetPrivateProfileInt( _
                sectionNames(ch - 2),
                keyNames(KEY_NO.S_VOLT_HOLD),
                "5", filePath)
            gController.SetShutterVoltage(ch, hbias, lbias)

            Dim psType As ClassSSHC2B.stype_t
            PrivateProfile.GetPrivateProfileString( _
                sectionNames(ch - 2),
                keyNames(KEY_NO.S_TYPE),
                "A", str, 2, filePath)
            ' A missing key defaults to "A", so absent entries load as TYPE_A.
            If str.ToString = "A" Then
                psType = ClassSSHC2B.stype_t.TYPE_A
            Else
                psType = ClassSSHC2B.stype_t.TYPE_B
            End If
            gController.SetShutterType(ch, psType)
        Next

        For ch = 1 To 2
            Dim model As Integer
            ' A missing model key gives 0.
            model = PrivateProfile.GetPrivateProfileInt( _
                sectionNames(ch - 1),
                keyNames(KEY_NO.C_MODEL),
                "0", filePath)
            gController.SetShutterNo(ch, model)

            Dim mode As Integer
            PrivateProfile.GetPrivateProfileString( _
                sectionNames(ch - 1),
                keyNames(KEY_NO.C_MODE),
                "B", str, 2, filePath)
            If str.ToString = "T" Then
                mode = 1
            Else
                mode = 0
            End If
            gController.SetShutterMode(ch, mode)

            Dim speed As Double
            Dim speedUnit As ClassSSHC2B.speed_unit_t
            PrivateProfile.GetPrivateProfileString( _
                sectionNames(ch - 1),
                keyNames(KEY_NO.C_SPEED),
                "500.0", str, 8 + 4, filePath)
            PrivateProfile.GetPrivateProfileString( _
                sectionNames(ch - 1),
                keyNames(KEY_NO.C_SPEED_UNIT),
                "ms", dTemp, 2 + 2, filePath)
            ' Speed is read with size 12, so up to eleven characters. The unit is read with size
            ' 4, so up to three characters, just enough for "sec". A missing pair defaults to
            ' 500.0 ms.
            speed = str.ToString()

            Select Case dTemp.ToString
                Case "ms"
                    speedUnit = ClassSSHC2B.speed_unit_t.MS
                Case "Hz"
                    speedUnit = ClassSSHC2B.speed_unit_t.HZ
                Case "sec"
                    speedUnit = ClassSSHC2B.speed_unit_t.SEC
            End Select

            gController.SetShutterSpeed(ch, speed, speedUnit)

            Dim delay As Double
            PrivateProfile.GetPrivateProfileString( _
                sectionNames(ch - 1),
                keyNames(KEY_NO.C_DELAY),
                "0.0", str, 2 + 4, filePath)
            ' A missing delay defaults to 0.0, and the value is capped at five characters like the
            ' times above.
            delay = str.ToString()
            gController.SetDelayTime(ch, delay)

            Dim count As Integer
            ' A missing repeat count gives 0.
            count = PrivateProfile.GetPrivateProfileInt( _
                sectionNames(ch - 1),
                keyNames(KEY_NO.C_REP_CNT),
                0, filePath)
            gController.SetRepeatCount(ch, count)

            Dim freq As Double
            PrivateProfile.GetPrivateProfileString( _
                sectionNames(ch - 1),
                keyNames(KEY_NO.C_REP_FRQ),
                "1.0", str, 2 + 4, filePath)
            ' A missing frequency defaults to "1.0", so freq = 1.0.
            freq = str.ToString()
            gController.SetRepeatFreq(ch, freq)
        Next

        Dim lcd As ClassSSHC2B.lcd_light_t
        PrivateProfile.GetPrivateProfileString( _
            sectionNames(SEC_NO.SYSTEM),
            keyNames(KEY_NO.S_LCD_LIT),
            "1", str, 2, filePath)
        ' A missing key defaults to "1", which selects LCD_ON.
        Select Case str.ToString
            Case "0"
                lcd = ClassSSHC2B.lcd_light_t.LCD_OFF
            Case "1"
                lcd = ClassSSHC2B.lcd_light_t.LCD_ON
            Case "5"
                lcd = ClassSSHC2B.lcd_light_t.LCD_5SEC
        End Select
        gController.SetLcdBacklight(lcd)

        Dim led As ClassSSHC2B.led_light_t
        ' Read as an integer rather than a string; a missing key gives 1, matching the "1" Save
        ' writes for LED_ON.
        led = PrivateProfile.GetPrivateProfileInt( _
            sectionNames(SEC_NO.SYSTEM),
            keyNames(KEY_NO.S_LED_LIT),
            1, filePath)
        gController.SetButtonLed(led)

        PrivateProfile.GetPrivateProfileString( _
            sectionNames(SEC_NO.SYSTEM),
            keyNames(KEY_NO.S_IO_MODE),
            "G", str, 2, filePath)
        PrivateProfile.GetPrivateProfileString( _
            sectionNames(SEC_NO.SYSTEM),
            keyNames(KEY_NO.S_IO_ACT),
            "H", dTemp, 2, filePath)
        Dim ioMode As ClassSSHC2B.io_mode_t
        Dim ioActive As ClassSSHC2B.io_active_t

        ' Mode and level were read into separate buffers because SetIOMode takes both together.
        ' The defaults "G" and "H" give gate mode, active high.
        Select Case str.ToString
            Case "G"
                ioMode = ClassSSHC2B.io_mode_t.IO_GATE
            Case "T"
                ioMode = ClassSSHC2B.io_mode_t.IO_TRIGGER
        End Select
        Select Case dTemp.ToString
            Case "H"
                ioActive = ClassSSHC2B.io_active_t.IO_HIGH
            Case "L"
                ioActive = ClassSSHC2B.io_active_t.IO_LOW
        End Select
        gController.SetIOMode(ioMode, ioActive)

        Load = True
    End Function
End Class
