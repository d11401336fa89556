''' <summary>
''' ECM packets through the main window: in by Ethernet or the serial port, out by UDP, CSV and the
''' debug file; and the startup choices.
''' </summary>
Public Class DataPathTests

    ''' <summary>
    ''' Starts the program with ECM 1 enabled as 100123 on Ethernet and ECM 2 as 200456 on the serial
    ''' port, the Ethernet port open on iTcpPort, and broadcasting and the CSV file enabled.
    ''' </summary>
    Private Sub StartWithTwoEcms(ByVal iTcpPort As Integer)
        ' The first start resets the settings to their defaults. The second start, without a
        ' reset, runs Startup again so that LoadEcmSettings reads the EcmSettings string set here,
        ' because Ecms are filled only at startup.
        StartProgram()
        Settings.EcmTcpPort = iTcpPort
        Settings.RemoteUdpPort = "3711,3712"
        Settings.EcmSettings = "True,False,100123;True,True,200456;False,False,300789;False,True,0;False,True,0"
        StartProgram(bResetSettings:=False)
        M.btnOpenEthernetPort.PerformClick()
        M.btnEnableBroadcast.PerformClick()
        M.btnEnableCsvFile.PerformClick()
    End Sub

    ''' <summary>
    ''' Waits until bytes sent to the open ports give iRows CSV rows, then checks that they reached each
    ''' UDP port as the packet itself.
    ''' </summary>
    Private Function ReceiveRows(ByVal iRows As Integer, ByVal bLastPacket() As Byte) As String()
        ' Both clients are bound on loopback at the RemoteUdpPort ports before the wait, so no
        ' datagram sent in the meantime is missed.
        Using Udp1 As New UdpClient(New IPEndPoint(IPAddress.Loopback, 3711)), Udp2 As New UdpClient(New IPEndPoint(IPAddress.Loopback, 3712))
            Pump(5, Function() ReadLines(CsvFileName).Length >= iRows And Udp2.Available > 0)
            ' The extra half second lets any later datagrams arrive, so the drain below ends on
            ' the last packet sent.
            Pump(0.5)
            For Each Udp As UdpClient In {Udp1, Udp2}
                Dim bReceived() As Byte = Nothing
                ' Only the last datagram is kept. If none arrived, Nothing fails the comparison.
                While Udp.Available > 0
                    bReceived = Udp.Receive(Nothing)
                End While
                Assert.Equal(bLastPacket, bReceived)
            Next
        End Using
        Return ReadLines(CsvFileName)
    End Function

    <Fact>
    Public Sub EthernetPacketIsBroadcastAndAddsACsvRow()
        StartWithTwoEcms(8201)
        Assert.Equal("Close Ethernet Port", M.btnOpenEthernetPort.Text)
        Using Ecm As New TcpClient("127.0.0.1", 8201)
            ' Packet 7 of unit 1, serial 123, gives serial number 100123, 1207 tenths = 120.7 V,
            ' channel counters 700 and 350, and aux counters 70 to 350 in steps of 70.
            Ecm.GetStream.Write(Packet(123, 1, 7), 0, 65)
            Dim sRows() As String = ReceiveRows(1, Packet(123, 1, 7))
            Assert.Single(sRows)
            Assert.Matches("^\d{4}-\d\d-\d\d \d\d:\d\d:\d\d,1,100123,120.7,700,350,70,140,210,280,350$", sRows(0))
        End Using
    End Sub

    <Fact>
    Public Sub SerialPacketIsBroadcastAndAddsACsvRow()
        Dim sFolder As String = Path.Combine(Path.GetTempPath, "tenEcmPty" + CStr(Environment.TickCount))
        Directory.CreateDirectory(sFolder)
        ' socat links two raw ptys, so bytes written to the ecm end come out of the server end
        ' that the program opens.
        Using Socat As Process = Process.Start("socat", "pty,raw,echo=0,link=" + sFolder + "/server pty,raw,echo=0,link=" + sFolder + "/ecm")
            Pump(5, Function() File.Exists(sFolder + "/server") And File.Exists(sFolder + "/ecm"))
            StartWithTwoEcms(8202)
            ' This is set after StartWithTwoEcms, whose reset would clear it. OpenSerialPort reads
            ' it at the click.
            Settings.SerialPort = sFolder + "/server"
            M.btnOpenSerialPort.PerformClick()
            Assert.Equal("Close Serial Port", M.btnOpenSerialPort.Text)
            Using Ecm As New FileStream(sFolder + "/ecm", FileMode.Open, FileAccess.Write)
                Ecm.Write(Packet(456, 2), 0, 65)
                Ecm.Flush()
                Dim sRows() As String = ReceiveRows(1, Packet(456, 2))
                ' Substring(20) skips the 19-character timestamp and its comma.
                Assert.Equal("2,200456,120.1,100,50,10,20,30,40,50", Assert.Single(sRows).Substring(20))
            End Using
            ' The second click closes the port, so the pty is released before socat is killed.
            M.btnOpenSerialPort.PerformClick()
            Socat.Kill()
        End Using
    End Sub

    <Fact>
    Public Sub OnlyValidPacketsOfEnabledEcmsOnTheirOwnPortGoOn()
        StartWithTwoEcms(8203)
        Dim bBadChecksum() As Byte = Packet(123, 1, 2)
        bBadChecksum(64) += CByte(1)
        ' Of these pieces, the next three are valid and reach HandlePacket, which logs them as
        ' ignored. The bad checksum and the broken start are dropped byte by byte without a log
        ' line, and only the last packet becomes a row.
        Dim bSent As New List(Of Byte)
        bSent.AddRange(Packet(789, 3))                 ' ECM 3 is disabled
        bSent.AddRange(Packet(124, 1))                 ' no ECM has 100124
        bSent.AddRange(Packet(456, 2))                 ' ECM 2 uses the serial port
        bSent.AddRange(bBadChecksum)
        bSent.AddRange({&HFE, &HFF, 3})                ' a broken start
        bSent.AddRange(Packet(123, 1, 3))
        Using Ecm As New TcpClient("127.0.0.1", 8203)
            Ecm.GetStream.Write(bSent.ToArray, 0, bSent.Count)
            Dim sRows() As String = ReceiveRows(1, Packet(123, 1, 3))
            Assert.EndsWith(",1,100123,120.3,300,150,30,60,90,120,150", Assert.Single(sRows))
        End Using
        ' The three ignored packets are the disabled ECM, the unknown serial number and the wrong
        ' port.
        Assert.Equal(3, M.lstLog.Items.Cast(Of String).Count(Function(sLine) sLine.StartsWith("Packet Ignored")))
    End Sub

    <Fact>
    Public Sub SilentConnectionIsClosedAfterTheTimeoutAndTheListenerStaysOpen()
        StartWithTwoEcms(8204)
        ' This takes effect without a restart, because the poll reads EthernetTimeout on every
        ' tick.
        Settings.EthernetTimeout = 1
        Using Ecm As New TcpClient("127.0.0.1", 8204)
            ' A read that completes with 0 bytes means the server closed the connection.
            Dim Read As Threading.Tasks.Task(Of Integer) = Ecm.GetStream.ReadAsync(New Byte(0) {}, 0, 1)
            Pump(5, Function() Read.IsCompleted)
            Assert.Equal(0, Read.Result)
        End Using
        Assert.Contains(M.lstLog.Items.Cast(Of String), Function(sLine) sLine.StartsWith("ECM Connection Timed Out"))
        ' A second connection on the same port shows that the listener still accepts.
        Using Ecm As New TcpClient("127.0.0.1", 8204)
            Ecm.GetStream.Write(Packet(123, 1), 0, 65)
            Assert.Single(ReceiveRows(1, Packet(123, 1)))
        End Using
    End Sub

    <Fact>
    Public Sub DebugFileHoldsTheRowAtLevelOneAndTheBytesAtLevelTwo()
        StartWithTwoEcms(8205)
        Settings.DebugOn = True
        Using Ecm As New TcpClient("127.0.0.1", 8205)
            ' Each level sends a different packet. The CSV keeps growing, so the wait is for
            ' iLevel + 1 rows.
            For iLevel As Integer = 0 To 2
                Settings.DebugLevel = iLevel
                Ecm.GetStream.Write(Packet(123, 1, iLevel + 1), 0, 65)
                ReceiveRows(iLevel + 1, Packet(123, 1, iLevel + 1))
            Next
        End Using
        Dim sDebug() As String = ReadLines(DebugFileName)
        ' Packet 1 at level 0 leaves no row in the debug file. Packets 2 and 3 do, and only packet
        ' 3 adds its hex bytes.
        Assert.DoesNotContain(sDebug, Function(sLine) sLine.EndsWith(",100,50,10,20,30,40,50"))
        Assert.Contains(sDebug, Function(sLine) sLine.EndsWith(",1,100123,120.2,200,100,20,40,60,80,100"))
        Assert.Contains(sDebug, Function(sLine) sLine.EndsWith(",1,100123,120.3,300,150,30,60,90,120,150"))
        Assert.Single(sDebug, BitConverter.ToString(Packet(123, 1, 3)).Replace("-", " "))
        ' The connection came after DebugOn was set, so its notice also reached the file.
        Assert.Contains(sDebug, Function(sLine) sLine.StartsWith("ECM Connected"))
    End Sub

    <Fact>
    Public Sub StartupChoicesOpenEnableAndMinimise()
        StartProgram()
        Settings.StartMinimized = True
        Settings.OpenEthernetOnStartup = True
        Settings.EcmTcpPort = 8206
        Settings.EnableOnStartup = True
        Settings.CsvOnStartup = True
        Settings.OpenSerialOnStartup = True
        ' Opening the serial port at startup also needs ConnectViaSerialPort, so the port stays
        ' closed and its button stays disabled.
        Settings.ConnectViaSerialPort = False
        ' The window is not shown, so the minimised state comes from Startup alone.
        StartProgram(bResetSettings:=False, bShow:=False)
        Assert.Equal(FormWindowState.Minimized, M.WindowState)
        Assert.Equal("Close Ethernet Port", M.btnOpenEthernetPort.Text)
        Assert.Equal("Disable Broadcast", M.btnEnableBroadcast.Text)
        Assert.Equal("Disable CSV File", M.btnEnableCsvFile.Text)
        Assert.Equal("Open Serial Port", M.btnOpenSerialPort.Text)
        Assert.False(M.btnOpenSerialPort.Enabled)
    End Sub
End Class
