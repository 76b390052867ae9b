' Keeps the shared controller and settings objects plus global arrays of per-channel and
' per-shutter parameters. GatherInformation refills those arrays from gController, which the rest
' of the program then reads. IsBlankName checks a shutter name in gShutterParams.
Option Strict Off
Option Explicit On

Imports System.Math


Public Module moduleCommon
Public gController As New ClassSSHC2B

Public gIniFile As New ClassParams

Public Structure channelParams_t

    Dim shutterNo As Integer 'current assigned shutter number
    Dim shutterSpeed_ms As Double
    Dim shutterMode As ClassSSHC2B.mode_t
    Dim counter As Integer
    Dim repeatFreq_Hz As Double
    Dim repeatCount As Integer
    Dim delayTime_ms As Double
    Dim gui_unit As ClassSSHC2B.unit_t

End Structure
''' <summary>
''' Index 0 is unused, because GatherInformation fills only channels 1 and 2.
''' </summary>
Public gChannelParams(2) As channelParams_t

Public Structure shutterParams_t
    Dim name As String
    Dim t_open_pulse As Double
    Dim t_close_pulse As Double
    Dim v_pulses As Integer
    Dim v_hold As Integer
    Dim stype As ClassSSHC2B.stype_t
End Structure
''' <summary>
''' Slot 0 is the fixed "NONE" entry, slots 1 to 7 come from the controller, and slot 8 is never
''' filled here.
''' </summary>
Public gShutterParams(8) As shutterParams_t

''' <summary>
''' Returns True only if characters 0 to 6 are all spaces, so the name needs at least seven
''' characters; "NONE   " gives False.
''' </summary>
Function IsBlankName(ByVal shutterNo As Integer) As Boolean
Dim bName As Integer
For bName = 0 To 6
    If (gShutterParams(shutterNo).name(bName) <> " ") Then
        IsBlankName = False
        Exit Function
    End If
Next
IsBlankName = True
End Function

Function GatherInformation() As Integer
    Dim i As Integer
    'first get stuff form GUI channels:
    For i = 1 To 2
        gController.GetShutterNo(i, gChannelParams(i).shutterNo)
        gController.GetShutterSpeed_ms(i, gChannelParams(i).shutterSpeed_ms)

        gController.GetShutterMode(i, gChannelParams(i).shutterMode)

        gController.GetRepeatFreq(i, gChannelParams(i).repeatFreq_Hz)
        gController.GetRepeatCount(i, gChannelParams(i).repeatCount)

        gController.GetDelayTime(i, gChannelParams(i).delayTime_ms)

        gController.GetCounter(i, gChannelParams(i).counter)

    Next i
    'next get stuff from the shutter structures
    gShutterParams(0).name = "NONE   "
    gShutterParams(0).stype = ClassSSHC2B.stype_t.TYPE_A
    gShutterParams(0).v_pulses = 0
    gShutterParams(0).v_hold = 0
    gShutterParams(0).t_open_pulse = 0
    gShutterParams(0).t_close_pulse = 0
    For i = 1 To 7


        gController.GetShutterName(i, gShutterParams(i).name)
        gController.GetShutterType(i, gShutterParams(i).stype)
        ' Shutters 1 to 4 keep whatever voltage and timing values they already had.
        If (i > 4) Then 'all these params represent bistable driver settings
            gController.GetShutterVoltage(i, gShutterParams(i).v_pulses, gShutterParams(i).v_hold)
            gController.GetShutterTime(i, gShutterParams(i).t_open_pulse, gShutterParams(i).t_close_pulse)
        End If
    Next
End Function

End Module
