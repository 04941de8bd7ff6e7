' Sends DALI commands to a USB HID interface and checks the packets that come back. Each sender
' builds a 4-byte frame of 0xAA, an address or special-command byte, a value byte and a CRC8 byte,
' then keeps a copy in pOldBit so sendRepeat can resend it. It sends the frame, starts the 3000 ms
' wait timer, and records the pending command in CurStu. Button handlers validate unicast,
' multicast or broadcast targets and send dimming, reset, address-change and delete commands.
' Device discovery is a chain of stepwise scans: short addresses, then status, then device type.
' Each step reads pCurAddrIndex or pCurRowIndex, and no method here advances them.
Imports System
Imports System.IO.Ports
Imports VB = Microsoft.VisualBasic
Imports System.Runtime.InteropServices
Imports TFT40PageSetting.otherMdl


Partial Public Class masterFrm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Accepts a packet only if it has at least six bytes (UBound 5 or more) and starts with 187,
    ''' 51. Any runtime error, such as a Nothing array, is caught by L0 and reported as False.
    ''' </summary>
    Private Function isCommandIntegrity(ByRef mByte() As Byte) As Boolean
        On Error GoTo L0
        Dim mPacketLen As Integer
        isCommandIntegrity = True
        If UBound(mByte) < 5 Then
            isCommandIntegrity = False
            Exit Function
        End If
        mPacketLen = mByte(3)
        If mByte(0) <> 187 Or mByte(1) <> 51 Then
            isCommandIntegrity = False
            Exit Function
        End If
        Exit Function
