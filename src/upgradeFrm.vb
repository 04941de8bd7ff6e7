''' <summary>
''' Downloads a chosen .bin file to a USB HID device: it probes the device, sends a start frame with
''' the start address and size, streams the file in data frames of up to 50 bytes, then sends an end
''' frame. Every outgoing frame is assembled by clsCmd with the BB 33 header, a two-byte command
''' code and a check value computed with the lookup table in pStrByte. After each send, WaitBegin
''' starts TimerRead polling for a reply and TimerOver as the timeout. Replies go from
''' TimerRead_Tick into ReceivByteArray, which validates them and then continues with SendNextBlock
''' or completeTran or ends the run, while OverTime handles silence. CurStu holds the shared command
''' and connection state, and CurPst, StartPst, EndPst and SendCount track the transfer.
''' </summary>
Public Class upgradeFrm

    ''' <summary>
    ''' Largest number of file bytes carried by one data frame; SendNextBlock sends smaller frames
    ''' only for the final remainder.
    ''' </summary>
    Private Const cst_SendSize = 50
    Private Const isDebug = 0 '调试 = 1


    Private Enum eInfo
        DeviceIP = 0
        DevicePort = 1
        DevicePhysicalAddr = 2
        LocalPort = 3
    End Enum

    Private pStrByte() As String
    Private pRndByte() As String
    Private pPwdByte() As String
    Private pCurDataByte() As Byte

    '指令集=========================
    Private Enum eMyCMD
        NullCmd = 0
        UPDATA_HD_RST = &HF5A1 '62881=发送升级模式
        UPDATA_HD_START = &HF5A2 '62882=发送升级开始（文件大小、地址）
        UPDATA_HD_DATA = &HF5A3 '62883=发送升级数据
        UPDATA_HD_END = &HF5A4
        UPDATA_RESP_RESET = &HF5B1
        UPDATA_RESP_START = &HF5B2
        UPDATA_RESP_DATA = &HF5B3 '收到数据包
        UPDATA_RESP_RESULT = &HF5B4
        CRC_CHECK_ERROR = &HF55E '校验错误
        PSW_CHECK_ERROR = &HF55F '密码错误
        CMD_PC_TO_HD_BootApp = &HF9E9 '发送跳转到APP指令
    End Enum
    Private pFilePathName As String
    ''' <summary>
    ''' CurPst is the 1-based file position of the next byte to send, and 0 once a run is reset.
    ''' StartPst and EndPst are 0-based addresses, with EndPst exclusive. SendCount counts the data
    ''' frames sent so far and is written into each frame.
    ''' </summary>
    Private CurPst As Long, StartPst As Long, EndPst As Long, SendCount As Long, pCurFile As String, pFiltType As Byte, pFiltAllowOrNot As Byte
    Private pByt() As Byte
    ''' <summary>
    ''' Set to 1 by the lookup button; while it is 1, a connected device is disconnected by the next
    ''' lookup and a timed-out probe is retried once.
    ''' </summary>
    Private pUpdateFlag As Byte

    ''' <summary>
    ''' Command and connection state shared by the send routines, the reply handler and the timeout
    ''' handler.
    ''' </summary>
    Private Structure myStatus
        ''' <summary>
        ''' 当前正在执行的命令
        ''' </summary>
        ''' <remarks></remarks>
        Public CurrCmd As eMyCMD
        ''' <summary>
        ''' 命令状态=空闲,忙
        ''' </summary>
        ''' <remarks></remarks>
        Public CmdStaus As eCmdStatus
        ''' <summary>
        ''' 设备的状态，如果收到正确的返回代表为连接状态
        ''' </summary>
        ''' <remarks></remarks>
        Public DevStatus As eDevStatus
        ''' <summary>
        ''' 期待索引
        ''' </summary>
        ''' <remarks></remarks>
        Public Index As Long
        ''' <summary>
        ''' 所有在线的客户端
        ''' </summary>
        ''' <remarks></remarks>
        Public ClnList As Collection
        ''' <summary>
        ''' 等待接收数据字节,如果为TRUE则已经发送命令
        ''' </summary>
        ''' <remarks></remarks>
        Public WaitRcvByt As Boolean

        ''' <summary>
        ''' 服务器的IP地址
        ''' </summary>
        ''' <remarks></remarks>
        Public ServerIP As String
        ''' <summary>
        ''' 服务器的端口
        ''' </summary>
        ''' <remarks></remarks>
        Public ServerPort As Long

        Public DevicePassword As String
        Public RandByte As Byte
    End Structure
    Private CurStu As myStatus

    Private Sub cmdLookUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLookUp.Click
        ' Marks this lookup as user-initiated so LookupPro toggles an existing connection and
        ' OverTime may retry once.
        pUpdateFlag = 1
        LookupPro()
    End Sub
    Private Sub LookupPro()
        With CurStu
            ' A second click while connected only drops to the disconnected state and sends
            ' nothing.
            If .DevStatus = eDevStatus.Connected And pUpdateFlag = 1 Then
                .DevStatus = eDevStatus.disConnected
                SetCtlStu()
                Exit Sub
            End If

            If Not USBHID.FindTheHid() Then
                gMsgErr("Failed to find USB device!", "Message")
                Exit Sub
            End If

            Dim cmd As New clsCmd
            Dim mByte() As Byte
            With cmd
                ' Probe frame: header BB 33, length and check placeholders, code F5 A1. The
                ' placeholders are added as zero, and the two calls below run before GetCmdBits
                ' takes the bytes.
                Call .addBits(eCmdPstType.Header_CmdPstType, &HBB, &H33)
                Call .addBits(eCmdPstType.Len_CmdPstType, &H0, &H0)
                Call .addBits(eCmdPstType.Code_CmdPstType, &HF5, &HA1)
                Call .addBits(eCmdPstType.Check_CmdPstType, &H0, &H0)

                ' The check step receives the same lookup table that isCommandCheckOut uses on
                ' replies, so CreateByteAry must have run first.
                Call .LenCacl_IpsConfig()
                Call .gCRC_IpsConfig(pStrByte)

                '----------------------------------------------------------
                '获得命令数据
                Call .GetCmdBits(mByte)
            End With 'cmd
            cmd = Nothing

            Dim isok As Boolean
            isok = USBHID.WriteReport(mByte)
            If Not isok Then
                .DevStatus = eDevStatus.disConnected
                .CmdStaus = eCmdStatus.Free
                SetCtlStu()
                Exit Sub
            End If

            ' The state is marked Busy with UPDATA_HD_RST after the timers start, so OverTime and
            ' ReceivByteArray know which command is pending.
            WaitBegin(3000)
            .CmdStaus = eCmdStatus.Busy
            .CurrCmd = eMyCMD.UPDATA_HD_RST
            SetCtlStu()
        End With
    End Sub

    ''' <summary>
    ''' 发送一个指令，并等本地获得下位机的应答
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub WaitBegin(Optional ByVal mInterval As Integer = 2000)
        ' Only the timeout interval changes here; TimerRead keeps its own polling interval.
        TimerOver.Interval = mInterval
        '
        TimerOver.Enabled = True
        TimerRead.Enabled = True
    End Sub

    ''' <summary>
    ''' Stops both polling and the timeout; ReceivByteArray calls it on every valid reply, and
    ''' TimerOver calls it before OverTime.
    ''' </summary>
    Private Sub WaitEnd()
        TimerOver.Enabled = False
        TimerRead.Enabled = False
    End Sub

    ''' <summary>
    ''' 根据 CmdStaus 设置其它控件的状态
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetCtlStu()
        Dim blnFlg As Boolean
        With CurStu
            ' The lookup button is usable only while no command is pending.
            If .CmdStaus = eCmdStatus.Free Then
                '修改鼠标形状
                Me.Cursor = Cursors.Default
                blnFlg = True
            Else
                blnFlg = False
                Me.Cursor = Cursors.WaitCursor
            End If
            '
            cmdLookUp.Enabled = blnFlg
            '
            If .DevStatus = eDevStatus.Connected Then
                cmdSelFile.Enabled = True
                cmdUpdate.Enabled = True
                cmdLookUp.Enabled = blnFlg
                cmdLookUp.Tag = "1"
                cmdLookUp.ImageKey = "ON"

            Else
                cmdSelFile.Enabled = False
                cmdUpdate.Enabled = False
                cmdLookUp.Tag = "0"
                cmdLookUp.ImageKey = "OFF"
            End If
        End With
    End Sub

    ''' <summary>
    ''' Builds pStrByte as 256 hex strings, eight per line, used as a lookup table indexed by a byte
    ''' value in the check calculation.
    ''' </summary>
    Private Sub CreateByteAry()
        Dim strLongBy As String = ""
        strLongBy = strLongBy & "0x0000, 0x1021, 0x2042, 0x3063, 0x4084, 0x50a5, 0x60c6, 0x70e7," '//(0-7)
        strLongBy = strLongBy & "0x8108, 0x9129, 0xa14a, 0xb16b, 0xc18c, 0xd1ad, 0xe1ce, 0xf1ef," '//( 8-0xf)
        strLongBy = strLongBy & "0x1231, 0x0210, 0x3273, 0x2252, 0x52b5, 0x4294, 0x72f7, 0x62d6," '//(0x10-0x17)
        strLongBy = strLongBy & "0x9339, 0x8318, 0xb37b, 0xa35a, 0xd3bd, 0xc39c, 0xf3ff, 0xe3de," '//( 0x18-0x1f)
        strLongBy = strLongBy & "0x2462, 0x3443, 0x0420, 0x1401, 0x64e6, 0x74c7, 0x44a4, 0x5485," '//( 0x20-7)
        strLongBy = strLongBy & "0xa56a, 0xb54b, 0x8528, 0x9509, 0xe5ee, 0xf5cf, 0xc5ac, 0xd58d," '//0x28-0x2f
        strLongBy = strLongBy & "0x3653, 0x2672, 0x1611, 0x0630, 0x76d7, 0x66f6, 0x5695, 0x46b4," '//( 0x30-0x37)
        strLongBy = strLongBy & "0xb75b, 0xa77a, 0x9719, 0x8738, 0xf7df, 0xe7fe, 0xd79d, 0xc7bc," '//( 0x38-0x3f)
        strLongBy = strLongBy & "0x48c4, 0x58e5, 0x6886, 0x78a7, 0x0840, 0x1861, 0x2802, 0x3823," '// (0x40-7)
        strLongBy = strLongBy & "0xc9cc, 0xd9ed, 0xe98e, 0xf9af, 0x8948, 0x9969, 0xa90a, 0xb92b," '//( 0x48-0x4f)
        strLongBy = strLongBy & "0x5af5, 0x4ad4, 0x7ab7, 0x6a96, 0x1a71, 0x0a50, 0x3a33, 0x2a12," '//( 0x50-0x57)
        strLongBy = strLongBy & "0xdbfd, 0xcbdc, 0xfbbf, 0xeb9e, 0x9b79, 0x8b58, 0xbb3b, 0xab1a," '//( 0x58-0x5f)
        strLongBy = strLongBy & "0x6ca6, 0x7c87, 0x4ce4, 0x5cc5, 0x2c22, 0x3c03, 0x0c60, 0x1c41," '// (0x60-7)
        strLongBy = strLongBy & "0xedae, 0xfd8f, 0xcdec, 0xddcd, 0xad2a, 0xbd0b, 0x8d68, 0x9d49," '//(0x68 -0x6f)
        strLongBy = strLongBy & "0x7e97, 0x6eb6, 0x5ed5, 0x4ef4, 0x3e13, 0x2e32, 0x1e51, 0x0e70," '//(0x70 -0x77)
        strLongBy = strLongBy & "0xff9f, 0xefbe, 0xdfdd, 0xcffc, 0xbf1b, 0xaf3a, 0x9f59, 0x8f78," '//(0x78 -0x7f)

        strLongBy = strLongBy & "0x9188, 0x81a9, 0xb1ca, 0xa1eb, 0xd10c, 0xc12d, 0xf14e, 0xe16f," '//(0x80-7)
        strLongBy = strLongBy & "0x1080, 0x00a1, 0x30c2, 0x20e3, 0x5004, 0x4025, 0x7046, 0x6067," '//(0x88-0x8f)
        strLongBy = strLongBy & "0x83b9, 0x9398, 0xa3fb, 0xb3da, 0xc33d, 0xd31c, 0xe37f, 0xf35e," '//(0x90-0x97)
        strLongBy = strLongBy & "0x02b1, 0x1290, 0x22f3, 0x32d2, 0x4235, 0x5214, 0x6277, 0x7256," '//(0x98-0x9f)
        strLongBy = strLongBy & "0xb5ea, 0xa5cb, 0x95a8, 0x8589, 0xf56e, 0xe54f, 0xd52c, 0xc50d," '//(0xa0-0xa7)
        strLongBy = strLongBy & "0x34e2, 0x24c3, 0x14a0, 0x0481, 0x7466, 0x6447, 0x5424, 0x4405," '//(0xa8 -0xaf)
        strLongBy = strLongBy & "0xa7db, 0xb7fa, 0x8799, 0x97b8, 0xe75f, 0xf77e, 0xc71d, 0xd73c," '//(0xb0 -0xb7)
        strLongBy = strLongBy & "0x26d3, 0x36f2, 0x0691, 0x16b0, 0x6657, 0x7676, 0x4615, 0x5634," '//( 0xb8 - 0xbf)

        strLongBy = strLongBy & "0xd94c, 0xc96d, 0xf90e, 0xe92f, 0x99c8, 0x89e9, 0xb98a, 0xa9ab," '//( 0xc0 - 0xc7)
        strLongBy = strLongBy & "0x5844, 0x4865, 0x7806, 0x6827, 0x18c0, 0x08e1, 0x3882, 0x28a3," '//( 0xc8 - 0xcf)
        strLongBy = strLongBy & "0xcb7d, 0xdb5c, 0xeb3f, 0xfb1e, 0x8bf9, 0x9bd8, 0xabbb, 0xbb9a," '//( 0xd0 -0xd7)
        strLongBy = strLongBy & "0x4a75, 0x5a54, 0x6a37, 0x7a16, 0x0af1, 0x1ad0, 0x2ab3, 0x3a92," '//( 0xd8 - 0xdf)
        strLongBy = strLongBy & "0xfd2e, 0xed0f, 0xdd6c, 0xcd4d, 0xbdaa, 0xad8b, 0x9de8, 0x8dc9," '//( 0xe0 - 0xe7)
        strLongBy = strLongBy & "0x7c26, 0x6c07, 0x5c64, 0x4c45, 0x3ca2, 0x2c83, 0x1ce0, 0x0cc1," '//( 0xe8 -0xef)
        strLongBy = strLongBy & "0xef1f, 0xff3e, 0xcf5d, 0xdf7c, 0xaf9b, 0xbfba, 0x8fd9, 0x9ff8," '//( 0xf0 - 0xf7)
        strLongBy = strLongBy & "0x6e17, 0x7e36, 0x4e55, 0x5e74, 0x2e93, 0x3eb2, 0x0ed1, 0x1ef0" '//( 0xf8 - 0xff)

        ' Removing spaces and the 0x prefixes leaves bare hex digits separated by commas, which
        ' gHexToLong later converts.
        strLongBy = Replace(strLongBy, " ", "")
        strLongBy = Replace(strLongBy, "0x", "")

        ' The last line has no trailing comma, so Split yields exactly 256 entries with indices 0
        ' to 255.
        pStrByte = Split(strLongBy, ",")
    End Sub

    Private Sub upgradeFrm_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dispose()
    End Sub

    Private Sub upgradeFrm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        PB.Visible = False
        ' The table must exist before any frame is built or checked.
        CreateByteAry()
    End Sub

    Private Sub TimerOver_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerOver.Tick
        WaitEnd()
        OverTime()
    End Sub

    Private Sub TimerRead_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerRead.Tick
        ' Polls the device; each report read is passed on to ReceivByteArray.
        If USBHID.ReadReport(pByt) Then

            ' A report whose bytes 1 and 2 hold the BB 33 header and whose byte 4 is below 61 is
            ' trimmed to the frame it carries; any other report is passed on whole.
            If pByt(1) = Val("&HBB") And pByt(2) = Val("&H33") And pByt(4) < 61 Then

                Dim s() As Byte, i As Integer
                ' The copy starts at report byte 1 and holds byte 4 plus two bytes. For example,
                ' pByt(4) = 7 gives s(0..8) = pByt(1..9), so the header sits at s(0) and s(1).
                ReDim s(pByt(4) + 1)
                For i = 0 To UBound(s)
                    s(i) = pByt(i + 1)
                Next
                ReceivByteArray(s)
            Else
                ReceivByteArray(pByt)
            End If

        End If
    End Sub

    ''' <summary>
    ''' 档发生等待超时后进行的处理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub OverTime()
        ' On timeout the pending command is abandoned; the controls are unlocked before any
        ' message is shown.
        With CurStu
            .CmdStaus = eCmdStatus.Free
            .Index = 0
            .WaitRcvByt = False

            If PB.Visible Then
                PB.Visible = False
            End If
            Call SetCtlStu()

            Select Case .CurrCmd
                Case eMyCMD.UPDATA_HD_START, eMyCMD.UPDATA_HD_DATA, eMyCMD.UPDATA_HD_END
                    gMsgErr("Overtime,Download failed!", "Message")
                ' A timed-out probe that came from the button is retried once with the flag
                ' cleared; the second timeout marks the device disconnected and reports failure.
                Case eMyCMD.UPDATA_HD_RST
                    If pUpdateFlag = 1 Then
                        pUpdateFlag = 0
                        LookupPro()
                        Exit Sub
                    End If
                    If .CurrCmd = eMyCMD.UPDATA_HD_RST Then
                        .DevStatus = eDevStatus.disConnected
                    End If
                    gMsgErr("连接设备失败! 请检查设备是否已经点亮红灯。", "Message")
                Case Else
                    gMsgErr("Overtime!", "Error")
            End Select

        End With
    End Sub

    ''' <summary>
    ''' Logs the received bytes as hex, drops frames that fail the header or check test, then acts
    ''' on the reply code in bytes 4 and 5 and the status in byte 6.
    ''' </summary>
    Private Sub ReceivByteArray(ByVal mByte() As Byte)
        Dim i As Integer
        Err.Clear()

        ' The log is cleared once it exceeds 100 characters, so it shows only the latest few
        ' frames.
        If Len(txtRecv.Text) > 100 Then txtRecv.Text = ""
        '将字节数组转化为16进制字符
        Dim sts As String
        sts = IIf(txtRecv.Text = "", "", txtRecv.Text & vbNewLine)
        For i = LBound(mByte) To UBound(mByte)
            sts = sts & " " & gPreAddZero(Hex(mByte(i)), 2)
        Next
        txtRecv.Text = sts

        ' Invalid frames are ignored without stopping the timers, so a later valid reply or the
        ' timeout still ends the wait.
        If Not isCommandIntegrity(mByte) Then Exit Sub
        If Not isCommandCheckOut(mByte) Then Exit Sub

        With CurStu
            ' A valid reply ends the current wait before it is interpreted.
            .CmdStaus = eCmdStatus.Free
            WaitEnd()
            '
            Dim CurCmd As Long
            Dim mCnt As Integer

            ' The reply code is big-endian. For example, bytes F5 B3 give 62899, which is
            ' UPDATA_RESP_DATA.
            CurCmd = mByte(4) * 256& + mByte(5)
            '
            mCnt = mByte(3)
            Select Case CurCmd

                ' The probe succeeded; TimerRead is turned back on after WaitEnd so polling
                ' continues with no timeout.
                Case eMyCMD.UPDATA_RESP_RESET
                    .CmdStaus = eCmdStatus.Free
                    .DevStatus = eDevStatus.Connected
                    SetCtlStu()
                    PB.Value = 0
                    PB.Visible = True
                    TimerRead.Enabled = True
                    Exit Sub
                Case eMyCMD.CRC_CHECK_ERROR
                    .CmdStaus = eCmdStatus.Free
                    SetCtlStu()
                    gMsgErr("Parity error!", "Err")
                    Exit Sub
                Case eMyCMD.PSW_CHECK_ERROR
                    .CmdStaus = eCmdStatus.Free
                    SetCtlStu()
                    gMsgErr("Wrong password!", "Err")
                    Exit Sub
                ' Start, data and result replies fall through to the status byte check below.
                Case eMyCMD.UPDATA_RESP_START, eMyCMD.UPDATA_RESP_DATA, eMyCMD.UPDATA_RESP_RESULT
                Case Else
                    gMsgErr("Received command not defined!", "Error")
                    Exit Sub
            End Select

            Dim valByte As Byte
            ' A status of A5 means success; 1, 2 and 3 map to address, frame number and length
            ' errors, and any other value is a general failure. Every non-success ends the run.
            valByte = mByte(6)
            Select Case valByte

                Case &HA5 '165 '发送新的数据包
                    ' Success on the result reply ends the download. Success on the start or data
                    ' reply sends the next block, or the end frame once the range is used up.
                    If CurCmd = eMyCMD.UPDATA_RESP_RESULT Then
                        .CmdStaus = eCmdStatus.Free
                        SetCtlStu()
                        gMsgOK("Update complete!", "Message")
                        lblProgress.Text = "Update complete!"
                        lblProgress.Visible = False
                        CtlVarStatusOver()
                        cmdUpdate.Enabled = False
                    Else
                        SendNextBlock()
                    End If
                Case &H1
                    .CmdStaus = eCmdStatus.Free
                    SetCtlStu()
                    CtlVarStatusOver()
                    gMsgErr("Initial address error!", "Error")
                    Exit Sub
                Case &H2
                    .CmdStaus = eCmdStatus.Free
                    SetCtlStu()
                    CtlVarStatusOver()
                    gMsgErr("The Number of Frame is wrong!", "Error")
                    Exit Sub
                Case &H3
                    .CmdStaus = eCmdStatus.Free
                    SetCtlStu()
                    CtlVarStatusOver()
                    gMsgErr("Length error!", "Error")
                    Exit Sub
                Case Else
                    .CmdStaus = eCmdStatus.Free
                    SetCtlStu()
                    CtlVarStatusOver()
                    gMsgErr("Update failed!", "Error")
                    Exit Sub
            End Select

        End With
    End Sub

    ''' <summary>
    ''' Accepts a frame of at least six bytes whose first two bytes are 187 and 51, the same values
    ''' as the BB 33 header written into outgoing frames.
    ''' </summary>
    Private Function isCommandIntegrity(ByRef mByte() As Byte) As Boolean
        On Error GoTo Label_Exit

        With CurStu
            isCommandIntegrity = True
            ' Fewer than six bytes cannot hold header, length and code, and later reads of bytes 4
            ' and 5 would fail.
            If UBound(mByte) < 5 Then isCommandIntegrity = False : Exit Function

            Dim mLen As Integer

            mLen = mByte(3)
            If mByte(0) <> 187 Or mByte(1) <> 51 Then
                isCommandIntegrity = False
                Exit Function
            End If
            Exit Function
        End With
Label_Exit:
        isCommandIntegrity = False
    End Function

    ''' <summary>
    ''' Recomputes the check over every byte after the header up to, but not including, the last two
    ''' bytes, then compares it with those two bytes, high byte first.
    ''' </summary>
    Private Function isCommandCheckOut(ByRef mByte() As Byte) As Boolean
        On Error GoTo Label_Exit

        With CurStu
            Dim i As Integer
            Dim CRChi As Byte
            Dim CRClo As Byte
            Dim CRC As Long

            CRC = 0

            isCommandCheckOut = True

            ' Each step saves the high byte, shifts the low byte up, and XORs in the table entry
            ' indexed by old high byte XOR data byte. For example, with CRC = &H1234 and data
            ' &H12: CRChi = &H12, CRC becomes &H3400, and the index is 0.
            For i = 2 To UBound(mByte) - 2
                ' Integer division then Mod keeps the high byte of the 16-bit value in the 0 to
                ' 255 range required by CByte.
                CRChi = CByte(CRC \ 256& Mod 256&)
                CRC = (CRC Mod 256&) * 256&
                CRClo = CRChi Xor mByte(i)

                CRC = CRC Xor gHexToLong(pStrByte(CRClo))
            Next
            ' The stored check value is big-endian at the end of the frame. Any exception, such as
            ' a bad table index, jumps to Label_Exit and rejects the frame.
            If CRC \ 256& Mod 256& = mByte(UBound(mByte) - 1) And CRC Mod 256& = mByte(UBound(mByte) - 0) Then
                isCommandCheckOut = True
            Else
                isCommandCheckOut = False
            End If
            Exit Function
        End With
Label_Exit:
        isCommandCheckOut = False
    End Function

    ''' <summary>
    ''' Resets the transfer and unlocks the buttons; setting CurPst to 0 stops SendNextBlock from
    ''' sending further data frames.
    ''' </summary>
    Private Sub CtlVarStatusOver()
        CurPst = 0

        PB.Visible = False
        Me.Cursor = Cursors.Default
        cmdUpdate.Tag = "0"
        cmdUpdate.Enabled = True
        cmdLookUp.Enabled = True
        cmdSelFile.Enabled = True
    End Sub
    ''' <summary>
    ''' Reopens the file on each call, skips to CurPst, sends up to 50 bytes as a numbered data
    ''' frame, and advances CurPst. Once CurPst passes maxPst, it sends the end frame instead.
    ''' </summary>
    Private Sub SendNextBlock()
        With CurStu
            If .DevStatus = eDevStatus.disConnected Then Exit Sub
            If pFilePathName = "" Then
                '文件为空
                Exit Sub
            End If

            Dim newByt() As Byte
            Dim fenl As New IO.FileStream(pFilePathName, IO.FileMode.Open, IO.FileAccess.Read)
            Dim tb As New IO.BinaryReader(fenl)
            Dim maxPst As Long, tmpCnt As Long
            maxPst = fenl.Length
            If chkSplit.Checked Then
                ' In split mode the last byte sent is the one before address EndPst, 1-based
                ' position EndPst, rather than the end of the file.
                maxPst = EndPst
            Else

            End If

            ' Data is sent only while CurPst lies from 1 to maxPst. For example, with 120 bytes
            ' from position 1, the blocks are positions 1-50, 51-100 and 101-120 (20 bytes), after
            ' which CurPst is 121 and the next call ends the transfer.
            If maxPst >= 1 And maxPst >= CurPst And CurPst > 0 Then
                If maxPst - CurPst + 1 >= cst_SendSize Then
                    tmpCnt = cst_SendSize
                Else
                    tmpCnt = maxPst - CurPst + 1
                End If

                '分包发送
                ReDim newByt(tmpCnt - 1)

                ' CurPst is 1-based, so CurPst - 1 bytes are read and discarded to reach the block
                ' start.
                If CurPst > 1 Then tb.ReadBytes(CurPst - 1)

                newByt = tb.ReadBytes(tmpCnt)

                Dim cmd As New clsCmd
                Dim mByte() As Byte

                With cmd
                    Call .addBits(eCmdPstType.Header_CmdPstType, &HBB, &H33)
                    Call .addBits(eCmdPstType.Len_CmdPstType, &H0, &H0)
                    Call .addBits(eCmdPstType.Code_CmdPstType, &HF5, &HA3)
                    ' Data frame payload: the frame number and the byte count as two big-endian
                    ' bytes each, followed by the file bytes.
                    Call .addBits(eCmdPstType.Data_CmdPstType, SendCount \ 256&, SendCount Mod 256&)
                    Call .addBits(eCmdPstType.Data_CmdPstType, tmpCnt \ 256&, tmpCnt Mod 256&)
                    Call .addBytes(eCmdPstType.Data_CmdPstType, newByt)
                    Call .addBits(eCmdPstType.Check_CmdPstType, &H0, &H0)

                    Call .LenCacl_IpsConfig()
                    Call .gCRC_IpsConfig(pStrByte)
                    '----------------------------------------------------------
                    '获得命令数据
                    Call .GetCmdBits(mByte)
                End With 'cmd
                cmd = Nothing

                ' A failed write marks the device disconnected and ends the run without a timeout.
                If Not USBHID.WriteReport(mByte) Then
                    .DevStatus = eDevStatus.disConnected
                    .CmdStaus = eCmdStatus.Free
                    SetCtlStu()
                    tb.Close()
                    Exit Sub
                End If

                WaitBegin(3000)
                .CmdStaus = eCmdStatus.Busy
                .CurrCmd = eMyCMD.UPDATA_HD_DATA
                mByte = Nothing

                ' The progress bar shows the bytes sent before this block, relative to the start.
                ' For example, CurPst = 51 with StartPst = 0 gives 50.
                PB.Value = CurPst - 1 - StartPst
                CurPst = CurPst + tmpCnt

                SendCount = SendCount + 1
                lblSendCount.Text = SendCount

            Else
                ' A zero-length file is reported as empty; otherwise the range is used up, or
                ' CurPst is 0, and the end frame is sent.
                If maxPst < 1 Then
                    gMsgErr("Empty file!", "Message")
                    CtlVarStatusOver()
                Else
                    completeTran()
                End If
            End If
            tb.Close()
            fenl.Close()
            fenl.Dispose()

        End With
    End Sub

    ''' <summary>
    ''' Sends the end frame with code F5 A4 and the total number of data frames sent; the device's
    ''' result reply then decides success in ReceivByteArray.
    ''' </summary>
    Private Sub completeTran()
        With CurStu
            If .DevStatus = eDevStatus.disConnected Then Exit Sub

            Dim cmd As New clsCmd
            Dim mByte() As Byte
            With cmd
                Call .addBits(eCmdPstType.Header_CmdPstType, &HBB, &H33)
                Call .addBits(eCmdPstType.Len_CmdPstType, &H0, &H0)
                Call .addBits(eCmdPstType.Code_CmdPstType, &HF5, &HA4)
                Call .addBits(eCmdPstType.Data_CmdPstType, SendCount \ 256&, SendCount Mod 256&)
                Call .addBits(eCmdPstType.Check_CmdPstType, &H0, &H0)
                Call .LenCacl_IpsConfig()
                Call .gCRC_IpsConfig(pStrByte)
                Call .GetCmdBits(mByte)
            End With 'cmd
            cmd = Nothing

            If Not USBHID.WriteReport(mByte) Then
                .DevStatus = eDevStatus.disConnected
                .CmdStaus = eCmdStatus.Free
                SetCtlStu()
                Exit Sub
            End If
            WaitBegin(3000)
            .CmdStaus = eCmdStatus.Busy
            .CurrCmd = eMyCMD.UPDATA_HD_END
            SetCtlStu()

            mByte = Nothing
        End With
    End Sub

    ''' <summary>
    ''' Any error in the dialog or the file-length calls jumps to the empty handler and ends
    ''' silently.
    ''' </summary>
    Private Sub cmdSelFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSelFile.Click
        On Error GoTo Label_Error
        CommonDialog1.Title = "Select file..."
        CommonDialog1.Filter = "Bin Files(*.bin)|*.bin"
        CommonDialog1.InitialDirectory = Application.StartupPath
        CommonDialog1.FilterIndex = 1
        CommonDialog1.ShowDialog()
        pFilePathName = CommonDialog1.FileName
        If pFilePathName = "" Then
            lblFilePath.Text = "<select file...>"
            Exit Sub
        End If
        lblFilePath.Text = pFilePathName
        ' CLng rounds the kilobyte figure, using banker's rounding. For example, 1536 bytes shows
        ' 2 KB and 2560 bytes also shows 2 KB.
        lblFileSize.Text = CLng(FileLen(pFilePathName) / 1024) & " KB"
        lblFileByteCount.Text = FileLen(pFilePathName) & " Byte"

        Exit Sub
Label_Error:
    End Sub

    ''' <summary>
    ''' Requires a selected file, clears the counter and log, and starts the transfer; all further
    ''' frames are sent from the reply handler.
    ''' </summary>
    Private Sub cmdUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpdate.Click
        If pFilePathName = "" Then
            '请先打开一个文件
            gMsgErr("Please first select the file you want to download!", "Message")
            Exit Sub
        End If

        lblSendCount.Text = "0"

        lblSendCount.Refresh()

        txtRecv.Text = ""
        ' The reply log is disabled so it cannot be edited while replies are written to it.
        txtRecv.Enabled = False


        Call StartTran()

    End Sub

    ''' <summary>
    ''' Works out the byte range and size, prepares the progress bar, locks the buttons, and sends
    ''' the start frame. The first data block is sent only after the device acknowledges the start
    ''' frame.
    ''' </summary>
    Private Sub StartTran()
        With CurStu
            If .DevStatus = eDevStatus.disConnected Then Exit Sub

            Dim AppLen As Double
            Dim mSize As Double
            Dim mFileLen As Long

            If chkSplit.Checked Then

                ' Mid from 2 drops the first character of each address box before the hex
                ' conversion.
                StartPst = gHexToLong(Mid(txtAddrStart.Text, 2))
                EndPst = gHexToLong(Mid(txtAddrEnd.Text, 2))

                mFileLen = FileLen(pFilePathName)
                ' The end address is clamped to the file length, so the range never reads past the
                ' end of the file.
                If mFileLen < EndPst Then
                    EndPst = mFileLen
                End If

                ' Size in bytes of the range. For example, start &H100 and end &H200 give 256
                ' bytes at positions 257 to 512, with CurPst = 257.
                mSize = EndPst - StartPst
                If mSize < 1 Then
                    gMsgErr("Application start/end address incorrect!", "Message")
                    Exit Sub
                End If
                ' Addresses count from 0 and file positions from 1.
                CurPst = StartPst + 1
            Else
                mFileLen = FileLen(pFilePathName)
                ' Whole-file mode sends from the first byte, address 0 at position 1.
                StartPst = 0
                CurPst = 1
                mSize = mFileLen
            End If


            '进程条
            With PB
                ' The progress bar counts bytes, matching the byte offsets written to PB.Value in
                ' SendNextBlock.
                .Maximum = CInt(mSize)
                .Minimum = 0
                .Value = 0
                .Visible = True
            End With


            SendCount = 0
            lblProgress.Visible = False


            cmdUpdate.Tag = "1"
            cmdUpdate.Enabled = False
            cmdLookUp.Enabled = False
            cmdSelFile.Enabled = False

            Dim cmd As New clsCmd
            Dim mByte() As Byte

            With cmd
                Call .addBits(eCmdPstType.Header_CmdPstType, &HBB, &H33)
                Call .addBits(eCmdPstType.Len_CmdPstType, &H0, &H0)
                Call .addBits(eCmdPstType.Code_CmdPstType, &HF5, &HA2)

                ' Unlike the range above, the address sent here is converted from the full start
                ' box text.
                AppLen = gHexToLong(txtAddrStart.Text)

                ' The start address is sent as four big-endian bytes. For example, &H12345 becomes
                ' 00 01 23 45.
                Call .addBits(eCmdPstType.Data_CmdPstType, _
                    CByte(Int(AppLen / &H1000000)), _
                    CByte(Int(gMod(AppLen, &H1000000) / &H10000)), _
                    CByte(Int(gMod(AppLen, &H10000) / 256)), _
                    CByte(gMod(AppLen, 256)))

                ' The size is sent as four bytes with the high byte first. For example, 1000
                ' becomes 0, 0, 3, 232.
                Call .addBits(eCmdPstType.Data_CmdPstType, _
                    CByte(Int(mSize / &H1000000)), _
                    CByte(Int(mSize / &H10000)), _
                    CByte(Int(gMod(mSize, 65536) / 256)), _
                    CByte(gMod(mSize, 256)))

                Call .addBits(eCmdPstType.Check_CmdPstType, &H0, &H0)

                '----------------------------------------------------------
                '到此为止所有位已经填妥
                '获得命令数据
                Call .LenCacl_IpsConfig()
                Call .gCRC_IpsConfig(pStrByte)
                Call .GetCmdBits(mByte)
            End With 'cmd
            cmd = Nothing


            If Not USBHID.WriteReport(mByte) Then
                .DevStatus = eDevStatus.disConnected
                .CmdStaus = eCmdStatus.Free
                SetCtlStu()
                Exit Sub
            End If
            ' The start reply is allowed up to 15 seconds, compared with 3 seconds for the other
            ' commands.
            WaitBegin(15000)
            .CmdStaus = eCmdStatus.Busy
            .CurrCmd = eMyCMD.UPDATA_HD_START
            SetCtlStu()

            mByte = Nothing

        End With
    End Sub

End Class
