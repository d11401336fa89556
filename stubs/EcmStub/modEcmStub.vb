''' <summary>
''' Stand-in for an ECM device: builds real 65-byte ECM packets whose watt-second counters grow,
''' and sends one a second to a TCP host and port, or into a serial port path (such as one end of
''' a socat pty pair).
''' Usage: EcmStub serial unitId count tcp host port
'''        EcmStub serial unitId count serial path
''' The packet's serial number, as tenEcmServer reads it, is unitId * 100000 + serial.
''' </summary>
Public Module modEcmStub

    Public Function Main(ByVal sArgs() As String) As Integer
        If sArgs.Length < 5 Then
            Console.WriteLine("Usage: EcmStub serial unitId count tcp host port | EcmStub serial unitId count serial path")
            Return 1
        End If

        ' --- Open the way to the server
        Dim Output As Stream
        If sArgs(3) = "tcp" Then
            Output = New TcpClient(sArgs(4), CInt(sArgs(5))).GetStream
        Else
            Output = New FileStream(sArgs(4), FileMode.Open, FileAccess.Write)
        End If

        ' --- Send a packet a second
        For iPacket As Integer = 1 To CInt(sArgs(2))
            Output.Write(BuildPacket(CInt(sArgs(0)), CInt(sArgs(1)), iPacket), 0, 65)
            Output.Flush()
            Console.WriteLine("Sent packet " + CStr(iPacket))
            Threading.Thread.Sleep(1000)
        Next
        Output.Close()
        Return 0

    End Function

    ''' <summary>
    ''' Packet number iPacket of an ECM: 120.0 to 120.9 volts, channel 1 at 100 W, channel 2 at
    ''' 50 W and aux N at N * 10 W, each counter low byte first, and the checksum in byte 64.
    ''' </summary>
    Public Function BuildPacket(ByVal iSerial As Integer, ByVal iUnitId As Integer, ByVal iPacket As Integer) As Byte()
        Dim bPacket(64) As Byte
        bPacket(0) = &HFE
        bPacket(1) = &HFF
        bPacket(2) = 3
        Dim iVolts As Integer = 1200 + iPacket Mod 10
        bPacket(3) = CByte(iVolts \ 256)
        bPacket(4) = CByte(iVolts Mod 256)
        PutLowByteFirst(bPacket, 5, 5, iPacket * 100L)
        PutLowByteFirst(bPacket, 10, 5, iPacket * 50L)
        PutLowByteFirst(bPacket, 29, 2, iSerial)
        bPacket(32) = CByte(iUnitId)
        For iAux As Integer = 1 To 5
            PutLowByteFirst(bPacket, 36 + iAux * 4, 4, iPacket * iAux * 10L)
        Next
        bPacket(62) = &HFF
        bPacket(63) = &HFE
        Dim iSum As Integer = 0
        For iByte As Integer = 0 To 63
            iSum += bPacket(iByte)
        Next
        bPacket(64) = CByte(iSum And &HFF)
        Return bPacket

    End Function

    Private Sub PutLowByteFirst(ByVal bPacket() As Byte, ByVal iStart As Integer, ByVal iLength As Integer, ByVal lValue As Long)
        For iByte As Integer = iStart To iStart + iLength - 1
            bPacket(iByte) = CByte(lValue And &HFF)
            lValue = lValue \ 256
        Next

    End Sub
End Module
