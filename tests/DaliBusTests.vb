Imports TFT40PageSetting

''' <summary>
''' Each test starts from the connected window the base constructor shows. Before any test changes
''' them, gear 0 and 1 hold short addresses 0 and 1 and gear 2 holds 255, which means no address.
''' </summary>
Public Class DaliBusTests
    Inherits DaliTest

    <Fact>
    Public Sub ConnectButtonDisconnectsAndReconnects()
        ' The window is already connected, so this first click disconnects. The scan that follows
        ' must only report the lost connection, and the second click on tbConnect reconnects.
        Frm.tbConnect.PerformClick()
        Assert.Equal("-..Disconnected..-", Frm.stl1.Text)
        Frm.btnSrc.PerformClick()
        ' The message comes after the click returns, so it is polled for rather than read at once.
        Assert.True(WaitFor(Function() Messages.Count = 1))
        Assert.Equal("Connection disconnected", Messages(0))
        Frm.tbConnect.PerformClick()
        Assert.True(WaitFor(Function() Frm.stl1.Text = "--Connected--"))
    End Sub

    <Fact>
    Public Sub ScanListsAddressesWithStatusAndType()
        ' Scan clears the list before searching, so the rows come only from this scan and never
        ' from an earlier test.
        Scan()
        Assert.Equal("0,1", Listed())
        Assert.Equal("On", Cell(Frm.dgDevice, 0, 1))
        Assert.Equal("LED lamp", Cell(Frm.dgDevice, 0, 3))
        Assert.Equal("Fluorescent lamp", Cell(Frm.dgDevice, 1, 3))
    End Sub

    ''' <summary>
    ''' Registers the handler for AssignAddressFrm and queues the Yes for the confirmation after
    ''' Start. Both must be in place before the caller's click opens the dialog. Both address combos
    ''' get the same index, so either mode works on mAddr.
    ''' </summary>
    Private Sub Assign(ByVal mType As String, ByVal mAddr As Integer)
        OnDialog(Of AssignAddressFrm)(Sub(d)
                                          ' Searching all children finds the radio button even
                                          ' inside a container. Indexing (0) throws if no control
                                          ' has that name.
                                          CType(d.Controls.Find(mType, True)(0), RadioButton).Checked = True
                                          d.cboAddrStart.SelectedIndex = mAddr
                                          d.cboSpeAddr.SelectedIndex = mAddr
                                          Click(d, "Start")
                                      End Sub)
        Answer("Yes")
    End Sub

    <Fact>
    Public Sub AssignAddresslessGivesTheFirstFreeAddress()
        Scan()
        Assign("RadAddressless", 0)
        Frm.tsbtnAssignAddress.PerformClick()
        ' The addressless search needs up to 60 s. Idle also waits until the answer queue is empty
        ' and no modal form is open.
        Assert.True(Idle(60))
        Assert.Equal("0,1,2", Listed())
        ' Gear 2 had no address and gets 2, the first value not held by gear 0 and 1.
        Assert.Equal(2, Gear(2, "ShortAddr"))
        Assert.Equal("Assigned:1", Frm.lblAssignCount.Text)
        Assert.Equal("LED lamp", Cell(Frm.dgDevice, 2, 3))
        ' The dialog must have closed itself once the assignment ended.
        Assert.Empty(Application.OpenForms.OfType(Of AssignAddressFrm)())
    End Sub

    <Fact>
    Public Sub AssignRefusesAnAddressThatIsNoNumber()
        ' Two bad entries are tried in one session: "x" as the addressless start and an empty
        ' specific address. Each OK must show an error and leave the dialog open, so the next step
        ' and the final Cancel can still reach it.
        OnDialog(Of AssignAddressFrm)(Sub(d)
                                          d.RadAddressless.Checked = True
                                          d.cboAddrStart.Text = "x"
                                          d.btnOK.PerformClick()
                                          d.radSpeAddr.Checked = True
                                          d.cboSpeAddr.Text = ""
                                          d.btnOK.PerformClick()
                                          Click(d, "Cancel")
                                      End Sub)
        Frm.tsbtnAssignAddress.PerformClick()
        Assert.True(Idle())
        ' There is no scan here, so these two errors are the only messages.
        Assert.Equal({"Invalid address!", "Invalid address!"}, Messages)
    End Sub

    <Fact>
    Public Sub AssignAllReaddressesEveryGearFromZero()
        Scan()
        Assign("RadAll", 0)
        Frm.AssignAddressToolStripMenuItem.PerformClick()
        Assert.True(Idle(90))
        ' After readdressing all gear the row order is not fixed, so both sides are sorted before
        ' they are compared.
        Assert.Equal("0,1,2", String.Join(",", Listed().Split(","c).OrderBy(Function(a) a)))
        Assert.Equal("0,1,2", String.Join(",", {Gear(0, "ShortAddr"), Gear(1, "ShortAddr"), Gear(2, "ShortAddr")}.OrderBy(Function(a) a)))
        Assert.Equal("Assigned:3", Frm.lblAssignCount.Text)
    End Sub

    <Fact>
    Public Sub AssignOneAddressMovesOnlyThatGear()
        Scan()
        Assign("radSpeAddr", 1)
        Frm.tsbtnAssignAddress.PerformClick()
        Assert.True(Idle(60))
        ' With both combos at index 1, only the gear that held address 1 moves, to 2. Gear 0 keeps
        ' 0 and the unaddressed gear stays at 255.
        Assert.Equal({0, 2, 255}, {Gear(0, "ShortAddr"), Gear(1, "ShortAddr"), Gear(2, "ShortAddr")})
    End Sub

    <Fact>
    Public Sub CancelStopsTheAddressSearch()
        Scan()
        OnDialog(Of AssignAddressFrm)(Sub(d)
                                          d.RadAddressless.Checked = True
                                          Click(d, "Start")
                                          ' Cancel once the random-address search has begun.
                                          Dim vLater As New System.Windows.Forms.Timer With {.Interval = 20}
                                          AddHandler vLater.Tick, Sub()
                                                                      ' The timer ticks every 20 ms but waits until the
                                                                      ' progress bar's maximum reaches 16777215 (2^24 − 1,
                                                                      ' the largest 24-bit value). This way Cancel lands
                                                                      ' during the random-address search, not before it
                                                                      ' starts.
                                                                      If Frm.TSPB1.Maximum < 16777215 Then Exit Sub
                                                                      vLater.Stop()
                                                                      Click(d, "Cancel")
                                                                  End Sub
                                          vLater.Start()
                                      End Sub)
        ' The first Yes confirms the assignment and the second answers the "Cancel?" question that
        ' Cancel raises.
        Answer("Yes", "Yes")
        Frm.tsbtnAssignAddress.PerformClick()
        Assert.True(Idle(30))
        Assert.Equal("Cancel?", Messages.Last())
        ' Gear 2 still has no address and the list is as scanned, so the search stopped before it
        ' programmed anything.
        Assert.Equal(255, Gear(2, "ShortAddr"))
        Assert.Equal("0,1", Listed())
    End Sub

    <Fact>
    Public Sub ChangeShortAddressMovesTheGear()
        Scan()
        SelectRow(0)
        Frm.TabControl1.SelectedTab = Frm.tpParameterSettings
        ' 5 is the new short address the update reads. SelectRow(0) picked the gear at address 0
        ' as its target.
        TypeIn("5")
        Answer("Yes")
        Frm.btnUpdateDeviceAddr.PerformClick()
        ' The two messages are the confirmation and the completion notice.
        Assert.True(WaitFor(Function() Messages.Count = 2))
        Assert.Equal("The device short address has be changed. Please re-scan the devices.", Messages(1))
        Assert.Equal(5, Gear(0, "ShortAddr"))
        Scan()
        ' The change does not update the list, so only a new scan shows the gear under 5.
        Assert.Equal("1,5", Listed())
    End Sub

    <Fact>
    Public Sub ChangeShortAddressRefusesTakenAndInvalidAddresses()
        Scan()
        SelectRow(0)
        Frm.TabControl1.SelectedTab = Frm.tpParameterSettings
        TypeIn("1")
        Answer("Yes")
        Frm.btnUpdateDeviceAddr.PerformClick()
        Assert.True(WaitFor(Function() Messages.Count = 2))
        ' Address 1 belongs to the other gear, so the change is refused.
        Assert.Equal("The address '1' already exists", Messages(1))
        ' Five inputs are queued for a single click. 64, ab and 123 each raise an error that the
        ' queued OK dismisses. 0 and the empty entry get no OK, because no message is expected for
        ' them.
        For Each vInput As String In {"64", "ab", "123", "0", ""}
            TypeIn(vInput)
            If vInput <> "" And vInput <> "0" Then Answer("OK")
        Next
        Frm.btnUpdateDeviceAddr.PerformClick()
        ' The wait ends when every queued reply has been used, which shows the dialog asked for
        ' each input.
        Assert.True(WaitFor(Function() Answers.Count = 0))
        Assert.Equal({"Invalid address,valid range is 0 to 63.", "Invalid address", "Invalid address"}, Messages.Skip(2))
        ' None of the inputs moved the gear from address 0.
        Assert.Equal(0, Gear(0, "ShortAddr"))
    End Sub

    <Fact>
    Public Sub DeleteAndDeleteAllRemoveShortAddresses()
        Scan()
        SelectRow(1)
        Frm.TabControl1.SelectedTab = Frm.tpParameterSettings
        ' Yes confirms the delete and OK closes the result notice.
        Answer("Yes", "OK")
        Frm.btnDelDeviceAddr.PerformClick()
        Assert.True(WaitFor(Function() Messages.Count = 2))
        ' 255 is the no-address value, so gear 1 no longer shows up when the bus is scanned again.
        Assert.Equal(255, Gear(1, "ShortAddr"))
        Scan()
        Assert.Equal("0", Listed())
        SelectRow(0)
        ' The delete-all button sits on the control page, not on the parameter page.
        Frm.TabControl1.SelectedTab = Frm.tpControl
        Answer("Yes", "OK")
        Frm.btnAllAddr.PerformClick()
        ' Messages 2 and 3 come from this second round. Messages 0 and 1 belong to the single
        ' delete.
        Assert.True(WaitFor(Function() Messages.Count = 4))
        Assert.Equal("Delete all address ", Messages(2))
        ' All three gear end without an address, including gear 2, which had none before.
        Assert.Equal({255, 255, 255}, {Gear(0, "ShortAddr"), Gear(1, "ShortAddr"), Gear(2, "ShortAddr")})
    End Sub
End Class
