''' <summary>
''' One packet read from the gateway, kept until it has been both shown in the monitor and handled.
''' </summary>
Public Class usbDataRecCls
    Public DataByte() As Byte
    Public Showed_ As Boolean
    Public Handled_ As Boolean
End Class
