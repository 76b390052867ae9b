' Lets the user pick a serial port and baud rate, test a connection through gController, and then
' open the main window. On load it reloads the saved parameters and probes COM1 to COM100, listing
' every port that opens. It then preselects the saved port, or the one given to SetPortNo, and
' ticks the connect box, which runs the connection test. A successful test enables OK and stores
' the port and rate in gIniFile, which is saved when the form closes. Changing the port or rate
' drops the connection and quietly unticks the box.
Imports System.IO.Ports

Public Class FormConnection
    Dim defaultPortNo As Integer = gIniFile.mComPortNo
    ' True once SetPortNo has chosen the port, which Load then keeps over the saved one.
    Dim flagSetPortNo As Boolean = False
    ''' <summary>
    ''' -1 lets CheckConnect_CheckedChanged run normally. Any other value makes it return at once,
    ''' so code can untick the box without running the connect or disconnect logic.
    ''' </summary>
    Dim flagCallProc As Integer = -1


    Private Sub FormSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        Dim comName As String
        Dim serialPort As New SerialPort

        gIniFile.SetFilePath(ClassFile.UserAppDataPath())
        gIniFile.LoadParameters()

        ComboBaudRate.SelectedItem = gIniFile.mBaudRate.ToString
        If Not flagSetPortNo Then defaultPortNo = gIniFile.mComPortNo
        ComboPortNo.Items.Clear()
        LabelResult.Text = ""

        ' Each port is probed by opening and closing it, and ports that throw (absent or busy) are
        ' skipped. Only the number is listed, so the item for COM7 is "7".
        For i = 1 To 100
            comName = "COM" + i.ToString()
            serialPort.PortName = comName

            Try
                serialPort.Open()
                serialPort.Close()
                ComboPortNo.Items.Add(i.ToString())
            Catch ex As Exception
            End Try
        Next

        '使用可能なCOMポートの数チェック
        If ComboPortNo.Items.Count = 0 Then
            MessageBox.Show("使用可能なCOMポートがありません", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
        ElseIf defaultPortNo = -1 Then
            ComboPortNo.SelectedIndex = 0
        Else
            ' Selecting an item raises SelectedIndexChanged, which disconnects and clears the
            ' result before the box is ticked. If the saved port was not found, SelectedItem stays
            ' Nothing and the first port is chosen without connecting.
            ComboPortNo.SelectedItem = defaultPortNo.ToString()
            If ComboPortNo.SelectedItem <> Nothing Then
                CheckConnect.Checked = True
            Else
                ComboPortNo.SelectedIndex = 0
            End If
        End If
    End Sub

    Private Sub ButtonOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOk.Click
        Dim isAdvanced As Boolean = gIniFile.mIsAdvanced

        Me.Hide()
        GatherInformation()
        If gIniFile.mIsAdvanced Then
            FormMain_Adv.Owner = Me
            Dim retDiaResult As DialogResult = FormMain_Adv.ShowDialog()
            FormMain_Adv.Dispose()

            ' Cancel shows this form again and clicks OK again, so the main window reopens. OK
            ' closes this form, which saves the parameters. Any other result disconnects and
            ' unticks the box.
            Select Case retDiaResult
                Case DialogResult.Cancel
                    Me.Show()
                    ButtonOk.PerformClick()

                Case DialogResult.OK
                    Me.Close()

                Case Else
                    gController.Disconnect()
                    CheckConnect.Checked = False
            End Select

        Else
            FormMain.Owner = Me
            Dim retDiaResult As DialogResult = FormMain.ShowDialog()
            FormMain.Dispose()

            Select Case retDiaResult
                Case DialogResult.Cancel
                    Me.Show()
                    ButtonOk.PerformClick()

                Case DialogResult.OK
                    Me.Close()

                Case Else
                    gController.Disconnect()
                    CheckConnect.Checked = False
            End Select
        End If

    End Sub

    Private Sub ButtonExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonExit.Click
        gController.Disconnect()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Passing -1 makes Load fall back to the first available port.
    ''' </summary>
    Public Sub SetPortNo(ByVal portNo As Integer)
        defaultPortNo = portNo
        flagSetPortNo = True
    End Sub

    ''' <summary>
    ''' OK is disabled here, so it is only usable after a successful test.
    ''' </summary>
    Private Sub ClearResult()
        LabelResult.BackColor = Color.Silver
        LabelResult.Text = ""
        ButtonOk.Enabled = False
    End Sub

    Private Sub CheckConnect_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckConnect.CheckedChanged
        If flagCallProc <> -1 Then
            Exit Sub
        End If

        If CheckConnect.Checked = True Then
            '初期化
            ClearResult()

            '通信準備
            Dim portName As String
            ' A selected item "3" gives "COM3".
            portName = "COM" + ComboPortNo.SelectedItem.ToString()
            Dim baudRate As Integer
            baudRate = ComboBaudRate.SelectedItem

            gController.Connect(portName, baudRate)

            If gController.IsConnected = True Then
                LabelResult.BackColor = Color.Lime
                LabelResult.Text = "OK"
                ButtonOk.Enabled = True

                ' Port and rate are stored only after a successful connection, so the saved
                ' settings are the last pair that worked.
                gIniFile.mComPortNo = ComboPortNo.SelectedItem
                gIniFile.mBaudRate = ComboBaudRate.SelectedItem
            Else
                LabelResult.BackColor = Color.Red
                LabelResult.Text = "NG"
                ' Unticking re-enters this handler, and the flag makes that call exit, so the red
                ' NG label stays instead of being reset to silver.
                flagCallProc = 0
                CheckConnect.Checked = False
                flagCallProc = -1

                ButtonOk.Enabled = False
            End If

        Else
            If gController.IsConnected = True Then
                gController.Disconnect()
            End If
            LabelResult.BackColor = Color.Silver
            LabelResult.Text = ""

            ButtonOk.Enabled = False
        End If

    End Sub

    Private Sub ComboPortNo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboPortNo.SelectedIndexChanged
        ' A new port invalidates any earlier test, so the connection is dropped and the box is
        ' unticked without reconnecting.
        gController.Disconnect()
        flagCallProc = 0
        CheckConnect.Checked = False
        flagCallProc = -1

        ClearResult()
    End Sub

    ''' <summary>
    ''' A new baud rate invalidates any earlier test, handled the same way as a port change.
    ''' </summary>
    Private Sub ComboBaudRate_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBaudRate.SelectedIndexChanged
        gController.Disconnect()
        flagCallProc = 0
        CheckConnect.Checked = False
        flagCallProc = -1

        ClearResult()

    End Sub

    Private Sub FormConnection_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Persists whatever gIniFile holds, including the port and rate from the last successful
        ' test.
        gIniFile.SaveParameters()
    End Sub

End Class
