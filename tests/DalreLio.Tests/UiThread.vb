Imports System.Threading

' Runs test code on one Windows Forms thread with a message loop, as the program runs it,
' closes any message box that the code shows, keeping its caption for the test to read, and
' accepts any file dialog with the name that the code offers.
Friend Module UiThread

    Private Pump As Control
    Public ReadOnly MessageBoxCaptions As New List(Of String)

    Public Sub Run(action As Action)
        SyncLock MessageBoxCaptions
            If Pump Is Nothing Then
                Dim ready As New ManualResetEvent(False)
                Dim t As New Thread(Sub()
                                        Pump = New Control()
                                        Pump.CreateControl()
                                        Dim closer As New Windows.Forms.Timer With {.Interval = 100, .Enabled = True}
                                        AddHandler closer.Tick, AddressOf CloseMessageBoxes
                                        ready.Set()
                                        Application.Run()
                                    End Sub)
                t.SetApartmentState(ApartmentState.STA)
                t.IsBackground = True
                t.Start()
                ready.WaitOne()
            End If
        End SyncLock
        Dim failure As Exception = Nothing
        Pump.Invoke(Sub()
                        Try
                            action()
                        Catch ex As Exception
                            failure = ex
                        End Try
                    End Sub)
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    Private Sub CloseMessageBoxes(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
            If f.GetType().Name = "MessageBoxForm" Then
                MessageBoxCaptions.Add(f.Text)
                f.Close()
            ElseIf f.GetType().Name = "DialogForm" AndAlso f.AcceptButton IsNot Nothing Then
                DirectCast(f.AcceptButton, Button).PerformClick()
            End If
        Next
    End Sub

    ' Lets the message loop run for a while, as a user waiting would.
    Public Sub Wait(milliseconds As Integer)
        Dim until = DateTime.Now.AddMilliseconds(milliseconds)
        While DateTime.Now < until
            Application.DoEvents()
            Thread.Sleep(10)
        End While
    End Sub

End Module
