<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOptions
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOptions))
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.chkOpenSerialOnStartup = New System.Windows.Forms.CheckBox()
        Me.chkOpenEthernetOnStartup = New System.Windows.Forms.CheckBox()
        Me.chkStartCsvFile = New System.Windows.Forms.CheckBox()
        Me.chkStartMinimized = New System.Windows.Forms.CheckBox()
        Me.chkEnableOnStartup = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.fbdCsvPath = New System.Windows.Forms.FolderBrowserDialog()
        Me.txtCsvPath = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.btnCsvPathBrowse = New System.Windows.Forms.Button()
        Me.pnlSerialPortOptions = New System.Windows.Forms.Panel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cboSerialPorts = New System.Windows.Forms.ComboBox()
        Me.btnUpdatePorts = New System.Windows.Forms.Button()
        Me.txtRemoteUdpPort = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.pnlEthernetOptions = New System.Windows.Forms.Panel()
        Me.btnEthernetTimeout = New System.Windows.Forms.Button()
        Me.txtEthernetTimeout = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.btnEcmTcpPort = New System.Windows.Forms.Button()
        Me.txtEcmTcpPort = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.chkSerialPort = New System.Windows.Forms.CheckBox()
        Me.chkEthernet = New System.Windows.Forms.CheckBox()
        Me.ChkDebugOn = New System.Windows.Forms.CheckBox()
        Me.pnlDebugLevel = New System.Windows.Forms.Panel()
        Me.radAll = New System.Windows.Forms.RadioButton()
        Me.radMore = New System.Windows.Forms.RadioButton()
        Me.radFew = New System.Windows.Forms.RadioButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtEcm5SerialNumber = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtEcm4SerialNumber = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtEcm3SerialNumber = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtEcm2SerialNumber = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtEcm1SerialNumber = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cboEcm2UsesSerialPort = New System.Windows.Forms.ComboBox()
        Me.cboEcm5UsesSerialPort = New System.Windows.Forms.ComboBox()
        Me.cboEcm4UsesSerialPort = New System.Windows.Forms.ComboBox()
        Me.cboEcm3UsesSerialPort = New System.Windows.Forms.ComboBox()
        Me.cboEcm1UsesSerialPort = New System.Windows.Forms.ComboBox()
        Me.chkEcm2Enabled = New System.Windows.Forms.CheckBox()
        Me.chkEcm3Enabled = New System.Windows.Forms.CheckBox()
        Me.chkEcm5Enabled = New System.Windows.Forms.CheckBox()
        Me.chkEcm4Enabled = New System.Windows.Forms.CheckBox()
        Me.chkEcm1Enabled = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnUpdateEcms = New System.Windows.Forms.Button()
        Me.Panel2.SuspendLayout()
        Me.pnlSerialPortOptions.SuspendLayout()
        Me.pnlEthernetOptions.SuspendLayout()
        Me.pnlDebugLevel.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(247, 442)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(94, 37)
        Me.btnCancel.TabIndex = 0
        Me.btnCancel.Text = "Close"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.chkOpenSerialOnStartup)
        Me.Panel2.Controls.Add(Me.chkOpenEthernetOnStartup)
        Me.Panel2.Controls.Add(Me.chkStartCsvFile)
        Me.Panel2.Controls.Add(Me.chkStartMinimized)
        Me.Panel2.Controls.Add(Me.chkEnableOnStartup)
        Me.Panel2.Location = New System.Drawing.Point(288, 97)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(289, 72)
        Me.Panel2.TabIndex = 78
        '
        'chkOpenSerialOnStartup
        '
        Me.chkOpenSerialOnStartup.AutoSize = True
        Me.chkOpenSerialOnStartup.Location = New System.Drawing.Point(8, 8)
        Me.chkOpenSerialOnStartup.Name = "chkOpenSerialOnStartup"
        Me.chkOpenSerialOnStartup.Size = New System.Drawing.Size(103, 17)
        Me.chkOpenSerialOnStartup.TabIndex = 83
        Me.chkOpenSerialOnStartup.Text = "Open Serial Port"
        Me.chkOpenSerialOnStartup.UseVisualStyleBackColor = True
        '
        'chkOpenEthernetOnStartup
        '
        Me.chkOpenEthernetOnStartup.AutoSize = True
        Me.chkOpenEthernetOnStartup.Location = New System.Drawing.Point(8, 28)
        Me.chkOpenEthernetOnStartup.Name = "chkOpenEthernetOnStartup"
        Me.chkOpenEthernetOnStartup.Size = New System.Drawing.Size(117, 17)
        Me.chkOpenEthernetOnStartup.TabIndex = 82
        Me.chkOpenEthernetOnStartup.Text = "Open Ethernet Port"
        Me.chkOpenEthernetOnStartup.UseVisualStyleBackColor = True
        '
        'chkStartCsvFile
        '
        Me.chkStartCsvFile.AutoSize = True
        Me.chkStartCsvFile.Location = New System.Drawing.Point(136, 28)
        Me.chkStartCsvFile.Name = "chkStartCsvFile"
        Me.chkStartCsvFile.Size = New System.Drawing.Size(102, 17)
        Me.chkStartCsvFile.TabIndex = 81
        Me.chkStartCsvFile.Text = "Enable CSV File"
        Me.chkStartCsvFile.UseVisualStyleBackColor = True
        '
        'chkStartMinimized
        '
        Me.chkStartMinimized.AutoSize = True
        Me.chkStartMinimized.Location = New System.Drawing.Point(8, 48)
        Me.chkStartMinimized.Name = "chkStartMinimized"
        Me.chkStartMinimized.Size = New System.Drawing.Size(97, 17)
        Me.chkStartMinimized.TabIndex = 80
        Me.chkStartMinimized.Text = "Start Minimized"
        Me.chkStartMinimized.UseVisualStyleBackColor = True
        '
        'chkEnableOnStartup
        '
        Me.chkEnableOnStartup.AutoSize = True
        Me.chkEnableOnStartup.Location = New System.Drawing.Point(136, 8)
        Me.chkEnableOnStartup.Name = "chkEnableOnStartup"
        Me.chkEnableOnStartup.Size = New System.Drawing.Size(115, 17)
        Me.chkEnableOnStartup.TabIndex = 79
        Me.chkEnableOnStartup.Text = "Enable Broadcasts"
        Me.chkEnableOnStartup.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(286, 82)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 13)
        Me.Label4.TabIndex = 79
        Me.Label4.Text = "Startup"
        '
        'txtCsvPath
        '
        Me.txtCsvPath.Enabled = False
        Me.txtCsvPath.Location = New System.Drawing.Point(25, 376)
        Me.txtCsvPath.Multiline = True
        Me.txtCsvPath.Name = "txtCsvPath"
        Me.txtCsvPath.Size = New System.Drawing.Size(287, 41)
        Me.txtCsvPath.TabIndex = 85
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(12, 360)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(79, 13)
        Me.Label14.TabIndex = 86
        Me.Label14.Text = "CSV File Folder"
        '
        'btnCsvPathBrowse
        '
        Me.btnCsvPathBrowse.Location = New System.Drawing.Point(317, 385)
        Me.btnCsvPathBrowse.Name = "btnCsvPathBrowse"
        Me.btnCsvPathBrowse.Size = New System.Drawing.Size(51, 23)
        Me.btnCsvPathBrowse.TabIndex = 87
        Me.btnCsvPathBrowse.Text = "Browse"
        Me.btnCsvPathBrowse.UseVisualStyleBackColor = True
        '
        'pnlSerialPortOptions
        '
        Me.pnlSerialPortOptions.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlSerialPortOptions.Controls.Add(Me.Label13)
        Me.pnlSerialPortOptions.Controls.Add(Me.cboSerialPorts)
        Me.pnlSerialPortOptions.Location = New System.Drawing.Point(26, 31)
        Me.pnlSerialPortOptions.Name = "pnlSerialPortOptions"
        Me.pnlSerialPortOptions.Size = New System.Drawing.Size(229, 38)
        Me.pnlSerialPortOptions.TabIndex = 88
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(39, 14)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(55, 13)
        Me.Label13.TabIndex = 89
        Me.Label13.Text = "Serial Port"
        '
        'cboSerialPorts
        '
        Me.cboSerialPorts.FormattingEnabled = True
        Me.cboSerialPorts.Location = New System.Drawing.Point(100, 9)
        Me.cboSerialPorts.Name = "cboSerialPorts"
        Me.cboSerialPorts.Size = New System.Drawing.Size(60, 21)
        Me.cboSerialPorts.TabIndex = 85
        '
        'btnUpdatePorts
        '
        Me.btnUpdatePorts.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUpdatePorts.Location = New System.Drawing.Point(550, 31)
        Me.btnUpdatePorts.Name = "btnUpdatePorts"
        Me.btnUpdatePorts.Size = New System.Drawing.Size(51, 22)
        Me.btnUpdatePorts.TabIndex = 88
        Me.btnUpdatePorts.Text = "Update"
        Me.btnUpdatePorts.UseVisualStyleBackColor = True
        '
        'txtRemoteUdpPort
        '
        Me.txtRemoteUdpPort.Location = New System.Drawing.Point(398, 33)
        Me.txtRemoteUdpPort.Name = "txtRemoteUdpPort"
        Me.txtRemoteUdpPort.Size = New System.Drawing.Size(144, 20)
        Me.txtRemoteUdpPort.TabIndex = 87
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(286, 36)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(108, 13)
        Me.Label12.TabIndex = 86
        Me.Label12.Text = "Broadcast UDP Ports"
        '
        'pnlEthernetOptions
        '
        Me.pnlEthernetOptions.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlEthernetOptions.Controls.Add(Me.btnEthernetTimeout)
        Me.pnlEthernetOptions.Controls.Add(Me.txtEthernetTimeout)
        Me.pnlEthernetOptions.Controls.Add(Me.Label34)
        Me.pnlEthernetOptions.Controls.Add(Me.btnEcmTcpPort)
        Me.pnlEthernetOptions.Controls.Add(Me.txtEcmTcpPort)
        Me.pnlEthernetOptions.Controls.Add(Me.Label15)
        Me.pnlEthernetOptions.Location = New System.Drawing.Point(26, 97)
        Me.pnlEthernetOptions.Name = "pnlEthernetOptions"
        Me.pnlEthernetOptions.Size = New System.Drawing.Size(229, 70)
        Me.pnlEthernetOptions.TabIndex = 90
        '
        'btnEthernetTimeout
        '
        Me.btnEthernetTimeout.Location = New System.Drawing.Point(147, 37)
        Me.btnEthernetTimeout.Name = "btnEthernetTimeout"
        Me.btnEthernetTimeout.Size = New System.Drawing.Size(75, 23)
        Me.btnEthernetTimeout.TabIndex = 5
        Me.btnEthernetTimeout.Text = "Update"
        Me.btnEthernetTimeout.UseVisualStyleBackColor = True
        '
        'txtEthernetTimeout
        '
        Me.txtEthernetTimeout.Location = New System.Drawing.Point(81, 39)
        Me.txtEthernetTimeout.Name = "txtEthernetTimeout"
        Me.txtEthernetTimeout.Size = New System.Drawing.Size(47, 20)
        Me.txtEthernetTimeout.TabIndex = 4
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(34, 42)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(45, 13)
        Me.Label34.TabIndex = 3
        Me.Label34.Text = "Timeout"
        '
        'btnEcmTcpPort
        '
        Me.btnEcmTcpPort.Location = New System.Drawing.Point(147, 6)
        Me.btnEcmTcpPort.Name = "btnEcmTcpPort"
        Me.btnEcmTcpPort.Size = New System.Drawing.Size(75, 23)
        Me.btnEcmTcpPort.TabIndex = 2
        Me.btnEcmTcpPort.Text = "Update"
        Me.btnEcmTcpPort.UseVisualStyleBackColor = True
        '
        'txtEcmTcpPort
        '
        Me.txtEcmTcpPort.Location = New System.Drawing.Point(81, 8)
        Me.txtEcmTcpPort.Name = "txtEcmTcpPort"
        Me.txtEcmTcpPort.Size = New System.Drawing.Size(60, 20)
        Me.txtEcmTcpPort.TabIndex = 1
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(3, 11)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(76, 13)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "ECM TCP Port"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(22, 16)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(164, 13)
        Me.Label16.TabIndex = 93
        Me.Label16.Text = "Connect to ECM(s) via Serial Port"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(22, 82)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(156, 13)
        Me.Label17.TabIndex = 94
        Me.Label17.Text = "Connect to ECM(s) via Ethernet"
        '
        'chkSerialPort
        '
        Me.chkSerialPort.AutoSize = True
        Me.chkSerialPort.Location = New System.Drawing.Point(9, 16)
        Me.chkSerialPort.Name = "chkSerialPort"
        Me.chkSerialPort.Size = New System.Drawing.Size(15, 14)
        Me.chkSerialPort.TabIndex = 95
        Me.chkSerialPort.UseVisualStyleBackColor = True
        '
        'chkEthernet
        '
        Me.chkEthernet.AutoSize = True
        Me.chkEthernet.Location = New System.Drawing.Point(9, 83)
        Me.chkEthernet.Name = "chkEthernet"
        Me.chkEthernet.Size = New System.Drawing.Size(15, 14)
        Me.chkEthernet.TabIndex = 96
        Me.chkEthernet.UseVisualStyleBackColor = True
        '
        'ChkDebugOn
        '
        Me.ChkDebugOn.AutoSize = True
        Me.ChkDebugOn.Location = New System.Drawing.Point(417, 359)
        Me.ChkDebugOn.Name = "ChkDebugOn"
        Me.ChkDebugOn.Size = New System.Drawing.Size(160, 17)
        Me.ChkDebugOn.TabIndex = 106
        Me.ChkDebugOn.Text = "Write Debug File to Desktop"
        Me.ChkDebugOn.UseVisualStyleBackColor = True
        '
        'pnlDebugLevel
        '
        Me.pnlDebugLevel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlDebugLevel.Controls.Add(Me.radAll)
        Me.pnlDebugLevel.Controls.Add(Me.radMore)
        Me.pnlDebugLevel.Controls.Add(Me.radFew)
        Me.pnlDebugLevel.Location = New System.Drawing.Point(437, 378)
        Me.pnlDebugLevel.Name = "pnlDebugLevel"
        Me.pnlDebugLevel.Size = New System.Drawing.Size(97, 66)
        Me.pnlDebugLevel.TabIndex = 107
        '
        'radAll
        '
        Me.radAll.AutoSize = True
        Me.radAll.Location = New System.Drawing.Point(3, 42)
        Me.radAll.Name = "radAll"
        Me.radAll.Size = New System.Drawing.Size(62, 17)
        Me.radAll.TabIndex = 2
        Me.radAll.TabStop = True
        Me.radAll.Text = "All Data"
        Me.radAll.UseVisualStyleBackColor = True
        '
        'radMore
        '
        Me.radMore.AutoSize = True
        Me.radMore.Location = New System.Drawing.Point(3, 23)
        Me.radMore.Name = "radMore"
        Me.radMore.Size = New System.Drawing.Size(78, 17)
        Me.radMore.TabIndex = 1
        Me.radMore.TabStop = True
        Me.radMore.Text = "Some Data"
        Me.radMore.UseVisualStyleBackColor = True
        '
        'radFew
        '
        Me.radFew.AutoSize = True
        Me.radFew.Location = New System.Drawing.Point(3, 4)
        Me.radFew.Name = "radFew"
        Me.radFew.Size = New System.Drawing.Size(85, 17)
        Me.radFew.TabIndex = 0
        Me.radFew.TabStop = True
        Me.radFew.Text = "Notices Only"
        Me.radFew.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.txtEcm5SerialNumber)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.txtEcm4SerialNumber)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.txtEcm3SerialNumber)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.txtEcm2SerialNumber)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.txtEcm1SerialNumber)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.cboEcm2UsesSerialPort)
        Me.Panel1.Controls.Add(Me.cboEcm5UsesSerialPort)
        Me.Panel1.Controls.Add(Me.cboEcm4UsesSerialPort)
        Me.Panel1.Controls.Add(Me.cboEcm3UsesSerialPort)
        Me.Panel1.Controls.Add(Me.cboEcm1UsesSerialPort)
        Me.Panel1.Controls.Add(Me.chkEcm2Enabled)
        Me.Panel1.Controls.Add(Me.chkEcm3Enabled)
        Me.Panel1.Controls.Add(Me.chkEcm5Enabled)
        Me.Panel1.Controls.Add(Me.chkEcm4Enabled)
        Me.Panel1.Controls.Add(Me.chkEcm1Enabled)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(26, 184)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(465, 157)
        Me.Panel1.TabIndex = 123
        '
        'txtEcm5SerialNumber
        '
        Me.txtEcm5SerialNumber.Location = New System.Drawing.Point(325, 127)
        Me.txtEcm5SerialNumber.Name = "txtEcm5SerialNumber"
        Me.txtEcm5SerialNumber.Size = New System.Drawing.Size(100, 20)
        Me.txtEcm5SerialNumber.TabIndex = 147
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(280, 130)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(43, 13)
        Me.Label11.TabIndex = 146
        Me.Label11.Text = "Serial #"
        '
        'txtEcm4SerialNumber
        '
        Me.txtEcm4SerialNumber.Location = New System.Drawing.Point(325, 99)
        Me.txtEcm4SerialNumber.Name = "txtEcm4SerialNumber"
        Me.txtEcm4SerialNumber.Size = New System.Drawing.Size(100, 20)
        Me.txtEcm4SerialNumber.TabIndex = 145
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(280, 102)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(43, 13)
        Me.Label10.TabIndex = 144
        Me.Label10.Text = "Serial #"
        '
        'txtEcm3SerialNumber
        '
        Me.txtEcm3SerialNumber.Location = New System.Drawing.Point(325, 68)
        Me.txtEcm3SerialNumber.Name = "txtEcm3SerialNumber"
        Me.txtEcm3SerialNumber.Size = New System.Drawing.Size(100, 20)
        Me.txtEcm3SerialNumber.TabIndex = 143
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(280, 71)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(43, 13)
        Me.Label9.TabIndex = 142
        Me.Label9.Text = "Serial #"
        '
        'txtEcm2SerialNumber
        '
        Me.txtEcm2SerialNumber.Location = New System.Drawing.Point(325, 36)
        Me.txtEcm2SerialNumber.Name = "txtEcm2SerialNumber"
        Me.txtEcm2SerialNumber.Size = New System.Drawing.Size(100, 20)
        Me.txtEcm2SerialNumber.TabIndex = 141
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(280, 39)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(43, 13)
        Me.Label8.TabIndex = 140
        Me.Label8.Text = "Serial #"
        '
        'txtEcm1SerialNumber
        '
        Me.txtEcm1SerialNumber.Location = New System.Drawing.Point(325, 7)
        Me.txtEcm1SerialNumber.Name = "txtEcm1SerialNumber"
        Me.txtEcm1SerialNumber.Size = New System.Drawing.Size(100, 20)
        Me.txtEcm1SerialNumber.TabIndex = 139
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(280, 10)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(43, 13)
        Me.Label7.TabIndex = 138
        Me.Label7.Text = "Serial #"
        '
        'cboEcm2UsesSerialPort
        '
        Me.cboEcm2UsesSerialPort.FormattingEnabled = True
        Me.cboEcm2UsesSerialPort.Items.AddRange(New Object() {"Serial Port", "Ethernet"})
        Me.cboEcm2UsesSerialPort.Location = New System.Drawing.Point(140, 36)
        Me.cboEcm2UsesSerialPort.Name = "cboEcm2UsesSerialPort"
        Me.cboEcm2UsesSerialPort.Size = New System.Drawing.Size(121, 21)
        Me.cboEcm2UsesSerialPort.TabIndex = 137
        '
        'cboEcm5UsesSerialPort
        '
        Me.cboEcm5UsesSerialPort.FormattingEnabled = True
        Me.cboEcm5UsesSerialPort.Items.AddRange(New Object() {"Serial Port", "Ethernet"})
        Me.cboEcm5UsesSerialPort.Location = New System.Drawing.Point(140, 127)
        Me.cboEcm5UsesSerialPort.Name = "cboEcm5UsesSerialPort"
        Me.cboEcm5UsesSerialPort.Size = New System.Drawing.Size(121, 21)
        Me.cboEcm5UsesSerialPort.TabIndex = 136
        '
        'cboEcm4UsesSerialPort
        '
        Me.cboEcm4UsesSerialPort.FormattingEnabled = True
        Me.cboEcm4UsesSerialPort.Items.AddRange(New Object() {"Serial Port", "Ethernet"})
        Me.cboEcm4UsesSerialPort.Location = New System.Drawing.Point(140, 99)
        Me.cboEcm4UsesSerialPort.Name = "cboEcm4UsesSerialPort"
        Me.cboEcm4UsesSerialPort.Size = New System.Drawing.Size(121, 21)
        Me.cboEcm4UsesSerialPort.TabIndex = 135
        '
        'cboEcm3UsesSerialPort
        '
        Me.cboEcm3UsesSerialPort.FormattingEnabled = True
        Me.cboEcm3UsesSerialPort.Items.AddRange(New Object() {"Serial Port", "Ethernet"})
        Me.cboEcm3UsesSerialPort.Location = New System.Drawing.Point(140, 68)
        Me.cboEcm3UsesSerialPort.Name = "cboEcm3UsesSerialPort"
        Me.cboEcm3UsesSerialPort.Size = New System.Drawing.Size(121, 21)
        Me.cboEcm3UsesSerialPort.TabIndex = 134
        '
        'cboEcm1UsesSerialPort
        '
        Me.cboEcm1UsesSerialPort.FormattingEnabled = True
        Me.cboEcm1UsesSerialPort.Items.AddRange(New Object() {"Serial Port", "Ethernet"})
        Me.cboEcm1UsesSerialPort.Location = New System.Drawing.Point(140, 7)
        Me.cboEcm1UsesSerialPort.Name = "cboEcm1UsesSerialPort"
        Me.cboEcm1UsesSerialPort.Size = New System.Drawing.Size(121, 21)
        Me.cboEcm1UsesSerialPort.TabIndex = 133
        '
        'chkEcm2Enabled
        '
        Me.chkEcm2Enabled.AutoSize = True
        Me.chkEcm2Enabled.Location = New System.Drawing.Point(65, 38)
        Me.chkEcm2Enabled.Name = "chkEcm2Enabled"
        Me.chkEcm2Enabled.Size = New System.Drawing.Size(65, 17)
        Me.chkEcm2Enabled.TabIndex = 132
        Me.chkEcm2Enabled.Text = "Enabled"
        Me.chkEcm2Enabled.UseVisualStyleBackColor = True
        '
        'chkEcm3Enabled
        '
        Me.chkEcm3Enabled.AutoSize = True
        Me.chkEcm3Enabled.Location = New System.Drawing.Point(65, 70)
        Me.chkEcm3Enabled.Name = "chkEcm3Enabled"
        Me.chkEcm3Enabled.Size = New System.Drawing.Size(65, 17)
        Me.chkEcm3Enabled.TabIndex = 131
        Me.chkEcm3Enabled.Text = "Enabled"
        Me.chkEcm3Enabled.UseVisualStyleBackColor = True
        '
        'chkEcm5Enabled
        '
        Me.chkEcm5Enabled.AutoSize = True
        Me.chkEcm5Enabled.Location = New System.Drawing.Point(65, 129)
        Me.chkEcm5Enabled.Name = "chkEcm5Enabled"
        Me.chkEcm5Enabled.Size = New System.Drawing.Size(65, 17)
        Me.chkEcm5Enabled.TabIndex = 130
        Me.chkEcm5Enabled.Text = "Enabled"
        Me.chkEcm5Enabled.UseVisualStyleBackColor = True
        '
        'chkEcm4Enabled
        '
        Me.chkEcm4Enabled.AutoSize = True
        Me.chkEcm4Enabled.Location = New System.Drawing.Point(65, 101)
        Me.chkEcm4Enabled.Name = "chkEcm4Enabled"
        Me.chkEcm4Enabled.Size = New System.Drawing.Size(65, 17)
        Me.chkEcm4Enabled.TabIndex = 129
        Me.chkEcm4Enabled.Text = "Enabled"
        Me.chkEcm4Enabled.UseVisualStyleBackColor = True
        '
        'chkEcm1Enabled
        '
        Me.chkEcm1Enabled.AutoSize = True
        Me.chkEcm1Enabled.Location = New System.Drawing.Point(65, 9)
        Me.chkEcm1Enabled.Name = "chkEcm1Enabled"
        Me.chkEcm1Enabled.Size = New System.Drawing.Size(65, 17)
        Me.chkEcm1Enabled.TabIndex = 128
        Me.chkEcm1Enabled.Text = "Enabled"
        Me.chkEcm1Enabled.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(6, 38)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(40, 13)
        Me.Label6.TabIndex = 127
        Me.Label6.Text = "ECM2"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(6, 71)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(40, 13)
        Me.Label5.TabIndex = 126
        Me.Label5.Text = "ECM3"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(6, 102)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 13)
        Me.Label3.TabIndex = 125
        Me.Label3.Text = "ECM4"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 130)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 13)
        Me.Label2.TabIndex = 124
        Me.Label2.Text = "ECM5"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 13)
        Me.Label1.TabIndex = 123
        Me.Label1.Text = "ECM1"
        '
        'btnUpdateEcms
        '
        Me.btnUpdateEcms.Location = New System.Drawing.Point(502, 251)
        Me.btnUpdateEcms.Name = "btnUpdateEcms"
        Me.btnUpdateEcms.Size = New System.Drawing.Size(75, 23)
        Me.btnUpdateEcms.TabIndex = 124
        Me.btnUpdateEcms.Text = "Update"
        Me.btnUpdateEcms.UseVisualStyleBackColor = True
        '
        'frmOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(618, 495)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnUpdateEcms)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.pnlDebugLevel)
        Me.Controls.Add(Me.ChkDebugOn)
        Me.Controls.Add(Me.chkEthernet)
        Me.Controls.Add(Me.chkSerialPort)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.btnUpdatePorts)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.txtRemoteUdpPort)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.pnlEthernetOptions)
        Me.Controls.Add(Me.pnlSerialPortOptions)
        Me.Controls.Add(Me.btnCsvPathBrowse)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.txtCsvPath)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmOptions"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "tenEcmServer Options"
        Me.TopMost = True
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.pnlSerialPortOptions.ResumeLayout(False)
        Me.pnlSerialPortOptions.PerformLayout()
        Me.pnlEthernetOptions.ResumeLayout(False)
        Me.pnlEthernetOptions.PerformLayout()
        Me.pnlDebugLevel.ResumeLayout(False)
        Me.pnlDebugLevel.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents chkStartMinimized As System.Windows.Forms.CheckBox
    Friend WithEvents chkEnableOnStartup As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents fbdCsvPath As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents txtCsvPath As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents btnCsvPathBrowse As System.Windows.Forms.Button
    Friend WithEvents chkStartCsvFile As System.Windows.Forms.CheckBox
    Friend WithEvents pnlSerialPortOptions As System.Windows.Forms.Panel
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents btnUpdatePorts As System.Windows.Forms.Button
    Friend WithEvents txtRemoteUdpPort As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cboSerialPorts As System.Windows.Forms.ComboBox
    Friend WithEvents pnlEthernetOptions As System.Windows.Forms.Panel
    Friend WithEvents btnEcmTcpPort As System.Windows.Forms.Button
    Friend WithEvents txtEcmTcpPort As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents chkSerialPort As System.Windows.Forms.CheckBox
    Friend WithEvents chkEthernet As System.Windows.Forms.CheckBox
    Friend WithEvents chkOpenSerialOnStartup As System.Windows.Forms.CheckBox
    Friend WithEvents chkOpenEthernetOnStartup As System.Windows.Forms.CheckBox
    Friend WithEvents btnEthernetTimeout As System.Windows.Forms.Button
    Friend WithEvents txtEthernetTimeout As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents ChkDebugOn As System.Windows.Forms.CheckBox
    Friend WithEvents pnlDebugLevel As System.Windows.Forms.Panel
    Friend WithEvents radAll As System.Windows.Forms.RadioButton
    Friend WithEvents radMore As System.Windows.Forms.RadioButton
    Friend WithEvents radFew As System.Windows.Forms.RadioButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtEcm1SerialNumber As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cboEcm2UsesSerialPort As System.Windows.Forms.ComboBox
    Friend WithEvents cboEcm5UsesSerialPort As System.Windows.Forms.ComboBox
    Friend WithEvents cboEcm4UsesSerialPort As System.Windows.Forms.ComboBox
    Friend WithEvents cboEcm3UsesSerialPort As System.Windows.Forms.ComboBox
    Friend WithEvents cboEcm1UsesSerialPort As System.Windows.Forms.ComboBox
    Friend WithEvents chkEcm2Enabled As System.Windows.Forms.CheckBox
    Friend WithEvents chkEcm3Enabled As System.Windows.Forms.CheckBox
    Friend WithEvents chkEcm5Enabled As System.Windows.Forms.CheckBox
    Friend WithEvents chkEcm4Enabled As System.Windows.Forms.CheckBox
    Friend WithEvents chkEcm1Enabled As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtEcm5SerialNumber As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtEcm4SerialNumber As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtEcm3SerialNumber As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtEcm2SerialNumber As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents btnUpdateEcms As System.Windows.Forms.Button
End Class
