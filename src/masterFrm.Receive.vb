' Decodes one reply frame from the USB DALI interface and moves whichever multi-step command
' sequence is running on the form to its next step. All handlers share the CurStu state: CurrCmd
' picks the handler, cmdFinal records the goal of the sequence, ExeCount counts repeats of the
' current step, and DaliIsReturn/DaliReturn hold the device's answer. Each handler either sends
' the next command, so its reply comes back here, or ends the sequence with a message and resets
' the UI. The sequences handled here are connecting, reading and writing device settings, scene
' and group reads and writes, address scans, and the random-address search that programs new short
' addresses.
Imports System.Threading

Partial Public Class masterFrm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Entry point for one raw reply, where byte 1 of mByte is the frame's type tag. A frame that
    ''' is too short or fails isCmdDaliIntegrity is only shown through showUsbErrData. For such a
    ''' frame no sequence advances and CurStu is left as it was, including its busy status.
    ''' </summary>
    Private Sub ReceivByteArray(ByRef mByte() As Byte)
        '<回传数组处理>
        Dim msg_ As String = "", ib As Integer
        Err.Clear()
        msg_ = ""
        Dim pIdxTmp As Byte = 3
        If UBound(mByte) >= 1 AndAlso mByte(1) = 221 Then pIdxTmp = 2
        ' A UBound below 2 means the frame has fewer than three bytes, which is too short for any
        ' branch below.
        If UBound(mByte) < 2 Then
            showUsbErrData(mByte)
        ElseIf Not isCmdDaliIntegrity(mByte) Then '判断数据完整性
            showUsbErrData(mByte)
        Else
            ' Frames with a tag other than 204, 225 or 226 are passed whole to DaLiReturn. Only
            ' these three tags are completed in this method.
            If mByte(1) <> 204 And mByte(1) <> 225 And mByte(1) <> 226 Then '反馈信息
                DaLiReturn(mByte)
            Else
                ' The command slot is marked free and the wait is ended before any handler runs.
                ' Almost every handler below sends the next command right away and needs the
                ' interface to be idle when it does.
                CurStu.CmdStaus = eCmdStatus.Free
                WaitEnd()
                If mByte(1) = 225 Then
                    ' Bytes 2-5 and 6-9 are read as big-endian 32-bit counts. For example, bytes
                    ' 0,0,1,2 give 1*256+2 = 258. CLng widens each byte before it is multiplied,
                    ' so a top byte of 255 times &H1000000 cannot overflow an Integer.
                    Dim mPackageID As Long = CLng(mByte(2)) * &H1000000 + CLng(mByte(3)) * &H10000 + CLng(mByte(4)) * &H100 + mByte(5)
                    Dim mFrameNumb As Long = CLng(mByte(6)) * &H1000000 + CLng(mByte(7)) * &H10000 + CLng(mByte(8)) * &H100 + mByte(9)
                    ' Tags 225 and 226 only report to the user and then return, so neither the
                    ' special-command sequences nor the read chains move on.
                    gMsgOK("Package:" & mPackageID & ",Frame:" & mFrameNumb, "Message")
                    Exit Sub
                ElseIf mByte(1) = 226 Then
                    gMsgOK("clear OK", "Message")
                    Exit Sub
                End If
                ' When isSpecialCmd is set, CurrCmd is an eDaLiSpecialCmdAddr step of the
                ' addressing state machine. Otherwise it is an ordinary eDaLiCmd.
                If CurStu.isSpecialCmd Then
                    Select Case CurStu.CurrCmd
                        ' Every branch reads DTR back from the device. The scan branch and the
                        ' fallback branch clear ExeCount first, so the GetDTR_value handler starts
                        ' from zero.
                        Case eDaLiSpecialCmdAddr.SaveToDTR_Addr
                            '初始化结果，发送给当前设备读取 初始话后的状态：即27power on status
                            Select Case CurStu.cmdFinal
                                Case eDaLiCmd.UpdateDTR_asAddr
                                    '新地址下发起读取状态
                                    DaLiCommandExe(txtDeviceShortAddr.Tag, eDaLiCmd.GetDTR_value, eDaLiCmdType.DaLi_Command, True, False, 0)
                                Case cst_ScanMax
                                    '扫描时，由于设备响应地址可能不是正常（1-63），可能为随机数，此时需要控制当前number的长度限制在预定值内
                                    '之后再重新发起命令
                                    CurStu.ExeCount = 0
                                    DaLiCommandExe(CurStu.addr_, eDaLiCmd.GetDTR_value, eDaLiCmdType.DaLi_Command, True, False, 0)
                                Case Else
                                    CurStu.ExeCount = 0 '扫描时如果失败、则重置前重试初始话命令
                                    DaLiCommandExe(CurStu.addr_, eDaLiCmd.GetDTR_value, eDaLiCmdType.DaLi_Command, True, False, 0)
                            End Select

                        ' After a VerifyShortAddr reply, cmdFinal shows which of three things the
                        ' query was for: a check after programming (Compare_), one probe of an
                        ' address scan, or a check of the target address before an address change.
                        Case eDaLiSpecialCmdAddr.VerifyShortAddr '分配新地址,DTR_value
                            Select Case CurStu.cmdFinal
                                Case eDaLiSpecialCmdAddr.Compare_ '存储，
                                    ' A reply of 255 confirms that a device answers at
                                    ' pProgramAddr. The device is then listed and the counter
                                    ' moves to the next number. Without that reply the address is
                                    ' neither counted nor advanced. In both cases the device is
                                    ' then withdrawn from the search.
                                    If CurStu.DaliIsReturn And CurStu.DaliReturn = 255 Then
                                        pAssignCount = pAssignCount + 1
                                        lblAssignCount.Text = "Assigned:" & pAssignCount
                                        addDevice(pProgramAddr, "", "", "", False)
                                        If Not lblAssignCount.Visible Then lblAssignCount.Visible = True
                                        pProgramAddr = pProgramAddr + 1 '地址对应一个灯的UID（随机数）
                                    End If
                                    CurStu.ExeCount = 0
                                    Dali_WithDraw()
                                Case Else
                                    ' Each address in the scan gets up to three unanswered queries
                                    ' (pCurFindIndex 0, 1, 2) before pCurAddrIndex moves on. Any
                                    ' answer adds the device and moves on at once. For example: no
                                    ' reply, no reply, then a reply adds the address and resets
                                    ' pCurFindIndex to 0.
                                    If CurStu.isScan Then
                                        '检测已添加的地址：扫描地址时只有已分配的地址才会响应
                                        If CurStu.DaliIsReturn Then
                                            addDevice(pCurAddrIndex, "", "", "", False)
                                            pCurAddrIndex = pCurAddrIndex + 1
                                            pCurFindIndex = 0
                                        Else
                                            If pCurFindIndex < 2 Then
                                                pCurFindIndex = pCurFindIndex + 1
                                            Else
                                                pCurAddrIndex = pCurAddrIndex + 1
                                                pCurFindIndex = 0
                                            End If

                                        End If
                                        scanDeviceAddr()

                                    ElseIf CurStu.cmdFinal = eDaLiCmd.UpdateDTR_asAddr Then
                                        ' Before an address is changed, the target address is
                                        ' probed. Any answer means another device already holds
                                        ' it, so the change is refused. Silence lets
                                        ' Dali_UpdateAddrPro move the device from addr_ to DTR_.
                                        If CurStu.DaliIsReturn Then
                                            gMsgErr("The address '" & CurStu.DTR_ & "' already exists", "Message")
                                        Else
                                            Dali_UpdateAddrPro(CurStu.addr_, CurStu.DTR_)
                                        End If
                                    End If
                            End Select

                        ' Initialise is sent twice. The first reply (ExeCount 0) triggers the
                        ' repeat, and the second reply clears the counter for the next step before
                        ' moving on.
                        Case eDaLiSpecialCmdAddr.Initialise_
                            If CurStu.ExeCount = 0 Then
                                CurStu.ExeCount = CurStu.ExeCount + 1
                                Dali_Initialise(CurStu.addr_)
                            Else
                                CurStu.ExeCount = 0
                                ' cmdFinal VerifyShortAddr means this sequence began as an address scan. Any
                                ' other value continues into the random-address search.
                                If CurStu.cmdFinal = eDaLiSpecialCmdAddr.VerifyShortAddr Then

                                    ScanDeviceAddrPro()
                                Else
                                    Dali_Random()
                                End If
                            End If

                        ' Randomise is also sent twice. Only its second reply starts the search,
                        ' which begins by loading the high part of pCurSearchAddr2.
                        Case eDaLiSpecialCmdAddr.Randomise_
                            If CurStu.ExeCount = 0 Then
                                CurStu.ExeCount = CurStu.ExeCount + 1
                                Dali_Random()
                            Else
                                CurStu.ExeCount = 0
                                Dali_SearchAddrH(pCurSearchAddr2)
                            End If

                        ' Cancel_ is checked here and again at Compare_. In both places it ends
                        ' the search through Dali_Terminate.
                        Case eDaLiSpecialCmdAddr.SearchAddrH
                            If CurStu.Cancel_ Then
                                CurStu.ExeCount = 0
                                Dali_Terminate()
                            Else

                                ' A negative ExeCount counts extra sends of the same search step.
                                ' Each reply adds one and resends until the count reaches zero,
                                ' and then the next part is sent. The H, M and L steps chain in
                                ' that order to load the full search value before Dali_Compare.
                                If CurStu.ExeCount < 0 Then
                                    CurStu.ExeCount = CurStu.ExeCount + 1
                                    Dali_SearchAddrH(pCurSearchAddr2)
                                    Exit Sub
                                End If
                                CurStu.ExeCount = 0
                                Dali_SearchAddrM(pCurSearchAddr2)
                            End If
                        Case eDaLiSpecialCmdAddr.SearchAddrM
                            ' This step uses the same negative-count repeat as SearchAddrH, and
                            ' the low part follows.
                            If CurStu.ExeCount < 0 Then
                                CurStu.ExeCount = CurStu.ExeCount + 1
                                Dali_SearchAddrM(pCurSearchAddr2)
                                Exit Sub
                            End If
                            CurStu.ExeCount = 0
                            Dali_SearchAddrL(pCurSearchAddr2)
                        Case eDaLiSpecialCmdAddr.SearchAddrL
                            ' This step uses the same repeat rule. Once the low part is loaded,
                            ' Dali_Compare asks the devices about the full value.
                            If CurStu.ExeCount < 0 Then
                                CurStu.ExeCount = CurStu.ExeCount + 1
                                Dali_SearchAddrL(pCurSearchAddr2)
                                Exit Sub
                            End If
                            CurStu.ExeCount = 0
                            CurStu.ExeCount = 0
                            Dali_Compare()
                        ' In the search, pCurSearchAddr1 acts as the lower bound and
                        ' pCurSearchAddr3 as the upper bound. pCurSearchAddr2 is the probe value
                        ' loaded by the H/M/L steps, and CaclSearchRandom recomputes it after each
                        ' bound changes.
                        Case eDaLiSpecialCmdAddr.Compare_
                            If CurStu.Cancel_ Then
                                CurStu.ExeCount = 0
                                Dali_Terminate()
                            Else
                                ' An unanswered compare is retried up to twice more, at ExeCount 0
                                ' and 1, so a third silence counts as no match. Any reply stops
                                ' the retries whatever the count.
                                If (CurStu.ExeCount < 2) And Not CurStu.DaliIsReturn Then '连接2次均无反馈时认为
                                    CurStu.ExeCount = CurStu.ExeCount + 1
                                    Dali_Compare()
                                Else
                                    CurStu.ExeCount = 0
                                    ' If a match comes back and the lower bound has already
                                    ' reached the probe, only one value is left. A free short
                                    ' address is then looked up and programmed, and if getFreeAddr
                                    ' returns False the search ends. In all other match cases the
                                    ' probe is recomputed with -1 and the search runs again.
                                    If CurStu.DaliIsReturn And CurStu.DaliReturn = 255 Then '00808080存在
                                        '如果连续几次搜索命令均无反馈，认为剩余的random comare反馈为yes
                                        If pCurSearchAddr1 >= pCurSearchAddr2 Then
                                            If getFreeAddr(pProgramAddr) Then
                                                CurStu.ExeCount = 0
                                                Dali_ProgramAddr(pProgramAddr)

                                            Else
                                                CurStu.ExeCount = 0
                                                Dali_Terminate()
                                            End If
                                        Else

                                            CaclSearchRandom(-1)
                                            Dali_SearchAddrH(pCurSearchAddr2)
                                        End If
                                    Else
                                        ' On no match the lower bound moves past the probe. For
                                        ' example, an unmatched probe of 1000 makes the lower
                                        ' bound 1001. If the lower bound had already reached the
                                        ' upper bound, the range is used up. At &HFFFFFF the
                                        ' search ends; otherwise it continues from just above the
                                        ' old upper bound up to &HFFFFFF.
                                        If pCurSearchAddr1 >= pCurSearchAddr3 Then
                                            If pCurSearchAddr3 >= &HFFFFFF Then
                                                CurStu.ExeCount = 0

                                                Dali_Terminate()
                                            Else
                                                pCurSearchAddr1 = pCurSearchAddr3 + 1 '继续探索更大的值
                                                pCurSearchAddr3 = &HFFFFFF
                                                CaclSearchRandom(0)
                                                Dali_SearchAddrH(pCurSearchAddr2)
                                            End If
                                        Else
                                            pCurSearchAddr1 = pCurSearchAddr2 + 1
                                            CaclSearchRandom(0)
                                            Dali_SearchAddrH(pCurSearchAddr2)
                                        End If
                                    End If
                                End If
                            End If

                        ' ProgramAddr is sent twice. After that, a VerifyShortAddr query for
                        ' pProgramAddr checks the new short address, and its reply is handled in
                        ' the VerifyShortAddr case above.
                        Case eDaLiSpecialCmdAddr.ProgramAddr_
                            If CurStu.ExeCount = 0 Then
                                CurStu.ExeCount = CurStu.ExeCount + 1
                                Dali_ProgramAddr(pProgramAddr)
                            Else
                                CurStu.ExeCount = 0
                                DaLiCommandSpecialExe(eDaLiSpecialCmdAddr.VerifyShortAddr, pProgramAddr, eDaLiCmdType.DaLi_Command, True, False)
                            End If

                        ' WithDraw is sent twice. After that, while the lower bound is below
                        ' &HFFFFFF and pProgramAddr is below cst_ScanMax, the search restarts over
                        ' the full range 0..&HFFFFFF for the next device. Otherwise the search
                        ' terminates.
                        Case eDaLiSpecialCmdAddr.WithDraw_
                            If CurStu.ExeCount = 0 Then
                                CurStu.ExeCount = CurStu.ExeCount + 1
                                Dali_WithDraw()
                            Else
                                CurStu.ExeCount = 0
                                If pCurSearchAddr1 < &HFFFFFF And pProgramAddr < cst_ScanMax Then
                                    pCurSearchAddr1 = 0
                                    pCurSearchAddr3 = &HFFFFFF
                                    CaclSearchRandom(0)
                                    Dali_SearchAddrH(pCurSearchAddr2)
                                Else
                                    Dali_Terminate()
                                End If
                            End If
                        ' Terminate is also sent twice. If BeginAssign is set, it is cleared and
                        ' Initialise is sent again, so the sequence runs one more time. Otherwise
                        ' the progress UI is hidden. Unless the run was cancelled,
                        ' AssignAddressFrm is told it finished and a scan of all addresses begins.
                        Case eDaLiSpecialCmdAddr.Terminate_Addr
                            If CurStu.ExeCount = 0 Then
                                CurStu.ExeCount = 1
                                Dali_Terminate()
                            Else
                                CurStu.ExeCount = 0
                                If CurStu.BeginAssign Then
                                    '检测新地址下是否已有设备，其是否处于初始态（指向存在的地址），其重新设备需要给其分配地址
                                    CurStu.BeginAssign = False
                                    Dali_Initialise(CurStu.addr_)
                                Else
                                    Me.Cursor = Cursors.Default
                                    TSPB1.Visible = False
                                    lblAssignCount.Visible = False
                                    If Not CurStu.Cancel_ Then
                                        AssignAddressFrm.completePro()
                                        CurStu.AssignAddressType = eAssignType.AllAddr_
                                        beginScanStatus()
                                    End If
                                End If

                            End If
                    End Select
                Else
                    ' Reads with cmdFinal ReadParaSetting form a chain: version, current, power-on, failure,
                    ' fade, min, max, physical min. Each answered read requests the next one, and
                    ' the first unanswered read stops the chain with "Fail".
                    Select Case CurStu.CurrCmd
                        ' When cmdFinal is Null_, the version reply completes the connect
                        ' handshake. The device is marked connected, the controls and status are
                        ' refreshed, and the polling timers and USB reading are switched on.
                        Case eDaLiCmd.GetVersionNumber
                            If CurStu.cmdFinal = eFinalCmd.Null_ Then
                                CurStu.CmdStaus = eCmdStatus.Free
                                CurStu.DevStatus = eDevStatus.Connected
                                SetCtlStu()
                                refreshStatus(True)
                                TimerRead.Enabled = True
                                CurStu.readUsbData = True
                                TimerReadCash.Enabled = True
                                TimContent.Tag = ""
                            ElseIf CurStu.cmdFinal = eFinalCmd.ReadParaSetting Then
                                If CurStu.DaliIsReturn Then
                                    ' Each read in the chain clears its box, repaints it and
                                    ' pauses cst_SendSize milliseconds before showing the new
                                    ' value. This way even an unchanged value visibly refreshes.
                                    ' The next read in the chain is sent after that.
                                    txtEdition.Text = ""
                                    txtEdition.Refresh()
                                    Thread.Sleep(cst_SendSize)
                                    txtEdition.Text = CurStu.DaliReturn
                                    DaLiCommandExe(CurStu.addr_, eDaLiCmd.ValueCurrent_, eDaLiCmdType.DaLi_Command, True, True, 0)

                                Else
                                    ' A missing reply at any point stops the chain, and the later
                                    ' boxes keep their old text.
                                    gMsgErr("Fail", "Message")
                                End If
                            End If
                        Case eDaLiCmd.Reset_dimming
                            ' Reset_dimming is sent once more after the first reply. The second
                            ' reply only reports OK.
                            If CurStu.ExeCount = 0 Then
                                CurStu.ExeCount = CurStu.ExeCount + 1
                                DaLiCommandExe(CurStu.addr_, eDaLiCmd.Reset_dimming, eDaLiCmdType.DaLi_Command, False, False, 0)
                            Else
                                gMsgOK("OK", "Message")
                            End If

                        Case eDaLiCmd.ValueCurrent_
                            If CurStu.cmdFinal = eFinalCmd.ReadParaSetting Then
                                If CurStu.DaliIsReturn Then
                                    txtCurDimValue.Text = ""
                                    txtCurDimValue.Refresh()
                                    Thread.Sleep(cst_SendSize)
                                    ' Levels are shown as a percent of 254, with CByte rounding
                                    ' the result. For example, 127 gives 127/254*100 = 50, and 254
                                    ' gives 100. A reply of 255 gives 100.4, which rounds to 100.
                                    Me.txtCurDimValue.Text = CByte(CurStu.DaliReturn / 254 * 100)
                                    DaLiCommandExe(CurStu.addr_, eDaLiCmd.ValuePowerUp_, eDaLiCmdType.DaLi_Command, True, True, 0)

                                Else
                                    gMsgErr("Fail", "Message")
                                End If
                            End If

                        Case eDaLiCmd.ValuePowerUp_
                            If CurStu.cmdFinal = eFinalCmd.ReadParaSetting Then
                                If CurStu.DaliIsReturn Then
                                    txtPowerOnDimValue.Text = ""
                                    txtPowerOnDimValue.Refresh()
                                    Thread.Sleep(cst_SendSize)
                                    txtPowerOnDimValue.Text = CByte(CurStu.DaliReturn / 254 * 100)
                                    DaLiCommandExe(CurStu.addr_, eDaLiCmd.ValueFailuer_, eDaLiCmdType.DaLi_Command, True, True, 0)
                                Else
                                    gMsgErr("Fail", "Message")
                                End If
                            End If

                        Case eDaLiCmd.ValueFailuer_
                            If CurStu.cmdFinal = eFinalCmd.ReadParaSetting Then
                                If CurStu.DaliIsReturn Then
                                    txtFailedDimValue.Text = ""
                                    txtFailedDimValue.Refresh()
                                    Thread.Sleep(cst_SendSize)
                                    txtFailedDimValue.Text = CByte(CurStu.DaliReturn / 254 * 100)
                                    DaLiCommandExe(CurStu.addr_, eDaLiCmd.FadeTimeRate_, eDaLiCmdType.DaLi_Command, True, True, 0)
                                Else
                                    gMsgErr("Fail", "Message")
                                End If
                            End If

                        Case eDaLiCmd.FadeTimeRate_
                            If CurStu.cmdFinal = eFinalCmd.ReadParaSetting Then
                                If CurStu.DaliIsReturn Then
                                    txtFadeTime.Text = ""
                                    txtFadeRate.Text = ""
                                    txtFadeTime.Refresh()
                                    txtFadeRate.Refresh()
                                    Thread.Sleep(cst_SendSize)
                                    ' The reply holds fade time in its upper four bits and fade
                                    ' rate in its lower four. Each is scaled from 0..15 to a
                                    ' percent. For example, 122 (&H7A) gives a time of 7/15*100 =
                                    ' 46.7, shown as 47, and a rate of 10/15*100 = 66.7, shown as
                                    ' 67.
                                    txtFadeTime.Text = CByte((CurStu.DaliReturn And 240) / 16 / 15 * 100)
                                    txtFadeRate.Text = CByte((CurStu.DaliReturn And 15) / 15 * 100)
                                    DaLiCommandExe(CurStu.addr_, eDaLiCmd.ValueMin_, eDaLiCmdType.DaLi_Command, True, True, 0)
                                Else
                                    gMsgErr("Fail", "Message")
                                End If
                            End If

                        Case eDaLiCmd.ValueMin_
                            If CurStu.cmdFinal = eFinalCmd.ReadParaSetting Then
                                If CurStu.DaliIsReturn Then
                                    txtMinDimValue.Text = ""
                                    txtMinDimValue.Refresh()
                                    Thread.Sleep(cst_SendSize)
                                    txtMinDimValue.Text = CByte(CurStu.DaliReturn / 254 * 100)
                                    DaLiCommandExe(CurStu.addr_, eDaLiCmd.ValueMax_, eDaLiCmdType.DaLi_Command, True, True, 0)
                                Else
                                    gMsgErr("Fail", "Message")
                                End If
                            End If

                        Case eDaLiCmd.ValueMax_
                            If CurStu.cmdFinal = eFinalCmd.ReadParaSetting Then
                                If CurStu.DaliIsReturn Then
                                    txtMaxDimValue.Text = ""
                                    txtMaxDimValue.Refresh()
                                    Thread.Sleep(cst_SendSize)
                                    txtMaxDimValue.Text = CByte(CurStu.DaliReturn / 254 * 100)
                                    DaLiCommandExe(CurStu.addr_, eDaLiCmd.ValuePhyscMin_, eDaLiCmdType.DaLi_Command, True, True, 0)
                                Else
                                    gMsgErr("Fail", "Message")
                                End If
                            End If

                        Case eDaLiCmd.ValuePhyscMin_
                            If CurStu.cmdFinal = eFinalCmd.ReadParaSetting Then
                                If CurStu.DaliIsReturn Then
                                    Me.txtMinPhyscDimValue.Text = ""
                                    txtMinPhyscDimValue.Refresh()
                                    Thread.Sleep(cst_SendSize)
                                    ' Physical minimum is the last read in the chain, so a reply
                                    ' here restores the cursor and reports OK instead of sending
                                    ' another read.
                                    txtMinPhyscDimValue.Text = CByte(CurStu.DaliReturn / 254 * 100)
                                    Me.Cursor = Cursors.Default
                                    gMsgOK("OK", "Message")
                                Else
                                    gMsgErr("Fail", "Message")
                                End If

                            End If

                        ' During a scan, the reply fills the Status_ cell of row pCurRowIndex.
                        ' scanDeviceStatus then moves to the next row whether or not the device
                        ' answered. Outside a scan, the current row and the status view are
                        ' updated.
                        Case eDaLiCmd.GetStatus
                            '只扫描状态
                            If CurStu.isScan Then
                                If CurStu.DaliIsReturn Then
                                    If dgDevice.Rows.Count > 0 Then dgDevice.Rows(pCurRowIndex).Cells(eDevCol.Status_).Value = statusSimple(CurStu.DaliReturn)
                                End If
                                pCurRowIndex = pCurRowIndex + 1
                                pCurFindIndex = 0
                                scanDeviceStatus()
                            Else
                                If CurStu.DaliIsReturn Then
                                    If dgDevice.CurrentRow IsNot Nothing Then dgDevice.Rows(dgDevice.CurrentRow.Index).Cells(eDevCol.Status_).Value = statusSimple(CurStu.DaliReturn) '更新扫描到的状态
                                    showStatus(CurStu.DaliReturn)
                                End If
                            End If

                        Case eDaLiCmd.GetDeviceType
                            ' Device types are filled row by row in the same way. A device that
                            ' does not answer keeps its Type_ cell unchanged and the walk still
                            ' moves on.
                            If CurStu.isScan Then
                                If CurStu.DaliIsReturn Then

                                    If dgDevice.CurrentRow IsNot Nothing Then dgDevice.Rows(pCurRowIndex).Cells(eDevCol.Type_).Value = getDeviceTypeDesc(CurStu.DaliReturn)
                                    '继续扫描
                                End If
                                pCurRowIndex = pCurRowIndex + 1
                                pCurFindIndex = 0
                                scanDeviceType()
                            End If
                        Case eDaLiCmd.AddScene_
                            ' While scenes are being updated, each scene command is sent twice.
                            ' After the second reply, Index moves to the next scene and
                            ' scanSceneUpdate continues. DelScene_ below follows the same pattern.
                            If CurStu.isScan Then
                                If CurStu.ExeCount = 0 Then '不需要查询，因为scene是顺序在scane后面
                                    CurStu.ExeCount = CurStu.ExeCount + 1
                                    DaLiCommandExe(CurStu.addr_, eDaLiCmd.AddScene_, eDaLiCmdType.DaLi_Command, False, True, CByte(CurStu.Index))
                                Else
                                    CurStu.ExeCount = 0
                                    CurStu.Index = CurStu.Index + 1
                                    scanSceneUpdate()
                                End If
                            End If
                        Case eDaLiCmd.DelScene_
                            If CurStu.isScan Then
                                If CurStu.ExeCount = 0 Then
                                    CurStu.ExeCount = CurStu.ExeCount + 1
                                    DaLiCommandExe(CurStu.addr_, eDaLiCmd.DelScene_, eDaLiCmdType.DaLi_Command, False, True, CByte(CurStu.Index))
                                Else
                                    CurStu.ExeCount = 0
                                    CurStu.Index = CurStu.Index + 1
                                    scanSceneUpdate()
                                End If
                            End If
                        Case eDaLiCmd.GetScene_
                            ' Index picks the controls named chkScene, traScene and txtScene in
                            ' PanScene. A reply of 255, or no reply, marks the scene as unused. A
                            ' level is scaled to the trackbar range 0..15. For example, 127 gives
                            ' 7.5, which CInt rounds to the even value 8, and the text box then
                            ' shows CInt(8/15*100) = 53.
                            If CurStu.isScan Then
                                Dim chk_ As CheckBox = CType(getCtrlByName("chkScene" & CurStu.Index, PanScene), CheckBox)
                                Dim tra_ As TrackBar = CType(getCtrlByName("traScene" & CurStu.Index, PanScene), TrackBar)
                                If CurStu.DaliIsReturn And CurStu.DaliReturn <> 255 Then
                                    If chk_ IsNot Nothing Then chk_.Checked = True
                                    If tra_ IsNot Nothing Then tra_.Value = CInt(CurStu.DaliReturn / 254 * 15)
                                Else
                                    If chk_ IsNot Nothing Then chk_.Checked = False
                                    If tra_ IsNot Nothing Then tra_.Value = 0
                                End If
                                Dim txt_ As TextBox = CType(getCtrlByName("txtScene" & CurStu.Index, PanScene), TextBox)
                                If txt_ IsNot Nothing Then txt_.Text = CInt(tra_.Value / 15 * 100)
                                CurStu.Index = CurStu.Index + 1
                                scanSceneRead()
                            End If
                        ' GetDTR_value reads back the value just written to DTR. It is checked
                        ' against DTR_ before the store command that matches cmdFinal is sent.
                        Case eDaLiCmd.GetDTR_value '分配新地址 1
                            If CurStu.cmdFinal = eDaLiCmd.UpdateDTR_asAddr Then '下发命令更新dtr命令
                                ' For an address change, the read-back must equal DTR_*2+1; for
                                ' example, DTR_ 5 expects 11. VB evaluates And before Or, so DTR_
                                ' 255 with a reply of 255 is the other accepted case. A match
                                ' sends the address store. A mismatch continues the assign run
                                ' when cmdTop is 169, and reports failure otherwise.
                                If (CurStu.DTR_ * 2 + 1) = CurStu.DaliReturn Or CurStu.DTR_ = 255 And CurStu.DaliReturn = 255 Then
                                    CurStu.ExeCount = 0
                                    DaLiCommandExe(CurStu.addr_, eDaLiCmd.UpdateDTR_asAddr, eDaLiCmdType.DaLi_Command, False, False, 0)
                                ElseIf CurStu.cmdTop = 169 Then
                                    AssignAddressPro(0)
                                Else
                                    gMsgErr("The operation failed.", "Message")
                                End If

                            ElseIf CurStu.cmdFinal = cst_ScanMax Then '下发命令更新dtr命令
                                ' In this branch the read-back may equal DTR_ or be one below it.
                                ' A match sends AddScene_ for scene number Index.
                                If CurStu.DaliIsReturn And (CurStu.DTR_ = CurStu.DaliReturn Or CurStu.DTR_ = CurStu.DaliReturn + 1) Then
                                    CurStu.ExeCount = 0
                                    DaLiCommandExe(CurStu.addr_, eDaLiCmd.AddScene_, eDaLiCmdType.DaLi_Command, False, True, CByte(CurStu.Index))
                                Else
                                    Me.Cursor = Cursors.Default
                                    gMsgErr("Write DTR Err", "Message")
                                End If

                            ElseIf CurStu.cmdFinal = eDaLiCmd.DTR_as_PowerOnValue_ Then '下发命令更新dtr命令
                                ' For the DTR_as_ commands the read-back must equal DTR_ exactly
                                ' before it is stored into the matching setting.
                                If CurStu.DaliIsReturn And (CurStu.DTR_ = CurStu.DaliReturn) Then
                                    CurStu.ExeCount = 0
                                    DaLiCommandExe(CurStu.addr_, eDaLiCmd.DTR_as_PowerOnValue_, eDaLiCmdType.DaLi_Command, False, True, 0)
                                Else
                                    Me.Cursor = Cursors.Default
                                    gMsgErr("Write DTR Err", "Message")
                                End If

                            ElseIf CurStu.cmdFinal = eDaLiCmd.DTR_as_FailureValue_ Then '下发命令更新dtr命令
                                If CurStu.DaliIsReturn And (CurStu.DTR_ = CurStu.DaliReturn) Then
                                    CurStu.ExeCount = 0
                                    DaLiCommandExe(CurStu.addr_, eDaLiCmd.DTR_as_FailureValue_, eDaLiCmdType.DaLi_Command, False, True, 0)
                                Else
                                    Me.Cursor = Cursors.Default
                                    gMsgErr("Write DTR Err", "Message")
                                End If
                            ElseIf CurStu.cmdFinal = eDaLiCmd.DTR_as_FadeTime_ Then '下发命令更新dtr命令
                                If CurStu.DaliIsReturn And (CurStu.DTR_ = CurStu.DaliReturn) Then
                                    CurStu.ExeCount = 0
                                    DaLiCommandExe(CurStu.addr_, eDaLiCmd.DTR_as_FadeTime_, eDaLiCmdType.DaLi_Command, False, True, 0)
                                Else
                                    Me.Cursor = Cursors.Default
                                    gMsgErr("Write DTR Err", "Message")
                                End If
                            ElseIf CurStu.cmdFinal = eDaLiCmd.DTR_as_FadeRate_ Then '下发命令更新dtr命令
                                If CurStu.DaliIsReturn And (CurStu.DTR_ = CurStu.DaliReturn) Then
                                    CurStu.ExeCount = 0
                                    DaLiCommandExe(CurStu.addr_, eDaLiCmd.DTR_as_FadeRate_, eDaLiCmdType.DaLi_Command, False, True, 0)
                                Else
                                    Me.Cursor = Cursors.Default
                                    gMsgErr("Write DTR Err", "Message")
                                End If
                            ElseIf CurStu.cmdFinal = eDaLiCmd.DTR_as_MinValue_ Then '下发命令更新dtr命令
                                If CurStu.DaliIsReturn And (CurStu.DTR_ = CurStu.DaliReturn) Then
                                    CurStu.ExeCount = 0
                                    DaLiCommandExe(CurStu.addr_, eDaLiCmd.DTR_as_MinValue_, eDaLiCmdType.DaLi_Command, False, True, 0)
                                Else
                                    Me.Cursor = Cursors.Default
                                    gMsgErr("Write DTR Err", "Message")
                                End If
                            ElseIf CurStu.cmdFinal = eDaLiCmd.DTR_as_MaxValue_ Then '下发命令更新dtr命令
                                If CurStu.DaliIsReturn And (CurStu.DTR_ = CurStu.DaliReturn) Then
                                    CurStu.ExeCount = 0
                                    DaLiCommandExe(CurStu.addr_, eDaLiCmd.DTR_as_MaxValue_, eDaLiCmdType.DaLi_Command, False, True, 0)
                                Else
                                    Me.Cursor = Cursors.Default
                                    gMsgErr("Write DTR Err", "Message")
                                End If
                            End If
                        ' Each DTR_as_ store is sent twice. The second reply starts the next
                        ' setting's update in this order: power-on, failure, fade time, fade rate,
                        ' min, max.
                        Case eDaLiCmd.DTR_as_PowerOnValue_ '更新
                            If CurStu.ExeCount > 0 Then
                                CurStu.ExeCount = 0
                                updateInitFailedDimValuePro()
                            Else
                                CurStu.ExeCount = CurStu.ExeCount + 1
                                DaLiCommandExe(CurStu.addr_, eDaLiCmd.DTR_as_PowerOnValue_, eDaLiCmdType.DaLi_Command, False, True, 0)
                            End If
                        Case eDaLiCmd.DTR_as_FailureValue_
                            If CurStu.ExeCount > 0 Then
                                CurStu.ExeCount = 0
                                updateInitFadeTimeValuePro()
                            Else
                                CurStu.ExeCount = CurStu.ExeCount + 1
                                DaLiCommandExe(CurStu.addr_, eDaLiCmd.DTR_as_FailureValue_, eDaLiCmdType.DaLi_Command, False, True, 0)
                            End If
                        Case eDaLiCmd.DTR_as_FadeTime_
                            If CurStu.ExeCount > 0 Then
                                CurStu.ExeCount = 0
                                updateInitFadeRateValuePro()
                            Else
                                CurStu.ExeCount = CurStu.ExeCount + 1
                                DaLiCommandExe(CurStu.addr_, eDaLiCmd.DTR_as_FadeTime_, eDaLiCmdType.DaLi_Command, False, True, 0)
                            End If
                        Case eDaLiCmd.DTR_as_FadeRate_
                            If CurStu.ExeCount > 0 Then
                                CurStu.ExeCount = 0
                                updateInitMinDimValuePro()
                            Else
                                CurStu.ExeCount = CurStu.ExeCount + 1
                                DaLiCommandExe(CurStu.addr_, eDaLiCmd.DTR_as_FadeRate_, eDaLiCmdType.DaLi_Command, False, True, 0)
                            End If
                        Case eDaLiCmd.DTR_as_MinValue_
                            If CurStu.ExeCount > 0 Then
                                CurStu.ExeCount = 0
                                updateInitMaxDimValuePro()
                            Else
                                CurStu.ExeCount = CurStu.ExeCount + 1
                                DaLiCommandExe(CurStu.addr_, eDaLiCmd.DTR_as_MinValue_, eDaLiCmdType.DaLi_Command, False, True, 0)
                            End If
                        Case eDaLiCmd.DTR_as_MaxValue_
                            ' Max is the last setting in the order, so its second reply ends the
                            ' whole update with OK.
                            If CurStu.ExeCount > 0 Then
                                CurStu.ExeCount = 0
                                Me.Cursor = Cursors.Default
                                gMsgOK("OK", "Message")
                            Else
                                CurStu.ExeCount = CurStu.ExeCount + 1
                                DaLiCommandExe(CurStu.addr_, eDaLiCmd.DTR_as_MaxValue_, eDaLiCmdType.DaLi_Command, False, True, 0)
                            End If

                        ' The address update is sent twice. The second reply either continues the
                        ' assign run (cmdTop Compare_) or asks for a re-scan.
                        Case eDaLiCmd.UpdateDTR_asAddr '分配新地址第二条，更新scene值
                            ' Only an ExeCount of exactly 1 marks the second reply. Any other
                            ' value resends the update and steps the counter.
                            If CurStu.ExeCount = 1 Then
                                CurStu.ExeCount = 0
                                If CurStu.cmdTop = 169 Then
                                    AssignAddressPro(0)
                                Else
                                    gMsgOK("The device short address has be changed. Please re-scan the devices.", "Message")
                                End If
                            Else
                                CurStu.ExeCount = CurStu.ExeCount + 1
                                DaLiCommandExe(CurStu.addr_, eDaLiCmd.UpdateDTR_asAddr, eDaLiCmdType.DaLi_Command, False, False, 0)
                            End If
                        ' Groups 0..15 are written one at a time by AddGroupPro, each twice. After
                        ' the second reply for group 15, OK is shown; otherwise Index moves to the
                        ' next group.
                        Case eDaLiCmd.AddGroup_, eDaLiCmd.DelGroup_
                            If CurStu.ExeCount > 0 Then
                                CurStu.ExeCount = 0
                                If CurStu.Index >= 15 Then
                                    Me.Cursor = Cursors.Default
                                    gMsgOK("OK", "Message")
                                Else
                                    CurStu.Index = CurStu.Index + 1
                                    AddGroupPro()
                                End If
                            Else
                                CurStu.ExeCount = CurStu.ExeCount + 1
                                AddGroupPro()
                            End If
                        Case eDaLiCmd.GetGroup0_7
                            ' Group membership is read as two bytes, first groups 0-7 and then
                            ' groups 8-15. During a scan, Index walks short addresses 0..63. The
                            ' first byte is kept in Group0_7 until the second arrives, and an
                            ' address that does not answer the first read is skipped. When Index
                            ' reaches 64, the collected list is shown.
                            If CurStu.DaliIsReturn Then
                                If CurStu.isScan Then
                                    CurStu.Group0_7 = CurStu.DaliReturn
                                    ScanGroup8_15()
                                Else
                                    showGroupMsg(CurStu.DaliReturn, True)
                                    DaLiCommandExe(CurStu.addr_, eDaLiCmd.GetGroup8_15, eDaLiCmdType.DaLi_Command, True, False, 0)
                                End If
                            Else
                                If CurStu.isScan Then
                                    CurStu.Index = CurStu.Index + 1
                                    If CurStu.Index >= 64 Then
                                        showGroupList()
                                        Me.Cursor = Cursors.Default
                                    Else
                                        ScanGroup0_7()
                                    End If
                                Else
                                    Me.Cursor = Cursors.Default
                                    gMsgErr("Err", "Message")
                                End If
                            End If
                        Case eDaLiCmd.GetGroup8_15
                            ' AddDeviceRec stores both bytes for the address. Outside a scan, the
                            ' second byte is shown and the single-device read ends. An unanswered
                            ' second read stops a scan with Err instead of skipping the address.
                            If CurStu.DaliIsReturn Then
                                If CurStu.isScan Then
                                    AddDeviceRec(CurStu.Index, CurStu.Group0_7, CurStu.DaliReturn)
                                    CurStu.Index = CurStu.Index + 1
                                    If CurStu.Index >= 64 Then
                                        showGroupList()
                                        Me.Cursor = Cursors.Default
                                    Else
                                        ScanGroup0_7()
                                    End If
                                Else
                                    showGroupMsg(CurStu.DaliReturn, False)
                                    Me.Cursor = Cursors.Default
                                    gMsgOK("OK", "Message")
                                End If
                            Else
                                Me.Cursor = Cursors.Default
                                gMsgErr("Err", "Message")
                            End If

                    End Select
                End If

            End If
        End If


    End Sub



End Class