L0:
        isCommandIntegrity = False
    End Function
    ''' <summary>
    ''' Runs a table-driven 16-bit checksum over bytes 2 through UBound-2 and compares it with the
    ''' last two bytes, high byte first. For an 8-byte packet, bytes 2 to 5 are folded in and
    ''' checked against bytes 6 and 7.
    ''' </summary>
    Private Function isCommandCheckOut(ByRef mByte() As Byte) As Boolean
        On Error GoTo L0
        Dim mIndex As Byte, mLow As Byte
        isCommandCheckOut = True
        Dim mCustomDValue As Long = 0
        Dim I As Integer
        For I = 2 To UBound(mByte) - 2
            ' Each round takes the current high byte, shifts the low byte up, and XORs the table
            ' entry chosen by (old high byte XOR data byte) into the result.
            mLow = (mCustomDValue \ 256) Mod 256
            mCustomDValue = (mCustomDValue Mod 256) * 256
            mIndex = mLow Xor mByte(I)
            mCustomDValue = mCustomDValue Xor gHexToLong(pStrByte(mIndex))
        Next I
        If ((mCustomDValue \ 256) Mod 256) = mByte(UBound(mByte) - 1) And (mCustomDValue Mod 256) = mByte(UBound(mByte) - 0) Then
            isCommandCheckOut = True
        Else
            isCommandCheckOut = False
        End If
        Exit Function
L0:
        isCommandCheckOut = False
    End Function

    ''' <summary>
    ''' The three radio handlers keep exactly one target selector usable: the address list for
    ''' unicast, the group list for multicast, and neither for broadcast.
    ''' </summary>
    Private Sub rdbUnicast_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbUnicast.CheckedChanged
        If rdbUnicast.Checked Then
            cboUniAddr.Enabled = True
            cboGrpNo.Enabled = False
        End If
    End Sub

    Private Sub rdbMultcast_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbMultcast.CheckedChanged
        If rdbMultcast.Checked Then
            cboGrpNo.Enabled = True
            cboUniAddr.Enabled = False
        End If
    End Sub

    Private Sub rdbBroadcast_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbBroadcast.CheckedChanged
        If rdbBroadcast.Checked Then
            cboGrpNo.Enabled = False
            cboUniAddr.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Shared handler for nine control buttons. It first turns the chosen addressing mode into one
    ''' target byte, then dispatches on the sender's Name. If no radio button is checked, mValue
    ''' stays 0.
    ''' </summary>
    Private Sub btnCtrlUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
            btnCtrlUp.Click, btnCtrlDown.Click, btnCtrlOff.Click, btnCtrlMax.Click, btnCtrlMin.Click,
            btnCtrlStepUp.Click, btnCtrlStepDn.Click, btnReset.Click, btnTwinkle.Click
        Dim mValue As Byte
        Dim tButt As Button
        Dim mIntage As Integer
        If CurStu.DevStatus = eDevStatus.disConnected Then
            gMsgErr("Connection disconnected", "Message")
            Exit Sub
        End If
        If rdbUnicast.Checked Then
            If cboUniAddr.SelectedIndex = -1 Then
                gMsgErr("Select the 'Unicast(Addr)' please!", "Message")
                Exit Sub
            End If
            If Not IsNumeric(cboUniAddr.Text) Then
                gMsgErr("Invalid Unicase(Addr)", "Message")
                Exit Sub
            End If
            mIntage = cboUniAddr.Text
            If mIntage > 63 Or mIntage < 0 Then
                gMsgErr("Invalid Unicase(Addr)[0-63]", "Message")
                Exit Sub
            End If
            ' The raw short address 0-63 is passed on. DaLiCommandExe shifts it left and adds the
            ' command-type bit.
            mValue = cboUniAddr.Text
        ElseIf rdbBroadcast.Checked Then
            ' 0xFF is the broadcast target byte.
            mValue = &HFF
        ElseIf rdbMultcast.Checked Then
            If cboGrpNo.SelectedIndex = -1 Then
                gMsgErr("Select the 'Multcast(Group No.)' please!", "Message")
                Exit Sub
            End If
            If Not IsNumeric(cboGrpNo.Text) Then
                gMsgErr("Invalid Multcast(Group No.)[0-15]", "Message")
                Exit Sub
            End If
            mIntage = cboGrpNo.Text
            If mIntage > 15 Or mIntage < 0 Then
                gMsgErr("Invalid Multcast(Group No.)[0-15]", "Message")
                Exit Sub
            End If
            ' Group byte layout is 0x80 + group*2 + 1. For example, group 3 gives 0x80+6+1 = 0x87
            ' (135).
            mValue = &H80 + CByte(cboGrpNo.Text) * 2 + 1
        End If
        tButt = sender
        Select Case tButt.Name
            Case btnCtrlUp.Name
                DaLiCommandExe(mValue, eDaLiCmd.Up_dimming, eDaLiCmdType.DaLi_Command)
            Case btnCtrlDown.Name
                DaLiCommandExe(mValue, eDaLiCmd.Down_dimming, eDaLiCmdType.DaLi_Command)
            Case btnCtrlOff.Name
                DaLiCommandExe(mValue, eDaLiCmd.Off_dimming, eDaLiCmdType.DaLi_Command)
            Case btnCtrlMax.Name
                DaLiCommandExe(mValue, eDaLiCmd.Max_dimming, eDaLiCmdType.DaLi_Command)
            Case btnCtrlMin.Name
                DaLiCommandExe(mValue, eDaLiCmd.Min_dimming, eDaLiCmdType.DaLi_Command)
            Case btnCtrlStepUp.Name
                DaLiCommandExe(mValue, eDaLiCmd.StepUp_dimming, eDaLiCmdType.DaLi_Command)
            Case btnCtrlStepDn.Name
                DaLiCommandExe(mValue, eDaLiCmd.StepDown_dimming, eDaLiCmdType.DaLi_Command)
            Case btnReset.Name
                If MsgBox("Reset?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Confirm") = MsgBoxResult.No Then
                    Exit Sub
                End If
                ' Reset clears the execution counter and remembers the target in CurStu.addr_
                ' before sending.
                CurStu.ExeCount = 0
                CurStu.addr_ = mValue
                DaLiCommandExe(mValue, eDaLiCmd.Reset_dimming, eDaLiCmdType.DaLi_Command)
            Case btnTwinkle.Name
                CurStu.addr_ = mValue
                ' The twinkle timer is enabled before gMsgOK and disabled after it returns, so
                ' blinking lasts while the message is up.
                twinklePro(True)
                gMsgOK("Twinkling...", "Message")
                twinklePro(False)
            Case Else
        End Select
    End Sub
    Public Sub twinklePro(ByVal tFlag As Boolean)
        TimTwinkle.Enabled = tFlag
    End Sub
    
    ''' <summary>
    ''' Resends the last frame stored in pOldBit, counts the retry and restarts the 3000 ms wait.
    ''' </summary>
    Private Sub sendRepeat()
        pSendCountRepeat = pSendCountRepeat + 1
        USBHID.WriteReport(pOldBit)
        WaitBegin(3000)
    End Sub
    ''' <summary>
    ''' Sends a frame whose first byte is the raw command rather than 0xAA. CRC8_Pro fills in the
    ''' check byte. The frame is copied to pOldBit for sendRepeat, and the retry counter is reset.
    ''' </summary>
    Private Function OtherCommandExe(ByVal mCmd As Byte) As Boolean
        Dim I As Integer
        Dim tStatus As Boolean
        Dim mByte() As Byte = {&H0, &H0, &H0, &H0}
        Dim mData As String = ""
        mByte(0) = mCmd
        CRC8_Pro(mByte)
        For I = 0 To 3
            pOldBit(I) = mByte(I)
        Next I
        pSendCountRepeat = 0
        tStatus = USBHID.WriteReport(mByte)
        WaitBegin(3000)
        ' The command is marked busy only after WriteReport, whatever tStatus it returned.
        CurStu.CmdStaus = eCmdStatus.Busy
        CurStu.CurrCmd = mCmd
        Return tStatus
    End Function
    ''' <summary>
    ''' Builds the 0xAA frame for a normal DALI command. The address byte is encoded from mAddr and
    ''' mCmdType, and the command byte is mCmd plus GroupSenceNo. GroupSenceNo defaults to 0, which
    ''' lets group or scene numbers offset a base command code.
    ''' </summary>
    Private Function DaLiCommandExe(ByVal mAddr As Byte, ByVal mCmd As eDaLiCmd, ByVal mCmdType As eDaLiCmdType _
         , Optional ByVal DaLiReturn As Boolean = False, Optional ByVal mIsScan As Boolean = False _
         , Optional ByVal GroupSenceNo As Byte = Nothing) As Boolean
        Dim I As Integer
        Dim tStatus As Boolean
        Dim mByte() As Byte = {&HAA, &H0, &H0, &H0}
        Dim mData As String = ""
        '   Address(6 bits) + 0(Indices the argument byte being a DaLi arc level) 
        'or  Address(6 bits) + 1(Indices the argument byte being a DaLi command)
        If mAddr < cst_ScanMax Then
            ' Short addresses below cst_ScanMax are shifted left and the type goes in bit 0. For
            ' example, address 5 becomes 10 + mCmdType. Group and broadcast bytes are already
            ' encoded and pass through unchanged.
            mByte(1) = mAddr * 2 + mCmdType
        Else
            mByte(1) = mAddr
        End If
        If mCmdType = eDaLiCmdType.Brightness_value Then
            ' For a brightness value the selector bit must be 0, so an odd byte is forced even.
            ' For example, broadcast 0xFF becomes 0xFE.
            If mByte(1) Mod 2 = 1 Then
                mByte(1) = mByte(1) - 1
            End If
        End If
        mByte(2) = mCmd + GroupSenceNo
        CRC8_Pro(mByte)
        For I = 0 To 3
            pOldBit(I) = mByte(I)
        Next I

        pSendCountRepeat = 0
        tStatus = USBHID.WriteReport(mByte)

        WaitBegin(3000)
        ' When a reply is expected, DaliReturn is cleared and the 100 ms reply timer is started.
        If DaLiReturn Then
            CurStu.DaliReturn = 0
            WaitBeginDali(100)
        End If
        ' The state written here tells later code which command, scan mode and reply flags belong
        ' to the pending frame. isSpecialCmd is False for this path.
        CurStu.CmdStaus = eCmdStatus.Busy
        CurStu.CmdDaliStaus = eCmdStatus.Busy
        CurStu.CurrCmd = mCmd
        CurStu.isScan = mIsScan
        CurStu.isSpecialCmd = False
        CurStu.DaliIsReturn = False
        Return tStatus
    End Function

    ''' <summary>
    ''' Sends a special command. mAddr is the command code placed in byte 1, and mValue goes in byte
    ''' 2. Unlike DaLiCommandExe, this method leaves CmdDaliStaus untouched and records the special
    ''' code, not a DALI command, in CurrCmd.
    ''' </summary>
    Private Function DaLiCommandSpecialExe(ByVal mAddr As eDaLiSpecialCmdAddr, ByVal mValue As Byte, ByVal mCmdType As eDaLiCmdType _
         , Optional ByVal DaLiReturn As Boolean = False, Optional ByVal mIsScan As Boolean = False) As Boolean
        Dim I As Integer
        Dim tStatus As Boolean
        Dim mByte() As Byte = {&HAA, &H0, &H0, &H0}
        Dim mData As String = ""
        '   Address(6 bits) + 0(Indices the argument byte being a DaLi arc level) 
        'or  Address(6 bits) + 1(Indices the argument byte being a DaLi command)
       
        mByte(1) = mAddr
        ' A command-type value below cst_ScanMax is sent in short-address form, value*2 + type.
        ' Brightness-type values and larger values are sent raw.
        If mCmdType = eDaLiCmdType.DaLi_Command And mValue < cst_ScanMax Then
            mByte(2) = mValue * 2 + mCmdType
        Else
            mByte(2) = mValue
        End If

        CRC8_Pro(mByte)
        For I = 0 To 3
            pOldBit(I) = mByte(I)
        Next I

        pSendCountRepeat = 0
        tStatus = USBHID.WriteReport(mByte)

        WaitBegin(3000)
        If DaLiReturn Then
            CurStu.DaliReturn = 0
            WaitBeginDali(100)
        End If
        CurStu.CmdStaus = eCmdStatus.Busy
        CurStu.CurrCmd = mAddr
        CurStu.isScan = mIsScan
        CurStu.isSpecialCmd = True
        CurStu.DaliIsReturn = False
        Return tStatus
    End Function

    ''' <summary>
    ''' Queries the status of the device whose address is in the selected row and asks for a DALI
    ''' reply.
    ''' </summary>
    Private Sub btnRefreshStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefreshStatus.Click
        Dim mAddr As Byte
        If CurStu.DevStatus = eDevStatus.disConnected Then
            gMsgErr("Connection disconnected", "Message")
            Exit Sub
        End If
        If dgDevice.CurrentRow Is Nothing Then
            gMsgErr("Please select the record in the device list box on the left", "Message")
            Exit Sub
        End If
        mAddr = dgDevice.Rows(dgDevice.CurrentRow.Index).Cells(eDevCol.Addr_).Value

        DaLiCommandExe(mAddr, eDaLiCmd.GetStatus, eDaLiCmdType.DaLi_Command, True)
    End Sub
    ''' <summary>
    ''' Tries to open the HID device. The error box appears only when TimContent.Tag is "msg", which
    ''' tbConnect_Click sets, so timer retries stay silent. When the device is found, a version
    ''' query to address 0 is sent. This method does not call refreshStatus(True).
    ''' </summary>
    Private Sub LookupDaLiPro()
        Dim tStatus As Boolean
        If Not USBHID.FindTheHid Then
            refreshStatus(False)
            If TimContent.Tag = "msg" Then
                gMsgErr("Failed to connect USB device!", "Message")
            End If
            Exit Sub
        End If
        CurStu.cmdFinal = eFinalCmd.Null_
        tStatus = DaLiCommandExe(0, eDaLiCmd.GetVersionNumber, eDaLiCmdType.DaLi_Command)
        If Not tStatus Then
            Exit Sub
        End If

    End Sub
    ''' <summary>
    ''' Checks a reply by its type byte at index 1, which fixes the payload length: 3 for 0xAA, 0xCC
    ''' and 0xE2; 2 for 0xDD; 9 for 0xE1. Unknown types fail.
    ''' </summary>
    Private Function isCmdDaliIntegrity(ByRef mByte() As Byte) As Boolean
        On Error GoTo L0
        Dim I As Integer
        Dim mPacketLen As Integer
        Dim tByte() As Byte
        isCmdDaliIntegrity = True
        Select Case mByte(1)
            Case &HAA
                mPacketLen = 3
            Case &HDD '221
                mPacketLen = 2
            Case &HCC
                mPacketLen = 3
            Case &HE1
                mPacketLen = 9
            Case &HE2
                mPacketLen = 3
            Case Else
                isCmdDaliIntegrity = False
        End Select
        If isCmdDaliIntegrity Then
            ' ReDim tByte(n) gives n+1 elements. Bytes 1 to n are copied, and CRC8_Pro is expected
            ' to write its check byte into the extra last slot. For 0xAA, bytes 1 to 3 are hashed
            ' and compared with byte 4. A packet that is too short raises an error and returns
            ' False.
            ReDim tByte(mPacketLen)
            For I = 0 To mPacketLen - 1
                tByte(I) = mByte(I + 1)
            Next
            CRC8_Pro(tByte)
            If tByte(mPacketLen) <> mByte(mPacketLen + 1) Then
                isCmdDaliIntegrity = False
            End If
        End If
        Exit Function
