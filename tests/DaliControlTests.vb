Imports TFT40PageSetting

''' <summary>
''' Control, status, parameters, groups and scenes of the gear on the stand-in's bus.
''' </summary>
Public Class DaliControlTests
    Inherits DaliTest

    ''' <summary>
    ''' Clicks the button, then pumps messages for 0.2 s so the command reaches the gear before the
    ''' test reads its level.
    ''' </summary>
    Private Sub Press(ByVal mButton As Button)
        mButton.PerformClick()
        Pump(0.2)
    End Sub

    <Fact>
    Public Sub ControlButtonsReachTheChosenGear()
        Frm.TabControl1.SelectedTab = Frm.tpControl
        Frm.rdbUnicast.Checked = True
        Frm.cboUniAddr.SelectedIndex = 1
        Press(Frm.btnCtrlOff)
        ' A unicast Off to address 1 switches off only gear 1. Gear 0 keeps 254.
        Assert.Equal({254, 0}, {Gear(0, "Level"), Gear(1, "Level")})
        Press(Frm.btnCtrlMax)
        Assert.Equal(254, Gear(1, "Level"))
        Press(Frm.btnCtrlMin)
        Assert.Equal(1, Gear(1, "Level"))
        Press(Frm.btnCtrlUp)
        Assert.True(Gear(1, "Level") > 1)
        Press(Frm.btnCtrlDown)
        Press(Frm.btnCtrlDown)
        ' One Up and then two Downs return to 1 and not below. Down stops at the minimum instead
        ' of switching the gear off.
        Assert.Equal(1, Gear(1, "Level"))
        Press(Frm.btnBrightnessAdd)
        Assert.Equal(25, Gear(1, "Level"))
        Frm.rdbBroadcast.Checked = True
        Press(Frm.btnBrightnessAdd)
        ' All three gear read 51, including gear 0, which was at 254. So this press sets one
        ' stepped level everywhere, not an amount added to each gear's own level (the unicast
        ' press before it gave 25).
        Assert.Equal({51, 51, 51}, {Gear(0, "Level"), Gear(1, "Level"), Gear(2, "Level")})
        Answer("Yes")
        Press(Frm.btnReset)
        ' The reset is confirmed with Yes and is polled for, since gear 2 gets back to 254 only
        ' after the click returns.
        Assert.True(WaitFor(Function() Gear(2, "Level") = 254))
    End Sub

    <Fact>
    Public Sub TwinkleFlashesUntilItsMessageCloses()
        Frm.TabControl1.SelectedTab = Frm.tpControl
        Frm.cboUniAddr.SelectedIndex = 0
        Dim vLevels As New HashSet(Of Integer)
        ' This queued answer handles the "Twinkling..." box. It starts a 20 ms timer that samples
        ' gear 0's level for 1.5 s before clicking OK. The set then shows whether the gear reached
        ' both 0 and 254 while the box was open.
        Answers.Enqueue(Sub(f)
                            Dim vWatch As Stopwatch = Stopwatch.StartNew()
                            Dim vLook As New System.Windows.Forms.Timer With {.Interval = 20}
                            AddHandler vLook.Tick, Sub()
                                                       vLevels.Add(Gear(0, "Level"))
                                                       If vWatch.Elapsed.TotalSeconds < 1.5 Then Exit Sub
                                                       vLook.Stop()
                                                       Click(f, "OK")
                                                   End Sub
                            vLook.Start()
                        End Sub)
        Press(Frm.btnTwinkle)
        Assert.True(WaitFor(Function() Messages.Count = 1))
        Assert.Equal("Twinkling...", Messages(0))
        Assert.Contains(0, vLevels)
        Assert.Contains(254, vLevels)
        Dim vAfter As Integer = Gear(0, "Level")
        Pump(1)
        ' The level stays the same for one more second after the box closes, which shows the
        ' flashing ended with it.
        Assert.Equal(vAfter, Gear(0, "Level"))
    End Sub

    <Fact>
    Public Sub ControlWithoutAnAddressOrWithABadGroupIsRefused()
        Frm.TabControl1.SelectedTab = Frm.tpControl
        Frm.rdbUnicast.Checked = True
        ' Index -1 leaves no unicast address, and group 16 lies past the 0–15 range that the group
        ' grid lists.
        Frm.cboUniAddr.SelectedIndex = -1
        Press(Frm.btnCtrlOff)
        Frm.rdbMultcast.Checked = True
        Frm.cboGrpNo.Text = "16"
        Press(Frm.btnCtrlOff)
        Assert.Equal({"Select the 'Unicast(Addr)' please!", "Select the 'Multcast(Group No.)' please!"}, Messages)
        ' Neither refused command changed gear 0.
        Assert.Equal(254, Gear(0, "Level"))
    End Sub

    <Fact>
    Public Sub RefreshShowsTheStatusBits()
        Scan()
        SelectRow(1)
        Frm.TabControl1.SelectedTab = Frm.tpControl
        Press(Frm.btnRefreshStatus)
        ' lblStatus2 follows whether the lamp is on: Yes while gear 1 is lit, and No after the Off
        ' below.
        Assert.True(WaitFor(Function() Frm.lblStatus2.Text = "Yes"))
        Frm.cboUniAddr.SelectedIndex = 1
        Press(Frm.btnCtrlOff)
        Press(Frm.btnRefreshStatus)
        Assert.True(WaitFor(Function() Frm.lblStatus2.Text = "No"))
        ' The refresh also writes the new state into the device grid row.
        Assert.Equal("Off", Cell(Frm.dgDevice, 1, 1))
        Assert.Equal("No", Frm.lblStatus6.Text)
    End Sub

    <Fact>
    Public Sub ParametersAreReadAndWritten()
        Scan()
        SelectRow(0)
        Frm.TabControl1.SelectedTab = Frm.tpParameterSettings
        Press(Frm.btnReadPara)
        Assert.True(Idle())
        Assert.Equal({"1", "100", "100", "100", "0", "47", "0", "100", "0"},
                     {Frm.txtEdition.Text, Frm.txtCurDimValue.Text, Frm.txtPowerOnDimValue.Text, Frm.txtFailedDimValue.Text,
                      Frm.txtFadeTime.Text, Frm.txtFadeRate.Text, Frm.txtMinDimValue.Text, Frm.txtMaxDimValue.Text, Frm.txtMinPhyscDimValue.Text})
        Frm.TraPowerOnDimValue.Value = 15
        Frm.traFailedDimValue.Value = 30
        Frm.traFadeTime.Value = 4
        Frm.traFadeRate.Value = 6
        Frm.traMinDimValue.Value = 3
        Frm.traMaxDimValue.Value = 27
        Press(Frm.btnUpdatePara)
        Assert.True(Idle())
        ' These are the values the gear itself stores after the sliders are written. They are a
        ' different scale from the slider positions.
        Assert.Equal({126, 254, 4, 6, 24, 228}, {Gear(0, "PowerOn"), Gear(0, "Failure"), Gear(0, "FadeTime"), Gear(0, "FadeRate"), Gear(0, "MinLevel"), Gear(0, "MaxLevel")})
        Press(Frm.btnReadPara)
        Assert.True(Idle())
        ' The levels read back match each stored value as a share of 254: 126 → 50, 254 → 100, 24
        ' → 9, 228 → 90.
        Assert.Equal({"50", "100", "27", "40", "9", "90"},
                     {Frm.txtPowerOnDimValue.Text, Frm.txtFailedDimValue.Text, Frm.txtFadeTime.Text, Frm.txtFadeRate.Text, Frm.txtMinDimValue.Text, Frm.txtMaxDimValue.Text})
        ' One OK is shown for each of the three read or write rounds.
        Assert.Equal({"OK", "OK", "OK"}, Messages)
    End Sub

    <Fact>
    Public Sub GroupsAreWrittenReadAndListed()
        Scan()
        SelectRow(0)
        Frm.TabControl1.SelectedTab = Frm.tpGroupSetting
        Frm.ckbGroup3.Checked = True
        Frm.ckbGroup9.Checked = True
        Press(Frm.btnDownloadGroup)
        Assert.True(Idle())
        ' Groups are kept as a bit mask with bit n for group n. Groups 3 and 9 give 8 + 512 = 520.
        Assert.Equal(8 + 512, Gear(0, "Groups"))
        ' Box 9 is cleared before the read, so only the gear's stored mask can check it again.
        Frm.ckbGroup9.Checked = False
        Press(Frm.btnReadGroup)
        Assert.True(Idle())
        Assert.True(Frm.ckbGroup3.Checked And Frm.ckbGroup9.Checked And Not Frm.ckbGroup0.Checked)
        Press(Frm.btnRefreshGroup)
        Assert.True(Idle(60))
        Assert.Equal(16, Frm.dgGroup.Rows.Count)
        ' Row n of the grid is group n. Groups 3 and 9 list address 0, and group 4 is empty.
        Assert.Equal({"0", "", "0"}, {Cell(Frm.dgGroup, 3, 1), Cell(Frm.dgGroup, 4, 1), Cell(Frm.dgGroup, 9, 1)})
        Frm.TabControl1.SelectedTab = Frm.tpControl
        Frm.rdbMultcast.Checked = True
        Frm.cboGrpNo.SelectedIndex = 3
        Press(Frm.btnCtrlOff)
        ' An Off to group 3 reaches gear 0, the only member of that group.
        Assert.Equal({0, 254}, {Gear(0, "Level"), Gear(1, "Level")})
    End Sub

    <Fact>
    Public Sub ScenesAreWrittenReadAndRecalled()
        Scan()
        SelectRow(0)
        Frm.TabControl1.SelectedTab = Frm.tpScene0
        Frm.chkScene2.Checked = True
        Frm.traScene2.Value = 15
        Frm.chkScene5.Checked = True
        Frm.traScene5.Value = 8
        Press(Frm.btnSceneUpdate)
        Assert.True(Idle(60))
        ' Scene 0 was left unchecked and holds 255. Scenes 2 and 5 hold the levels written from
        ' slider positions 15 and 8.
        Assert.Equal({255, 254, 134}, {CType(GearScenes(0), Integer())(0), GearScenes(0)(2), GearScenes(0)(5)})
        Frm.chkSelAllScene.Checked = True
        Assert.True(Frm.chkScene0.Checked And Frm.chkScene15.Checked)
        Press(Frm.btnSceneRead)
        Assert.True(Idle(60))
        ' Select-all checked every box, and the read clears those without a stored level, leaving
        ' scenes 2 and 5.
        Assert.Equal({False, True, True}, {Frm.chkScene0.Checked, Frm.chkScene2.Checked, Frm.chkScene5.Checked})
        Assert.Equal({15, 8}, {Frm.traScene2.Value, Frm.traScene5.Value})
        Frm.TabControl1.SelectedTab = Frm.tpControl
        Frm.rdbUnicastScene.Checked = True
        Frm.cboUnicastAddrScene.SelectedIndex = 0
        Press(Frm.btnSceneTest5)
        ' Recalling scene 5 sets gear 0 to that scene's stored 134.
        Assert.Equal(134, Gear(0, "Level"))
    End Sub

    ''' <summary>
    ''' Works like the base class's Gear: it reads the non-public static pGear array of USBHID by
    ''' reflection. Here it returns the gear's whole Scenes array instead of a single field.
    ''' </summary>
    Private Function GearScenes(ByVal mIndex As Integer) As Integer()
        Dim vFlags As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static
        Dim vGear As Object = CType(GetType(masterFrm).Assembly.GetType("TFT40PageSetting.USBHID").GetField("pGear", vFlags).GetValue(Nothing), Array).GetValue(mIndex)
        Return CType(vGear.GetType().GetField("Scenes").GetValue(vGear), Integer())
    End Function
End Class
