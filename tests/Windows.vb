Imports System.Threading

''' <summary>
''' Runs the program's windows on a thread of their own, as its start does, so that each test gets
''' new instances of the forms in My.Forms.
''' </summary>
Public Module Windows

    Public Sub OnUiThread(ByVal body As Action)
        Dim failure As Exception = Nothing
        Dim thread As New Thread(
            Sub()
                AddHandler Application.ThreadException, Sub(sender, e) failure = If(failure, e.Exception)
                Try
                    body()
                Catch ex As Exception
                    failure = If(failure, ex)
                End Try
                For Each form As Form In Application.OpenForms.Cast(Of Form).ToList()
                    form.Dispose()
                Next
            End Sub)
        thread.IsBackground = True
        thread.SetApartmentState(ApartmentState.STA)
        thread.Start()
        Assert.True(thread.Join(TimeSpan.FromSeconds(60)), "the windows did not finish")
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ''' <summary>Lets the windows handle their events, their timers among them, for a while.</summary>
    Public Sub Pump(ByVal milliseconds As Integer)
        Dim deadline As DateTime = DateTime.Now.AddMilliseconds(milliseconds)
        Do
            Application.DoEvents()
            Thread.Sleep(20)
        Loop While DateTime.Now < deadline
    End Sub

    ''' <summary>Pumps until the condition holds, for five seconds at most.</summary>
    Public Function PumpUntil(ByVal condition As Func(Of Boolean)) As Boolean
        Dim deadline As DateTime = DateTime.Now.AddSeconds(5)
        While Not condition() AndAlso DateTime.Now < deadline
            Pump(50)
        End While
        Return condition()
    End Function

    ''' <summary>
    ''' Calls start, which opens modal windows, and runs each step on a timer tick inside them. A
    ''' step that returns False is tried again on the next tick. A failing step aborts the modal
    ''' windows and is thrown once start has returned.
    ''' </summary>
    Public Sub WhileModal(ByVal start As Action, ByVal ParamArray steps() As Func(Of Boolean))
        Dim index As Integer = 0
        Dim failure As Exception = Nothing
        Dim deadline As DateTime = DateTime.Now.AddSeconds(30)
        Dim timer As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                If index >= steps.Length Then
                    timer.Stop()
                    Return
                End If
                Dim current As Integer = index
                index += 1
                Try
                    If DateTime.Now > deadline Then Throw New TimeoutException("step " & current & " never came to pass")
                    If Not steps(current)() Then index = current
                Catch ex As Exception
                    failure = ex
                    index = steps.Length
                    For Each form As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal).ToList()
                        form.DialogResult = DialogResult.Abort
                    Next
                End Try
            End Sub
        timer.Start()
        start()
        timer.Dispose()
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
        Assert.True(index >= steps.Length, "the windows closed before step " & index)
    End Sub
End Module
