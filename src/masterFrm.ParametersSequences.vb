' Edits device parameters, reads and writes them, runs a timed command sequence and logs traffic,
' all on the main form. Each paired trackbar and text box mirror each other as a percentage. Write
' helpers put a scaled, even value into CurStu.DTR_ and send it to the DTR address, after storing
' the matching store command in CurStu.cmdFinal. The sequence grid is stepped once per Timer1 tick
' while btnRun.Tag is "1", and that flag is set only through AutoRunPro. ReturnControlData decodes
' an address and command byte pair into a row of dgMonitor, stamped with the pStrTime and pMS
' values that tickMS keeps.
Imports System.Runtime.InteropServices
Partial Public Class masterFrm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' In getStatusDesc this value serves as the mask for bit 6, so changing it also changes that
    ''' digit of the status string.
    ''' </summary>
    Private Const cst_ScanMax As Integer = 64

    ''' <summary>
    ''' Builds an eight-character binary string with the highest bit on the left; for example 5
    ''' gives "00000101" and 200 gives "11001000".
    ''' </summary>
    Private Function getStatusDesc(mStatus As Byte) As String
        Dim _Str As String = ""
        ' The lowest bit is written first and each later bit is prepended, which is what puts bit
        ' 7 at the left end.
        If (mStatus And 1) > 0 Then : _Str = "1" : Else : _Str = "0" : End If
        If (mStatus And 2) > 0 Then : _Str = "1" & _Str : Else : _Str = "0" & _Str : End If
        If (mStatus And 4) > 0 Then : _Str = "1" & _Str : Else : _Str = "0" & _Str : End If
        If (mStatus And 8) > 0 Then : _Str = "1" & _Str : Else : _Str = "0" & _Str : End If
        If (mStatus And 16) > 0 Then : _Str = "1" & _Str : Else : _Str = "0" & _Str : End If
        If (mStatus And 32) > 0 Then : _Str = "1" & _Str : Else : _Str = "0" & _Str : End If
        If (mStatus And cst_ScanMax) > 0 Then : _Str = "1" & _Str : Else : _Str = "0" & _Str : End If
        If (mStatus And 128) > 0 Then : _Str = "1" & _Str : Else : _Str = "0" & _Str : End If
        Return _Str
    End Function

    'about
    Private Sub AboutToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        AboutFrm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Fade trackbars run 0 to 15 and are shown as a rounded percentage; for example 7 gives 46.67,
    ''' which CInt rounds to 47.
    ''' </summary>
    Private Sub traFadeRate_Scroll(sender As Object, e As System.EventArgs) Handles traFadeRate.Scroll
        txtFadeRate.Text = CInt(traFadeRate.Value / 15 * 100)
    End Sub
    Private Sub traFadeTime_Scroll(sender As Object, e As System.EventArgs) Handles traFadeTime.Scroll
        txtFadeTime.Text = CInt(traFadeTime.Value / 15 * 100)
    End Sub
    Private Sub TraPowerOnDimValue_Scroll(sender As Object, e As System.EventArgs) Handles TraPowerOnDimValue.Scroll
        ' Dim-level trackbars run 0 to 30; for example 10 gives 33.33, shown as 33.
        txtPowerOnDimValue.Text = CInt(TraPowerOnDimValue.Value / 30 * 100)
    End Sub

    Private Sub traFailedDimValue_Scroll(sender As Object, e As System.EventArgs) Handles traFailedDimValue.Scroll
        txtFailedDimValue.Text = CInt(traFailedDimValue.Value / 30 * 100)
    End Sub

    Private Sub traMinDimValue_Scroll(sender As Object, e As System.EventArgs) Handles traMinDimValue.Scroll
        txtMinDimValue.Text = CInt(traMinDimValue.Value / 30 * 100)
    End Sub

    Private Sub traMaxDimValue_Scroll(sender As Object, e As System.EventArgs) Handles traMaxDimValue.Scroll
        txtMaxDimValue.Text = CInt(traMaxDimValue.Value / 30 * 100)
    End Sub

    ''' <summary>
    ''' Setting Text from the Scroll handler raises this event as well, which maps the percentage
    ''' back onto the trackbar; 33 gives 9.9, which rounds back to 10, so the trackbar stays where
    ''' it was.
    ''' </summary>
    Private Sub txtPowerOnDimValue_TextChanged(sender As Object, e As System.EventArgs) Handles txtPowerOnDimValue.TextChanged
        If Not IsNumeric(txtPowerOnDimValue.Text) Then : Exit Sub : End If
        ' Non-numeric text and values outside 0 to 100 are ignored, so the trackbar keeps its old
        ' position; CInt rounds first, so "100.4" passes and maps to 30.12, stored as 30.
        If CInt(txtPowerOnDimValue.Text) > 100 Or CInt(txtPowerOnDimValue.Text) < 0 Then : Exit Sub : End If
        TraPowerOnDimValue.Value = txtPowerOnDimValue.Text / 100 * 30
    End Sub

    Private Sub txtFailedDimValue_TextChanged(sender As Object, e As System.EventArgs) Handles txtFailedDimValue.TextChanged
        If Not IsNumeric(txtFailedDimValue.Text) Then : Exit Sub : End If
        If CInt(txtFailedDimValue.Text) > 100 Or CInt(txtFailedDimValue.Text) < 0 Then : Exit Sub : End If
        traFailedDimValue.Value = txtFailedDimValue.Text / 100 * 30
    End Sub

    Private Sub txtMinDimValue_TextChanged(sender As Object, e As System.EventArgs) Handles txtMinDimValue.TextChanged
        If Not IsNumeric(txtMinDimValue.Text) Then : Exit Sub : End If
        If CInt(txtMinDimValue.Text) > 100 Or CInt(txtMinDimValue.Text) < 0 Then : Exit Sub : End If
        traMinDimValue.Value = txtMinDimValue.Text / 100 * 30
    End Sub

    Private Sub txtMaxDimValue_TextChanged(sender As Object, e As System.EventArgs) Handles txtMaxDimValue.TextChanged
        If Not IsNumeric(txtMaxDimValue.Text) Then : Exit Sub : End If
        If CInt(txtMaxDimValue.Text) > 100 Or CInt(txtMaxDimValue.Text) < 0 Then : Exit Sub : End If
        traMaxDimValue.Value = txtMaxDimValue.Text / 100 * 30
    End Sub

    Private Sub txtFadeTime_TextChanged(sender As Object, e As System.EventArgs) Handles txtFadeTime.TextChanged
        If Not IsNumeric(txtFadeTime.Text) Then : Exit Sub : End If
        If CInt(txtFadeTime.Text) > 100 Or CInt(txtFadeTime.Text) < 0 Then : Exit Sub : End If
        ' The fade percentage maps onto 0 to 15; 47 gives 7.05, which rounds to 7 and matches the
        ' position that produced 47.
        traFadeTime.Value = txtFadeTime.Text / 100 * 15
    End Sub

    Private Sub txtFadeRate_TextChanged(sender As Object, e As System.EventArgs) Handles txtFadeRate.TextChanged
        If Not IsNumeric(txtFadeRate.Text) Then : Exit Sub : End If
        If CInt(txtFadeRate.Text) > 100 Or CInt(txtFadeRate.Text) < 0 Then : Exit Sub : End If
        traFadeRate.Value = txtFadeRate.Text / 100 * 15
    End Sub

    ''' <summary>
    ''' Requires a connection and a selected device row, and resets the step counters before
    ''' anything is sent, so every read starts from the same CurStu state.
    ''' </summary>
    Private Sub btnReadPara_Click(sender As System.Object, e As System.EventArgs) Handles btnReadPara.Click
        If (CurStu.DevStatus = eDevStatus.disConnected) Then : gMsgErr("Connection disconnected", "Message") : Exit Sub : End If
        If dgDevice.CurrentRow Is Nothing Then : gMsgErr("Please select the record in the device list box on the left", "Message") : Exit Sub : End If
        Me.Cursor = Cursors.WaitCursor
        CurStu.ExeCount = 0
        CurStu.Index = 0
        CurStu.cmdFinal = eFinalCmd.ReadParaSetting
        ' CByte throws if the address is not a number in 0..255.
        CurStu.addr_ = CByte(dgDevice.Rows(dgDevice.CurrentRow.Index).Cells(eDevCol.Addr_).Value)
        ' The read begins with a GetVersionNumber query to the selected address; this handler
        ' sends nothing else.
        DaLiCommandExe(CurStu.addr_, eDaLiCmd.GetVersionNumber, eDaLiCmdType.DaLi_Command, True, True, 0)
    End Sub

    ''' <summary>
    ''' Same checks and counter reset as the read button, but the write begins with the power-on
    ''' level.
    ''' </summary>
    Private Sub btnUpdatePara_Click(sender As Object, e As System.EventArgs) Handles btnUpdatePara.Click
        If (CurStu.DevStatus = eDevStatus.disConnected) Then : gMsgErr("Connection disconnected", "Message") : Exit Sub : End If
        If dgDevice.CurrentRow Is Nothing Then : gMsgErr("Please select the record in the device list box on the left", "Message") : Exit Sub : End If
        Me.Cursor = Cursors.WaitCursor
        CurStu.ExeCount = 0
        CurStu.Index = 0
        CurStu.addr_ = CByte(dgDevice.Rows(dgDevice.CurrentRow.Index).Cells(eDevCol.Addr_).Value)
        ' cmdFinal is not set here because updateInitPowerOnValuePro sets it.
        updateInitPowerOnValuePro()
    End Sub

    ''' <summary>
    ''' Scales the 0 to 30 trackbar to 0 to 254 and forces the result even; for example 10 gives
    ''' 84.67, CByte rounds it to 85, and the odd step lowers it to 84, while 30 gives exactly 254.
    ''' </summary>
    Private Sub updateInitPowerOnValuePro()
        ' The level itself is sent to the DTR address below.
        CurStu.cmdFinal = eDaLiCmd.DTR_as_PowerOnValue_
        ' cmdTop is reset to 0 and DTR_ mirrors the value that is sent, so CurStu holds both the
        ' pending value and the command that stores it.
        CurStu.cmdTop = 0
        Dim pValue As Byte = CByte(TraPowerOnDimValue.Value / 30 * 254)
        ' Every value sent to DTR by these helpers is even, so any odd result is lowered by one.
        If pValue Mod 2 = 1 Then : pValue -= 1 : End If
        CurStu.DTR_ = pValue : DaLiCommandSpecialExe(masterFrm.eDaLiSpecialCmdAddr.SaveToDTR_Addr, pValue, eDaLiCmdType.Brightness_value, False, False)
    End Sub

    ''' <summary>
    ''' Same scaling and even rounding as the power-on level, with the failure-level store command
    ''' as cmdFinal.
    ''' </summary>
    Private Sub updateInitFailedDimValuePro()
        CurStu.cmdFinal = eDaLiCmd.DTR_as_FailureValue_
        CurStu.cmdTop = 0
        Dim pValue As Byte = CByte(traFailedDimValue.Value / 30 * 254)
        If pValue Mod 2 = 1 Then : pValue -= 1 : End If
        CurStu.DTR_ = pValue : DaLiCommandSpecialExe(masterFrm.eDaLiSpecialCmdAddr.SaveToDTR_Addr, pValue, eDaLiCmdType.Brightness_value, False, False)
    End Sub

    Private Sub updateInitFadeTimeValuePro()
        CurStu.cmdFinal = eDaLiCmd.DTR_as_FadeTime_
        CurStu.cmdTop = 0
        ' The fade time is sent as the raw trackbar position, 0 to 15, without scaling; after the
        ' even step 7 becomes 6, so the highest value sent is 14.
        Dim pValue As Byte = CByte(traFadeTime.Value)
        If pValue Mod 2 = 1 Then : pValue -= 1 : End If
        CurStu.DTR_ = pValue : DaLiCommandSpecialExe(masterFrm.eDaLiSpecialCmdAddr.SaveToDTR_Addr, pValue, eDaLiCmdType.Brightness_value, False, False)
    End Sub

    Private Sub updateInitFadeRateValuePro()
        CurStu.cmdFinal = eDaLiCmd.DTR_as_FadeRate_
        CurStu.cmdTop = 0
        ' Same raw, even handling as fade time; position 15 is sent as 14.
        Dim pValue As Byte = CByte(traFadeRate.Value)
        If pValue Mod 2 = 1 Then : pValue -= 1 : End If
        CurStu.DTR_ = pValue : DaLiCommandSpecialExe(masterFrm.eDaLiSpecialCmdAddr.SaveToDTR_Addr, pValue, eDaLiCmdType.Brightness_value, False, False)
    End Sub

    Private Sub updateInitMinDimValuePro()
        CurStu.cmdFinal = eDaLiCmd.DTR_as_MinValue_
        CurStu.cmdTop = 0
        ' Same 0 to 254 scaling and even rounding as the power-on level.
        Dim pValue As Byte = CByte(traMinDimValue.Value / 30 * 254)
        If pValue Mod 2 = 1 Then : pValue -= 1 : End If
        CurStu.DTR_ = pValue : DaLiCommandSpecialExe(masterFrm.eDaLiSpecialCmdAddr.SaveToDTR_Addr, pValue, eDaLiCmdType.Brightness_value, False, False)
    End Sub

    Private Sub updateInitMaxDimValuePro()
        CurStu.cmdFinal = eDaLiCmd.DTR_as_MaxValue_
        CurStu.cmdTop = 0
        ' Same 0 to 254 scaling and even rounding as the power-on level; the top position gives
        ' 254.
        Dim pValue As Byte = CByte(traMaxDimValue.Value / 30 * 254)
        If pValue Mod 2 = 1 Then : pValue -= 1 : End If
        CurStu.DTR_ = pValue : DaLiCommandSpecialExe(masterFrm.eDaLiSpecialCmdAddr.SaveToDTR_Addr, pValue, eDaLiCmdType.Brightness_value, False, False)
    End Sub

    ''' <summary>
    ''' The Static value survives between ticks, so successive ticks send 254, 0, 254 and so on to
    ''' CurStu.addr_; the first tick sends 254.
    ''' </summary>
    Private Sub TimTwinkle_Tick(sender As Object, e As System.EventArgs) Handles TimTwinkle.Tick
        Static _Index As Byte = 0
        If _Index = 0 Then : _Index = 254 : Else : _Index = 0 : End If
        DaLiCommandExe(CurStu.addr_, _Index, eDaLiCmdType.Brightness_value, False, False, 0)
    End Sub

    Private Sub btnBegin_Click(sender As System.Object, e As System.EventArgs) Handles btnBegin.Click
        ' Only toggles the pStart flag and the button caption; no command is sent from this
        ' handler.
        If pStart = False Then : btnBegin.Text = "Stop" : pStart = True : Else : btnBegin.Text = "Start" : pStart = False : End If
    End Sub

    ''' <summary>
    ''' Splits the counter into milliseconds and whole seconds, then subtracts the seconds elapsed
    ''' since local midnight and formats the rest as HH:mm:ss.fff; for example a counter of
    ''' 7,384,250 at 01:00:00 gives MS 250 and 7384 minus 3600, which is 3784 seconds, shown as
    ''' "01:03:04.250".
    ''' </summary>
    Public Function GetMiniTime() As String
        Dim H As Integer, M As Integer, S As Integer, MS As Integer
        Dim Time As Long
        Time = timeGetTime()
        ' Now is read separately for the hour, minute and second, so a call that falls on a second
        ' boundary can mix two readings; a counter smaller than the seconds since midnight makes
        ' the parts negative.
        MS = Time Mod 1000 : Time = CLng(Time) \ 1000 - _
            Hour(Now) * 3600 - _
            Minute(Now) * 60 - _
            Second(Now)
        H = CLng(Time) \ 3600 : 'Change the time to hour, minute ,second    
        Time = Time Mod 3600
        M = CLng(Time) \ 60
        S = Time Mod 60
        GetMiniTime = Format(H, "00") & ":" & Format(M, "00") & ":" & Format(S, "00") & "." & Format(MS, "000")
    End Function
    ''' <summary>
    ''' Appends the last three digits of the counter to the whole seconds since the Unix epoch; for
    ''' example 123456 seconds and a counter of 98765 give "123456765".
    ''' </summary>
    Public Function GetUnixTime_ms() As String
        Dim Time As String
        Time = timeGetTime()
        ' Time is a String here, so Right takes characters; a counter below 100 contributes fewer
        ' than three digits.
        Time = Microsoft.VisualBasic.Right(Time, 3)
        ' Local time is converted to UTC before the seconds are counted.
        GetUnixTime_ms = DateDiff("s", "1970-1-1 0:0:0", Now.ToUniversalTime()) & Time
    End Function


    ''' <summary>
    ''' Called once per Timer1 tick. Position and countdown are Static, so they keep their values
    ''' between calls and across stop and start. After the last row _Index goes back to -1. While
    ''' the device is disconnected the sequence pauses and neither value changes.
    ''' </summary>
    Private Sub AutoControlPro()
        Static _Time As Long = 0
        Static _Index As Long = -1
        If CurStu.DevStatus = eDevStatus.disConnected Then : Exit Sub : End If
        ' Tag "1" means a run is active; only AutoRunPro writes it.
        If btnRun.Tag = "1" Then
            If dgCommand.Rows.Count < 1 Then : Exit Sub : End If
            ' A negative index marks the start of a run, so row 0 and its delay are loaded on the
            ' first tick.
            If _Index < 0 Then
                _Index = 0
                _Time = CLng(dgCommand.Rows(_Index).Cells(eCmdCol.Delay_).Value)
            Else
            End If
            ' The delay counts ticks and is decremented in the same tick it is loaded. With a
            ' delay of 3 on row 0, ticks leave 2, then 1, then 0, and the row fires on the third
            ' tick.
            If _Time > 0 Then : _Time -= 1 : End If
            ' A later row with delay 0 or 1 fires on the tick after the previous one, because its
            ' delay is loaded in the tick where the previous row ran.
            If _Time = 0 And _Index < dgCommand.Rows.Count Then
                ' The current row is executed before the index moves on, so the delay loaded below
                ' belongs to the next row.
                exeAutoCmd(_Index)
                _Index += 1
                If _Index >= dgCommand.Rows.Count Then
                    ' With Cycle checked, the next tick reloads row 0 and starts over. Otherwise
                    ' the run stops through AutoRunPro, which sets Tag back to "0", and the next
                    ' run starts at row 0 too.
                    _Index = -1 : If Not ChkCycle.Checked Then AutoRunPro("1")
                Else
                    ' The next row's delay starts counting on the following tick.
                    _Time = CLng(dgCommand.Rows(_Index).Cells(eCmdCol.Delay_).Value)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Indexes outside the grid are ignored, so a stale index cannot raise an error here.
    ''' </summary>
    Private Sub exeAutoCmd(ByVal mRowIndex As Integer)
        Dim mAddr As Byte, mValue As Byte, mCmd As Byte, mCmd_index As Byte
        If mRowIndex < 0 Or mRowIndex >= dgCommand.Rows.Count Then : Exit Sub : End If
        ' addr_in and cmd_in hold the raw address and command bytes written by AddCommand, and
        ' cmd_index holds the command index. The implicit Byte conversion throws if a cell holds anything
        ' outside 0..255.
        mAddr = dgCommand.Rows(mRowIndex).Cells(eCmdCol.addr_in).Value
        mValue = dgCommand.Rows(mRowIndex).Cells(eCmdCol.cmd_in).Value
        mCmd_index = dgCommand.Rows(mRowIndex).Cells(eCmdCol.cmd_index).Value  'Command index
        ' Index 0 sends the Value_ column as a level instead of sending the command byte.
        If mCmd_index = 0 Then 'Set the OFF/MAX/MIN value
            Dim mIndex As Byte
            mIndex = dgCommand.Rows(mRowIndex).Cells(eCmdCol.Value_).Value
            DaLiCommandExe(mAddr, mIndex, eDaLiCmdType.Brightness_value, False, False, 0)
        Else
            ' Indexes 8 to 23 pass their offset from 8, 0 to 15, as the last argument; for example
            ' index 12 passes 4. All other indexes pass 0.
            If mCmd_index >= 8 And mCmd_index <= 23 Then 'Query scene value
                DaLiCommandExe(mAddr, mValue, eDaLiCmdType.DaLi_Command, False, False, mCmd_index - 8)
            Else
                DaLiCommandExe(mAddr, mValue, eDaLiCmdType.DaLi_Command, False, False, 0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each Timer1 tick advances the sequence by one step, so the timer interval is the time unit
    ''' of the Delay_ column.
    ''' </summary>
    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        AutoControlPro()
    End Sub

    ''' <summary>
    ''' Counts calls within the same wall-clock second: a new second resets pMS to 0 and caches the
    ''' "HH:mm:ss." prefix, and each further call in that second adds one. The third call during
    ''' 10:15:07 leaves pMS at 2.
    ''' </summary>
    Private Sub tickMS()
        Static _Second As Integer
        ' _Second starts at 0, so a first call made during second 0 does not refresh pStrTime.
        If _Second <> Now.Second Then : _Second = Now.Second : pMS = 0 : pStrTime = Format(Now, "HH:mm:ss.")
        Else
            pMS += 1
        End If
    End Sub

    Private Sub ReturnControlData(ByVal mAddr As Byte, ByVal mCmd As Byte)
        Dim _Desc As String, mRowList As Integer
        ' Keeps only bits 5 to 7 so the address type can be matched against eAddrType with the low
        ' five bits cleared.
        Dim mAddrT As Byte = mAddr And &HE0
        Dim _Type As String = "", _isSpecial As Boolean = False, _Addr As String = ""
        Dim _DescCmd As String = ""
        ' Bit 7 clear means a short address, held in bits 1 to 6, so &H0B is listed as 5. Bit 0
        ' is tested further down.
        If (mAddr And &H80) = 0 Then : _Type = "Unicast control" : _Addr = (mAddr And &H7E) \ 2 : _
        Else
            ' With bit 7 set and no matching type, _Type and _Addr stay empty and the row is still
            ' logged.
            Select Case mAddrT
                Case eAddrType.GroupCmd
                    ' Bits 1 to 4 hold the group number; for example &H87 masks to 6, giving group
                    ' 3.
                    _Type = "Multcast control " : _Addr = (mAddr And &H1E) \ 2
                Case eAddrType.BroadcastCmd
                    ' Every broadcast is shown with the address 254.
                    _Type = "Broadcast control" : _Addr = 254
                Case eAddrType.SpecialCmd
                    ' Special commands leave _Addr empty and skip the bit 0 test below.
                    _Type = "Special command" : _isSpecial = True
            End Select
        End If
        ' Every special-address case is empty, so special commands are logged with no description.
        If _isSpecial Then
            Select Case mAddr
                Case eDaLiSpecialCmdAddr.Terminate_Addr
                Case eDaLiSpecialCmdAddr.Initialise_
                Case eDaLiSpecialCmdAddr.Randomise_
                Case eDaLiSpecialCmdAddr.Compare_
                Case eDaLiSpecialCmdAddr.WithDraw_
                Case eDaLiSpecialCmdAddr.SearchAddrH
                Case eDaLiSpecialCmdAddr.SearchAddrM
                Case eDaLiSpecialCmdAddr.SearchAddrL
                Case eDaLiSpecialCmdAddr.ProgramAddr_
                Case eDaLiSpecialCmdAddr.DeleteAllAddr
                Case eDaLiSpecialCmdAddr.SaveToDTR_Addr
            End Select
        Else
            ' Bit 0 clear means the second byte is a level rather than a command, so mCmd is not
            ' looked up; a command byte with no matching case leaves the description empty.
            If (mAddr And &H1) = 0 Then : _DescCmd = "Power consuming control" : _
            Else
                Select Case mCmd
                    Case eDaLiCmd.AddGroup_ '0x60: add group number:0<=group<=15 
                        _DescCmd = "Add group"
                    Case eDaLiCmd.AddScene_ '0x40:add scene number:0<=scene<=15
                        _DescCmd = "Add scene"
                    Case eDaLiCmd.DelGroup_ '0x70:delete group number:0<=group<=15
                        _DescCmd = "Delete group"
                    Case eDaLiCmd.DelScene_ '0x50:delete scene      number:=0<=scene<=15
                        _DescCmd = "Delete scene"
                    Case eDaLiCmd.Down_dimming '0x2:power down
                        _DescCmd = "Down"
                    Case eDaLiCmd.DTR_as_FadeRate_ '0x2f:save to memory(run aftre receive the dtr1 value)
                        _DescCmd = "DTR save as faderate"
                    Case eDaLiCmd.DTR_as_FadeTime_ '0x2e:save to memory(run aftre receive the dtr1 value)
                        _DescCmd = "DTR save as fadetime"
                    Case eDaLiCmd.DTR_as_FailureValue_ '0x2c:save to memory(run aftre receive the dtr1 value)
                        _DescCmd = "DTR save as failure level"
                    Case eDaLiCmd.DTR_as_MaxValue_ '0x2a:save to memory(run aftre receive the dtr1 value)
                        _DescCmd = "DTR save as max level"
                    Case eDaLiCmd.DTR_as_MinValue_ '0x2b:save to memory(run aftre receive the dtr1 value)
                        _DescCmd = "DTR save as min level"
                    Case eDaLiCmd.DTR_as_PowerOnValue_ '0x2d:save to memory(run aftre receive the dtr1 value)
                        _DescCmd = "DTR save as power on level"
                    Case eDaLiCmd.GetDeviceType '0x99:read device type
                        _DescCmd = "Get device type"
                    Case eDaLiCmd.GetDTR_value '0x98:read dtr value
                        _DescCmd = "Get DTR value"
                    Case eDaLiCmd.GetGroup0_7 '0xc0:read group0~7 status
                        _DescCmd = "Get group0_7"
                    Case eDaLiCmd.GetGroup8_15 '0xc1:read group8~15 status
                        _DescCmd = "Get group8_15"
                    Case eDaLiCmd.GetScene_ '0xb0:read scene level
                        _DescCmd = "Get scene"
                    Case eDaLiCmd.GetStatus '0x90:read device status
                        _DescCmd = "Get status"
                    Case eDaLiCmd.GetVersionNumber '0x97:read version number
                        _DescCmd = "Get edition"
                    Case eDaLiCmd.FadeTimeRate_ '0xa5:read fadetime and fade rate
                        _DescCmd = "Get fade time and fade rate"
                    Case eDaLiCmd.Max_dimming '0x05:Power up to the max value
                        _DescCmd = "Max"
                    Case eDaLiCmd.Min_dimming '0x06:Power down to the min value
                        _DescCmd = "Min"
                    Case eDaLiCmd.Off_dimming '0x00:Power off
                        _DescCmd = "Off"
                    Case eDaLiCmd.Reset_dimming '0x20:Reset to factory default
                        _DescCmd = "Reset"
                    Case eDaLiCmd.StepDown_dimming '0x04
                        _DescCmd = "Step down"
                    Case eDaLiCmd.StepUp_dimming  '0x03
                        _DescCmd = "Step up"
                    Case eDaLiCmd.Up_dimming '0x01: power up
                        _DescCmd = "Up"
                    Case eDaLiCmd.UpdateDTR_asAddr '0x80:dtr value as short address 0<=addr_<=31
                        _DescCmd = "DTR as short address"
                    Case eDaLiCmd.useScene_ '0x10:use scene  0<=scene<=15
                        _DescCmd = "Use scene"
                    Case eDaLiCmd.ValueCurrent_ '0xa0:scene level
                        _DescCmd = "Get the current level"
                    Case eDaLiCmd.ValueFailuer_ '0xa4:failure level
                        _DescCmd = "Get failuer level"
                    Case eDaLiCmd.ValueMax_ '0xa1:max level
                        _DescCmd = "Get max level"
                    Case eDaLiCmd.ValueMin_ '0xa2:min level
                        _DescCmd = "Get min level"
                    Case eDaLiCmd.ValuePhyscMin_ '0x9a:physical min level
                        _DescCmd = "Get physical min level"
                    Case eDaLiCmd.ValuePowerUp_ '0xa3:power on level
                        _DescCmd = "Get power on level"
                End Select
            End If
        End If


        ' The Content_ cell shows both bytes in hex.
        Me.dgMonitor.Rows.Add()
        ' The new row is always the last one, and the index_ column numbers rows from 1.
        mRowList = Me.dgMonitor.Rows.Count - 1
        Me.dgMonitor.Rows(mRowList).Cells(eMonitorCol.index_).Value = mRowList + 1
        Me.dgMonitor.Rows(mRowList).Cells(eMonitorCol.Type_).Value = _Type
        ' The timestamp is the cached second prefix followed by the tickMS call count, for example
        ' "10:15:07.2".
        Me.dgMonitor.Rows(mRowList).Cells(eMonitorCol.Time_).Value = pStrTime & pMS
        Me.dgMonitor.Rows(mRowList).Cells(eMonitorCol.Content_).Value = gPreAddZero(Hex(mAddr), 2) & " " & gPreAddZero(Hex(mCmd), 2)
        Me.dgMonitor.Rows(mRowList).Cells(eMonitorCol.Property_).Value = _DescCmd
        'update the address
        Me.dgMonitor.Rows(mRowList).Cells(eMonitorCol.Addr_).Value = _Addr
        ' Scrolls to the newest entry so the log follows incoming traffic.
        Me.dgMonitor.FirstDisplayedScrollingRowIndex = mRowList
    End Sub

    'delete all address
    Private Sub btnAllAddr_Click(sender As System.Object, e As System.EventArgs) Handles btnAllAddr.Click
        ' Requires a connection and a Yes answer; No returns before any CurStu field changes.
        If (CurStu.DevStatus = eDevStatus.disConnected) Then : gMsgErr("Connection disconnected", "Message") : Exit Sub : End If
        If MsgBox("Delete all address ", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Confirm") = MsgBoxResult.No Then : Exit Sub : End If
        ' &HFF goes into DTR first. This only runs after the confirmation above.
        CurStu.isScan = False : CurStu.cmdTop = 0 : CurStu.cmdFinal = eDaLiCmd.UpdateDTR_asAddr : CurStu.addr_ = &HFF : CurStu.DTR_ = &HFF
        ' The &HFF value is passed as a DaLi_Command, while the parameter write helpers pass
        ' Brightness_value.
        DaLiCommandSpecialExe(eDaLiSpecialCmdAddr.SaveToDTR_Addr, &HFF, eDaLiCmdType.DaLi_Command, False, False) 'Delete All Addr
    End Sub

    'add command 
    Private Sub btnAddCMD_Click(sender As System.Object, e As System.EventArgs) Handles btnAddCMD.Click
        ' Init_ runs before the modal dialog opens, while editCommand calls showData instead to
        ' fill the dialog from the current row.
        AddCommandFrm.Init_()
        AddCommandFrm.ShowDialog()
    End Sub
    ' mType, mAddr, mValue, mCommand, mDelay,cmd_index,mAddr_in, mCmd_in = string
    Sub AddCommand(ByVal mType As String, ByVal mAddr As String, ByVal mValue As String, ByVal mCommand As String, ByVal mDelay As Long, ByVal mCmd_index As Integer, ByVal mAddr_in As Byte, _
                    ByVal mCmd_in As Byte, Optional ByVal isNew As Boolean = True)
        Dim _Index As Integer
        If isNew Then
            dgCommand.Rows.Add()
            _Index = dgCommand.Rows.Count - 1
        Else
            If dgCommand.CurrentRow Is Nothing Then : Exit Sub : Else : _Index = dgCommand.CurrentRow.Index : End If
        End If
        ' ID is the row position plus one, the same rule refreshCmdID applies after a deletion.
        dgCommand.Rows(_Index).Cells(eCmdCol.ID_).Value = _Index + 1
        dgCommand.Rows(_Index).Cells(eCmdCol.Type_).Value = mType
        dgCommand.Rows(_Index).Cells(eCmdCol.Addr_).Value = mAddr
        dgCommand.Rows(_Index).Cells(eCmdCol.Value_).Value = mValue
        dgCommand.Rows(_Index).Cells(eCmdCol.Commnad_).Value = mCommand
        dgCommand.Rows(_Index).Cells(eCmdCol.Delay_).Value = mDelay
        dgCommand.Rows(_Index).Cells(eCmdCol.cmd_index).Value = mCmd_index
        dgCommand.Rows(_Index).Cells(eCmdCol.addr_in).Value = mAddr_in
        dgCommand.Rows(_Index).Cells(eCmdCol.cmd_in).Value = mCmd_in
    End Sub
    'edit command
    Private Sub btnEditCMD_Click(sender As System.Object, e As System.EventArgs) Handles btnEditCMD.Click
        editCommand()
    End Sub
    ''' <summary>
    ''' Only the five displayed cells are passed to the dialog; the raw addr_in and cmd_in cells are
    ''' not.
    ''' </summary>
    Private Sub editCommand()
        If dgCommand.CurrentRow Is Nothing Then : gMsgErr("Please select the record first", "Message") : Exit Sub : End If
        AddCommandFrm.showData(dgCommand.Rows(dgCommand.CurrentRow.Index).Cells(eCmdCol.Type_).Value, _
                                dgCommand.Rows(dgCommand.CurrentRow.Index).Cells(eCmdCol.Delay_).Value, _
                                dgCommand.Rows(dgCommand.CurrentRow.Index).Cells(eCmdCol.cmd_index).Value, _
                                dgCommand.Rows(dgCommand.CurrentRow.Index).Cells(eCmdCol.Addr_).Value, _
                                dgCommand.Rows(dgCommand.CurrentRow.Index).Cells(eCmdCol.Value_).Value)
        AddCommandFrm.ShowDialog()
    End Sub

    Private Sub dgCommand_DoubleClick(sender As System.Object, e As System.EventArgs) Handles dgCommand.DoubleClick
        editCommand()
    End Sub

    'clear all the data of the command gridview
    Private Sub btnClearCMD_Click(sender As System.Object, e As System.EventArgs) Handles btnClearCMD.Click
        ' Clearing every row needs no ID renumbering.
        If MsgBox("Clear all command records", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Confirm") = MsgBoxResult.Yes Then : Me.dgCommand.Rows.Clear() : End If
    End Sub

    'delete current data of the command gridview
    Private Sub btnDelCMD_Click(sender As System.Object, e As System.EventArgs) Handles btnDelCMD.Click
        If dgCommand.CurrentRow Is Nothing Then : gMsgErr("Please select the record first", "Message") : Exit Sub : End If
        If MsgBox("Delete current command records", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Confirm") = MsgBoxResult.Yes Then
            ' IDs are renumbered after the removal so they stay 1 to n; deleting row 2 of 4 turns
            ' IDs 3 and 4 into 2 and 3.
            Me.dgCommand.Rows.Remove(dgCommand.CurrentRow) : refreshCmdID()
        End If
    End Sub
    'Refresh the command id of the command grid is sequence from 1
    Private Sub refreshCmdID()
        For _Temp As Integer = 0 To Me.dgCommand.Rows.Count - 1
            dgCommand.Rows(_Temp).Cells(eCmdCol.ID_).Value = _Temp + 1
        Next
    End Sub

    ''' <summary>
    ''' The current Tag decides the direction: "1" stops the run, and any other value, including an
    ''' unset Tag, starts it.
    ''' </summary>
    Private Sub btnRun_Click(sender As System.Object, e As System.EventArgs) Handles btnRun.Click
        If Me.dgCommand.Rows.Count = 0 Then : gMsgErr("Please add at least one record!", "Message") : Exit Sub : End If
        AutoRunPro(btnRun.Tag)
    End Sub
    ''' <summary>
    ''' Starting disables the add, delete, edit and clear buttons so the grid rows keep their
    ''' positions while AutoControlPro steps through them, and stopping enables them again.
    ''' </summary>
    Private Sub AutoRunPro(ByVal mV As String)
        If mV = "1" Then '-->0
            btnRun.Tag = "0"
            btnRun.Text = "Start"
            btnAddCMD.Enabled = True
            btnDelCMD.Enabled = True
            btnEditCMD.Enabled = True
            btnClearCMD.Enabled = True
        Else '--> 1
            ' A start request while disconnected shows an error and leaves Tag, caption and
            ' buttons unchanged.
            If CurStu.DevStatus = eDevStatus.disConnected Then : gMsgErr("Connection disconnected", "Message") : Exit Sub : End If
            btnRun.Tag = "1"
            btnRun.Text = "Stop"
            btnAddCMD.Enabled = False
            btnDelCMD.Enabled = False
            btnEditCMD.Enabled = False
            btnClearCMD.Enabled = False
        End If

    End Sub
End Class
