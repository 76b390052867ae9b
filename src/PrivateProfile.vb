Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices
Imports System.Text

''' <summary>
''' The writer has no Auto, so it marshals ANSI strings, while both readers use Auto.
''' GetPrivateProfileString copies at most nSize characters, so the StringBuilder capacity must
''' reach nSize; GetPrivateProfileInt returns nDefault when the key is missing.
''' </summary>
Public Module PrivateProfile
    ' BYTE in C is an unsigned Char in VB, defined as Byte
    '  If BYTE in C is a single character, then define as byte
    '  If BYTE in C is an array of characters in C, 
    '  then define as string
    '#####################################################################
    ' writes to an ini file
    '#####################################################################
    Declare Function WritePrivateProfileString Lib "KERNEL32.DLL" Alias "WritePrivateProfileString" (ByVal lpAppName As String, _
    ByVal lpKeyName As String, _
    ByVal lpString As String, _
    ByVal lpFileName As String) As Integer

    '#####################################################################
    ' gets section names and strings from an ini file
    '#####################################################################
    Declare Auto Function GetPrivateProfileString Lib "KERNEL32.DLL" (ByVal lpAppName As String, _
    ByVal lpKeyName As String, _
    ByVal lpDefault As String, _
    ByVal lpReturnedString As StringBuilder, _
    ByVal nSize As Integer, _
    ByVal lpFileName As String) As Integer

    '#####################################################################
    ' gets section names and integers from an ini file
    '#####################################################################
    Declare Auto Function GetPrivateProfileInt Lib "KERNEL32.DLL" (ByVal lpAppName As String, _
    ByVal lpKeyName As String, _
    ByVal nDefault As Integer, _
    ByVal lpFileName As String) As Integer

End Module
