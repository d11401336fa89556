''' <summary>
''' The start, and what the forms share: the main window, the CSV file name, the ECMs and the log.
''' </summary>
Public Module modMain
    Public M As frmMain
    Public CsvFileName As String
    Public Ecms(4) As clsEcm

    Public Sub Main()
        Application.EnableVisualStyles()
        Startup()
        Application.Run(M)

        ' --- Keep what was changed without a save of its own
        My.Settings.Save()

    End Sub

    ''' <summary>
    ''' Creates the main window, loads the ECMs and the CSV file name, and carries out the startup choices.
    ''' </summary>
    Public Sub Startup()
        M = New frmMain
        LoadEcmSettings()

        ' --- Set the Csv File Name as Browse does, in the Desktop folder while no path is set
        CsvFileName = My.Settings.CsvPath
        If CsvFileName = "" Then CsvFileName = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        If CsvFileName.Substring(CsvFileName.Length - 1, 1) <> "\" Then CsvFileName = CsvFileName + "\"
        CsvFileName += "tenEcmCsvLogger.csv"

        ' --- The Open buttons follow the connection settings
        M.btnOpenSerialPort.Enabled = My.Settings.ConnectViaSerialPort
        M.btnOpenEthernetPort.Enabled = My.Settings.ConnectViaEthernet

        ' --- Startup choices
        If My.Settings.StartMinimized Then M.WindowState = FormWindowState.Minimized
        If My.Settings.OpenSerialOnStartup And My.Settings.ConnectViaSerialPort Then M.OpenSerialPort()
        If My.Settings.OpenEthernetOnStartup And My.Settings.ConnectViaEthernet Then M.OpenEthernetPort()
        If My.Settings.EnableOnStartup Then M.EnableBroadcast()
        If My.Settings.CsvOnStartup Then M.EnableCsvFile()

    End Sub

    ''' <summary>
    ''' Writes one notice to the main window's log list and, while debugging, to the debug file.
    ''' </summary>
    Public Sub tenLog(ByVal sNotice As String)
        M.lstLog.Items.Add(sNotice)
        M.lstLog.TopIndex = M.lstLog.Items.Count - 1

        If My.Settings.DebugOn Then
            File.AppendAllText(Environment.GetFolderPath(Environment.SpecialFolder.Desktop) + "\tenEcmServerDebug.txt", sNotice + vbCrLf)
        End If

    End Sub

    ''' <summary>
    ''' Stores each ECM as "Enabled,UsesSerialPort,SerialNumber", the five separated by ";".
    ''' </summary>
    Public Sub SaveEcmSettings()
        Dim sEcms(4) As String
        For iEcm As Integer = 0 To 4
            sEcms(iEcm) = CStr(Ecms(iEcm).Enabled) + "," + CStr(Ecms(iEcm).UsesSerialPort) + "," + CStr(Ecms(iEcm).SerialNumber)
        Next
        My.Settings.EcmSettings = String.Join(";", sEcms)
        My.Settings.Save()

    End Sub

    Public Sub LoadEcmSettings()
        Dim sEcms() As String = (My.Settings.EcmSettings + ";;;;").Split(";")
        For iEcm As Integer = 0 To 4
            Ecms(iEcm) = New clsEcm
            Dim sValues() As String = sEcms(iEcm).Split(",")
            If sValues.Length = 3 Then
                Ecms(iEcm).Enabled = CBool(sValues(0))
                Ecms(iEcm).UsesSerialPort = CBool(sValues(1))
                Ecms(iEcm).SerialNumber = CInt(sValues(2))
            End If
        Next

    End Sub
End Module
