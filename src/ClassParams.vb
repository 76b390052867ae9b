' Holds a COM port number, baud rate, an advanced flag and two speed-index and unit pairs, and
' moves them to and from keys of the SETTINGS section in Settings.ini. The constructor sets
' defaults and SetFilePath names the folder. LoadParameters then overwrites the fields from the
' file, and SaveParameters writes them back through PrivateProfile calls.
Imports System.Reflection
Public Class ClassParams
#Region " INI FILE "
  Private Const kFileName As String = "Settings.ini"
  Private Const kSectionName As String = "SETTINGS"
  Private Const kPortNoName As String = "COM"
  Private Const kSpdIndexName1 As String = "SPD1"
  Private Const kSpdIndexName2 As String = "SPD2"
  Private Const kIsAdvancedName As String = "ADVANCED"
  Private Const kBaudrateName As String = "BAUDRATE"
  Private Const kUnitName1 As String = "UNIT1"
  Private Const kUnitName2 As String = "UNIT2"

  Private Const kDefPortNo As Integer = 1
  Private Const kDefSpdIndex As Integer = 0
  Private Const kDefIsAdvanced As Integer = 0
  Private Const kDefBaudRate As Integer = 9600
  Private Const kDefUnitName As String = "ms"

  Public mFilePath As String
  Public mComPortNo As Integer
  ''' <summary>
  ''' Both arrays have upper bound 2, so three slots exist, but only indices 1 and 2 are used. They
  ''' pair with the keys SPD1/SPD2 and UNIT1/UNIT2.
  ''' </summary>
  Public mSpeedType(2) As Integer
  Public mUnitName(2) As String
  Public mIsAdvanced As Boolean
  Public mBaudRate As Integer
  Public mVersion As FileVersionInfo
  Private Shared flagUseController As Boolean = False
  Public Sub New()
    ' Uses the same default constants that LoadParameters passes for each key; mIsAdvanced keeps
    ' its initial False.
    mComPortNo = kDefPortNo
    mSpeedType(1) = kDefSpdIndex
    mSpeedType(2) = kDefSpdIndex
    mUnitName(1) = kDefUnitName
    mUnitName(2) = kDefUnitName
    mBaudRate = kDefBaudRate
    mVersion = FileVersionInfo.GetVersionInfo(Assembly.GetExecutingAssembly.Location)
  End Sub
  Public Sub SetFilePath(ByVal filePath As String)
    mFilePath = filePath
  End Sub

  Public Sub LoadParameters()
    Dim fileName As String
    ' One 32-character buffer serves both unit reads and is refilled by each call. Its text is
    ' therefore copied into the field right after each read, and unit names are limited by that
    ' size.
    Dim resultStrBuilder As New System.Text.StringBuilder(32)

    Dim result_IsAdvanced As Integer

    ' In VB, comparing a String with Nothing is also true for an empty string, so an unset or
    ' empty folder leaves the current values untouched.
    If (mFilePath = Nothing) Then Exit Sub

    ' A folder path dir gives dir\Settings.ini; a trailing backslash already on mFilePath is not
    ' removed.
    fileName = mFilePath & "\" & kFileName

    mComPortNo = PrivateProfile.GetPrivateProfileInt(kSectionName, kPortNoName, kDefPortNo, fileName)
    mSpeedType(1) = PrivateProfile.GetPrivateProfileInt(kSectionName, kSpdIndexName1, kDefSpdIndex, fileName)
    mSpeedType(2) = PrivateProfile.GetPrivateProfileInt(kSectionName, kSpdIndexName2, kDefSpdIndex, fileName)
    mBaudRate = PrivateProfile.GetPrivateProfileInt(kSectionName, kBaudrateName, kDefBaudRate, fileName)

    'read Unit1
    PrivateProfile.GetPrivateProfileString(kSectionName, kUnitName1, kDefUnitName, _
        resultStrBuilder, 32, fileName)
    mUnitName(1) = resultStrBuilder.ToString

    'read Unit2
    PrivateProfile.GetPrivateProfileString(kSectionName, kUnitName2, kDefUnitName, _
        resultStrBuilder, 32, fileName)
    mUnitName(2) = resultStrBuilder.ToString

    result_IsAdvanced = PrivateProfile.GetPrivateProfileInt(kSectionName, kIsAdvancedName, kDefIsAdvanced, fileName)
    ' Any nonzero value counts as advanced, not only 1.
    If (result_IsAdvanced <> 0) Then
      mIsAdvanced = True
    Else
      mIsAdvanced = False
    End If
  End Sub

  Public Sub SaveParameters()
    Dim fileName As String
    Dim isAdvanced As String
    ' No check on mFilePath is made here, so SetFilePath should come first.
    fileName = mFilePath & "\" & kFileName

    PrivateProfile.WritePrivateProfileString(kSectionName, kPortNoName, mComPortNo.ToString, fileName)
    PrivateProfile.WritePrivateProfileString(kSectionName, kSpdIndexName1, mSpeedType(1).ToString, fileName)
    PrivateProfile.WritePrivateProfileString(kSectionName, kSpdIndexName2, mSpeedType(2).ToString, fileName)
    PrivateProfile.WritePrivateProfileString(kSectionName, kBaudrateName, mBaudRate.ToString, fileName)

    'Write Units
    PrivateProfile.WritePrivateProfileString(kSectionName, kUnitName1, mUnitName(1), fileName)
    PrivateProfile.WritePrivateProfileString(kSectionName, kUnitName2, mUnitName(2), fileName)

    ' Stored as 1 or 0, which LoadParameters reads back through its nonzero test.
    If (mIsAdvanced = True) Then
      isAdvanced = "1"
    Else
      isAdvanced = "0"
    End If
    PrivateProfile.WritePrivateProfileString(kSectionName, kIsAdvancedName, isAdvanced, fileName)
  End Sub
#End Region

End Class
