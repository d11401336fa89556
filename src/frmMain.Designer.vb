<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Me.components = New System.ComponentModel.Container()
        Me.btnOpenSerialPort = New System.Windows.Forms.Button()
        Me.btnOpenEthernetPort = New System.Windows.Forms.Button()
        Me.btnEnableBroadcast = New System.Windows.Forms.Button()
        Me.btnEnableCsvFile = New System.Windows.Forms.Button()
        Me.btnOptions = New System.Windows.Forms.Button()
        Me.lstLog = New System.Windows.Forms.ListBox()
        Me.tmrPoll = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'btnOpenSerialPort
        '
        Me.btnOpenSerialPort.Location = New System.Drawing.Point(12, 12)
        Me.btnOpenSerialPort.Name = "btnOpenSerialPort"
        Me.btnOpenSerialPort.Size = New System.Drawing.Size(114, 30)
        Me.btnOpenSerialPort.TabIndex = 0
        Me.btnOpenSerialPort.Text = "Open Serial Port"
        Me.btnOpenSerialPort.UseVisualStyleBackColor = True
        '
        'btnOpenEthernetPort
        '
        Me.btnOpenEthernetPort.Location = New System.Drawing.Point(132, 12)
        Me.btnOpenEthernetPort.Name = "btnOpenEthernetPort"
        Me.btnOpenEthernetPort.Size = New System.Drawing.Size(114, 30)
        Me.btnOpenEthernetPort.TabIndex = 1
        Me.btnOpenEthernetPort.Text = "Open Ethernet Port"
        Me.btnOpenEthernetPort.UseVisualStyleBackColor = True
        '
        'btnEnableBroadcast
        '
        Me.btnEnableBroadcast.Location = New System.Drawing.Point(252, 12)
        Me.btnEnableBroadcast.Name = "btnEnableBroadcast"
        Me.btnEnableBroadcast.Size = New System.Drawing.Size(114, 30)
        Me.btnEnableBroadcast.TabIndex = 2
        Me.btnEnableBroadcast.Text = "Enable Broadcast"
        Me.btnEnableBroadcast.UseVisualStyleBackColor = True
        '
        'btnEnableCsvFile
        '
        Me.btnEnableCsvFile.Location = New System.Drawing.Point(372, 12)
        Me.btnEnableCsvFile.Name = "btnEnableCsvFile"
        Me.btnEnableCsvFile.Size = New System.Drawing.Size(114, 30)
        Me.btnEnableCsvFile.TabIndex = 3
        Me.btnEnableCsvFile.Text = "Enable CSV File"
        Me.btnEnableCsvFile.UseVisualStyleBackColor = True
        '
        'btnOptions
        '
        Me.btnOptions.Location = New System.Drawing.Point(492, 12)
        Me.btnOptions.Name = "btnOptions"
        Me.btnOptions.Size = New System.Drawing.Size(114, 30)
        Me.btnOptions.TabIndex = 4
        Me.btnOptions.Text = "Options"
        Me.btnOptions.UseVisualStyleBackColor = True
        '
        'lstLog
        '
        Me.lstLog.FormattingEnabled = True
        Me.lstLog.HorizontalScrollbar = True
        Me.lstLog.Location = New System.Drawing.Point(12, 54)
        Me.lstLog.Name = "lstLog"
        Me.lstLog.Size = New System.Drawing.Size(594, 329)
        Me.lstLog.TabIndex = 5
        '
        'tmrPoll
        '
        Me.tmrPoll.Enabled = True
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(618, 395)
        Me.Controls.Add(Me.lstLog)
        Me.Controls.Add(Me.btnOpenSerialPort)
        Me.Controls.Add(Me.btnOpenEthernetPort)
        Me.Controls.Add(Me.btnEnableBroadcast)
        Me.Controls.Add(Me.btnEnableCsvFile)
        Me.Controls.Add(Me.btnOptions)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.Text = "tenEcmServer"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnOpenSerialPort As System.Windows.Forms.Button
    Friend WithEvents btnOpenEthernetPort As System.Windows.Forms.Button
    Friend WithEvents btnEnableBroadcast As System.Windows.Forms.Button
    Friend WithEvents btnEnableCsvFile As System.Windows.Forms.Button
    Friend WithEvents btnOptions As System.Windows.Forms.Button
    Friend WithEvents lstLog As System.Windows.Forms.ListBox
    Friend WithEvents tmrPoll As System.Windows.Forms.Timer
End Class
