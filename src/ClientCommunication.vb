Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

Public Class ClientCommunication

    Public Delegate Sub OnDataReceivedDelegate(ByVal data() As Byte)

    Private _callback_onDataReceived As OnDataReceivedDelegate
    ' flag to leave the blocking receive loop
    Private _closing As Boolean = False

    Private _udpClient_receiver As UdpClient = Nothing
    Private _thread_receiver As Thread

    Private _udpClient_sender As UdpClient = Nothing

    Private _remoteAddress As String
    Private _remotePort As Integer
    Private _myPort As Integer

    Sub Open(ByVal remoteAddress As String, ByVal remotePort As Integer, Optional ByVal myPort As Integer = 0)
        ' Create the receiving socket.
        _closing = False

        _remoteAddress = remoteAddress
        _remotePort = remotePort
        ' A myPort of 0 means listening on the remote port, so Open("host", 5000) also binds local
        ' port 5000.
        _myPort = CInt(IIf(myPort = 0, _remotePort, myPort))

        _udpClient_receiver = New UdpClient(_myPort, AddressFamily.InterNetwork)

        _thread_receiver = New Thread(AddressOf receiver)
        ' Background, so this thread does not keep the process alive.
        _thread_receiver.IsBackground = True
        _thread_receiver.Start()

        ' Create the sending socket. It is not connected, so a poll that finds no server is lost as
        ' a datagram is, instead of failing the next send (Linux reports the refusal there).
        _udpClient_sender = New UdpClient()
        _udpClient_sender.EnableBroadcast = True
    End Sub

    Sub Close()
        ' Closing the receiver makes the blocking Receive fail, which ends the thread. The flag
        ' also drops a datagram that arrives while closing.
        _closing = True

        If (Not _udpClient_receiver Is Nothing) Then
            _udpClient_receiver.Close()
        End If

        If (Not _udpClient_sender Is Nothing) Then
            _udpClient_sender.Close()
        End If
    End Sub

    Sub SendData(ByVal data() As Byte)
        If (Not _udpClient_sender Is Nothing) Then
            _udpClient_sender.Send(data, data.Length, _remoteAddress, _remotePort)
        End If
    End Sub

    Sub OnDataReceived(ByVal cb As OnDataReceivedDelegate)
        _callback_onDataReceived = cb
    End Sub

    Private Sub receiver()
        ' This is accepting data from any IP Address
        Dim remoteIpEndPoint As IPEndPoint = New IPEndPoint(IPAddress.Any, _myPort)

        While True
            Dim data As Byte() = Nothing
            Try
                ' Any receive error ends the loop for good, so Open must run again to resume
                ' receiving.
                data = _udpClient_receiver.Receive(remoteIpEndPoint)
            Catch ex As Exception
                Return
            End Try

            If _closing Then
                Return
            End If

            If Not _callback_onDataReceived Is Nothing Then
                ' Runs on the receiver thread, not the UI thread. Exceptions from the callback are
                ' not caught here.
                _callback_onDataReceived.Invoke(data)
            End If
        End While

    End Sub

End Class
