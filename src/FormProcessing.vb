''' <summary>
''' A small window that shows what is in progress while the advanced window loads or saves a file.
''' </summary>
Public Class FormProcessing

    Public Sub SetMessage(ByVal message As String)
        LabelMessage.Text = message
    End Sub

End Class
