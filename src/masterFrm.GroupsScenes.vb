' Drives address assignment, brightness, group membership, scene levels and status display for bus
' devices on this form. Most actions check the connection, take a device address from the selected
' dgDevice row or from the address radio buttons, fill shared CurStu fields (addr_, Index,
' ExeCount, cmdTop, cmdFinal), and then send a single command through DaLiCommandExe,
' DaLiCommandSpecialExe, Dali_Initialise or Dali_Terminate. Group writes, group scans and scene
' jobs send only one step per call. AddGroupPro, ScanGroup0_7, scanSceneUpdate and scanSceneRead
' each act on the item numbered by CurStu.Index, so that counter and addr_ must be set before the
' first call. Group bitmasks stored in pRecCllt feed getDeviceListByGroup and showGroupList. Scene
' trackbars (0-15) and percent boxes (0-100) are paired by the numeric suffix of their names and
' kept in step.
Partial Public Class masterFrm
    Inherits System.Windows.Forms.Form

    Public Sub AssignAddressPro(ByVal mAddr As Byte)
        ' Address 0 marks a fresh run, so the device grid is emptied only then; any other start
        ' address keeps the rows already found.
        If mAddr = 0 Then dgDevice.Rows.Clear()
        CurStu.addr_ = mAddr
        CurStu.Cancel_ = False
        pCurSearchAddr1 = 0
        ' 16777215 is &HFFFFFF, the largest 24-bit value, so the search window and the progress
        ' bar below cover the whole 24-bit range.
        pCurSearchAddr3 = 16777215

        CaclSearchRandom(0)
        TSPB1.Minimum = 0
        TSPB1.Maximum = 16777215
        TSPB1.Value = 0
        TSPB1.Visible = True
        Me.Cursor = Cursors.WaitCursor

        ' cmdFinal is zeroed and then set to Compare_, and ExeCount and BeginAssign are reset. All
        ' of this state is in place before Dali_Terminate is called, which is the last step.
        CurStu.cmdFinal = 0
        CurStu.ExeCount = 0
        CurStu.BeginAssign = True
        CurStu.cmdFinal = eDaLiSpecialCmdAddr.Compare_
        Dali_Terminate()

    End Sub

    'Returns whether the device has free addresses
    Private Function getFreeAddr(ByRef mAddr As Byte) As Boolean
        ' Searches upward from the passed address for one not in the Addr_ column of dgDevice, and on
        ' success overwrites mAddr with it. When every address up to 63 is taken, the result is
        ' False and mAddr is unchanged. With AllAddr_ it returns True at once and leaves mAddr as
        ' passed.
        getFreeAddr = False
        If CurStu.AssignAddressType = eAssignType.AllAddr_ Then
            getFreeAddr = True
            Return getFreeAddr
        End If
        ' The search runs on a copy, so the ByRef mAddr changes only when a free address is found.
        ' For example, if the Addr_ column holds 0, 1 and 3 and mAddr is 0, then 0 and 1 are taken
        ' and mAddr becomes 2.
        Dim mTmpAddr As Byte = mAddr
        Dim mHasAddr As Boolean
        Dim i As Integer
        ' mTmpAddr is a Byte, but the loop stops at 63 + 1 = 64, so it never reaches the Byte
        ' limit. A start value above 63 skips the loop and returns False.
        While mTmpAddr <= 63
            mHasAddr = False
            For i = 0 To dgDevice.Rows.Count - 1
                If mTmpAddr = dgDevice.Rows(i).Cells(eDevCol.Addr_).Value Then
                    mHasAddr = True
                    Exit For
                End If
            Next
            If Not mHasAddr Then
                mAddr = mTmpAddr
                getFreeAddr = True
                Exit While
            End If
            mTmpAddr += 1
        End While
    End Function

    Private Sub tsbtnAssignAddress_Click(sender As System.Object, e As System.EventArgs) Handles tsbtnAssignAddress.Click
        pAssignCount = 0
        ' Any exception raised while the dialog is shown jumps to L0, and the handler ends without
        ' a message. The menu-item path below has no such handler.
        On Error GoTo L0
        AssignAddressFrm.ShowDialog()
