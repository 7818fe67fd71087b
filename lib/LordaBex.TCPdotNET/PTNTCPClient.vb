''' <summary>
''' The maker's TCP client: one connection to a server at a time. Text is sent as it is given and
''' raised in PTNTCPClient_DataArrival in the pieces it arrives in, on a reading thread.
''' A refused Connect throws to the caller; a connection the server closes raises
''' PTNTCPClient_Disconnected(""), a failed read raises PTNTCPClient_Error.
''' </summary>
Public Class PTNTCPClient
    Private m_Client As TcpClient
    Private m_Decoder As Decoder
    Private m_SendLock As New Object

    Public Event PTNTCPClient_Error(ByVal ErrorID As String, ByVal e As Exception)
    Public Event PTNTCPClient_DataArrival(ByVal data As String)
    Public Event PTNTCPClient_Connected()
    Public Event PTNTCPClient_Disconnected(ByVal ErrorID As String)

    Public Sub New()
    End Sub

    Public ReadOnly Property Connected() As Boolean
        Get
            Return m_Client IsNot Nothing
        End Get
    End Property

    Public Sub Connect(ByVal IP As String, ByVal Port As Integer)
        Dim c As New TcpClient
        c.Connect(IP, Port)
        m_Decoder = Encoding.Default.GetDecoder
        m_Client = c
        Dim t As New Thread(AddressOf Read_Loop)
        t.IsBackground = True
        t.Start(c)
        RaiseEvent PTNTCPClient_Connected()
    End Sub

    Public Sub Send(ByVal Data As String)
        Dim c As TcpClient = m_Client
        If c Is Nothing Then Throw New InvalidOperationException("PTNTCPClient is not connected.")
        Dim b() As Byte = Encoding.Default.GetBytes(Data)
        SyncLock m_SendLock
            c.GetStream.Write(b, 0, b.Length)
        End SyncLock
    End Sub

    Public Sub Disconnect()
        Dim c As TcpClient = m_Client
        m_Client = Nothing
        If c Is Nothing Then Exit Sub
        c.Close()
        RaiseEvent PTNTCPClient_Disconnected("")
    End Sub

    Private Sub Read_Loop(ByVal State As Object)
        Dim c As TcpClient = State
        Dim buf(4095) As Byte
        Dim n As Integer
        Try
            Do
                n = c.GetStream.Read(buf, 0, buf.Length)
                If n <= 0 Then Exit Do
                Dim chars(m_Decoder.GetCharCount(buf, 0, n) - 1) As Char
                m_Decoder.GetChars(buf, 0, n, chars, 0)
                If chars.Length > 0 Then RaiseEvent PTNTCPClient_DataArrival(New String(chars))
            Loop
            ' The server closed the connection.
            If c Is m_Client Then Disconnect()
        Catch ex As Exception
            ' A read that fails after Disconnect belongs to the closed connection and is dropped.
            If c Is m_Client Then RaiseEvent PTNTCPClient_Error("PTNTCPClient_Receive", ex)
        End Try
    End Sub
End Class
