Imports TFT40PageSetting

Public Class DaliBusTests
    Inherits DaliTest

    <Fact>
    Public Sub ConnectButtonDisconnectsAndReconnects()
        Frm.tbConnect.PerformClick()
        Assert.Equal("-..Disconnected..-", Frm.stl1.Text)
        Frm.btnSrc.PerformClick()
        Assert.True(WaitFor(Function() Messages.Count = 1))
        Assert.Equal("Connection disconnected", Messages(0))
        Frm.tbConnect.PerformClick()
        Assert.True(WaitFor(Function() Frm.stl1.Text = "--Connected--"))
    End Sub

    <Fact>
    Public Sub ScanListsAddressesWithStatusAndType()
        Scan()
        Assert.Equal("0,1", Listed())
        Assert.Equal("On", Cell(Frm.dgDevice, 0, 1))
        Assert.Equal("LED lamp", Cell(Frm.dgDevice, 0, 3))
        Assert.Equal("Fluorescent lamp", Cell(Frm.dgDevice, 1, 3))
    End Sub
End Class
