' Stand-in for the WAGO fieldbus coupler (a device) that the IO form drives when WagoLive is on:
' a plain Modbus/UDP slave on 127.0.0.1 holding 65536 coils in memory. It answers function codes
' 1 (Read Coils) and 5 (Write Single Coil); any other function gets exception 1.
' Usage: WagoCoupler <port>
Imports System.Net
Imports System.Net.Sockets

Module Program

    Private ReadOnly coils(65535) As Boolean

    Sub Main(args As String())
        Dim port As Integer = If(args.Length > 0, CInt(args(0)), 502)
        Using udp As New UdpClient(New IPEndPoint(IPAddress.Loopback, port))
            Console.WriteLine("WAGO coupler stand-in listening on 127.0.0.1:" & port)
            Do
                Dim remote As IPEndPoint = Nothing
                Dim request() As Byte = udp.Receive(remote)
                If request.Length < 8 Then Continue Do
                Dim reply() As Byte = Answer(request)
                udp.Send(reply, reply.Length, remote)
            Loop
        End Using
    End Sub

    ' Builds the reply frame: the request's MBAP header (transaction, protocol, unit) with the
    ' reply's length, then the reply PDU.
    Private Function Answer(request() As Byte) As Byte()
        Dim fc As Byte = request(7)
        Dim address As Integer = If(request.Length >= 12, request(8) * 256 + request(9), 0)
        Dim pdu() As Byte
        If fc = 1 AndAlso request.Length >= 12 Then
            Dim count As Integer = request(10) * 256 + request(11)
            If count < 1 OrElse count > 2000 OrElse address + count > 65536 Then
                pdu = {CByte(fc Or &H80), 3}
            Else
                pdu = New Byte(1 + (count + 7) \ 8) {}
                pdu(0) = fc
                pdu(1) = CByte((count + 7) \ 8)
                For i = 0 To count - 1
                    If coils(address + i) Then pdu(2 + i \ 8) = pdu(2 + i \ 8) Or CByte(1 << (i Mod 8))
                Next
            End If
        ElseIf fc = 5 AndAlso request.Length >= 12 Then
            Dim value As Integer = request(10) * 256 + request(11)
            If value <> &HFF00 AndAlso value <> 0 Then
                pdu = {CByte(fc Or &H80), 3}
            Else
                coils(address) = value = &HFF00
                pdu = New Byte(4) {}
                Array.Copy(request, 7, pdu, 0, 5)
            End If
        Else
            pdu = {CByte(fc Or &H80), 1}
        End If
        Dim frame(6 + pdu.Length) As Byte
        Array.Copy(request, 0, frame, 0, 4)
        frame(4) = CByte((pdu.Length + 1) >> 8)
        frame(5) = CByte((pdu.Length + 1) And &HFF)
        frame(6) = request(6)
        Array.Copy(pdu, 0, frame, 7, pdu.Length)
        Return frame
    End Function

End Module
