Imports System.IO
Imports TFT40PageSetting

''' <summary>
''' The DALI window's device-list files, command sequences, bus monitor, About, upgrade menu and
''' exit.
''' </summary>
Public Class DaliToolTests
    Inherits DaliTest

    ''' <summary>Adds commands through "Add CMD": each entry is address (-1: broadcast), command index, brightness, delay.</summary>
    Private Sub AddCommands(ByVal ParamArray mRows()() As String)
        ' Each row picks broadcast or unicast by whether its address is "-1", fills in the command
        ' fields and presses OK while the dialog stays open. The final Cancel closes it. The
        ' handler is registered before btnAddCMD opens the dialog.
        OnDialog(Of AddCommandFrm)(Sub(d)
                                       For Each r As String() In mRows
                                           d.radBroadcast.Checked = r(0) = "-1"
                                           d.rdbUnicast.Checked = r(0) <> "-1"
                                           ' The address is used directly as the combo index, so
                                           ' row {"1", …} targets address 1.
                                           If r(0) <> "-1" Then d.cboUnicastAddr.SelectedIndex = CInt(r(0))
                                           d.cboCmd.SelectedIndex = CInt(r(1))
                                           d.txtBrightness.Text = r(2)
                                           d.txtDelay.Text = r(3)
                                           d.btnOK.PerformClick()
                                       Next
                                       Click(d, "Cancel")
                                   End Sub)
        Frm.TabControl1.SelectedTab = Frm.tpAutoControl
        Frm.btnAddCMD.PerformClick()
        Assert.True(Idle())
    End Sub

    Private Function Commands() As String
        ' Joins the first six cells of each row with commas, and the rows with semicolons.
        Return String.Join(";", Frm.dgCommand.Rows.Cast(Of DataGridViewRow)().Select(Function(r) String.Join(",", Enumerable.Range(0, 6).Select(Function(c) CStr(r.Cells(c).Value)))))
    End Function

    <Fact>
    Public Sub DeviceListFileIsSavedAndOpened()
        Scan()
        AddCommands({"1", "1", "", "0"}, {"-1", "0", "50", "3"})
        Dim vDevices As String = Listed() & "|" & Cell(Frm.dgDevice, 0, 1) & Cell(Frm.dgDevice, 1, 3)
        Dim vCommands As String = Commands()
        ' The Off command shows "-" as its brightness. Broadcast is listed as address 255, and
        ' brightness 50 is stored as 127, half of 254.
        Assert.Equal("1,Unicast,1,-,Off,0;2,Broadcast,255,127,Brightness control,3", vCommands)
        Dim vFile As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".xml")
        TypeIn(vFile)
        Frm.tbSave.PerformClick()
        Assert.True(Idle())
        Assert.Contains("<Type_>Fluorescent lamp</Type_>", File.ReadAllText(vFile))
        Frm.btnClear.PerformClick()
        Answer("Yes")
        Frm.btnClearCMD.PerformClick()
        ' The device list clears without a question, while clearing the commands needs the queued
        ' Yes.
        Assert.Equal(0, Frm.dgDevice.Rows.Count + Frm.dgCommand.Rows.Count)
        TypeIn(vFile)
        Frm.tbOpen.PerformClick()
        Assert.True(Idle())
        Assert.Equal(vDevices, Listed() & "|" & Cell(Frm.dgDevice, 0, 1) & Cell(Frm.dgDevice, 1, 3))
        Assert.Equal(vCommands, Commands())
        ' A file that is not XML makes the open fail with the parser's message. The lists loaded
        ' by the previous open stay as they were.
        File.WriteAllText(vFile, "not xml")
        TypeIn(vFile)
        Frm.OpenToolStripMenuItem.PerformClick()
        Assert.True(Idle())
        Assert.Equal(vCommands, Commands())
        Assert.Equal(2, Frm.dgDevice.Rows.Count)
        Assert.StartsWith("Data at the root level is invalid", Messages.Last())
    End Sub

    <Fact>
    Public Sub CommandsAreEditedMovedDeletedAndRun()
        AddCommands({"1", "1", "", "0"}, {"-1", "0", "", "5"}, {"0", "4", "", "0"})
        ' An empty brightness is stored as 0.
        Assert.Equal("2,Broadcast,255,0,Brightness control,5", Commands().Split(";"c)(1))
        Frm.dgCommand.CurrentCell = Frm.dgCommand.Rows(1).Cells(0)
        OnDialog(Of AddCommandFrm)(Sub(d)
                                       d.txtBrightness.Text = "100"
                                       Click(d, "OK")
                                   End Sub)
        Frm.btnEditCMD.PerformClick()
        Assert.True(Idle())
        ' Editing row 1 with brightness 100 stores 254.
        Assert.Equal("2,Broadcast,255,254,Brightness control,5", Commands().Split(";"c)(1))
        ' btnUp acts on the selected row, so the selection is reset to row 2 alone. After the move
        ' the rows are renumbered and Max shows as number 2.
        Frm.dgCommand.ClearSelection()
        Frm.dgCommand.Rows(2).Selected = True
        Frm.btnUp.PerformClick()
        Assert.Equal("2,Unicast,0,-,Max,0", Commands().Split(";"c)(1))
        Answer("Yes")
        Frm.dgCommand.CurrentCell = Frm.dgCommand.Rows(0).Cells(0)
        Frm.btnDelCMD.PerformClick()
        Assert.True(Idle())
        ' Deleting row 0 leaves two rows, numbered again from 1.
        Assert.Equal("1,Unicast,0,-,Max,0;2,Broadcast,255,254,Brightness control,5", Commands())
        Frm.btnRun.PerformClick()
        Assert.Equal("Stop", Frm.btnRun.Text)
        ' The button reads Stop while the sequence runs. It is given 10 s to read Start again,
        ' which covers the 5 s delay in the second command.
        Assert.True(WaitFor(Function() Frm.btnRun.Text = "Start", 10))
        ' The sequence's last command is a broadcast at brightness 100, which leaves all three
        ' gear at 254.
        Assert.Equal({254, 254, 254}, {Gear(0, "Level"), Gear(1, "Level"), Gear(2, "Level")})
        Answer("Yes")
        Frm.btnClearCMD.PerformClick()
        Assert.True(Idle())
        AddCommands({"1", "1", "", "0"}, {"1", "5", "", "0"})
        Frm.ChkCycle.Checked = True
        Frm.btnRun.PerformClick()
        ' Off and Max again and again: the level keeps changing.
        Dim vLevel As Integer = Gear(1, "Level"), vChanges As Integer = 0
        ' With cycling on, Off and Max keep repeating, so at least four changes of gear 1's level
        ' within 5 s show the sequence loops.
        Assert.True(WaitFor(Function()
                                If Gear(1, "Level") <> vLevel Then vChanges += 1
                                vLevel = Gear(1, "Level")
                                Return vChanges >= 4
                            End Function, 5))
        ' The first click stops the loop. Then the window disconnects, and starting again must
        ' only report the lost connection.
        Frm.btnRun.PerformClick()
        Frm.tbConnect.PerformClick()
        Frm.btnRun.PerformClick()
        Assert.Equal("Connection disconnected", Messages.Last())
    End Sub

    <Fact>
    Public Sub CommandDialogChecksTheBrightness()
        ' The second row's brightness of 101 is refused, so only the first row is added.
        AddCommands({"1", "0", "", "0"}, {"1", "0", "101", "0"})
        Assert.Equal("1,Unicast,1,0,Brightness control,0", Commands())
        Assert.Equal("Invalid 'Brightness'[0-100]", Messages.Single())
    End Sub

    <Fact>
    Public Sub MonitorShowsPacketsWhileStarted()
        Frm.TabControl1.SelectedTab = Frm.tpMonitor
        Frm.btnBegin.PerformClick()
        Frm.TabControl1.SelectedTab = Frm.tpControl
        Frm.cboUniAddr.SelectedIndex = 1
        Frm.btnCtrlOff.PerformClick()
        Assert.True(WaitFor(Function() Frm.dgMonitor.Rows.Count = 1))
        Assert.Equal({"Unicast control", "03 00", "1", "Off"}, {Cell(Frm.dgMonitor, 0, 1), Cell(Frm.dgMonitor, 0, 3), Cell(Frm.dgMonitor, 0, 4), Cell(Frm.dgMonitor, 0, 5)})
        ' The time column must read as hours:minutes:seconds with a fraction of a second.
        Assert.Matches("^\d\d:\d\d:\d\d\.\d+$", Cell(Frm.dgMonitor, 0, 2))
        Scan()
        ' A scan's traffic shows up both as feedback rows and as special-command rows.
        Assert.Contains("(Feedback)", Frm.dgMonitor.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(1).Value)))
        Assert.Contains("Special command", Frm.dgMonitor.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(1).Value)))
        Frm.TabControl1.SelectedTab = Frm.tpMonitor
        ' The second Begin stops the monitor. After the grid is cleared, a later command must add
        ' no row.
        Frm.btnBegin.PerformClick()
        Frm.btnClear2.PerformClick()
        Frm.TabControl1.SelectedTab = Frm.tpControl
        Frm.btnCtrlOff.PerformClick()
        Pump(0.5)
        Assert.Equal(0, Frm.dgMonitor.Rows.Count)
    End Sub

    <Fact>
    Public Sub AboutUpgradeAndExit()
        Dim vAbout As String = ""
        ' Copies the title and version before clicking OK, since the dialog's controls are gone
        ' once it closes.
        OnDialog(Of AboutFrm)(Sub(d)
                                  vAbout = d.lblTitle.Text & " " & d.lblVersion.Text
                                  Click(d, "OK")
                              End Sub)
        Frm.AboutToolStripMenuItem.PerformClick()
        Assert.Equal("TFT40PageSetting Version 1.0.0.0", vAbout)
        ' BeginInvoke posts the Close to the message queue, so the upgrade window closes once it
        ' is showing and its message loop runs.
        OnDialog(Of upgradeFrm)(Sub(d) d.BeginInvoke(New MethodInvoker(AddressOf d.Close)))
        Frm.UpdateToolStripMenuItem.PerformClick()
        ' Opening the upgrade window disconnects the tool, and closing it reconnects within 5 s.
        Assert.Equal("-..Disconnected..-", Frm.stl1.Text)
        Assert.True(WaitFor(Function() Frm.stl1.Text = "--Connected--", 5))
        Frm.tbQuit.PerformClick()
        ' Quit must dispose the window, not just hide it.
        Assert.True(Frm.IsDisposed)
    End Sub
End Class
