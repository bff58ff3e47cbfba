' Listens for UDP datagrams on one IPv4 port and sends datagrams to any address. Open binds a
' receiving socket and starts a background thread. That thread hands each datagram, with the
' sender's address and port, to the callback set by OnDataReceived. Close ends the thread by
' closing the socket.
Imports System.Threading
Imports System.Net.Sockets
Imports System.Net
Public Class ServerCommunication
    Public Delegate Sub OnDataReceivedDelegate(address As String, port As Integer, data As Byte())
    Private _callback_onDataReceived As OnDataReceivedDelegate

    Private _closing As Boolean = False
    Private _udpClient_receiver As UdpClient = Nothing

    Private _thread_receiver As Thread
    Private _address As String
    Private _port As Integer
    Public Sub New()

    End Sub

    Public Sub Open(port As Integer)
        _closing = False
        _port = port
        _udpClient_receiver = New UdpClient(port, System.Net.Sockets.AddressFamily.InterNetwork)
        ' The callback runs on this thread, not on the caller's. IsBackground lets the process
        ' exit without waiting for the thread.
        _thread_receiver = New Thread(New ThreadStart(AddressOf receiver))
        _thread_receiver.IsBackground = True
        _thread_receiver.Start()
    End Sub

    Public Sub Close()
        _closing = True
        If _udpClient_receiver IsNot Nothing Then _udpClient_receiver.Close()
    End Sub

    Public Sub SendData(address As String, port As Integer, data As Byte())
        Using udpClient As New UdpClient(address, port)
            udpClient.EnableBroadcast = True
            udpClient.Send(data, data.Length)
        End Using

    End Sub

    Public Sub OnDataReceived(cb As OnDataReceivedDelegate)
        _callback_onDataReceived = cb
    End Sub

    Private Sub receiver()
        Dim remoteEP As IPEndPoint = New IPEndPoint(IPAddress.Any, _port)
        While True
            Dim receiveBytes As Byte() = Nothing

            Try
                ' Receive blocks and overwrites remoteEP with the sender. The exception raised
                ' when Close shuts the socket ends the loop.
                receiveBytes = _udpClient_receiver.Receive(remoteEP)
            Catch e As Exception
                Exit While
            End Try
            ' Drops a datagram that arrived while closing.
            If _closing Then Exit While
            If _callback_onDataReceived IsNot Nothing Then _callback_onDataReceived(remoteEP.Address.ToString(), remoteEP.Port, receiveBytes)
        End While
    End Sub
End Class
