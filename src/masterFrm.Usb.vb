' Receives data from a USB HID device, queues it, and passes it both to command handling and to a
' monitor grid. readUsbDataPro reads one report and either copies a block framed by BB 33 or
' splits the report into marker-led packets through AddUsbDataPackage; both paths append
' usbDataRecCls records to pUsbDataRecCllt through addUsbDataRec. Each record has two separate
' flags, so TimerRead hands it once to ReceivByteArray and ShowMonitorUsbDataRec writes it once to
' dgMonitor. WaitBegin arms TimerOver together with the read timers, and when it fires OverTime
' either resends or resets CurStu and restores the interface. CreateByteAry must run before
' CRC8_Pro, which indexes the table it builds.
Partial Public Class masterFrm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds two 256-entry string tables of bare hex digits, one in pStrByte and one in
    ''' pStrDaLiByte. Each table is written as "0x.." text, and the spaces and prefixes are stripped
    ''' before splitting on commas.
    ''' </summary>
    Private Sub CreateByteAry()
        Dim pStr As String

        pStr = ""
        pStr += "0x0000, 0x1021, 0x2042, 0x3063, 0x4084, 0x50a5, 0x60c6, 0x70e7,"
        pStr += "0x8108, 0x9129, 0xa14a, 0xb16b, 0xc18c, 0xd1ad, 0xe1ce, 0xf1ef,"
        pStr += "0x1231, 0x0210, 0x3273, 0x2252, 0x52b5, 0x4294, 0x72f7, 0x62d6,"
        pStr += "0x9339, 0x8318, 0xb37b, 0xa35a, 0xd3bd, 0xc39c, 0xf3ff, 0xe3de,"
        pStr += "0x2462, 0x3443, 0x0420, 0x1401, 0x64e6, 0x74c7, 0x44a4, 0x5485,"
        pStr += "0xa56a, 0xb54b, 0x8528, 0x9509, 0xe5ee, 0xf5cf, 0xc5ac, 0xd58d,"
        pStr += "0x3653, 0x2672, 0x1611, 0x0630, 0x76d7, 0x66f6, 0x5695, 0x46b4,"
        pStr += "0xb75b, 0xa77a, 0x9719, 0x8738, 0xf7df, 0xe7fe, 0xd79d, 0xc7bc,"
        pStr += "0x48c4, 0x58e5, 0x6886, 0x78a7, 0x0840, 0x1861, 0x2802, 0x3823,"
        pStr += "0xc9cc, 0xd9ed, 0xe98e, 0xf9af, 0x8948, 0x9969, 0xa90a, 0xb92b,"
        pStr += "0x5af5, 0x4ad4, 0x7ab7, 0x6a96, 0x1a71, 0x0a50, 0x3a33, 0x2a12,"
        pStr += "0xdbfd, 0xcbdc, 0xfbbf, 0xeb9e, 0x9b79, 0x8b58, 0xbb3b, 0xab1a,"
        pStr += "0x6ca6, 0x7c87, 0x4ce4, 0x5cc5, 0x2c22, 0x3c03, 0x0c60, 0x1c41,"
        pStr += "0xedae, 0xfd8f, 0xcdec, 0xddcd, 0xad2a, 0xbd0b, 0x8d68, 0x9d49,"
        pStr += "0x7e97, 0x6eb6, 0x5ed5, 0x4ef4, 0x3e13, 0x2e32, 0x1e51, 0x0e70,"
        pStr += "0xff9f, 0xefbe, 0xdfdd, 0xcffc, 0xbf1b, 0xaf3a, 0x9f59, 0x8f78,"
        pStr += "0x9188, 0x81a9, 0xb1ca, 0xa1eb, 0xd10c, 0xc12d, 0xf14e, 0xe16f,"
        pStr += "0x1080, 0x00a1, 0x30c2, 0x20e3, 0x5004, 0x4025, 0x7046, 0x6067,"
        pStr += "0x83b9, 0x9398, 0xa3fb, 0xb3da, 0xc33d, 0xd31c, 0xe37f, 0xf35e,"
        pStr += "0x02b1, 0x1290, 0x22f3, 0x32d2, 0x4235, 0x5214, 0x6277, 0x7256,"
        pStr += "0xb5ea, 0xa5cb, 0x95a8, 0x8589, 0xf56e, 0xe54f, 0xd52c, 0xc50d,"
        pStr += "0x34e2, 0x24c3, 0x14a0, 0x0481, 0x7466, 0x6447, 0x5424, 0x4405,"
        pStr += "0xa7db, 0xb7fa, 0x8799, 0x97b8, 0xe75f, 0xf77e, 0xc71d, 0xd73c,"
        pStr += "0x26d3, 0x36f2, 0x0691, 0x16b0, 0x6657, 0x7676, 0x4615, 0x5634,"
        pStr += "0xd94c, 0xc96d, 0xf90e, 0xe92f, 0x99c8, 0x89e9, 0xb98a, 0xa9ab,"
        pStr += "0x5844, 0x4865, 0x7806, 0x6827, 0x18c0, 0x08e1, 0x3882, 0x28a3,"
        pStr += "0xcb7d, 0xdb5c, 0xeb3f, 0xfb1e, 0x8bf9, 0x9bd8, 0xabbb, 0xbb9a,"
        pStr += "0x4a75, 0x5a54, 0x6a37, 0x7a16, 0x0af1, 0x1ad0, 0x2ab3, 0x3a92,"
        pStr += "0xfd2e, 0xed0f, 0xdd6c, 0xcd4d, 0xbdaa, 0xad8b, 0x9de8, 0x8dc9,"
        pStr += "0x7c26, 0x6c07, 0x5c64, 0x4c45, 0x3ca2, 0x2c83, 0x1ce0, 0x0cc1,"
        pStr += "0xef1f, 0xff3e, 0xcf5d, 0xdf7c, 0xaf9b, 0xbfba, 0x8fd9, 0x9ff8,"
        pStr += "0x6e17, 0x7e36, 0x4e55, 0x5e74, 0x2e93, 0x3eb2, 0x0ed1, 0x1ef0"
        ' Spaces go first, so "0x0000, 0x1021" becomes "0000,1021". Only the final piece has no
        ' trailing comma, so Split returns exactly 256 elements and none of them is empty.
        pStr = Replace(pStr, " ", "")
        pStr = Replace(pStr, "0x", "")
        pStrByte = Split(pStr, ",")


        pStr = ""
        pStr += "0x00,0x07,0x0E,0x09,0x1C,0x1B,0x12,0x15,0x38,0x3F,0x36,0x31,0x24,0x23,0x2A,0x2D,"
        pStr += "0x70,0x77,0x7E,0x79,0x6C,0x6B,0x62,0x65,0x48,0x4F,0x46,0x41,0x54,0x53,0x5A,0x5D,"
        pStr += "0xE0,0xE7,0xEE,0xE9,0xFC,0xFB,0xF2,0xF5,0xD8,0xDF,0xD6,0xD1,0xC4,0xC3,0xCA,0xCD,"
        pStr += "0x90,0x97,0x9E,0x99,0x8C,0x8B,0x82,0x85,0xA8,0xAF,0xA6,0xA1,0xB4,0xB3,0xBA,0xBD,"
        pStr += "0xC7,0xC0,0xC9,0xCE,0xDB,0xDC,0xD5,0xD2,0xFF,0xF8,0xF1,0xF6,0xE3,0xE4,0xED,0xEA,"
        pStr += "0xB7,0xB0,0xB9,0xBE,0xAB,0xAC,0xA5,0xA2,0x8F,0x88,0x81,0x86,0x93,0x94,0x9D,0x9A,"
        pStr += "0x27,0x20,0x29,0x2E,0x3B,0x3C,0x35,0x32,0x1F,0x18,0x11,0x16,0x03,0x04,0x0D,0x0A,"
        pStr += "0x57,0x50,0x59,0x5E,0x4B,0x4C,0x45,0x42,0x6F,0x68,0x61,0x66,0x73,0x74,0x7D,0x7A,"
        pStr += "0x89,0x8E,0x87,0x80,0x95,0x92,0x9B,0x9C,0xB1,0xB6,0xBF,0xB8,0xAD,0xAA,0xA3,0xA4,"
        pStr += "0xF9,0xFE,0xF7,0xF0,0xE5,0xE2,0xEB,0xEC,0xC1,0xC6,0xCF,0xC8,0xDD,0xDA,0xD3,0xD4,"
        pStr += "0x69,0x6E,0x67,0x60,0x75,0x72,0x7B,0x7C,0x51,0x56,0x5F,0x58,0x4D,0x4A,0x43,0x44,"
        pStr += "0x19,0x1E,0x17,0x10,0x05,0x02,0x0B,0x0C,0x21,0x26,0x2F,0x28,0x3D,0x3A,0x33,0x34,"
        pStr += "0x4E,0x49,0x40,0x47,0x52,0x55,0x5C,0x5B,0x76,0x71,0x78,0x7F,0x6A,0x6D,0x64,0x63,"
        pStr += "0x3E,0x39,0x30,0x37,0x22,0x25,0x2C,0x2B,0x06,0x01,0x08,0x0F,0x1A,0x1D,0x14,0x13,"
        pStr += "0xAE,0xA9,0xA0,0xA7,0xB2,0xB5,0xBC,0xBB,0x96,0x91,0x98,0x9F,0x8A,0x8D,0x84,0x83,"
        pStr += "0xDE,0xD9,0xD0,0xD7,0xC2,0xC5,0xCC,0xCB,0xE6,0xE1,0xE8,0xEF,0xFA,0xFD,0xF4,0xF3"
        pStr = Replace(pStr, " ", "")
        pStr = Replace(pStr, "0x", "")
        ' Every element here is two hex digits, which is the form CRC8_Pro expects when it adds
        ' the "&H" prefix.
        pStrDaLiByte = Split(pStr, ",")

    End Sub
    ''' <summary>
    ''' Computes a check byte over every element except the last and writes it into the last element
    ''' of the caller's array. The array must hold at least one byte, because the last index is both
    ''' read and written.
    ''' </summary>
    Private Sub CRC8_Pro(ByRef mByte() As Byte)
        Dim CRC As Byte

        Dim vByte As Byte
        Dim vListIndex As Integer

        CRC = 0
        ' The loop stops one short of the end, so the slot that receives the check byte is not
        ' part of its own input. For example, a four-byte array feeds indices 0 to 2.
        For i As Integer = mByte.GetLowerBound(0) To (mByte.GetUpperBound(0) - 1)
            ' Both operands are Bytes, so vByte is always between 0 and 255 and stays inside the
            ' 256-entry table.
            vByte = CRC Xor mByte(i)
            ' The table holds text, so each step parses the looked-up entry as hex before it
            ' becomes the running value.
            CRC = CByte("&H" & pStrDaLiByte(vByte))
        Next

        ' Not on a Byte complements all eight bits. With a one-byte array the loop runs zero times
        ' and the byte becomes Not 0, which is &HFF.
        mByte(mByte.GetUpperBound(0)) = Not CRC
    End Sub

    ''' <summary>
    ''' The interval is in milliseconds and defaults to 2000. The read timers and the readUsbData
    ''' flag are switched on here, but WaitEnd later switches off only TimerOver.
    ''' </summary>
    Private Sub WaitBegin(Optional ByVal mInterval As Integer = 2000)
        TimerOver.Interval = mInterval
        TimerOver.Enabled = True
        TimerRead.Enabled = True
        CurStu.readUsbData = True
        TimerReadCash.Enabled = True
    End Sub

    Private Sub WaitEnd()
        TimerOver.Enabled = False
    End Sub

    Private Sub SetCtlStu()
        Dim bIsFree As Boolean

        If CurStu.CmdStaus = eCmdStatus.Free Then
            Me.Cursor = Cursors.Default
            bIsFree = True
        Else
            bIsFree = False
            Me.Cursor = Cursors.WaitCursor
        End If
        If CurStu.DevStatus = eDevStatus.Connected Then

        End If
    End Sub

    ''' <summary>
    ''' WaitEnd stops TimerOver before the timeout handling runs, so each armed wait leads to one
    ''' OverTime call unless the resend path arms it again.
    ''' </summary>
    Private Sub TimerOver_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerOver.Tick
        WaitEnd()
        '超时出来的函数
        OverTime()
    End Sub

    ''' <summary>
    ''' Copies the bytes into a new record so the queued data does not share the caller's buffer.
    ''' Both flags start False, so display and dispatch each pick the record up later.
    ''' </summary>
    Private Sub addUsbDataRec(ByRef mByte() As Byte)
        Dim vByteLenthe As Integer
        Dim vUsbDataRec As usbDataRecCls

        vUsbDataRec = New usbDataRecCls
        vByteLenthe = mByte.Length
        ReDim vUsbDataRec.DataByte(vByteLenthe - 1)
        ' A Byte counter is enough because the shown callers pass at most 62 bytes.
        For i As Byte = 0 To vByteLenthe - 1
            vUsbDataRec.DataByte(i) = mByte(i)
        Next
        vUsbDataRec.Showed_ = False
        vUsbDataRec.Handled_ = False
        pUsbDataRecCllt.Add(vUsbDataRec)

    End Sub

    Private Sub readUsbDataPro()
        ' The upper bound 65 gives 66 elements, indices 0 to 65, as the buffer for one report.
        Dim mByte(65) As Byte
        Dim vNewByte() As Byte
        Dim vByteLenthe As Integer
        Dim i As Integer

        If USBHID.ReadReport(mByte) Then
            pCountPacket += 1
            ' A BB 33 block is copied with mByte(4) + 2 bytes, starting at report index 1, so
            ' report byte 0 is dropped and BB lands at record index 0. For example, mByte(4) = 5
            ' copies mByte(1..7). The limit of 61 caps a copy at mByte(1..62), which stays inside
            ' the buffer.
            If (mByte(1) = &HBB) And (mByte(2) = &H33) And mByte(4) < 61 Then

                ReDim vNewByte(mByte(4) + 1)
                For i = 0 To UBound(vNewByte)
                    vNewByte(i) = mByte(i + 1)
                Next
                addUsbDataRec(vNewByte)
            Else
                AddUsbDataPackage(mByte)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Walks the report from index 1 as a sequence of packets. Each packet's first byte sets its
    ''' length: CC, AA, E2 and DD give 4 bytes and E1 gives 10. The first unrecognised byte, such as
    ''' zero padding, ends the scan and the rest of the report is ignored.
    ''' </summary>
    Private Sub AddUsbDataPackage(ByRef mByte() As Byte)
        Dim vNewByte() As Byte
        Dim vByteLenthe As Integer
        Dim vLenth As Byte
        Dim i As Integer

        vByteLenthe = mByte.Length
        i = 1
        Do While (i < vByteLenthe)

            If (mByte(i) = &HCC) Or (mByte(i) = &HAA) Or (mByte(i) = &HE2) Then
                vLenth = 4
            ElseIf (mByte(i) = &HDD) Then
                vLenth = 4
            ElseIf (mByte(i) = &HE1) Then
                vLenth = 10
            Else
                Exit Sub
            End If

            ' i + vLenth may equal the buffer length, because the last byte copied is at i +
            ' vLenth - 1. A packet that would run past the end is dropped along with the rest of
            ' the report.
            If (i + vLenth) > vByteLenthe Then
                Exit Sub
            Else
                ReDim vNewByte(vLenth)
                ' The leading zero puts the marker at index 1, which is where MonitorByte,
                ' DaLiReturn and DaLiReturnMonitor read it. For example, CC at report index 1
                ' followed by DD at index 5 yields [0, CC, b2, b3, b4], then the scan continues at
                ' index 5.
                vNewByte(0) = 0
                For j As Byte = 1 To vLenth
                    vNewByte(j) = mByte(i + j - 1)
                Next
                addUsbDataRec(vNewByte)
            End If

            i = i + vLenth
        Loop
    End Sub

    Private Sub TimerRead_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerRead.Tick
        getUsbDataRec()
    End Sub

    ''' <summary>
    ''' Delivers at most one unhandled record per tick, in collection order, so a burst of records
    ''' is drained one tick at a time. The flag is set before ReceivByteArray runs, so a later tick
    ''' skips the record whatever that call does.
    ''' </summary>
    Private Sub getUsbDataRec()

        If pUsbDataRecCllt.Count > 0 Then
            For Each vData As usbDataRecCls In pUsbDataRecCllt
                If Not vData.Handled_ Then
                    vData.Handled_ = True
                    Me.ReceivByteArray(vData.DataByte)
                    Exit Sub
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Shows the packet and buffer counts, then writes each record not yet shown to the monitor
    ''' grid. Once the grid holds more than 210000 rows it is emptied before new rows are added.
    ''' </summary>
    Private Sub ShowMonitorUsbDataRec()
        Dim i As Integer
        Dim vCount As Integer
        Dim vUsbRec As usbDataRecCls


        vCount = pUsbDataRecCllt.Count

        lblCount.Text = pCountPacket
        lblBufCount.Text = vCount
        If vCount > 0 Then
            If dgMonitor.Rows.Count > 210000 Then
                dgMonitor.Rows.Clear()
            End If

            ' The collection is indexed from 1 to Count here. Showed_ is separate from Handled_,
            ' so display does not depend on whether dispatch has reached the record.
            For i = 1 To vCount
                vUsbRec = pUsbDataRecCllt.Item(i)
                If Not vUsbRec.Showed_ Then
                    vUsbRec.Showed_ = True
                    MonitorByte(vUsbRec.DataByte)
                End If
            Next
        End If


    End Sub

    ''' <summary>
    ''' Does nothing until pStart is True. The length test comes first in the ElseIf chain, so the
    ''' integrity check and the mByte(1) read only see records of two or more bytes.
    ''' </summary>
    Private Sub MonitorByte(ByRef mByte() As Byte)
        Dim vData As String
        Dim vIndexList As Integer

        vData = ""
        vIndexList = 0
        If pStart = False Then
        Else
            If mByte.Length < 2 Then
                showUsbErrData(mByte)
            ElseIf Not isCmdDaliIntegrity(mByte) Then
                showUsbErrData(mByte)
            Else
                ' A CC record goes straight to ReturnControlData with bytes 2 and 3, and every
                ' other marker goes to DaLiReturnMonitor.
                If mByte(1) <> &HCC Then
                    DaLiReturnMonitor(mByte)
                Else
                    ReturnControlData(mByte(2), mByte(3))
                End If
            End If
        End If
    End Sub
    Private Sub OverTime()
        Dim vCmd As Byte
        Dim bIsSpcal As Boolean


        ' GetVersionNumber is never resent. Other commands are resent while pSendCountRepeat is below
        ' 2; this method only reads that counter.
        If Not (CurStu.CurrCmd = eDaLiCmd.GetVersionNumber) Then
            If pSendCountRepeat < 2 Then
                ' pSendRepeatTotl is a running total shown in lblRepeatCount and is not reset
                ' here.
                pSendRepeatTotl += 1
                lblRepeatCount.Text = pSendRepeatTotl
                sendRepeat()
                Exit Sub
            End If
        End If

        ' CurStu is reset before the per-command cleanup below, so SetCtlStu sees Free and
        ' restores the default cursor.
        CurStu.CmdStaus = eCmdStatus.Free
        CurStu.Index = 0
        CurStu.WaitRcvByt = False
        CurStu.DevStatus = eDevStatus.disConnected
        CurStu.cmdFinal = 0
        SetCtlStu()

        Me.refreshStatus(False)

        ' For GetVersionNumber, and for VerifyShortAddr when it is not special, CurrCmd is left as it is.
        vCmd = CurStu.CurrCmd
        If vCmd = eDaLiCmd.GetVersionNumber Then '检测ESL
        ElseIf (vCmd = eDaLiCmd.GetStatus) Or (vCmd = eDaLiCmd.GetDeviceType) Then      '搜寻 
            CurStu.CurrCmd = 0
            Me.Cursor = Cursors.Default
            TSPB1.Visible = False
        ElseIf (vCmd = eDaLiSpecialCmdAddr.VerifyShortAddr) Then
            bIsSpcal = CurStu.isSpecialCmd
            If bIsSpcal = True Then
                '特殊情况的时间不出现
                CurStu.CurrCmd = 0
                Me.Cursor = Cursors.Default
                TSPB1.Visible = False
            End If
        Else
            ' Any command not matched above is reported to the user through gMsgErr.
            Me.Cursor = Cursors.Default
            gMsgErr("Overtime!", "Error")
        End If
    End Sub
    ''' <summary>
    ''' Only DD records are handled. Each one counts toward pReceiveCountBB, frees the DaLi command
    ''' state, stores byte 2 as the reply, and ends the DaLi wait.
    ''' </summary>
    Private Sub DaLiReturn(ByRef mByte() As Byte)
        Dim vCmd As Byte

        If mByte(1) = &HDD Then
            pReceiveCountBB += 1
            CurStu.CmdDaliStaus = eCmdStatus.Free
            CurStu.DaliIsReturn = True
            CurStu.DaliReturn = mByte(2)
            WaitEndDali()

            vCmd = CurStu.CurrCmd
            If vCmd = &H90 Then     '搜寻
            ElseIf (vCmd = &HB9) Or (vCmd = &H99) Or (vCmd = &H98) Then

            End If
        End If

    End Sub

    ''' <summary>
    ''' DD adds a "(Feedback)" row showing byte 2, E1 and E2 add an untyped row showing the marker
    ''' itself, and AA goes to ReturnControlData with no row. A record whose byte 1 matches none of
    ''' these adds nothing.
    ''' </summary>
    Private Sub DaLiReturnMonitor(ByRef mByte() As Byte)
        Dim vIndex As Integer
        Dim vPre As Integer

        If mByte(1) = &HDD Then
            dgMonitor.Rows.Add()
            vIndex = dgMonitor.Rows.Count - 1
            ' The index column is 1-based, and the grid scrolls so the new row is visible.
            dgMonitor.Rows(vIndex).Cells(eMonitorCol.index_).Value = vIndex + 1
            dgMonitor.Rows(vIndex).Cells(eMonitorCol.Time_).Value = pStrTime & pMS
            dgMonitor.Rows(vIndex).Cells(eMonitorCol.Content_).Value = gPreAddZero(Hex(mByte(2)), 2)
            dgMonitor.Rows(vIndex).Cells(eMonitorCol.Type_).Value = "(Feedback)"
            dgMonitor.FirstDisplayedScrollingRowIndex = vIndex

        ElseIf (mByte(1) = &HE1) Or (mByte(1) = &HE2) Then
            dgMonitor.Rows.Add()
            vPre = dgMonitor.Rows.Count - 1
            dgMonitor.Rows(vPre).Cells(eMonitorCol.index_).Value = vPre + 1
            dgMonitor.Rows(vPre).Cells(eMonitorCol.Time_).Value = pStrTime & pMS
            dgMonitor.Rows(vPre).Cells(eMonitorCol.Content_).Value = gPreAddZero(Hex(mByte(1)), 2)
            dgMonitor.Rows(vPre).Cells(eMonitorCol.Type_).Value = ""
            dgMonitor.FirstDisplayedScrollingRowIndex = vPre
        ElseIf (mByte(1) = &HAA) Then
            ReturnControlData(mByte(2), mByte(3))
        End If
    End Sub

    ''' <summary>
    ''' Matches the code as exact text, so "3" gives "Low pressure halogen Lamp" while "03" or " 3"
    ''' gives "(Unknow)". An empty code stays empty instead of counting as unknown.
    ''' </summary>
    Private Function getDeviceTypeDesc(ByVal mByte As String) As String
        Dim Res As String

        Res = ""

        Select Case mByte

            Case "0"
                Res = "Fluorescent lamp"
            Case "1"
                Res = "Emergency lamp"
            Case "2"
                Res = "Xenon lamp"
            Case "3"
                Res = "Low pressure halogen Lamp"
            Case "4"
                Res = "Adjustable incandescent lamp"

            Case "5"
                Res = "Conversion device"
            Case "6"
                Res = "LED lamp"
            Case ""
                Res = ""
            Case Else
                Res = "(Unknow)"
        End Select

        Return Res

    End Function
    ''' <summary>
    ''' The argument order differs from the column order (eDevCol). With isDescType the type text
    ''' is stored as given.
    ''' </summary>
    Private Sub addDevice(ByVal mAddr As Byte, ByVal mName As String, ByVal mStatus As String, ByVal mType As String, Optional ByVal isDescType As Boolean = False)
        Dim vPov As Integer

        dgDevice.Rows.Add()
        vPov = dgDevice.Rows.Count
        dgDevice.Rows(vPov - 1).Cells(eDevCol.Addr_).Value = mAddr
        dgDevice.Rows(vPov - 1).Cells(eDevCol.Status_).Value = mStatus
        dgDevice.Rows(vPov - 1).Cells(eDevCol.Name_).Value = mName
        ' Without isDescType, mType goes through getDeviceTypeDesc, so "6" is stored as "LED lamp"
        ' and "9" as "(Unknow)".
        If isDescType Then
            dgDevice.Rows(vPov - 1).Cells(eDevCol.Type_).Value = mType
        Else
            dgDevice.Rows(vPov - 1).Cells(eDevCol.Type_).Value = getDeviceTypeDesc(mType)
        End If

    End Sub

    ''' <summary>
    ''' Logs a malformed record as an "(Err)" row holding every byte in hex.
    ''' </summary>
    Private Sub showUsbErrData(ByRef mByte() As Byte)
        Dim vData As String
        Dim vIndexList As Integer

        vData = ""
        For i As Integer = 0 To mByte.Length - 1
            ' The first byte sees an empty vData, so the text has single spaces between bytes and
            ' none at the start.
            vData = IIf(vData = "", "", vData & " ") & gPreAddZero(Hex(mByte(i)), 2)
        Next

        ' The handler is set after the text is built, so it covers only the grid update. Any error
        ' there jumps to the end and no row is scrolled to.
        On Error GoTo eShoErr

        dgMonitor.Rows.Add()
        vIndexList = dgMonitor.Rows.Count - 1
        dgMonitor.Rows(vIndexList).Cells(eMonitorCol.index_).Value = vIndexList + 1
        dgMonitor.Rows(vIndexList).Cells(eMonitorCol.Type_).Value = "(Err)"
        dgMonitor.Rows(vIndexList).Cells(eMonitorCol.Time_).Value = pStrTime & pMS
        dgMonitor.Rows(vIndexList).Cells(eMonitorCol.Content_).Value = vData

        dgMonitor.FirstDisplayedScrollingRowIndex = vIndexList
eShoErr:
    End Sub

    ''' <summary>
    ''' Fills the monitor grid with 200000 test rows while it is hidden, which stays below the
    ''' 210000-row limit at which ShowMonitorUsbDataRec empties the grid. Any error jumps to the
    ''' end, which skips showing the grid again and restoring the cursor.
    ''' </summary>
    Private Sub TestShowData()
        Dim i As Integer
        Dim vData As String
        Dim vIndexList As Integer

        vData = ""
        On Error GoTo eShoErr
        Me.Cursor = Cursors.WaitCursor
        dgMonitor.Visible = False
        For i = 1 To 200000
            dgMonitor.Rows.Add()
            vIndexList = dgMonitor.Rows.Count - 1
            dgMonitor.Rows(vIndexList).Cells(eMonitorCol.index_).Value = vIndexList + 1
            dgMonitor.Rows(vIndexList).Cells(eMonitorCol.Type_).Value = "(Err)"
            dgMonitor.Rows(vIndexList).Cells(eMonitorCol.Content_).Value = "Test " & vIndexList
        Next

        dgMonitor.Visible = True
        Me.Cursor = Cursors.Default
eShoErr:
    End Sub
End Class
