Imports System.IO
Imports TFT40PageSetting

''' <summary>
''' The firmware upgrade window against the stand-in's loader.
''' </summary>
Public Class UpgradeTests
    Inherits UiTest

    ''' <summary>
    ''' The My.Forms default instance; the base class closes and disposes every open form after each
    ''' test, so the next access yields a new window.
    ''' </summary>
    Private ReadOnly Frm As upgradeFrm = Global.TFT40PageSetting.My.MyProject.Forms.upgradeFrm
    ''' <summary>
    ''' A unique temp path per test, so no two tests read the same file.
    ''' </summary>
    Private ReadOnly pFile As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".bin")

    Public Sub New()
        ' 1600 bytes cycling 0 to 255; 1600 bytes is about 1.56 KB, which the form shows as "2
        ' KB".
        File.WriteAllBytes(pFile, Enumerable.Range(0, 1600).Select(Function(i) CByte(i Mod 256)).ToArray())
        Frm.Show()
        Pump(0.2)
    End Sub

    Private Sub Connect()
        Frm.cmdLookUp.PerformClick()
        ' The button's image key turning "ON" is the sign of a connection.
        Assert.True(WaitFor(Function() Frm.cmdLookUp.ImageKey = "ON", 5))
    End Sub

    Private Sub SelectFile()
        ' Queued before the click, so the answerer fills in the file dialog that the click opens.
        TypeIn(pFile)
        Frm.cmdSelFile.PerformClick()
        Assert.True(WaitFor(Function() Frm.lblFilePath.Text = pFile, 5))
    End Sub

    <Fact>
    Public Sub ConnectTogglesTheLoader()
        Assert.False(Frm.cmdUpdate.Enabled)
        Connect()
        Assert.True(Frm.cmdSelFile.Enabled And Frm.cmdUpdate.Enabled)
        Frm.cmdLookUp.PerformClick()
        Assert.Equal("OFF", Frm.cmdLookUp.ImageKey)
        Assert.False(Frm.cmdSelFile.Enabled Or Frm.cmdUpdate.Enabled)
    End Sub

    <Fact>
    Public Sub SelectedFileShowsItsSize()
        Connect()
        SelectFile()
        Assert.Equal("2 KB", Frm.lblFileSize.Text)
        Assert.Equal("1600 Byte", Frm.lblFileByteCount.Text)
    End Sub

    ''' <summary>Updates on a fresh connection and checks the blocks sent.</summary>
    Private Sub Update(ByVal mBlocks As String)
        ' Only the message shown after this count is checked.
        Dim vCount As Integer = Messages.Count
        ' Disconnecting first makes each update start on a fresh connection.
        If Frm.cmdLookUp.ImageKey = "ON" Then Frm.cmdLookUp.PerformClick()
        Connect()
        Frm.cmdUpdate.PerformClick()
        Assert.True(WaitFor(Function() Messages.Count = vCount + 1, 30))
        Assert.Equal("Update complete!", Messages(vCount))
        Assert.Equal(mBlocks, Frm.lblSendCount.Text)
    End Sub

    <Fact>
    Public Sub UpdateSendsTheWholeFileOrTheSplitRange()
        Connect()
        SelectFile()
        Update("32")
        ' Update stays disabled after an update until a new connection is made.
        Assert.False(Frm.cmdUpdate.Enabled)
        Frm.chkSplit.Checked = True
        Frm.txtAddrStart.Text = "8000000"
        Frm.txtAddrEnd.Text = "8000100"
        ' Moving the start address up leaves the expected count at 5 instead of 6.
        Update("6")
        Frm.txtAddrStart.Text = "8000010"
        Update("5")
        Frm.chkSplit.Checked = False
        Update("32")
    End Sub

    <Fact>
    Public Sub UpdateNeedsAFileAndAnAddressRange()
        Connect()
        ' No file is selected yet, so this gives the first message; the split check with empty
        ' addresses gives the second.
        Frm.cmdUpdate.PerformClick()
        SelectFile()
        Frm.chkSplit.Checked = True
        Frm.cmdUpdate.PerformClick()
        Assert.True(WaitFor(Function() Messages.Count = 2, 5))
        Assert.Equal({"Please first select the file you want to download!", "Application start/end address incorrect!"}, Messages)
    End Sub
End Class
