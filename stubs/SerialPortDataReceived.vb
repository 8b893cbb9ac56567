' Stand-in for the serial port's DataReceived event: Mono's SerialPort never raises it. While the
' port is open, this watches it from a background thread and calls the handler that the event
' would have called, once for each arrival of data that the handler then reads.
Imports System.IO.Ports
Imports System.Threading

Public Class SerialPortDataReceived

    Public Shared Sub Watch(Port As SerialPort, Handler As SerialDataReceivedEventHandler)
        If Type.GetType("Mono.Runtime") Is Nothing Then Exit Sub
        Dim Watcher As New Thread(Sub()
                                      Try
                                          While Port.IsOpen
                                              If Port.BytesToRead > 0 Then
                                                  Handler(Port, Nothing)
                                                  While Port.IsOpen AndAlso Port.BytesToRead > 0
                                                      Thread.Sleep(20)
                                                  End While
                                              End If
                                              Thread.Sleep(20)
                                          End While
                                      Catch ex As Exception
                                          ' The port was closed while being watched.
                                      End Try
                                  End Sub)
        Watcher.IsBackground = True
        Watcher.Start()
    End Sub

End Class