L0:
        isCmdDaliIntegrity = False
    End Function

    ''' <summary>
    ''' Clears the device list and the receive counters for both packet kinds.
    ''' </summary>
    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        dgDevice.Rows.Clear()
        pReceiveCountAA = 0
        pReceiveCountBB = 0
    End Sub
    Private Sub btnClear2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear2.Click
        clearPro()
    End Sub
    ''' <summary>
    ''' Resets the monitor view and its counters together, so the labels match the emptied
    ''' collection.
    ''' </summary>
    Private Sub clearPro()
        dgMonitor.Rows.Clear()
        pUsbDataRecCllt.Clear()
        pSendRepeatTotl = 0
        lblRepeatCount.Text = pSendRepeatTotl
        lblCount.Text = "0"
        pCountPacket = 0
    End Sub
    ''' <summary>
    ''' Each tick marks the link as disconnected and retries silently. refreshStatus(True) stops
    ''' this timer once connected, and the disconnected branch does not restart it.
    ''' </summary>
    Private Sub TimContent_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimContent.Tick
        CurStu.DevStatus = eDevStatus.disConnected
        TimContent.Tag = ""
        LookupDaLiPro()

    End Sub
    Private Sub refreshStatus(ByVal mValue As Boolean)
        If mValue Then
            CurStu.DevStatus = eDevStatus.Connected
            stl1.Text = "--Connected--"
            TimContent.Enabled = False
            ' Images 17 and 16 of ImageList1 are the connected and disconnected toolbar icons.
            tbConnect.Image = ImageList1.Images(17)
            tbConnect.ToolTipText = "Connected"

        Else
            CurStu.DevStatus = eDevStatus.disConnected
            stl1.Text = "-..Disconnected..-"
            tbConnect.Image = ImageList1.Images(16)
            tbConnect.ToolTipText = "Disconnected"

        End If

    End Sub
    ''' <summary>
    ''' Runs one step of the short-address scan. Below cst_ScanMax it asks, with reply and scan
    ''' flags, whether the current index is a used short address. At the end it restores the UI and
    ''' either assigns addresses or starts the status scan, depending on AssignAddressType.
    ''' </summary>
    Private Sub scanDeviceAddr()
        If pCurAddrIndex >= cst_ScanMax Then
            CurStu.CurrCmd = 0
            Cursor = Cursors.Default
            TSPB1.Visible = False
            If Not (CurStu.AssignAddressType = eAssignType.AllAddr_) Then
                AssignAddressPro(CurStu.AssignAddr)
            Else
                beginScanStatus()
            End If
            refreshDeviceCount()
        Else
            TSPB1.Value = pCurAddrIndex
            DaLiCommandSpecialExe(eDaLiSpecialCmdAddr.VerifyShortAddr, pCurAddrIndex, eDaLiCmdType.DaLi_Command, True, True)
        End If
    End Sub
    Private Sub refreshDeviceCount()
    End Sub
    ''' <summary>
    ''' Runs one step of the status scan over the device rows. After the last row it starts the
    ''' device-type scan, which is the next stage of the chain.
    ''' </summary>
    Private Sub scanDeviceStatus()
        Dim mAddr As Byte
        If pCurRowIndex >= dgDevice.Rows.Count Then
            CurStu.CurrCmd = 0
            Cursor = Cursors.Default
            TSPB1.Visible = False
            '执行依次获取device type
            beginScanType()
        Else
            TSPB1.Value = pCurRowIndex
            mAddr = dgDevice.Rows(pCurRowIndex).Cells(eDevCol.Addr_).Value
            DaLiCommandExe(mAddr, eDaLiCmd.GetStatus, eDaLiCmdType.DaLi_Command, True, True)
        End If
    End Sub
    ''' <summary>
    ''' Starts a one-shot reply timer. The tick only disables it, and WaitEndDali stops it early.
    ''' </summary>
    Private Sub WaitBeginDali(Optional ByVal mItv As Integer = 100)
        TimOverDaLi.Interval = mItv
        TimOverDaLi.Enabled = True
    End Sub
    Private Sub WaitEndDali()
        TimOverDaLi.Enabled = False
    End Sub
    Private Sub TimOverDaLi_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimOverDaLi.Tick
        TimOverDaLi.Enabled = False
    End Sub
    ''' <summary>
    ''' Toggles the connection. Connecting sets Tag to "msg" so a failure is reported to the user.
    ''' Disconnecting only changes local state.
    ''' </summary>
    Private Sub tbConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbConnect.Click
        If CurStu.DevStatus = eDevStatus.disConnected Then
            TimContent.Tag = "msg"
            LookupDaLiPro()
        Else
            CurStu.DevStatus = eDevStatus.disConnected
            refreshStatus(False)
        End If
    End Sub
    Private Sub dgDevice_CellErrorTextNeeded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellErrorTextNeededEventArgs) Handles dgDevice.CellErrorTextNeeded

    End Sub

    Private Sub dgDevice_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgDevice.DoubleClick
        changeShortAddr()
    End Sub
    ''' <summary>
    ''' Prompts for a new short address and re-prompts through DefShortAddr until the input is
    ''' usable. An empty string, which InputBox also returns on Cancel, aborts.
    ''' </summary>
    Private Sub changeShortAddr()
        Dim mShortAddr_Des As String
        Dim mShortAddr As Byte
        If CurStu.DevStatus = eDevStatus.disConnected Then
            gMsgErr("Connection disconnected", "Message")
            Exit Sub
        End If
        If dgDevice.CurrentRow Is Nothing Then Exit Sub
        mShortAddr = dgDevice.CurrentRow.Cells(eDevCol.Addr_).Value
DefShortAddr:
        mShortAddr_Des = InputBox("Please enter the new short address:", "Modify short address", mShortAddr)
        ' Inputs of more than two characters are rejected before the numeric and 0-63 checks.
        ' Entering the current address silently re-prompts.
        If mShortAddr_Des.Length > 2 Then
            gMsgErr("Invalid address", "Message")
            GoTo DefShortAddr
        End If
        If mShortAddr_Des = "" Then
            Exit Sub
        End If
        If Not IsNumeric(mShortAddr_Des) Then
            gMsgErr("Invalid address", "Message")
            GoTo DefShortAddr
        End If
        If CLng(mShortAddr_Des) > 63 Or CLng(mShortAddr_Des) < 0 Then
            gMsgErr("Invalid address,valid range is 0 to 63.", "Message")
            GoTo DefShortAddr
        End If
        If CDbl(mShortAddr_Des) = mShortAddr Then
            GoTo DefShortAddr
        End If
        CurStu.cmdTop = 0
        txtDeviceShortAddr.Tag = mShortAddr
        If MsgBox("Change address " & txtDeviceShortAddr.Tag & "  to address " & mShortAddr_Des, MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Confirm") = MsgBoxResult.No Then Exit Sub
        CurStu.isScan = False
        ' The old address goes in addr_ and the new one in DTR_, with cmdFinal marking an update.
        ' First, a VerifyShortAddr for the new address is sent, and these stored values remain for
        ' the steps after it.
        CurStu.cmdFinal = eDaLiCmd.UpdateDTR_asAddr
        CurStu.addr_ = txtDeviceShortAddr.Tag
        CurStu.DTR_ = mShortAddr_Des
        DaLiCommandSpecialExe(eDaLiSpecialCmdAddr.VerifyShortAddr, mShortAddr_Des, eDaLiCmdType.DaLi_Command)
    End Sub

    ''' <summary>
    ''' Copies the selected row's address into the unicast box and the short-address field. Tag
    ''' keeps the original value for later comparison.
    ''' </summary>
    Private Sub dgDevice_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgDevice.SelectionChanged
        If dgDevice.CurrentRow Is Nothing Then Exit Sub
        If dgDevice.Rows(dgDevice.CurrentRow.Index).Cells(eDevCol.Addr_).Value Is Nothing Then Exit Sub
        cboUniAddr.Text = dgDevice.Rows(dgDevice.CurrentRow.Index).Cells(eDevCol.Addr_).Value
        txtDeviceShortAddr.Text = cboUniAddr.Text
        txtDeviceShortAddr.Tag = cboUniAddr.Text
    End Sub
    ''' <summary>
    ''' Final stage of the scan chain: it queries each row's device type and, past the last row,
    ''' only restores the UI.
    ''' </summary>
    Private Sub scanDeviceType()
        Dim mAddr As Byte
        If pCurRowIndex >= dgDevice.Rows.Count Then
            CurStu.CurrCmd = 0
            Cursor = Cursors.Default
            TSPB1.Visible = False
        Else
            TSPB1.Value = pCurRowIndex
            mAddr = dgDevice.Rows(pCurRowIndex).Cells(eDevCol.Addr_).Value
            DaLiCommandExe(mAddr, eDaLiCmd.GetDeviceType, eDaLiCmdType.DaLi_Command, True, True)

        End If
    End Sub
    ''' <summary>
    ''' beginScanType and beginScanStatus reset the progress bar and both row indexes before the
    ''' first step. An empty device list starts nothing.
    ''' </summary>
    Private Sub beginScanType()
        If dgDevice.Rows.Count > 0 Then
            TSPB1.Maximum = dgDevice.Rows.Count
            TSPB1.Minimum = 0
            TSPB1.Value = 0
            TSPB1.Visible = True
            pCurRowIndex = 0
            pCurFindIndex = 0
            Cursor = Cursors.WaitCursor
            scanDeviceType()
        End If
    End Sub
    Private Sub beginScanStatus()
        If dgDevice.Rows.Count > 0 Then
            TSPB1.Maximum = dgDevice.Rows.Count
            TSPB1.Minimum = 0
            TSPB1.Value = 0
            TSPB1.Visible = True
            pCurRowIndex = 0
            pCurFindIndex = 0
            Cursor = Cursors.WaitCursor
            scanDeviceStatus()
        End If
    End Sub

    ''' <summary>
    ''' Takes the selected row's address as the original in Tag and validates the edited text
    ''' against 0-63 before acting on the sender's name.
    ''' </summary>
    Private Sub btnDelDeviceAddr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelDeviceAddr.Click
        Dim mAddr As Byte
        Dim tButt As Button
        Dim mValue As Byte
        Dim mIntage As Integer
        If CurStu.DevStatus = eDevStatus.disConnected Then
            gMsgErr("Connection disconnected", "Message")
            Exit Sub
        End If
        If dgDevice.CurrentRow Is Nothing Then
            gMsgErr("Please select the record in the device list box on the left", "Message")
            Exit Sub
        End If
        mAddr = dgDevice.Rows(dgDevice.CurrentRow.Index).Cells(eDevCol.Addr_).Value
        txtDeviceShortAddr.Tag = mAddr
        If txtDeviceShortAddr.Tag.ToString = "" Then
            gMsgErr("Select device first.", "Message")
            Exit Sub
        End If
        If Not IsNumeric(txtDeviceShortAddr.Text) Then
            gMsgErr("Invalid Short Addr)", "Message")
            Exit Sub
        Else
            mIntage = CInt(txtDeviceShortAddr.Text)
            If mIntage > 63 Or mIntage < 0 Then
                gMsgErr("Invalid Short Addr[0-63]", "Message")
                Exit Sub
            End If
            mValue = mIntage
        End If
        '执行command
        tButt = sender
        CurStu.cmdTop = 0
        Select Case tButt.Name
            Case btnUpdateDeviceAddr.Name
                If txtDeviceShortAddr.Text = txtDeviceShortAddr.Tag Then
                    gMsgErr("Short Addr unchanged", "Message")
                    Exit Sub
                End If
                ' Update reuses the address-change sequence of changeShortAddr, with DTR_ holding
                ' the new address.
                If MsgBox("Change address " & txtDeviceShortAddr.Tag & "  to address " & txtDeviceShortAddr.Text, MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Confirm") = MsgBoxResult.No Then Exit Sub
                CurStu.isScan = False
                CurStu.cmdFinal = eDaLiCmd.UpdateDTR_asAddr
                CurStu.addr_ = txtDeviceShortAddr.Tag
                CurStu.DTR_ = mValue
                DaLiCommandSpecialExe(eDaLiSpecialCmdAddr.VerifyShortAddr, mValue, eDaLiCmdType.DaLi_Command)
            Case btnDelDeviceAddr.Name
                If MsgBox("Delete address " + txtDeviceShortAddr.Text, MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Confirm") = MsgBoxResult.No Then Exit Sub
                CurStu.isScan = False
                CurStu.cmdFinal = eDaLiCmd.UpdateDTR_asAddr
                CurStu.addr_ = txtDeviceShortAddr.Text
                ' Delete stores 255 in DTR_ and sends 255 through SaveToDTR_Addr.
                CurStu.DTR_ = 255
                DaLiCommandSpecialExe(eDaLiSpecialCmdAddr.SaveToDTR_Addr, 255, eDaLiCmdType.DaLi_Command)

        End Select

    End Sub
    ''' <summary>
    ''' Sets up the same update state as the handlers, then sends AddrPurpose through
    ''' SaveToDTR_Addr. It returns True regardless of the send result.
    ''' </summary>
    Private Function Dali_UpdateAddrPro(ByVal AddrSource As Byte, ByVal AddrPurpose As Byte) As Boolean
        CurStu.isScan = False
        CurStu.cmdTop = 0
        CurStu.cmdFinal = eDaLiCmd.UpdateDTR_asAddr
        CurStu.addr_ = AddrSource
        CurStu.DTR_ = AddrPurpose
        DaLiCommandSpecialExe(eDaLiSpecialCmdAddr.SaveToDTR_Addr, AddrPurpose, eDaLiCmdType.DaLi_Command)
        Return True
    End Function
    Private Sub Dali_Initialise(ByVal mAddr As Byte)
        DaLiCommandSpecialExe(eDaLiSpecialCmdAddr.Initialise_, mAddr, eDaLiCmdType.Brightness_value)
    End Sub
    Private Sub Dali_Terminate()
        DaLiCommandSpecialExe(eDaLiSpecialCmdAddr.Terminate_Addr, 0, eDaLiCmdType.Brightness_value)
    End Sub
    Private Sub Dali_Random()
        DaLiCommandSpecialExe(eDaLiSpecialCmdAddr.Randomise_, 0, eDaLiCmdType.Brightness_value)
    End Sub
    Private Sub Dali_Compare()
        DaLiCommandSpecialExe(eDaLiSpecialCmdAddr.Compare_, 0, eDaLiCmdType.Brightness_value)
    End Sub
    Private Sub Dali_WithDraw()
        DaLiCommandSpecialExe(eDaLiSpecialCmdAddr.WithDraw_, 0, eDaLiCmdType.Brightness_value)
    End Sub
    ''' <summary>
    ''' The three SearchAddr helpers split a 24-bit search address into bytes. For example, 0x123456
    ''' gives H = 0x12, M = (0x123456 Mod 65536) \ 256 = 0x34 and L = 0x56. Brightness type keeps
    ''' each byte raw.
    ''' </summary>
    Private Sub Dali_SearchAddrH(ByVal mAddr As Integer)
        Dim mValue As Byte
        mValue = mAddr \ 65536
        DaLiCommandSpecialExe(eDaLiSpecialCmdAddr.SearchAddrH, mValue, eDaLiCmdType.Brightness_value)
    End Sub
    Private Sub Dali_SearchAddrM(ByVal mAddr As Integer)
        Dim mValue As Byte
        mValue = (mAddr Mod 65536) \ 256
        DaLiCommandSpecialExe(eDaLiSpecialCmdAddr.SearchAddrM, mValue, eDaLiCmdType.Brightness_value)
    End Sub
    Private Sub Dali_SearchAddrL(ByVal mAddr As Integer)
        Dim mValue As Byte

        mValue = mAddr Mod 256
        DaLiCommandSpecialExe(eDaLiSpecialCmdAddr.SearchAddrL, mValue, eDaLiCmdType.Brightness_value)
    End Sub
    ''' <summary>
    ''' Command type means an address below cst_ScanMax is sent as addr*2 + type.
    ''' </summary>
    Private Sub Dali_ProgramAddr(ByVal mAddr As Byte)
        DaLiCommandSpecialExe(eDaLiSpecialCmdAddr.ProgramAddr_, mAddr, eDaLiCmdType.DaLi_Command)
    End Sub
    ' 计算变更Random地址，返回false，标识循环完，返回True计算完成
    Private Function CaclSearchRandom(ByVal mType As Integer) As Boolean
        CaclSearchRandom = False
        ' Narrows a bisection over pCurSearchAddr1 (low) and pCurSearchAddr3 (high). -1 moves high
        ' down to the midpoint, 1 moves low up to it, and 0 keeps both.
        Select Case mType
            Case -1
                pCurSearchAddr3 = pCurSearchAddr2
            Case 0
            Case 1
                pCurSearchAddr1 = pCurSearchAddr2

        End Select
        ' For example, low 0 and high 16 give mid 8. With type 1, low becomes 8 and mid becomes
        ' 12. Once high - low is 1 or less, mid equals low and the function returns False.
        pCurSearchAddr2 = (pCurSearchAddr3 - pCurSearchAddr1) \ 2 + pCurSearchAddr1
        ' The progress bar follows the low bound and only ever moves forward.
        If pCurSearchAddr1 > TSPB1.Value Then TSPB1.Value = pCurSearchAddr1
        If (pCurSearchAddr2 > pCurSearchAddr1) And (pCurSearchAddr2 < pCurSearchAddr3) Then
            CaclSearchRandom = True
        End If

    End Function
    ''' <summary>
    ''' Only raises the cancel flag. Whatever loop reads CurStu.Cancel_ must stop itself.
    ''' </summary>
    Public Sub AssignAddressCancelPro()
        CurStu.Cancel_ = True
    End Sub
    ''' <summary>
    ''' Sends 255 through SaveToDTR_Addr with addr_ and DTR_ both set to 255. cmdTop is set to
    ''' Compare_ before the send.
    ''' </summary>
    Public Sub AssignAddressBeforeDelAllAddrPro()
        CurStu.isScan = False
        CurStu.cmdTop = eDaLiSpecialCmdAddr.Compare_
        CurStu.cmdFinal = eDaLiCmd.UpdateDTR_asAddr
        CurStu.addr_ = 255
        CurStu.DTR_ = 255
        DaLiCommandSpecialExe(eDaLiSpecialCmdAddr.SaveToDTR_Addr, 255, eDaLiCmdType.DaLi_Command)
    End Sub

End Class
