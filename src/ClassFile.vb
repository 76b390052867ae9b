''' <summary>
''' Folders of the program's files.
''' </summary>
Public Class ClassFile
    ''' <summary>
    ''' This program's folder in the user's application data, which holds Settings.ini.
    ''' </summary>
    Public Shared Function UserAppDataPath() As String
        UserAppDataPath = Application.UserAppDataPath
    End Function
End Class
