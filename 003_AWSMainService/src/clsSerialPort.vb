Imports System.IO.Ports
Imports System.Threading

''' <summary>
''' The serial port of the bus. Mono never raises SerialPort.DataReceived, so once the port is
''' open a reader thread raises DataReceived whenever bytes are waiting, as the framework does
''' on Windows.
''' </summary>
Public Class clsSerialPort
    Inherits SerialPort

    Public Shadows Event DataReceived(ByVal sender As Object, ByVal e As SerialDataReceivedEventArgs)
    Private m_Reader As Thread

    Public Shadows Sub Open()
        MyBase.Open()
        m_Reader = New Thread(AddressOf WatchReceived)
        m_Reader.IsBackground = True
        m_Reader.Start()
    End Sub

    Private Sub WatchReceived()
        Do While IsOpen
            Try
                Dim Waiting As Integer = BytesToRead
                If Waiting > 0 Then
                    RaiseEvent DataReceived(Me, Nothing)
                    If BytesToRead >= Waiting Then Thread.Sleep(10)
                Else
                    Thread.Sleep(10)
                End If
            Catch ex As Exception
                Thread.Sleep(10)
            End Try
        Loop
    End Sub
End Class
