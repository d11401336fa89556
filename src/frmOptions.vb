''' <summary>
''' An options form that copies the stored settings and the shared Ecms array into its controls on
''' load, then writes each change back. Check boxes and radio buttons save as soon as they change.
''' Typed values (UDP ports, ECM TCP port, Ethernet timeout, ECM serial numbers) are applied only
''' when their button is clicked, and a conversion failure is caught. Several handlers also act on
''' the main form M: they enable its open buttons, or they restart broadcast and CSV output so that
''' a new value is picked up. Cancel only hides the form, so anything already saved stays saved.
''' </summary>
Public Class frmOptions
    ''' <summary>
    ''' Shows the stored values. A control set here raises its handler, which stores the same value.
    ''' </summary>
    Private Sub frmOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' --- Startup
        chkEnableOnStartup.Checked = My.Settings.EnableOnStartup
        chkStartMinimized.Checked = My.Settings.StartMinimized
        chkStartCsvFile.Checked = My.Settings.CsvOnStartup
        chkOpenSerialOnStartup.Checked = My.Settings.OpenSerialOnStartup
        chkOpenEthernetOnStartup.Checked = My.Settings.OpenEthernetOnStartup

        ' --- Connections
        chkSerialPort.Checked = My.Settings.ConnectViaSerialPort
        ' The panel is set directly because assigning Checked a value it already has raises no
        ' CheckedChanged, so chkSerialPort's handler would not run.
        pnlSerialPortOptions.Enabled = My.Settings.ConnectViaSerialPort
        ' Lists only the ports present right now; a stored port that is missing still appears
        ' through the Text assignment below.
        cboSerialPorts.Items.AddRange(IO.Ports.SerialPort.GetPortNames())
        cboSerialPorts.Text = My.Settings.SerialPort
        chkEthernet.Checked = My.Settings.ConnectViaEthernet
        ' Set directly for the same reason as the serial panel: an unchanged Checked value raises
        ' no event.
        pnlEthernetOptions.Enabled = My.Settings.ConnectViaEthernet
        txtEcmTcpPort.Text = CStr(My.Settings.EcmTcpPort)
        txtEthernetTimeout.Text = CStr(My.Settings.EthernetTimeout)

        ' --- Outputs
        txtRemoteUdpPort.Text = My.Settings.RemoteUdpPort
        txtCsvPath.Text = My.Settings.CsvPath
        ChkDebugOn.Checked = My.Settings.DebugOn
        pnlDebugLevel.Visible = My.Settings.DebugOn
        ' Array order matches the stored DebugLevel index: 0 is radFew, 1 is radMore, 2 is radAll.
        Dim radLevels() As RadioButton = {radFew, radMore, radAll}
        ' For example, DebugLevel 1 checks radMore. A stored value outside 0 to 2 would throw
        ' IndexOutOfRangeException here.
        radLevels(My.Settings.DebugLevel).Checked = True

        ' --- ECMs
        Dim chkEnabled() As CheckBox = {chkEcm1Enabled, chkEcm2Enabled, chkEcm3Enabled, chkEcm4Enabled, chkEcm5Enabled}
        Dim cboUsesSerialPort() As ComboBox = {cboEcm1UsesSerialPort, cboEcm2UsesSerialPort, cboEcm3UsesSerialPort, cboEcm4UsesSerialPort, cboEcm5UsesSerialPort}
        Dim txtSerialNumber() As TextBox = {txtEcm1SerialNumber, txtEcm2SerialNumber, txtEcm3SerialNumber, txtEcm4SerialNumber, txtEcm5SerialNumber}
        For iEcm As Integer = 0 To 4
            ' Index 0 means the ECM uses the serial port and index 1 means it does not;
            ' btnUpdateEcms reads it back the same way.
            cboUsesSerialPort(iEcm).SelectedIndex = If(Ecms(iEcm).UsesSerialPort, 0, 1)
            ' Pads to ten digits, for example 12345 shows as "0000012345".
            txtSerialNumber(iEcm).Text = Ecms(iEcm).SerialNumber.ToString("0000000000")
            ' A change here raises the matching chkEcmNEnabled handler, which writes the same
            ' value back and calls SaveEcmSettings.
            chkEnabled(iEcm).Checked = Ecms(iEcm).Enabled
        Next

    End Sub

    ''' <summary>
    ''' Hides the form and does not close it, so the instance and its controls are kept, and values
    ''' already saved are not rolled back.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' --- Hide the Options Form
        Me.Hide()

    End Sub

    Private Sub chkEnableOnStartup_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEnableOnStartup.CheckedChanged
        My.Settings.EnableOnStartup = chkEnableOnStartup.Checked
        My.Settings.Save()

    End Sub

    Private Sub chkStartMinimized_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkStartMinimized.CheckedChanged
        My.Settings.StartMinimized = chkStartMinimized.Checked
        My.Settings.Save()

    End Sub

    ''' <summary>
    ''' Fires on every edit, including each keystroke, so each partial port name typed is saved in
    ''' turn.
    ''' </summary>
    Private Sub cboSerialPorts_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSerialPorts.TextChanged
        My.Settings.SerialPort = cboSerialPorts.Text
        My.Settings.Save()

    End Sub

    Private Sub btnUpdatePorts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdatePorts.Click

        ' Any conversion failure below, or any failure while restarting the broadcast, lands in
        ' the Catch, and the stored ports are left as they were unless the failure came after the
        ' save.
        Try
            ' --- Get the List of UDP Ports from the Option
            Dim sPorts() As String = txtRemoteUdpPort.Text.Split(",")

            ' --- Verify that Ports were Specified
            If sPorts.Length < 1 Or sPorts.Length > 3 Then
                ' Split always returns at least one element, so in practice this rejects only more
                ' than three entries, for example "3701,3702,3703,3704". An empty box gives one
                ' empty entry, which fails CInt instead.
                tenLog("Invalid Number of Ports (1-3) Specified: " + sPorts.Length.ToString)
                Beep()
                Exit Sub
            End If

            ' --- Validate the Ports: Must be 37nn
            Dim iPort As Integer
            For iPort = 0 To (sPorts.Length - 1)
                ' A blank or non-numeric entry throws here and goes to the Catch.
                Dim iPortNumber As Integer = CInt(sPorts(iPort))
                ' For example, "3701,3850" passes the first entry and then rejects 3850, saving
                ' nothing.
                If iPortNumber < 3700 Or iPortNumber > 3799 Then
                    tenLog("Invalid Port Number. Must be 37nn: " + iPortNumber.ToString)
                    Beep()
                    Exit Sub
                End If
            Next

            ' --- Set the Remote Udp Ports
            My.Settings.RemoteUdpPort = txtRemoteUdpPort.Text
            ' Reached only after every entry passed both checks.
            My.Settings.Save()
            tenLog("UDP Ports Changed: " + My.Settings.RemoteUdpPort)

            ' --- Apply the Ports
            If M.btnEnableBroadcast.Text.Contains("Disable") Then
                ' The main form's button text is used as its state: "Disable" means broadcast is
                ' running, so it is stopped before restarting with the new ports.
                M.DisableBroadcast()
            End If
            ' Runs whether or not broadcast was running before, so a successful update always
            ' leaves broadcast enabled.
            M.EnableBroadcast()

        Catch ex As Exception
            ' Exceptions from DisableBroadcast or EnableBroadcast are also logged here under this
            ' message.
            tenLog("Invalid Port Specification: " + txtRemoteUdpPort.Text)
            Beep()
        End Try

    End Sub

    Private Sub btnCsvPathBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCsvPathBrowse.Click

        ' --- Browse in the CSV Path
        fbdCsvPath.SelectedPath = txtCsvPath.Text
        ' The dialog result is not checked. On Cancel, SelectedPath keeps the value set above, so
        ' the current folder is saved again; an empty path changes nothing.
        fbdCsvPath.ShowDialog()
        If fbdCsvPath.SelectedPath = "" Then Exit Sub

        ' --- Save the path
        txtCsvPath.Text = fbdCsvPath.SelectedPath
        ' The setting keeps the folder only; the file name is added to CsvFileName below.
        My.Settings.CsvPath = fbdCsvPath.SelectedPath
        My.Settings.Save()

        ' --- Set the Csv Path
        CsvFileName = fbdCsvPath.SelectedPath
        ' Adds a trailing backslash only when one is missing: "C:\Logs" gives
        ' "C:\Logs\tenEcmCsvLogger.csv", and "C:\" gives "C:\tenEcmCsvLogger.csv".
        If CsvFileName.Substring(CsvFileName.Length - 1, 1) <> "\" Then CsvFileName = CsvFileName + "\"
        CsvFileName += "tenEcmCsvLogger.csv"
        ' CSV output is restarted only if it is currently on, so the open file moves to the new
        ' path. If it is off, only CsvFileName changes.
        If M.btnEnableCsvFile.Text.Contains("Disable") Then
            M.DisableCsvFile()
            M.EnableCsvFile()
        End If

    End Sub

    Private Sub chkStartCsvFile_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkStartCsvFile.CheckedChanged
        My.Settings.CsvOnStartup = chkStartCsvFile.Checked
        My.Settings.Save()

    End Sub

    Private Sub btnEcmTcpPort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEcmTcpPort.Click

        ' --- Change the ECM TCP Socket Port
        Try
            ' No range check is made, and nothing here reopens a connection; only the stored value
            ' changes.
            My.Settings.EcmTcpPort = CInt(txtEcmTcpPort.Text)
            My.Settings.Save()
        Catch ex As Exception
            ' If it fails, don't change it, and show the stored port again
            txtEcmTcpPort.Text = CStr(My.Settings.EcmTcpPort)
        End Try

    End Sub

    Private Sub chkOpenSerialOnStartup_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOpenSerialOnStartup.CheckedChanged

        My.Settings.OpenSerialOnStartup = chkOpenSerialOnStartup.Checked
        My.Settings.Save()

    End Sub

    Private Sub chkOpenEthernetOnStartup_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOpenEthernetOnStartup.CheckedChanged

        My.Settings.OpenEthernetOnStartup = chkOpenEthernetOnStartup.Checked
        My.Settings.Save()

    End Sub

    Private Sub chkSerialPort_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSerialPort.CheckedChanged

        ' Besides the setting and panel, the main form's Open Serial Port button follows this
        ' check box.
        If chkSerialPort.Checked Then
            pnlSerialPortOptions.Enabled = True
            My.Settings.ConnectViaSerialPort = True
            My.Settings.Save()
            M.btnOpenSerialPort.Enabled = True
        Else
            pnlSerialPortOptions.Enabled = False
            My.Settings.ConnectViaSerialPort = False
            My.Settings.Save()
            M.btnOpenSerialPort.Enabled = False
        End If

    End Sub

    Private Sub chkEthernet_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEthernet.CheckedChanged

        ' The main form's Open Ethernet Port button follows this check box in the same way.
        If chkEthernet.Checked Then
            pnlEthernetOptions.Enabled = True
            My.Settings.ConnectViaEthernet = True
            My.Settings.Save()
            M.btnOpenEthernetPort.Enabled = True
        Else
            pnlEthernetOptions.Enabled = False
            My.Settings.ConnectViaEthernet = False
            My.Settings.Save()
            M.btnOpenEthernetPort.Enabled = False
        End If

    End Sub

    Private Sub btnEthernetTimeout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEthernetTimeout.Click

        ' On a failed conversion the stored timeout stays as it was, and the line after the Try
        ' shows whichever value is stored.
        Try
            ' --- Get the timeout from the form
            My.Settings.EthernetTimeout = CInt(txtEthernetTimeout.Text)
        Catch ex As Exception
            ' If it fails, don't change it
        End Try

        ' --- Display the Ethernet Timeout Value
        txtEthernetTimeout.Text = CStr(My.Settings.EthernetTimeout)

    End Sub

    Private Sub ChkDebugOn_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkDebugOn.CheckedChanged

        ' --- Save the debug setting
        My.Settings.DebugOn = ChkDebugOn.Checked
        My.Settings.Save()

        ' --- Enable or disable the debug level Controls
        If ChkDebugOn.Checked = True Then
            pnlDebugLevel.Visible = True
        Else
            pnlDebugLevel.Visible = False
        End If

    End Sub

    Private Sub radFew_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radFew.CheckedChanged

        ' Each level handler stores a fixed index in the same order as radLevels in Load.
        My.Settings.DebugLevel = 0
        My.Settings.Save()

    End Sub

    Private Sub radMore_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radMore.CheckedChanged

        My.Settings.DebugLevel = 1
        My.Settings.Save()

    End Sub

    Private Sub radAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radAll.CheckedChanged

        My.Settings.DebugLevel = 2
        My.Settings.Save()

    End Sub

    Private Sub chkEcm1Enabled_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEcm1Enabled.CheckedChanged
        ' --- Save the Enabled Setting
        Ecms(0).Enabled = chkEcm1Enabled.Checked
        ' Enabled is written to the shared Ecms entry and saved immediately. btnUpdateEcms does
        ' not read these check boxes.
        SaveEcmSettings()

    End Sub
    Private Sub chkEcm2Enabled_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEcm2Enabled.CheckedChanged
        ' --- Save the Enabled Setting
        Ecms(1).Enabled = chkEcm2Enabled.Checked
        SaveEcmSettings()

    End Sub
    Private Sub chkEcm3Enabled_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEcm3Enabled.CheckedChanged
        ' --- Save the Enabled Setting
        Ecms(2).Enabled = chkEcm3Enabled.Checked
        SaveEcmSettings()

    End Sub
    Private Sub chkEcm4Enabled_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEcm4Enabled.CheckedChanged
        ' --- Save the Enabled Setting
        Ecms(3).Enabled = chkEcm4Enabled.Checked
        SaveEcmSettings()

    End Sub
    Private Sub chkEcm5Enabled_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEcm5Enabled.CheckedChanged
        ' --- Save the Enabled Setting
        Ecms(4).Enabled = chkEcm5Enabled.Checked
        SaveEcmSettings()

    End Sub
    ''' <summary>
    ''' Applies the serial-port choice and serial number of all five ECMs together, then saves once.
    ''' </summary>
    Private Sub btnUpdateEcms_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdateEcms.Click
        ' --- Get the UsesSerialPort Settings
        If cboEcm1UsesSerialPort.SelectedIndex = 0 Then
            Ecms(0).UsesSerialPort = True
        Else
            ' Any index other than 0, including -1 when nothing is selected, counts as not using
            ' the serial port.
            Ecms(0).UsesSerialPort = False
        End If
        If cboEcm2UsesSerialPort.SelectedIndex = 0 Then
            Ecms(1).UsesSerialPort = True
        Else
            Ecms(1).UsesSerialPort = False
        End If
        If cboEcm3UsesSerialPort.SelectedIndex = 0 Then
            Ecms(2).UsesSerialPort = True
        Else
            Ecms(2).UsesSerialPort = False
        End If
        If cboEcm4UsesSerialPort.SelectedIndex = 0 Then
            Ecms(3).UsesSerialPort = True
        Else
            Ecms(3).UsesSerialPort = False
        End If
        If cboEcm5UsesSerialPort.SelectedIndex = 0 Then
            Ecms(4).UsesSerialPort = True
        Else
            Ecms(4).UsesSerialPort = False
        End If

        Try
            ' Blank or non-numeric text, or a value above Integer's maximum of 2147483647, fails
            ' here and resets the number to 0 and the box to ten zeros.
            Ecms(0).SerialNumber = CInt(txtEcm1SerialNumber.Text)
        Catch ex As Exception
            Ecms(0).SerialNumber = 0
            txtEcm1SerialNumber.Text = "0000000000"
        End Try
        Try
            Ecms(1).SerialNumber = CInt(txtEcm2SerialNumber.Text)
        Catch ex As Exception
            Ecms(1).SerialNumber = 0
            txtEcm2SerialNumber.Text = "0000000000"
        End Try
        Try
            Ecms(2).SerialNumber = CInt(txtEcm3SerialNumber.Text)
        Catch ex As Exception
            Ecms(2).SerialNumber = 0
            txtEcm3SerialNumber.Text = "0000000000"
        End Try
        Try
            Ecms(3).SerialNumber = CInt(txtEcm4SerialNumber.Text)
        Catch ex As Exception
            Ecms(3).SerialNumber = 0
            txtEcm4SerialNumber.Text = "0000000000"
        End Try
        Try
            Ecms(4).SerialNumber = CInt(txtEcm5SerialNumber.Text)
        Catch ex As Exception
            Ecms(4).SerialNumber = 0
            txtEcm5SerialNumber.Text = "0000000000"
        End Try

        ' A single save covers the five UsesSerialPort and SerialNumber values set above.
        SaveEcmSettings()

    End Sub
End Class
