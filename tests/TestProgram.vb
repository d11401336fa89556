<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program as its Sub Main does, shows the main window, and drives both forms from the
''' test's own thread, whose messages and timers Pump runs.
''' </summary>
Friend Module TestProgram
    Public ReadOnly Property Settings As Global.tenEcmServer.My.MySettings
        Get
            Return Global.tenEcmServer.My.MySettings.Default
        End Get
    End Property

    ''' <summary>
    ''' Stops a running program, then starts it again; with bResetSettings, from the defaults, with the
    ''' broadcast address pointed at this machine.
    ''' </summary>
    Public Sub StartProgram(Optional ByVal bResetSettings As Boolean = True, Optional ByVal bShow As Boolean = True)
        If M IsNot Nothing Then
            M.Show()
            For Each Button As Button In {M.btnOpenSerialPort, M.btnOpenEthernetPort, M.btnEnableBroadcast, M.btnEnableCsvFile}
                If Button.Text.Contains("Close") Or Button.Text.Contains("Disable") Then Button.PerformClick()
            Next
        End If
        For Each Form As Form In Application.OpenForms.Cast(Of Form).ToArray
            Form.Dispose()
        Next
        If bResetSettings Then
            ' --- Under a test runner Mono reads no application settings from a config file
            Settings.Reset()
            Settings("RemoteUdpAddress") = "127.0.0.1"
        End If
        Startup()
        File.Delete(CsvFileName)
        File.Delete(DebugFileName)
        If bShow Then M.Show()
        Application.DoEvents()
    End Sub

    Public Function OpenOptions() As frmOptions
        M.btnOptions.PerformClick()
        Return Application.OpenForms.OfType(Of frmOptions).Single
    End Function

    Public ReadOnly Property DebugFileName As String
        Get
            Return Environment.GetFolderPath(Environment.SpecialFolder.Desktop) + "\tenEcmServerDebug.txt"
        End Get
    End Property

    ''' <summary>
    ''' Runs the thread's messages and timers until bDone answers True or the seconds pass.
    ''' </summary>
    Public Sub Pump(ByVal dSeconds As Double, Optional ByVal bDone As Func(Of Boolean) = Nothing)
        Dim dtEnd As DateTime = Now.AddSeconds(dSeconds)
        While Now < dtEnd And Not (bDone IsNot Nothing AndAlso bDone())
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub

    ''' <summary>
    ''' The lines of a file that the program may hold open; none while it does not exist.
    ''' </summary>
    Public Function ReadLines(ByVal sFileName As String) As String()
        If Not File.Exists(sFileName) Then Return {}
        Using Reader As New StreamReader(New FileStream(sFileName, FileMode.Open, FileAccess.Read, FileShare.ReadWrite))
            Return Reader.ReadToEnd.Split({vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries)
        End Using
    End Function

    Public Function Packet(ByVal iSerial As Integer, ByVal iUnitId As Integer, Optional ByVal iPacket As Integer = 1) As Byte()
        Return EcmStub.modEcmStub.BuildPacket(iSerial, iUnitId, iPacket)
    End Function
End Module
