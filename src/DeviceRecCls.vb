''' <summary>
''' Plain record of one device's address, status, type, group and scene bytes.
''' </summary>
Public Class DeviceRecCls
    Public Addr_ As Byte
    Public Status_ As Byte
    Public Type_ As Byte
    Public Group_0_7 As Byte
    Public Group_8_15 As Byte
    Public Scene_ As Byte

End Class
