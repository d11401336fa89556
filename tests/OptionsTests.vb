''' <summary>
''' The Options dialog, opened from the main window's Options button.
''' </summary>
Public Class OptionsTests

    <Fact>
    Public Sub ShowsStoredValuesAndCloseKeepsTheDialog()
        StartProgram()
        Settings.RemoteUdpPort = "3705"
        Settings.DebugLevel = 2
        Dim Options As frmOptions = OpenOptions()
        Assert.Equal("3705", Options.txtRemoteUdpPort.Text)
        ' After a reset, the stored ECM TCP port is 8000. DebugLevel 2 shows as radAll while the
        ' level panel stays hidden.
        Assert.Equal("8000", Options.txtEcmTcpPort.Text)
        Assert.True(Options.radAll.Checked)
        Assert.False(Options.pnlDebugLevel.Visible)

        Options.txtRemoteUdpPort.Text = "3799"
        ' Cancel only hides the dialog. OpenOptions then returns the same instance with the
        ' unsaved text still in it, and the setting keeps its old value.
        Options.btnCancel.PerformClick()
        Assert.False(Options.Visible)
        Assert.Same(Options, OpenOptions())
        Assert.Equal("3799", Options.txtRemoteUdpPort.Text)
        Assert.Equal("3705", Settings.RemoteUdpPort)
    End Sub

    <Fact>
    Public Sub StartupAndConnectionChoicesSave()
        StartProgram()
        Dim Options As frmOptions = OpenOptions()
        For Each Box As CheckBox In {Options.chkEnableOnStartup, Options.chkStartMinimized, Options.chkStartCsvFile, Options.chkOpenSerialOnStartup, Options.chkOpenEthernetOnStartup}
            Box.Checked = True
        Next
        Options.cboSerialPorts.Text = "/dev/ttyUSB1"
        ' Reload discards values held only in memory, so these asserts pass only if each change
        ' was saved.
        Settings.Reload()
        Assert.True(Settings.EnableOnStartup And Settings.StartMinimized And Settings.CsvOnStartup And Settings.OpenSerialOnStartup And Settings.OpenEthernetOnStartup)
        Assert.Equal("/dev/ttyUSB1", Settings.SerialPort)

        ' Clearing a connection box changes both the setting and the matching main-window button
        ' at once.
        Options.chkSerialPort.Checked = False
        Options.chkEthernet.Checked = False
        Assert.False(Settings.ConnectViaSerialPort Or Settings.ConnectViaEthernet)
        Assert.False(M.btnOpenSerialPort.Enabled Or M.btnOpenEthernetPort.Enabled)
        Options.chkEthernet.Checked = True
        Assert.True(Settings.ConnectViaEthernet And M.btnOpenEthernetPort.Enabled)
    End Sub

    <Fact>
    Public Sub UpdatePortsSavesOnlyOneToThree37nnPortsAndStartsBroadcasting()
        StartProgram()
        Dim Options As frmOptions = OpenOptions()
        Options.txtRemoteUdpPort.Text = "3702,3703"
        Options.btnUpdatePorts.PerformClick()
        Assert.Equal("3702,3703", Settings.RemoteUdpPort)
        Assert.Equal("Disable Broadcast", M.btnEnableBroadcast.Text)

        ' Four ports, a port outside 37nn and a non-number are each rejected, and the saved value
        ' stays as it was.
        For Each sPorts As String In {"3701,3702,3703,3704", "3702,3800", "37x1"}
            Options.txtRemoteUdpPort.Text = sPorts
            Options.btnUpdatePorts.PerformClick()
            Assert.Equal("3702,3703", Settings.RemoteUdpPort)
        Next
    End Sub

    <Fact>
    Public Sub BrowseSavesTheFolderAndReopensARunningCsvFileThere()
        StartProgram()
        Dim sFolder As String = Path.Combine(Path.GetTempPath, "tenEcmCsv" + CStr(Environment.TickCount))
        Directory.CreateDirectory(sFolder)
        ' CSV output is on before browsing, so the test also shows that the running file is
        ' reopened in the new folder.
        M.btnEnableCsvFile.PerformClick()
        Dim Options As frmOptions = OpenOptions()

        ' --- Close the folder dialog as soon as it shows; it keeps the folder it started at, and
        ' --- an empty one then changes nothing
        For Each sPath As String In {sFolder, ""}
            Options.txtCsvPath.Text = sPath
            ' The folder dialog is modal, so this timer closes every open form other than the main
            ' and Options windows shortly after the dialog appears.
            Using Closer As New Timer With {.Interval = 300}
                AddHandler Closer.Tick, Sub() Application.OpenForms.Cast(Of Form).Where(Function(Form) Not TypeOf Form Is frmMain And Not TypeOf Form Is frmOptions).ToList.ForEach(Sub(Form) Form.Close())
                Closer.Start()
                Options.btnCsvPathBrowse.PerformClick()
            End Using
        Next

        Assert.Equal(sFolder, Settings.CsvPath)
        ' The file name is built as Startup builds it, with a backslash and tenEcmCsvLogger.csv
        ' after the folder.
        Assert.Equal(sFolder + "\tenEcmCsvLogger.csv", CsvFileName)
        Assert.Equal("Disable CSV File", M.btnEnableCsvFile.Text)
        Assert.True(File.Exists(Path.Combine(sFolder, "tenEcmCsvLogger.csv")))
    End Sub

    <Fact>
    Public Sub EcmTcpPortAndEthernetTimeoutUpdate()
        StartProgram()
        Dim Options As frmOptions = OpenOptions()
        Options.txtEcmTcpPort.Text = "8123"
        Options.btnEcmTcpPort.PerformClick()
        Options.txtEthernetTimeout.Text = "30"
        Options.btnEthernetTimeout.PerformClick()
        Assert.Equal(8123, Settings.EcmTcpPort)
        Assert.Equal(30, Settings.EthernetTimeout)

        ' A non-number puts the stored value back in the box and leaves the setting unchanged.
        Options.txtEcmTcpPort.Text = "soon"
        Options.btnEcmTcpPort.PerformClick()
        Assert.Equal("8123", Options.txtEcmTcpPort.Text)
        Assert.Equal(8123, Settings.EcmTcpPort)
        Options.txtEthernetTimeout.Text = "soon"
        Options.btnEthernetTimeout.PerformClick()
        Assert.Equal("30", Options.txtEthernetTimeout.Text)
        Assert.Equal(30, Settings.EthernetTimeout)
    End Sub

    <Fact>
    Public Sub DebugShowsTheLevelsWhichStoreZeroToTwo()
        StartProgram()
        Dim Options As frmOptions = OpenOptions()
        Options.ChkDebugOn.Checked = True
        Assert.True(Settings.DebugOn And Options.pnlDebugLevel.Visible)
        ' The radio buttons store All as 2, More as 1 and Few as 0.
        Options.radAll.Checked = True
        Assert.Equal(2, Settings.DebugLevel)
        Options.radMore.Checked = True
        Assert.Equal(1, Settings.DebugLevel)
        Options.radFew.Checked = True
        Assert.Equal(0, Settings.DebugLevel)
        Options.ChkDebugOn.Checked = False
        Assert.False(Settings.DebugOn Or Options.pnlDebugLevel.Visible)
    End Sub

    <Fact>
    Public Sub EcmsAreStoredAndShownAfterARestart()
        StartProgram()
        Dim Options As frmOptions = OpenOptions()
        Options.chkEcm1Enabled.Checked = True
        Options.chkEcm5Enabled.Checked = True
        ' Index 1 stores UsesSerialPort as False, as the restart below shows.
        Options.cboEcm5UsesSerialPort.SelectedIndex = 1
        Options.txtEcm5SerialNumber.Text = "300042"
        ' This value comes back as ten zeros and is stored as 0. Serial numbers are shown
        ' zero-padded to ten digits, as 300042 shows below.
        Options.txtEcm2SerialNumber.Text = "9999999999"
        Options.btnUpdateEcms.PerformClick()
        Assert.Equal("0000000000", Options.txtEcm2SerialNumber.Text)

        ' Restarting without a reset reloads Ecms from EcmSettings, so these checks show that the
        ' ECMs were saved, not just held in memory.
        StartProgram(bResetSettings:=False)
        Assert.True(Ecms(0).Enabled And Ecms(4).Enabled And Not Ecms(1).Enabled)
        Assert.False(Ecms(4).UsesSerialPort)
        Assert.Equal(300042, Ecms(4).SerialNumber)
        Assert.Equal(0, Ecms(1).SerialNumber)
        Options = OpenOptions()
        Assert.True(Options.chkEcm5Enabled.Checked)
        Assert.Equal(1, Options.cboEcm5UsesSerialPort.SelectedIndex)
        Assert.Equal("0000300042", Options.txtEcm5SerialNumber.Text)
    End Sub
End Class
