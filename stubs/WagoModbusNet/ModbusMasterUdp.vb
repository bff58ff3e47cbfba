' Stand-in for the vendor's WagoModbusNet library, which no registry serves. It holds only the
' members that TelviTix's IO form calls: a Modbus master over UDP (MBAP header, function codes 1
' Read Coils and 5 Write Single Coil) that checks each reply and reports failures as a wmnRet.
Imports System.Net
Imports System.Net.Sockets

Namespace WagoModbusNet

    Public Enum wmnError
        no_error = 0
        not_connected = 1
        connect_failed = 2
        timeout = 3
        invalid_response = 4
        modbus_exception = 5
        socket_error = 6
    End Enum

    Public Class wmnRet
        Public Property Value As wmnError
        Public Property Text As String

        Public Sub New(ByVal value As wmnError, ByVal text As String)
            Me.Value = value
            Me.Text = text
        End Sub
    End Class

    Public Class ModbusMasterUdp
        Private client As UdpClient
        Private transactionId As UShort = 0
        Public Property Timeout As Integer = 500

        Public Function Connect(ByVal hostname As String, ByVal port As Integer) As wmnRet
            Try
                Disconnect()
                client = New UdpClient()
                client.Client.ReceiveTimeout = Timeout
                client.Connect(hostname, port)
                Return New wmnRet(wmnError.no_error, "Successful executed")
            Catch ex As Exception
                client = Nothing
                Return New wmnRet(wmnError.connect_failed, ex.Message)
            End Try
        End Function

        Public Sub Disconnect()
            If client IsNot Nothing Then client.Close()
            client = Nothing
        End Sub

        Public Function ReadCoils(ByVal id As Byte, ByVal readAddress As UShort, ByVal readCount As UShort, ByRef coilStatus() As Boolean) As wmnRet
            Dim reply() As Byte = Nothing
            Dim ret As wmnRet = Query(id, 1, {CByte(readAddress >> 8), CByte(readAddress And &HFF), CByte(readCount >> 8), CByte(readCount And &HFF)}, reply)
            If ret.Value <> wmnError.no_error Then Return ret
            If reply.Length < 2 OrElse reply(1) <> (readCount + 7) \ 8 OrElse reply.Length < 2 + reply(1) Then
                Return New wmnRet(wmnError.invalid_response, "Invalid byte count in response")
            End If
            If coilStatus Is Nothing OrElse coilStatus.Length < readCount Then ReDim coilStatus(readCount - 1)
            For i = 0 To readCount - 1
                coilStatus(i) = (reply(2 + i \ 8) And (1 << (i Mod 8))) <> 0
            Next
            Return ret
        End Function

        Public Function WriteSingleCoil(ByVal id As Byte, ByVal writeAddress As UShort, ByVal coilState As Boolean) As wmnRet
            Dim request() As Byte = {CByte(writeAddress >> 8), CByte(writeAddress And &HFF), If(coilState, CByte(&HFF), CByte(0)), 0}
            Dim reply() As Byte = Nothing
            Dim ret As wmnRet = Query(id, 5, request, reply)
            If ret.Value <> wmnError.no_error Then Return ret
            If reply.Length <> 5 OrElse reply(1) <> request(0) OrElse reply(2) <> request(1) OrElse reply(3) <> request(2) Then
                Return New wmnRet(wmnError.invalid_response, "Response does not echo the request")
            End If
            Return ret
        End Function

        ' Sends one request (MBAP header + function code + data) and returns the reply's PDU:
        ' function code followed by its data.
        Private Function Query(ByVal id As Byte, ByVal functionCode As Byte, ByVal data() As Byte, ByRef pdu() As Byte) As wmnRet
            If client Is Nothing Then Return New wmnRet(wmnError.not_connected, "Not connected")
            transactionId = CUShort((transactionId + 1) And &HFFFF)
            Dim length As Integer = data.Length + 2
            Dim frame(6 + length - 1) As Byte
            frame(0) = CByte(transactionId >> 8) : frame(1) = CByte(transactionId And &HFF)
            frame(4) = CByte(length >> 8) : frame(5) = CByte(length And &HFF)
            frame(6) = id : frame(7) = functionCode
            Array.Copy(data, 0, frame, 8, data.Length)
            Dim response() As Byte
            Try
                client.Send(frame, frame.Length)
                Dim remote As IPEndPoint = Nothing
                response = client.Receive(remote)
            Catch ex As SocketException
                If ex.SocketErrorCode = SocketError.TimedOut Then Return New wmnRet(wmnError.timeout, "Timeout: no response from " & client.Client.RemoteEndPoint.ToString())
                Return New wmnRet(wmnError.socket_error, ex.Message)
            End Try
            If response.Length < 9 OrElse response(0) <> frame(0) OrElse response(1) <> frame(1) OrElse response(6) <> id _
                OrElse (response(4) * 256 + response(5)) <> response.Length - 6 Then
                Return New wmnRet(wmnError.invalid_response, "Invalid response frame")
            End If
            If response(7) = (functionCode Or &H80) Then
                Return New wmnRet(wmnError.modbus_exception, "Modbus exception code " & response(8))
            End If
            If response(7) <> functionCode Then Return New wmnRet(wmnError.invalid_response, "Unexpected function code " & response(7))
            pdu = New Byte(response.Length - 8) {}
            Array.Copy(response, 7, pdu, 0, pdu.Length)
            Return New wmnRet(wmnError.no_error, "Successful executed")
        End Function
    End Class

End Namespace