L0:

    End Sub

    Private Sub btnSrc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSrc.Click
        If CurStu.DevStatus = eDevStatus.disConnected Then
            gMsgErr("Connection disconnected", "Message")
            Exit Sub
        End If
        ' AllAddr_ makes getFreeAddr accept any address without consulting the grid.
        CurStu.AssignAddressType = eAssignType.AllAddr_
        scanDeviceList()
    End Sub

    'Scan the device before assigning the address
    Public Sub scanDeviceBeforeAssign()
        ' Unlike scanDeviceList, this keeps whatever CurStu.addr_ already holds and always
        ' initialises from address 0.
        CurStu.cmdTop = eDaLiSpecialCmdAddr.VerifyShortAddr
        CurStu.cmdFinal = eDaLiSpecialCmdAddr.VerifyShortAddr
        CurStu.ExeCount = 0
        CurStu.BeginAssign = False
        Dali_Initialise(0)
    End Sub

    'Scan Device List
    Private Sub scanDeviceList()
        CurStu.cmdTop = eDaLiSpecialCmdAddr.VerifyShortAddr
        CurStu.cmdFinal = eDaLiSpecialCmdAddr.VerifyShortAddr
        CurStu.ExeCount = 0
        ' addr_ is reset to 0 so the scan starts from the lowest short address.
        CurStu.addr_ = 0
        CurStu.BeginAssign = False
        Dali_Initialise(CurStu.addr_)
    End Sub

    Private Sub AssignAddressToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AssignAddressToolStripMenuItem.Click
        pAssignCount = 0
        AssignAddressFrm.ShowDialog()
    End Sub

    Private Sub txtDeviceShortAddr_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDeviceShortAddr.TextChanged

    End Sub

    Private Sub tbBrightness_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbBrightness.Scroll
        ' The trackbar value is treated as tenths. Value 7 gives 70% on the label and 7/10*254 =
        ' 177.8 as the level, which CByte rounds to 178.
        lblBrightness.Text = CByte(tbBrightness.Value / 10 * 100) & "%"
        Dim mAddr As Byte
        If CurStu.DevStatus = eDevStatus.disConnected Then
            gMsgErr("Connection disconnected", "Message")
            Exit Sub
        End If
        ' CheckAddr fills mAddr through its ByRef parameter. Nothing is sent when it returns
        ' False.
        If Not CheckAddr(mAddr) Then Exit Sub
        DaLiCommandExe(mAddr, CByte(tbBrightness.Value / 10 * 254), eDaLiCmdType.Brightness_value)
    End Sub

    ''' <summary>
    ''' Turns the address-mode radio buttons into one target byte. Unicast gives 0-63 unchanged,
    ''' broadcast gives 255, and group g gives 128 + 2g + 1. If none of the three radio buttons is
    ''' checked, the function still returns True and tAddr keeps the caller's value.
    ''' </summary>
    Private Function CheckAddr(ByRef tAddr As Byte) As Boolean
        CheckAddr = False
        Dim mVal As Integer
        If rdbUnicast.Checked Then
            If cboUniAddr.SelectedIndex = -1 Then
                gMsgErr("Select the 'Unicast(Addr)' please!", "Message")
                Exit Function
            End If
            If Not IsNumeric(cboUniAddr.Text) Then
                gMsgErr("Invalid Unicase(Addr)", "Message")
                Exit Function
            End If
            mVal = cboUniAddr.Text
            If mVal > 63 Or mVal < 0 Then
                gMsgErr("Invalid Unicase(Addr)[0-63]", "Message")
                Exit Function
            End If
            tAddr = cboUniAddr.Text
        ElseIf rdbBroadcast.Checked Then
            tAddr = 255
        ElseIf rdbMultcast.Checked Then
            If cboGrpNo.SelectedIndex = -1 Then
                gMsgErr("Select the 'Multcast(Group No.)' please!", "Message")
                Exit Function
            End If
            If Not IsNumeric(cboGrpNo.Text) Then
                gMsgErr("Invalid Multcast(Group No.)[0-15]", "Message")
                Exit Function
            End If
            mVal = cboGrpNo.Text
            If mVal > 15 Or mVal < 0 Then
                gMsgErr("Invalid Multcast(Group No.)[0-15]", "Message")
                Exit Function
            End If
            ' Example: group 5 gives 128 + 10 + 1 = 139. Every group address is odd and lies
            ' between 129 and 159.
            tAddr = 128 + CByte(cboGrpNo.Text) * 2 + 1
        End If
        CheckAddr = True
    End Function

    Private Sub btnBrightnessAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrightnessAdd.Click
        ' The Maximum guard means that a click at the top still resends the current level rather
        ' than raising an out-of-range error.
        If tbBrightness.Value < tbBrightness.Maximum Then tbBrightness.Value += 1
        lblBrightness.Text = CByte(tbBrightness.Value / 10 * 100) & "%"
        Dim mAddr As Byte
        If CurStu.DevStatus = eDevStatus.disConnected Then
            gMsgErr("Connection disconnected", "Message")
            Exit Sub
        End If
        If Not CheckAddr(mAddr) Then Exit Sub
        DaLiCommandExe(mAddr, CByte(tbBrightness.Value / 10 * 254), eDaLiCmdType.Brightness_value)
    End Sub

    Private Sub btnBrightnessReduce_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrightnessReduce.Click
        If tbBrightness.Value > tbBrightness.Minimum Then tbBrightness.Value -= 1
        lblBrightness.Text = CByte(tbBrightness.Value / 10 * 100) & "%"
        Dim mAddr As Byte
        If CurStu.DevStatus = eDevStatus.disConnected Then
            gMsgErr("Connection disconnected", "Message")
            Exit Sub
        End If
        If Not CheckAddr(mAddr) Then Exit Sub
        DaLiCommandExe(mAddr, CByte(tbBrightness.Value / 10 * 254), eDaLiCmdType.Brightness_value)
    End Sub

    Private Sub btnDownloadGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDownloadGroup.Click
        If CurStu.DevStatus = eDevStatus.disConnected Then
            gMsgErr("Connection disconnected", "Message")
            Exit Sub
        End If
        If dgDevice.CurrentRow Is Nothing Then
            gMsgErr("Please select the record in the device list box on the left.", "Message")
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        ' Index 0 starts the group sequence at group 0. Only that group is sent here, by
        ' AddGroupPro.
        CurStu.Index = 0
        CurStu.ExeCount = 0
        ' The selected row's address goes into CurStu.addr_, which AddGroupPro uses as the target.
        CurStu.addr_ = dgDevice.Rows(dgDevice.CurrentRow.Index).Cells(eDevCol.Addr_).Value
        AddGroupPro()
    End Sub

    ''' <summary>
    ''' The name match is case-insensitive and looks only at direct children of panGroup. The result
    ''' is Nothing when no child matches.
    ''' </summary>
    Private Function getGroupCtlByName(ByVal mName As String) As Control
        getGroupCtlByName = Nothing
        For Each obj As Control In panGroup.Controls
            If obj.Name.ToLower = mName.ToLower Then
                getGroupCtlByName = obj
                Exit For
            End If
        Next
    End Function

    Private Sub AddGroupPro()
        ' The checkbox is found by name, so CurStu.Index picks ckbGroup0 to ckbGroup15. Past 15
        ' the lookup returns Nothing and the sub returns without sending, which ends the sequence.
        Dim mCkb As CheckBox = CType(getGroupCtlByName("ckbGroup" & CurStu.Index), CheckBox)
        If mCkb Is Nothing Then Exit Sub
        If mCkb.Checked = True Then
            ' The checkbox state decides between adding and removing the device for group
            ' CurStu.Index, so every group is written explicitly, whether it is ticked or not.
            DaLiCommandExe(CurStu.addr_, eDaLiCmd.AddGroup_, eDaLiCmdType.DaLi_Command, , True, CurStu.Index)
        Else
            DaLiCommandExe(CurStu.addr_, eDaLiCmd.DelGroup_, eDaLiCmdType.DaLi_Command, , True, CurStu.Index)
        End If

    End Sub

    Private Sub btnReadGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReadGroup.Click
        If CurStu.DevStatus = eDevStatus.disConnected Then
            gMsgErr("Connection disconnected", "Message")
            Exit Sub
        End If
        If dgDevice.CurrentRow Is Nothing Then
            gMsgErr("Please select the record in the device list box on the left.", "Message")
            Exit Sub
        End If
        ' The checkboxes are cleared first, so bits left from an earlier device do not remain if
        ' the read fails or returns only part of the data.
        ClearGroupValue()
        Me.Cursor = Cursors.WaitCursor
        CurStu.Index = 0
        CurStu.addr_ = dgDevice.Rows(dgDevice.CurrentRow.Index).Cells(eDevCol.Addr_).Value
        DaLiCommandExe(CurStu.addr_, eDaLiCmd.GetGroup0_7, eDaLiCmdType.DaLi_Command, True)
    End Sub

    Private Sub ScanGroup0_7()
        ' This passes CurStu.Index, not addr_, as the address. During a refresh, Index counts
        ' through device addresses starting at 0.
        DaLiCommandExe(CurStu.Index, eDaLiCmd.GetGroup0_7, eDaLiCmdType.DaLi_Command, True, True)
    End Sub

    Private Sub ScanGroup8_15()
        DaLiCommandExe(CurStu.Index, eDaLiCmd.GetGroup8_15, eDaLiCmdType.DaLi_Command, True, True)
    End Sub

    Private Sub showGroupMsg(ByVal mGroupNo As Byte, ByVal mType0to7 As Boolean)
        If mType0to7 Then
            ' Each bit is masked and divided by itself to give 0 or 1, which is then converted to
            ' a Boolean. For example, mGroupNo = &H05 ticks groups 0 and 2 here, or groups 8 and
            ' 10 in the other branch.
            ckbGroup0.Checked = CInt(mGroupNo And &H1) \ &H1
            ckbGroup1.Checked = CInt(mGroupNo And &H2) \ &H2
            ckbGroup2.Checked = CInt(mGroupNo And &H4) \ &H4
            ckbGroup3.Checked = CInt(mGroupNo And &H8) \ &H8
            ckbGroup4.Checked = CInt(mGroupNo And &H10) \ &H10
            ckbGroup5.Checked = CInt(mGroupNo And &H20) \ &H20
            ckbGroup6.Checked = CInt(mGroupNo And &H40) \ &H40
            ckbGroup7.Checked = CInt(mGroupNo And &H80) \ &H80
        Else
            ckbGroup8.Checked = CInt(mGroupNo And &H1) \ &H1
            ckbGroup9.Checked = CInt(mGroupNo And &H2) \ &H2
            ckbGroup10.Checked = CInt(mGroupNo And &H4) \ &H4
            ckbGroup11.Checked = CInt(mGroupNo And &H8) \ &H8
            ckbGroup12.Checked = CInt(mGroupNo And &H10) \ &H10
            ckbGroup13.Checked = CInt(mGroupNo And &H20) \ &H20
            ckbGroup14.Checked = CInt(mGroupNo And &H40) \ &H40
            ckbGroup15.Checked = CInt(mGroupNo And &H80) \ &H80
        End If
    End Sub

    Private Sub ClearGroupValue()
        ckbGroup0.Checked = False
        ckbGroup1.Checked = False
        ckbGroup2.Checked = False
        ckbGroup3.Checked = False
        ckbGroup4.Checked = False
        ckbGroup5.Checked = False
        ckbGroup6.Checked = False
        ckbGroup7.Checked = False
        ckbGroup8.Checked = False
        ckbGroup9.Checked = False
        ckbGroup10.Checked = False
        ckbGroup11.Checked = False
        ckbGroup12.Checked = False
        ckbGroup13.Checked = False
        ckbGroup14.Checked = False
        ckbGroup15.Checked = False
    End Sub

    Private Sub btnRefreshGroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefreshGroup.Click
        If CurStu.DevStatus = eDevStatus.disConnected Then
            gMsgErr("Connection disconnected", "Message")
            Exit Sub
        End If
        dgGroup.Rows.Clear()
        Me.Cursor = Cursors.WaitCursor
        ' Index and addr_ both start at 0, and the old records are cleared so that a second
        ' refresh does not show devices twice.
        CurStu.Index = 0
        CurStu.addr_ = 0
        If pRecCllt IsNot Nothing Then pRecCllt.Clear()
        ScanGroup0_7()
    End Sub

    Private Sub AddDeviceRec(ByRef mRec As DeviceRecCls)
        ' The collection is created on first use, so pRecCllt can be Nothing until a record has
        ' been added.
        If pRecCllt Is Nothing Then
            pRecCllt = New Collection
        End If
        pRecCllt.Add(mRec)
    End Sub

    Private Sub AddDeviceRec(ByVal mAddr As Byte, ByVal mGroup0_7 As Byte, ByVal mgroup8_15 As Byte)
        If pRecCllt Is Nothing Then
            pRecCllt = New Collection
        End If
        Dim mRec As New DeviceRecCls
        mRec.Addr_ = mAddr
        mRec.Group_0_7 = mGroup0_7
        mRec.Group_8_15 = mgroup8_15
        pRecCllt.Add(mRec)
    End Sub

    ''' <summary>
    ''' Returns the comma-separated addresses of the stored devices whose 16-bit group mask includes
    ''' mGroupNo. The result is an empty string for a group above 15, for an empty store, or when no
    ''' device matches.
    ''' </summary>
    Private Function getDeviceListByGroup(ByVal mGroupNo As Byte) As String
        getDeviceListByGroup = ""
        Dim mDeviceList As String = ""
        Dim mMaxGroupBit As Integer
        Dim mGroup As Integer = 0
        If mGroupNo > 15 Then
            getDeviceListByGroup = ""
            Exit Function
        End If
        ' Math.Pow returns a Double, which is exact for exponents 0-15, so mMaxGroupBit is the
        ' single bit for the group. Group 10 gives 1024.
        mMaxGroupBit = Math.Pow(2, mGroupNo)
        If pRecCllt Is Nothing Then
            getDeviceListByGroup = ""
            Exit Function
        End If
        For Each mRec As DeviceRecCls In pRecCllt
            ' The two bytes are joined as low and high byte. Group_0_7 = 1 and Group_8_15 = 4 give
            ' 1 + 4*256 = 1025, and 1025 And 1024 is greater than 0, so this device counts for
            ' group 10.
            mGroup = mRec.Group_0_7 + mRec.Group_8_15 * 256
            If (mGroup And mMaxGroupBit) > 0 Then
                ' The empty first branch prevents a leading comma, so the addresses 3 and 7
                ' produce "3,7".
                mDeviceList = IIf(mDeviceList = "", "", mDeviceList & ",") & mRec.Addr_
            End If
        Next
        Return mDeviceList
    End Function

    Private Sub showGroupList()
        dgGroup.Rows.Clear()
        Dim mLastRowIndex As Byte
        Dim mDevList As String = ""
        Dim i As Byte
        ' Turning off the new-row placeholder makes Rows.Count - 1 the row just added. Otherwise
        ' the placeholder would be the last row.
        dgGroup.AllowUserToAddRows = False
        For i = 0 To 15
            mDevList = getDeviceListByGroup(i)
            dgGroup.Rows.Add()
            mLastRowIndex = dgGroup.Rows.Count
            dgGroup.Rows(mLastRowIndex - 1).Cells(eGroupCol.GroupNo_).Value = "Group " & i
            dgGroup.Rows(mLastRowIndex - 1).Cells(eGroupCol.DeviceList_).Value = mDevList
        Next
    End Sub

    Private Sub traScene0_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles traScene0.Scroll, traScene1.Scroll, traScene10.Scroll, traScene11.Scroll, traScene12.Scroll, traScene13.Scroll, traScene14.Scroll, traScene15.Scroll, traScene2.Scroll, traScene3.Scroll, traScene4.Scroll, traScene5.Scroll, traScene6.Scroll, traScene7.Scroll, traScene8.Scroll, traScene9.Scroll
        Dim mTrackbar = CType(sender, TrackBar)
        Dim mTxtBox As TextBox
        Dim mIndex As String = mTrackbar.Name.Replace("traScene", "")
        mTxtBox = CType(getCtrlByName("txtScene" & mIndex, PanScene), TextBox)
        If mTxtBox IsNot Nothing Then
            ' Trackbar steps 0-15 are shown as a percentage: 8 gives 8/15*100 = 53.3, which
            ' becomes 53. Setting Text raises TextChanged below, which maps 53 back to 7.95 and
            ' then to 8, so the round trip keeps the position.
            mTxtBox.Text = CInt(mTrackbar.Value / 15 * 100)
        End If
    End Sub

    ''' <summary>
    ''' The match is case-insensitive and looks only at the immediate children of mParent. Nothing
    ''' is returned when no name matches.
    ''' </summary>
    Private Function getCtrlByName(ByVal mName As String, ByRef mParent As Control) As Control
        getCtrlByName = Nothing
        For Each obj As Control In mParent.Controls
            If obj.Name.ToLower = mName.ToLower Then
                getCtrlByName = obj
                Exit For
            End If
        Next
    End Function

    Private Sub txtScene0_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtScene0.TextChanged, txtScene1.TextChanged, txtScene10.TextChanged, txtScene11.TextChanged, txtScene12.TextChanged, txtScene13.TextChanged, txtScene14.TextChanged, txtScene15.TextChanged, txtScene2.TextChanged, txtScene3.TextChanged, txtScene4.TextChanged, txtScene5.TextChanged, txtScene6.TextChanged, txtScene7.TextChanged, txtScene8.TextChanged, txtScene9.TextChanged
        Dim mTxtBox = CType(sender, TextBox)
        ' Replacing an empty box with "0" raises TextChanged once more, nested inside this call.
        ' The outer call then continues with "0".
        If mTxtBox.Text = "" Then mTxtBox.Text = "0"
        If Not IsNumeric(mTxtBox.Text) Then
            gMsgErr("Invalid Number!", "Message")
            mTxtBox.Focus()
            Exit Sub
        End If
        Dim mVal As Integer = mTxtBox.Text
        If mVal > 100 Or mVal < 0 Then
            gMsgErr("Invalid Number!", "Message")
            mTxtBox.Focus()
            Exit Sub
        End If
        Dim mTrackBar As TrackBar
        Dim mIndex As String = mTxtBox.Name.Replace("txtScene", "")
        mTrackBar = CType(getCtrlByName("traScene" & mIndex, PanScene), TrackBar)
        If Not mTrackBar Is Nothing Then
            ' Percent is mapped back to steps, and the implicit Integer conversion uses banker's
            ' rounding. So 50 gives 7.5, which becomes 8, and 30 gives 4.5, which becomes 4.
            mTrackBar.Value = mTxtBox.Text / 100 * 15
        End If
    End Sub

    ''' <summary>
    ''' Only txtScene0 is wired to this handler. Setting Cancel keeps focus in the box until the
    ''' value is a number from 0 to 100, while an empty box is let through.
    ''' </summary>
    Private Sub txtScene0_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtScene0.Validating
        Dim mTxtBox = CType(sender, TextBox)
        If mTxtBox.Text = "" Then Exit Sub
        If Not IsNumeric(mTxtBox.Text) Then
            gMsgErr("Invalid Number!", "Message")
            e.Cancel = True
            Exit Sub
        End If
        Dim mVal As Integer = mTxtBox.Text
        If mVal > 100 Or mVal < 0 Then
            gMsgErr("Invalid Number!", "Message")
            e.Cancel = True
            Exit Sub
        End If
    End Sub

    Private Sub chkSelAllScene_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSelAllScene.CheckedChanged
        Dim mCheckbox As CheckBox
        Dim i As Byte = 0
        While i <= 15
            ' The checkboxes are found by name, chkScene0 to chkScene15. Any that are missing from
            ' PanScene are skipped.
            mCheckbox = CType(getCtrlByName("chkScene" & i, PanScene), CheckBox)
            If mCheckbox IsNot Nothing Then
                mCheckbox.Checked = chkSelAllScene.Checked
            End If
            i += 1
        End While
    End Sub

    Private Sub rdbUnicastScene_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbUnicastScene.CheckedChanged
        If Not rdbUnicastScene.Checked Then
            Exit Sub
        End If
        cboGroupScene.Enabled = False
        cboUnicastAddrScene.Enabled = True
    End Sub

    Private Sub rdbMultcastScene_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbMultcastScene.CheckedChanged
        If Not rdbMultcastScene.Checked Then
            Exit Sub
        End If
        cboGroupScene.Enabled = True
        cboUnicastAddrScene.Enabled = False
    End Sub

    Private Sub radBroadcastScene_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radBroadcastScene.CheckedChanged
        If Not radBroadcastScene.Enabled Then
            Exit Sub
        End If
        cboGroupScene.Enabled = False
        cboUnicastAddrScene.Enabled = False
    End Sub

    Private Sub btnSceneUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSceneUpdate.Click
        If CurStu.DevStatus = eDevStatus.disConnected Then
            gMsgErr("Connection disconnected", "Message")
            Exit Sub
        End If
        If dgDevice.CurrentRow Is Nothing Then
            gMsgErr("Please select the record in the device list box on the left", "Message")
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        CurStu.ExeCount = 0
        CurStu.Index = 0
        ' cmdFinal is set to cst_ScanMax for this job, and Index 0 starts with scene 0.
        CurStu.cmdFinal = cst_ScanMax
        CurStu.addr_ = dgDevice.Rows(dgDevice.CurrentRow.Index).Cells(eDevCol.Addr_).Value
        scanSceneUpdate()
    End Sub

    ''' <summary>
    ''' Performs one step of the scene write for scene CurStu.Index. A checked scene has its level
    ''' sent with SaveToDTR_Addr, an unchecked scene is deleted with DelScene_, and once Index
    ''' passes 15 the cursor is restored and OK is shown.
    ''' </summary>
    Private Sub scanSceneUpdate()
        Dim mTrackbar As TrackBar
        Dim mValue As Byte = 0
        Dim mCkbScene As CheckBox
        Dim mSetSceneVal As Boolean = False
        Dim mIndex As Byte = 0
        mIndex = CurStu.Index
        mCkbScene = CType(getCtrlByName("chkScene" & mIndex, PanScene), CheckBox)
        ' cmdTop is cleared on every step, before either command is sent.
        CurStu.cmdTop = 0
        If CurStu.Index <= 15 Then
            If mCkbScene.Checked Then
                mTrackbar = CType(getCtrlByName("traScene" & mIndex, PanScene), TrackBar)
                ' Trackbar steps are scaled to 0-254 and forced even. Step 8 gives 135.47, which
                ' becomes 135 and then 134. Step 15 gives 254, which is already even.
                mValue = mTrackbar.Value / 15 * 254
                If mValue Mod 2 = 1 Then mValue -= 1
                ' The value sent is also kept in CurStu.DTR_.
                CurStu.DTR_ = mValue
                DaLiCommandSpecialExe(eDaLiSpecialCmdAddr.SaveToDTR_Addr, mValue, eDaLiCmdType.Brightness_value)
            Else
                ' ExeCount is reset only on the delete path; the DTR path leaves it unchanged.
                CurStu.ExeCount = 0
                DaLiCommandExe(CurStu.addr_, eDaLiCmd.DelScene_, eDaLiCmdType.DaLi_Command, , True, mIndex)
            End If
        Else
            Me.Cursor = Cursors.Default
            gMsgOK("OK", "Message")
        End If

    End Sub

    Private Sub scanSceneRead()
        Dim mCkbScene As CheckBox
        Dim mSceneNo As Byte
        Dim mSetSceneVal As Boolean = False
        mCkbScene = CType(getCtrlByName("chkScene" & mSceneNo, PanScene), CheckBox)
        ' Each step reads scene CurStu.Index from device addr_, up to scene 15. After that the
        ' cursor is restored and OK is shown.
        If CurStu.Index <= 15 Then
            CurStu.ExeCount = 0
            DaLiCommandExe(CurStu.addr_, eDaLiCmd.GetScene_, eDaLiCmdType.DaLi_Command, True, True, CurStu.Index)
        Else
            Me.Cursor = Cursors.Default
            gMsgOK("OK", "Message")
        End If


    End Sub

    Private Sub btnSceneRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSceneRead.Click
        If CurStu.DevStatus = eDevStatus.disConnected Then
            gMsgErr("Connection disconnected", "Message")
            Exit Sub
        End If
        If dgDevice.CurrentRow Is Nothing Then
            gMsgErr("Please select the record in the device list box on the left", "Message")
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        CurStu.ExeCount = 0
        CurStu.Index = 0
        ' The job starts from scene 0 of the selected device, with cmdFinal set to GetScene_.
        CurStu.cmdFinal = eDaLiCmd.GetScene_
        CurStu.addr_ = dgDevice.Rows(dgDevice.CurrentRow.Index).Cells(eDevCol.Addr_).Value
        scanSceneRead()
    End Sub

    Private Sub btnSceneTest0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSceneTest0.Click, btnSceneTest1.Click, btnSceneTest10.Click, btnSceneTest11.Click, btnSceneTest12.Click, btnSceneTest13.Click, btnSceneTest14.Click, btnSceneTest15.Click, btnSceneTest2.Click, btnSceneTest3.Click, btnSceneTest4.Click, btnSceneTest5.Click, btnSceneTest6.Click, btnSceneTest7.Click, btnSceneTest8.Click, btnSceneTest9.Click
        If CurStu.DevStatus = eDevStatus.disConnected Then
            gMsgErr("Connection disconnected", "Message")
            Exit Sub
        End If
        Dim mAddr As Byte
        ' The same address rules as CheckAddr are applied, but to the scene panel's own radio
        ' buttons and combo boxes.
        If rdbUnicastScene.Checked Then
            If cboUnicastAddrScene.SelectedIndex = -1 Then
                gMsgErr("Select the 'Unicast(Addr)' please!", "Message")
                Exit Sub
            End If
            If Not IsNumeric(cboUnicastAddrScene.Text) Then
                gMsgErr("Invalid Unicase(Addr)", "Message")
                Exit Sub
            End If
            Dim mVal As Integer = cboUnicastAddrScene.Text
            If mVal > 63 Or mVal < 0 Then
                gMsgErr("Invalid Unicase(Addr)[0-63]", "Message")
                Exit Sub
            End If
            mAddr = cboUnicastAddrScene.Text
        ElseIf radBroadcastScene.Checked Then
            mAddr = 255
        ElseIf rdbMultcastScene.Checked Then
            If cboGroupScene.SelectedIndex = -1 Then
                gMsgErr("Select the 'Multcast(Group No.)' please!", "Message")
                Exit Sub
            End If
            If Not IsNumeric(cboGroupScene.Text) Then
                gMsgErr("Invalid Multcast(Group No.)[0-15]", "Message")
                Exit Sub
            End If
            Dim mVal As Integer = cboGroupScene.Text
            If mVal > 15 Or mVal < 0 Then
                gMsgErr("Invalid Multcast(Group No.)[0-15]", "Message")
                Exit Sub
            End If
            ' Group g gives 128 + 2g + 1. Group 0 gives 129.
            mAddr = 128 + CByte(cboGroupScene.Text) * 2 + 1
        End If
        Dim mBtn As Button = CType(sender, Button)
        ' The scene number comes from the button caption with "Scene" removed. A caption of
        ' "Scene12" recalls scene 12.
        Dim mSceneNo As Byte = CByte(mBtn.Text.Replace("Scene", ""))
        DaLiCommandExe(mAddr, eDaLiCmd.useScene_, eDaLiCmdType.DaLi_Command, , , mSceneNo)
    End Sub

    ''' <summary>
    ''' Tests bit index of mStatus. When mYesNo is True a set bit reads "Yes", and when it is False
    ''' a set bit reads "No". Any index above 7 gives an empty string. For example, mStatus &amp;H06
    ''' with index 1 gives 2 And 6 = 2, which is greater than 0, so the result is "Yes".
    ''' </summary>
    Private Function getStatusUniDesc(ByVal mStatus As Byte, ByVal index As Byte, ByVal mYesNo As Boolean) As String
        If index > 7 Then
            getStatusUniDesc = ""
            Exit Function
        End If
        If (mStatus And Math.Pow(2, index)) > 0 Then
            getStatusUniDesc = IIf(mYesNo, "Yes", "No")
        Else
            getStatusUniDesc = IIf(mYesNo, "No", "Yes")
        End If
    End Function

    Private Function statusSimple(ByVal mStatus As Byte) As String
        statusSimple = ""
        ' The fault bit (&H02) is checked before the on bit (&H04), so &H06 reports "Lamp Fault"
        ' rather than "On".
        If (mStatus And &H2) > 0 Then
            statusSimple = "Lamp Fault"
            Exit Function
        End If
        If (mStatus And &H4) > 0 Then
            statusSimple = "On"
        Else
            statusSimple = "Off"
        End If
    End Function

    Private Sub showStatus(ByVal mVal As Byte)
        ' Bits 0 and 4 are shown with inverted wording, so a set bit reads "No". The other six
        ' bits read "Yes" when set.
        lblStatus0.Text = getStatusUniDesc(mVal, 0, False)
        lblStatus1.Text = getStatusUniDesc(mVal, 1, True)
        lblStatus2.Text = getStatusUniDesc(mVal, 2, True)
        lblStatus3.Text = getStatusUniDesc(mVal, 3, True)
        lblStatus4.Text = getStatusUniDesc(mVal, 4, False)
        lblStatus5.Text = getStatusUniDesc(mVal, 5, True)
        lblStatus6.Text = getStatusUniDesc(mVal, 6, True)
        lblStatus7.Text = getStatusUniDesc(mVal, 7, True)
    End Sub

End Class
