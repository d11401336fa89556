''' <summary>
''' One of the five ECMs: whether its packets are kept, the port it sends on and its serial number.
''' </summary>
Public Class clsEcm
    Public Enabled As Boolean
    Public UsesSerialPort As Boolean = True
    Public SerialNumber As Integer
End Class
