''' <summary>
''' Main window. Takes the ECMs' packets from the serial port and the Ethernet port, keeps those of
''' the enabled ECMs and hands them on to the UDP broadcast, the CSV file and the debug file.
''' </summary>
Public Class frmMain
    ''' <summary>
    ''' Every ECM packet is exactly this many bytes: FE FF 03 at the start, FF FE in bytes 62 and
    ''' 63, and a checksum in byte 64. ReadPackets and the UDP send both rely on this length.
    ''' </summary>
    Private Const PacketLength As Integer = 65

    ' --- ECM inputs, each with the bytes it has received but not yet used
    Private EcmSerialPort As IO.Ports.SerialPort
    ''' <summary>
    ''' Serial bytes carry over between timer ticks here until ReadPackets finds a whole packet.
    ''' CloseSerialPort empties it, so stale bytes never join the stream of a later session.
    ''' </summary>
    Private SerialBuffer As New List(Of Byte)
    Private EcmListener As TcpListener
    ''' <summary>
    ''' Each accepted TCP client keeps its own buffer, so bytes from different ECMs are never
    ''' spliced into one packet.
    ''' </summary>
    Private EcmConnections As New List(Of EcmConnection)

    ' --- Outputs
    Private UdpSender As UdpClient
    ''' <summary>
    ''' EnableBroadcast fills this from the settings, and HandlePacket sends each accepted packet to
    ''' every entry while UdpSender is set.
    ''' </summary>
    Private UdpEndPoints As New List(Of IPEndPoint)
    Private CsvFile As StreamWriter

    ''' <summary>
    ''' One ECM connected to the Ethernet port.
    ''' </summary>
    Private Class EcmConnection
        Public Client As TcpClient
        Public Buffer As New List(Of Byte)
        ''' <summary>
        ''' Because the clock starts when the connection is created, a newly accepted connection
        ''' gets the full EthernetTimeout before it can be dropped as silent.
        ''' </summary>
        Public LastData As DateTime = Now
    End Class

    Private Sub btnOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOptions.Click
        frmOptions.Show()

    End Sub

    Private Sub btnOpenSerialPort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenSerialPort.Click
        ' The button's own text is the on/off state. The Open methods change it only after they
        ' succeed, so a failed open leaves the button ready to try again.
        If btnOpenSerialPort.Text.Contains("Close") Then
            CloseSerialPort()
        Else
            OpenSerialPort()
        End If

    End Sub

    Private Sub btnOpenEthernetPort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenEthernetPort.Click
        If btnOpenEthernetPort.Text.Contains("Close") Then
            CloseEthernetPort()
        Else
            OpenEthernetPort()
        End If

    End Sub

    Private Sub btnEnableBroadcast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnableBroadcast.Click
        If btnEnableBroadcast.Text.Contains("Disable") Then
            DisableBroadcast()
        Else
            EnableBroadcast()
        End If

    End Sub

    Private Sub btnEnableCsvFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnableCsvFile.Click
        If btnEnableCsvFile.Text.Contains("Disable") Then
            DisableCsvFile()
        Else
            EnableCsvFile()
        End If

    End Sub

    Public Sub OpenSerialPort()
        Try
            ' The port name is read from the settings at each open, so a changed SerialPort
            ' setting applies at the next open. The line runs at 19200 baud with 8 data bits, no
            ' parity and one stop bit.
            EcmSerialPort = New IO.Ports.SerialPort(My.Settings.SerialPort, 19200, IO.Ports.Parity.None, 8, IO.Ports.StopBits.One)
            EcmSerialPort.Open()
            btnOpenSerialPort.Text = "Close Serial Port"
            tenLog("Serial Port Opened: " + My.Settings.SerialPort)
        Catch ex As Exception
            ' Leaving the field Nothing keeps tmrPoll_Tick from polling a port that never opened.
            EcmSerialPort = Nothing
            tenLog("Serial Port Not Opened: " + My.Settings.SerialPort + ": " + ex.Message)
        End Try

    End Sub

    Public Sub CloseSerialPort()
        EcmSerialPort.Close()
        EcmSerialPort = Nothing
        SerialBuffer.Clear()
        btnOpenSerialPort.Text = "Open Serial Port"
        tenLog("Serial Port Closed")

    End Sub

    Public Sub OpenEthernetPort()
        Try
            EcmListener = New TcpListener(IPAddress.Any, My.Settings.EcmTcpPort)
            EcmListener.Start()
            btnOpenEthernetPort.Text = "Close Ethernet Port"
            tenLog("Ethernet Port Opened: " + CStr(My.Settings.EcmTcpPort))
        Catch ex As Exception
            EcmListener = Nothing
            tenLog("Ethernet Port Not Opened: " + CStr(My.Settings.EcmTcpPort) + ": " + ex.Message)
        End Try

    End Sub

    Public Sub CloseEthernetPort()
        ' Each ECM client is closed before the listener stops. The list is then emptied so no
        ' closed client is polled again.
        For Each Connection As EcmConnection In EcmConnections
            Connection.Client.Close()
        Next
        EcmConnections.Clear()
        EcmListener.Stop()
        EcmListener = Nothing
        btnOpenEthernetPort.Text = "Open Ethernet Port"
        tenLog("Ethernet Port Closed")

    End Sub

    ''' <summary>
    ''' Sends each accepted packet to every port of RemoteUdpPort, as the ports stand now.
    ''' </summary>
    Public Sub EnableBroadcast()
        ' The list is cleared first so that enabling again does not duplicate endpoints. For
        ' example, "3711,3712" gives two endpoints at the same RemoteUdpAddress.
        UdpEndPoints.Clear()
        For Each sPort As String In My.Settings.RemoteUdpPort.Split(",")
            UdpEndPoints.Add(New IPEndPoint(IPAddress.Parse(My.Settings.RemoteUdpAddress), CInt(sPort)))
        Next
        UdpSender = New UdpClient
        UdpSender.EnableBroadcast = True
        btnEnableBroadcast.Text = "Disable Broadcast"
        tenLog("Broadcast Enabled: " + My.Settings.RemoteUdpAddress + " " + My.Settings.RemoteUdpPort)

    End Sub

    Public Sub DisableBroadcast()
        UdpSender.Close()
        UdpSender = Nothing
        btnEnableBroadcast.Text = "Enable Broadcast"
        tenLog("Broadcast Disabled")

    End Sub

    Public Sub EnableCsvFile()
        ' True appends, so rows from earlier runs stay. AutoFlush puts each row on disk at once,
        ' which lets another reader see it while the file is still held open.
        CsvFile = New StreamWriter(CsvFileName, True)
        CsvFile.AutoFlush = True
        btnEnableCsvFile.Text = "Disable CSV File"
        tenLog("CSV File Enabled: " + CsvFileName)

    End Sub

    Public Sub DisableCsvFile()
        CsvFile.Close()
        CsvFile = Nothing
        btnEnableCsvFile.Text = "Enable CSV File"
        tenLog("CSV File Disabled")

    End Sub

    ''' <summary>
    ''' Reads what the serial port and each ECM connection hold, accepts new connections and closes
    ''' those that have been silent for EthernetTimeout seconds.
    ''' </summary>
    Private Sub tmrPoll_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrPoll.Tick
        If EcmSerialPort IsNot Nothing Then
            ' BytesToRead counts only what is waiting now. Read may return fewer bytes, so only
            ' the count it reports is appended.
            Dim iCount As Integer = EcmSerialPort.BytesToRead
            If iCount > 0 Then
                Dim bData(iCount - 1) As Byte
                iCount = EcmSerialPort.Read(bData, 0, iCount)
                SerialBuffer.AddRange(bData.Take(iCount))
                ReadPackets(SerialBuffer, True)
            End If
        End If

        If EcmListener IsNot Nothing Then
            While EcmListener.Pending()
                Dim Connection As New EcmConnection
                Connection.Client = EcmListener.AcceptTcpClient()
                EcmConnections.Add(Connection)
                tenLog("ECM Connected: " + Connection.Client.Client.RemoteEndPoint.ToString)
            End While

            ' ToArray iterates over a copy, because a timed-out connection is removed from the
            ' list inside this loop.
            For Each Connection As EcmConnection In EcmConnections.ToArray
                Dim iCount As Integer = Connection.Client.Available
                If iCount > 0 Then
                    Dim bData(iCount - 1) As Byte
                    iCount = Connection.Client.GetStream.Read(bData, 0, iCount)
                    Connection.Buffer.AddRange(bData.Take(iCount))
                    ' Only received bytes refresh LastData, so a connection that stays open but
                    ' sends nothing is closed once the gap reaches EthernetTimeout seconds. That
                    ' setting is read on every tick.
                    Connection.LastData = Now
                    ReadPackets(Connection.Buffer, False)
                ElseIf Now.Subtract(Connection.LastData).TotalSeconds >= My.Settings.EthernetTimeout Then
                    tenLog("ECM Connection Timed Out: " + Connection.Client.Client.RemoteEndPoint.ToString)
                    Connection.Client.Close()
                    EcmConnections.Remove(Connection)
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Takes each whole packet from the front of the buffer. Bytes that don't start a valid packet
    ''' are dropped one at a time.
    ''' </summary>
    Private Sub ReadPackets(ByVal Buffer As List(Of Byte), ByVal bSerialPort As Boolean)
        ' Fewer than 65 bytes wait in the buffer for the next tick. A window counts as a packet
        ' only if its markers match and byte 64 equals the low eight bits of the sum of bytes 0 to
        ' 63.
        While Buffer.Count >= PacketLength
            Dim bPacket() As Byte = Buffer.GetRange(0, PacketLength).ToArray
            Dim iSum As Integer = 0
            For iByte As Integer = 0 To PacketLength - 2
                iSum += bPacket(iByte)
            Next
            If bPacket(0) = &HFE And bPacket(1) = &HFF And bPacket(2) = 3 And bPacket(62) = &HFF And bPacket(63) = &HFE And bPacket(64) = (iSum And &HFF) Then
                Buffer.RemoveRange(0, PacketLength)
                HandlePacket(bPacket, bSerialPort)
            Else
                ' Dropping a single byte re-syncs the stream. With three stray bytes ahead of a
                ' packet, the packet reaches the front after three drops, unless a window starting
                ' on a stray byte happens to pass the checks.
                Buffer.RemoveAt(0)
            End If
        End While

    End Sub

    ''' <summary>
    ''' Hands a packet on when it comes from an enabled ECM with its serial number, on that ECM's port.
    ''' </summary>
    Private Sub HandlePacket(ByVal bPacket() As Byte, ByVal bSerialPort As Boolean)
        ' The serial number is byte 32 times 100000, plus the little-endian 16-bit value in bytes
        ' 29 and 30. For example, byte 29 = 123, byte 30 = 0 and byte 32 = 1 give 100123.
        Dim iSerialNumber As Integer = bPacket(32) * 100000 + bPacket(29) + bPacket(30) * 256

        ' --- Find the ECM
        Dim iEcm As Integer
        For iEcm = 0 To 4
            ' The first ECM that is enabled, has this serial number and is set for the port the
            ' packet arrived on wins. When none matches, the loop ends with iEcm at 5.
            If Ecms(iEcm).Enabled And Ecms(iEcm).SerialNumber = iSerialNumber And Ecms(iEcm).UsesSerialPort = bSerialPort Then Exit For
        Next
        If iEcm > 4 Then
            tenLog("Packet Ignored: no enabled ECM with Serial # " + CStr(iSerialNumber) + " on the " + If(bSerialPort, "Serial", "Ethernet") + " Port")
            Exit Sub
        End If

        ' --- Build the CSV row: time, ECM, serial #, volts, channel 1 and 2 and aux 1 to 5 watt-seconds
        Dim sRow As String = Now.ToString("yyyy-MM-dd HH:mm:ss") + "," + CStr(iEcm + 1) + "," + CStr(iSerialNumber) + "," +
            ((bPacket(3) * 256 + bPacket(4)) / 10).ToString("0.0", Globalization.CultureInfo.InvariantCulture) + "," +
            CStr(LowByteFirst(bPacket, 5, 5)) + "," + CStr(LowByteFirst(bPacket, 10, 5))
        ' Aux counters are four bytes each at offsets 40, 44, 48, 52 and 56. They follow the volts
        ' and the five-byte channel counters at 5 and 10. Volts come from bytes 3 and 4, high byte
        ' first, in tenths: 1207 gives 120.7, with an invariant decimal point that cannot clash
        ' with the commas.
        For iAux As Integer = 0 To 4
            sRow += "," + CStr(LowByteFirst(bPacket, 40 + iAux * 4, 4))
        Next

        ' --- Hand it on
        If UdpSender IsNot Nothing Then
            For Each EndPoint As IPEndPoint In UdpEndPoints
                ' UDP receives the raw 65 bytes, not the CSV row, once per endpoint.
                UdpSender.Send(bPacket, PacketLength, EndPoint)
            Next
        End If
        If CsvFile IsNot Nothing Then CsvFile.WriteLine(sRow)
        ' Level 1 logs the row, and level 2 logs the row plus the packet as spaced hex bytes.
        ' tenLog puts these in the log list as well as the debug file.
        If My.Settings.DebugOn And My.Settings.DebugLevel >= 1 Then tenLog(sRow)
        If My.Settings.DebugOn And My.Settings.DebugLevel = 2 Then tenLog(BitConverter.ToString(bPacket).Replace("-", " "))

    End Sub

    Private Function LowByteFirst(ByVal bPacket() As Byte, ByVal iStart As Integer, ByVal iLength As Integer) As Long
        Dim lValue As Long = 0
        ' The bytes are read from last to first, so the first byte is the lowest. For example, BC
        ' 02 00 00 00 gives 2 * 256 + 188 = 700. A Long holds the five-byte channel counters,
        ' which can exceed an Integer.
        For iByte As Integer = iStart + iLength - 1 To iStart Step -1
            lValue = lValue * 256 + bPacket(iByte)
        Next
        Return lValue

    End Function
End Class
