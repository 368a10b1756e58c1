' Stands in for Chilkat.SshTunnel: a local port forward over SSH.NET (Renci.SshNet).
Imports Renci.SshNet

Public Class SshTunnel
    Public Property LastErrorText As String = ""
    Public Property DestHostname As String = ""
    Public Property DestPort As Integer
    Private _host As String
    Private _port As Integer
    Private _client As SshClient
    Private _forward As ForwardedPortLocal

    ' Checks that the SSH server answers; the SSH session itself opens with AuthenticatePw.
    Public Function Connect(hostname As String, port As Integer) As Boolean
        Try
            ' Only a TCP connection is opened and closed here, whereas Chilkat's Connect sets up
            ' the SSH connection itself.
            Using t As New System.Net.Sockets.TcpClient(hostname, port)
            End Using
            _host = hostname
            _port = port
            Return True
        Catch ex As Exception
            LastErrorText = ex.Message
            Return False
        End Try
    End Function

    Public Function AuthenticatePw(login As String, password As String) As Boolean
        Try
            _client = New SshClient(_host, _port, login, password)
            _client.Connect()
            Return True
        Catch ex As Exception
            LastErrorText = ex.Message
            _client = Nothing
            Return False
        End Try
    End Function

    Public Function IsSshConnected() As Boolean
        Return _client IsNot Nothing AndAlso _client.IsConnected
    End Function

    ' Listens on 127.0.0.1:listenPort and forwards each connection to DestHostname:DestPort.
    Public Function BeginAccepting(listenPort As Integer) As Boolean
        Try
            _forward = New ForwardedPortLocal("127.0.0.1", CUInt(listenPort), DestHostname, CUInt(DestPort))
            _client.AddForwardedPort(_forward)
            _forward.Start()
            Return True
        Catch ex As Exception
            LastErrorText = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' waitForThread is ignored; in Chilkat, True waits for the background accept thread to exit.
    ''' </summary>
    Public Function StopAccepting(waitForThread As Boolean) As Boolean
        Try
            If _forward IsNot Nothing Then _forward.Stop()
            Return True
        Catch ex As Exception
            LastErrorText = ex.Message
            Return False
        End Try
    End Function

    Public Function CloseTunnel(waitForThreads As Boolean) As Boolean
        Try
            If _client IsNot Nothing Then _client.Disconnect() : _client.Dispose()
            _client = Nothing
            Return True
        Catch ex As Exception
            LastErrorText = ex.Message
            Return False
        End Try
    End Function
End Class
