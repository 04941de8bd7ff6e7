' Keeps an XML record of what was last downloaded to the device, and drives the USB HID download
' of capture images and pictures. DownUserDefineCap sizes the progress bar and starts with the
' captures. StartCapTran or StartPicTran renders one entry into pPicByt as 16-bit 565 bytes and
' sends a start command; SendNextBlock sends one chunk per call, and completeTran closes the
' entry. nextOneCap and nextOnePic step through captures and then pictures using the shared
' pCurPicIndex. After the last entry, SaveTFTDownloadData increments pFlowIndex and writes and
' reloads the XML record, and UpdateDownloadIndex then sends rndInit and flowIndex to the device.
Imports System.Xml

Partial Public Class TFT40Frm
    Inherits System.Windows.Forms.Form

    'Download info

    '========================================================

#Region "File DownLoad/Open"
    ''' <summary>
    ''' Builds root/TFT_info_list/TFT_info_rec holding rndInit and flowIndex, then a TFT_pic_list
    ''' and a TFT_cap_list with one record per collection item. It writes to mPath, then reloads the
    ''' old-item collections through OpenTFTDownloadData.
    ''' </summary>
    Public Sub SaveTFTDownloadData(ByVal mPath As String)
        Dim n As Int32, mXDoc As XmlDocument
        Dim mXNode0 As XmlNode, mXTmpElm1 As XmlElement, mXTmpElm2 As XmlElement
        mXDoc = New XmlDocument()
        mXNode0 = mXDoc.CreateElement("root")
        '単なる参照をためしたい場合に登録
        mXTmpElm1 = mXDoc.CreateElement("TFT_info_list")
        mXTmpElm2 = mXDoc.CreateElement("TFT_info_rec")

        ' A zero pRndInit is replaced by a value from 0 to 100,000,000, which fits in the four
        ' bytes UpdateDownloadIndex sends. If Rnd returns 0, it stays 0 and is drawn again on the
        ' next save.
        If pRndInit = 0 Then
            pRndInit = CInt(CLng(Rnd() * 100000000))
        End If
        ' Every save counts as a new download, so flowIndex in the saved record is always one more
        ' than before the call.
        pFlowIndex += 1

        mXTmpElm2.AppendChild(otherMdl.CreateField(mXDoc, "rndInit", CStr(pRndInit)))
        mXTmpElm2.AppendChild(otherMdl.CreateField(mXDoc, "flowIndex", CStr(pFlowIndex)))

        mXTmpElm1.AppendChild(mXTmpElm2)
        mXNode0.AppendChild(mXTmpElm1)

        ' A list element is written only for a non-empty collection. A missing list is read back
        ' by OpenTFTDownloadData as an empty old collection.
        If Not pDownloadPicCllt Is Nothing Then
            If pDownloadPicCllt.Count > 0 Then
                mXTmpElm1 = mXDoc.CreateElement("TFT_pic_list")
                For n = 1 To pDownloadPicCllt.Count
                    mXTmpElm2 = mXDoc.CreateElement("TFT_pic_rec")
                    mXTmpElm2.AppendChild(otherMdl.CreateField(mXDoc, "picData", CStr(pDownloadPicCllt.Item(n))))
                    mXTmpElm1.AppendChild(mXTmpElm2)
                Next
                mXNode0.AppendChild(mXTmpElm1)
            End If
        End If

        If Not pDownloadCapCllt Is Nothing Then
            If pDownloadCapCllt.Count > 0 Then
                mXTmpElm1 = mXDoc.CreateElement("TFT_cap_list")
                For n = 1 To pDownloadCapCllt.Count
                    mXTmpElm2 = mXDoc.CreateElement("TFT_cap_rec")
                    mXTmpElm2.AppendChild(otherMdl.CreateField(mXDoc, "capData", CStr(pDownloadCapCllt.Item(n))))
                    mXTmpElm1.AppendChild(mXTmpElm2)
                Next
                mXNode0.AppendChild(mXTmpElm1)
            End If
        End If
        mXDoc.AppendChild(mXNode0)
        mXDoc.Save(mPath)
        mXDoc = Nothing

        ' The reload always uses the fixed downloadTmpTFT.xml path, whatever mPath was. Every
        ' caller shown passes that same path, so pDownloadOldPicCllt and pDownloadOldCapCllt end
        ' up matching what was just saved.
        OpenTFTDownloadData(Application.StartupPath & "\downloadTmpTFT.xml")
    End Sub

    ''' <summary>
    ''' Restores pRndInit and pFlowIndex from the record and refills both old-item collections.
    ''' StartPicTran and StartCapTran consult these to skip entries that were already sent.
    ''' </summary>
    Public Sub OpenTFTDownloadData(ByVal mFilePath As String)
        Dim mXDoc As XmlDocument
        Dim mXNode0, mXNode1, mXTmpNode As XmlNode

        Err.Clear()

        mXDoc = New XmlDocument()
        ' With no resolver, Load does not fetch external DTDs or entities referenced by the file.
        mXDoc.XmlResolver = Nothing
        mXDoc.Load(mFilePath)

        Me.Cursor = Cursors.WaitCursor

        mXNode0 = mXDoc.SelectSingleNode("root")
        'Info
        mXNode1 = otherMdl.getChildNodeByName(mXNode0, "TFT_info_list", -1)
        If Not mXNode1 Is Nothing Then
            ' Only the first TFT_info_rec is read (Exit For). The 0 and 1 arguments are passed to
            ' getChildNodeTextByName along with each field name.
            For Each mXTmpNode In mXNode1.ChildNodes
                pRndInit = CInt(CLng(otherMdl.getChildNodeTextByName(mXTmpNode, "rndInit", 0)))
                pFlowIndex = CInt(CLng(otherMdl.getChildNodeTextByName(mXTmpNode, "flowIndex", 1)))
                Exit For
            Next
        End If

        ' The collection is created if needed and always emptied. A file without a TFT_pic_list
        ' therefore leaves no stale old pictures.
        If pDownloadOldPicCllt Is Nothing Then pDownloadOldPicCllt = New Collection
        pDownloadOldPicCllt.Clear()
        mXNode1 = otherMdl.getChildNodeByName(mXNode0, "TFT_pic_list", -1)
        If Not mXNode1 Is Nothing Then
            For Each mXTmpNode In mXNode1.ChildNodes
                pDownloadOldPicCllt.Add(otherMdl.getChildNodeTextByName(mXTmpNode, "picData", 0))
            Next
        End If

        If pDownloadOldCapCllt Is Nothing Then pDownloadOldCapCllt = New Collection
        pDownloadOldCapCllt.Clear()
        mXNode1 = otherMdl.getChildNodeByName(mXNode0, "TFT_cap_list", -1)
        If Not mXNode1 Is Nothing Then
            For Each mXTmpNode In mXNode1.ChildNodes
                pDownloadOldCapCllt.Add(otherMdl.getChildNodeTextByName(mXTmpNode, "capData", 0))
            Next
        End If

        Me.Cursor = Cursors.Default
        mXDoc = Nothing

        ' Err was cleared at the start, so a pending Err number here comes from this load rather
        ' than an earlier call.
        If Err.Number <> 0 Then otherMdl.gMsgErr(Err.Description, "Message")
    End Sub

    '更新下载的索引
    Private Sub UpdateDownloadIndex()
        Dim BitData() As Byte

        Dim CmdBits As New clsCmd
        With CmdBits
            '========================================
            .addBits(otherMdl.eCmdPstType.Header_CmdPstType, New Byte() {&HCC, &H77})
            .addBits(otherMdl.eCmdPstType.Len_CmdPstType, New Byte() {0, 0})
            .addBits(otherMdl.eCmdPstType.Code_CmdPstType, New Byte() {&HF9, &HC9})
            ' Bytes are extracted from most significant to least. For example, 100000 gives
            ' 100000/16777216 → 0, 100000 mod 16777216 / 65536 → 1, 34464/256 → 134, and 34464 mod
            ' 256 → 160, which is 00 01 86 A0.
            .addBits(otherMdl.eCmdPstType.Data_CmdPstType, New Byte() {CByte(Int(pRndInit / (256 ^ 3))), _
                CByte(Int(otherMdl.gMod(pRndInit, 256 ^ 3) / (256 ^ 2))), _
                CByte(Int(otherMdl.gMod(pRndInit, 256 ^ 2) / 256)), _
                CByte(otherMdl.gMod(pRndInit, 256))})
            .addBits(otherMdl.eCmdPstType.Data_CmdPstType, New Byte() {CByte(Int(pFlowIndex / (256 ^ 3))), _
                CByte(Int(otherMdl.gMod(pFlowIndex, 256 ^ 3) / (256 ^ 2))), _
                CByte(Int(otherMdl.gMod(pFlowIndex, 256 ^ 2) / 256)), _
                CByte(otherMdl.gMod(pFlowIndex, 256))})

            ' The zero Len and Check fields are placeholders. LenCacl_IpsConfig and gCRC_IpsConfig
            ' run only after all fields are added.
            .addBits(otherMdl.eCmdPstType.Check_CmdPstType, New Byte() {0, 0})

            .LenCacl_IpsConfig()
            .gCRC_IpsConfig(pStrByte)
            .GetCmdBits(BitData)
        End With

        'Debug
        showByte(BitData)

        '-----------------------------------------------------------
        If Not USBHID.WriteReport(BitData) Then
            ' If the HID write fails, the command state is not updated.
            CtlVarStatusOver()
        Else
            WaitEnd()
            CurStu.CmdStaus = otherMdl.eCmdStatus.Free
            CurStu.CurrCmd = eMyCMD.CMD_HD_TO_PC_UpdateDownloadIndex

            BitData = Nothing
            Threading.Thread.Sleep(100)
        End If
    End Sub

    ''' <summary>
    ''' Sends the bare F9 E9 command with no data fields, then records CMD_PC_TO_HD_BootApp and
    ''' leaves the state Free.
    ''' </summary>
    Private Sub bootApp()
        Dim BitData() As Byte

        Dim CmdBits As New clsCmd
        With CmdBits
            '========================================
            .addBits(otherMdl.eCmdPstType.Header_CmdPstType, New Byte() {&HCC, &H77})
            .addBits(otherMdl.eCmdPstType.Len_CmdPstType, New Byte() {0, 0})
            .addBits(otherMdl.eCmdPstType.Code_CmdPstType, New Byte() {&HF9, &HE9})

            .addBits(otherMdl.eCmdPstType.Check_CmdPstType, New Byte() {0, 0})

            .LenCacl_IpsConfig()
            .gCRC_IpsConfig(pStrByte)
            .GetCmdBits(BitData)
        End With

        'Debug
        showByte(BitData)

        '-----------------------------------------------------------
        If Not USBHID.WriteReport(BitData) Then
            CtlVarStatusOver()
        Else
            WaitEnd()
            CurStu.CmdStaus = otherMdl.eCmdStatus.Free
            CurStu.CurrCmd = eMyCMD.CMD_PC_TO_HD_BootApp

            BitData = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Converts big-endian 16-bit pixels in place, treating byt(n) as the high byte. Bits above the
    ''' low five move left by one and the low five stay, so green gains a zero low bit. For example,
    ''' 7F FF becomes 7FE0*2 + 1F = FF DF. A set top bit is lost through Mod 256. The array must
    ''' hold an even number of bytes, or byt(n + 1) falls outside it.
    ''' </summary>
    Private Sub ColorBit555To565(ByRef byt() As Byte)
        Dim n As Int32, bPast, nPast As Byte, nTyp As Int32, nData As Int32
        For n = LBound(byt) To UBound(byt) Step 2
            bPast = byt(n)
            nPast = byt(n + 1)
            nTyp = CInt(bPast * 256 + nPast)
            nData = CInt(nTyp And &HFFE0) * 2
            nData += CInt(nTyp And &H1F)
            byt(n) = CByte((nData \ 256) Mod 256)
            byt(n + 1) = CByte(nData Mod 256)
        Next
    End Sub

    ''' <summary>
    ''' mIndex is 1-based into pDownloadPicCllt and is sent through CByte, so it must also be 255 or
    ''' less. CurPst and SendCount are reset here so SendNextBlock starts from the first byte and
    ''' chunk 0.
    ''' </summary>
    Private Sub StartPicTran(ByVal mIndex As Integer)
        If mIndex < 1 Or mIndex > pDownloadPicCllt.Count Then
            otherMdl.gMsgErr("Paramter 'mIndex' error for function 'StartPicTran'", "Message")
            Exit Sub
        End If

        Me.CurPst = 1
        Me.SendCount = 0

        Dim mFileStr As String, mTmpPic As PictureBox
        mFileStr = CStr(pDownloadPicCllt.Item(mIndex))

        ' Empty picture entries are never sent and add nothing to the progress bar.
        ' DownUserDefineCap also leaves them out of the total.
        If mFileStr = "" Then
            Me.nextOnePic()
            Exit Sub
        End If

        '-------------------------
        displayImgFromCompactStr(mFileStr, picTmp)
        '------------------------
        mTmpPic = Me.picTmp       'PictureBox

        ' The picture is rendered into picTmp first. Its 555 bytes are then reordered, converted
        ' to 565 and reordered again by size, leaving the final buffer in pPicByt for
        ' SendNextBlock.
        pp.ReadBitmapData_16Bit555(mTmpPic, pPicByt)
        RotateBytesTmp(pPicByt)
        ColorBit555To565(pPicByt)
        RotateBytes2(pPicByt, mTmpPic.Width, mTmpPic.Height)
        Dim mLen As Double
        mLen = UBound(pPicByt) + 1

        '如果下载按全部下载，或者用户定义与以前的下载不同
        If (Not pDownAll) And (pRndInit = pRndOldInit) And (pFlowIndex = pFlowOldIndex) Then
            mFileStr = CStr(pDownloadPicCllt.Item(mIndex))
            If FindClltItem(pDownloadOldPicCllt, mFileStr) Then
                ' A skipped entry still advances pTotlPst by its byte count. Value is clamped
                ' because a ProgressBar throws when Value exceeds Maximum.
                pTotlPst = CInt(pTotlPst + mLen)
                Me.PB.Value = CInt(IIf(pTotlPst > Me.PB.Maximum, Me.PB.Maximum, pTotlPst))
                Me.nextOnePic()
                Exit Sub
            End If
        End If

        Me.Cursor = Cursors.WaitCursor

        '-----------------------------------------------------------
        Dim BitData() As Byte
        Dim CmdBits As New clsCmd

        With CmdBits
            '========================================
            .addBits(otherMdl.eCmdPstType.Header_CmdPstType, New Byte() {&HCC, &H77})
            .addBits(otherMdl.eCmdPstType.Len_CmdPstType, New Byte() {0, 0})
            .addBits(otherMdl.eCmdPstType.Code_CmdPstType, New Byte() {&HF7, &HA2})
            ' The first data byte is &H25 here and &HF in StartCapTran, and the last byte is the
            ' 1-based entry index.
            .addBits(otherMdl.eCmdPstType.Data_CmdPstType, New Byte() {&H25, &H0, &H0, CByte(mIndex)})
            .addBits(otherMdl.eCmdPstType.Data_CmdPstType, New Byte() {CByte(Int(mLen / (256 ^ 3))), _
                CByte(Int(otherMdl.gMod(mLen, 256 ^ 3) / (256 ^ 2))), _
                CByte(Int(otherMdl.gMod(mLen, 256 ^ 2) / 256)), _
                CByte(otherMdl.gMod(mLen, 256))})

            '-将所有索引
            .addBits(otherMdl.eCmdPstType.Check_CmdPstType, New Byte() {0, 0})

            .LenCacl_IpsConfig()
            .gCRC_IpsConfig(pStrByte)
            .GetCmdBits(BitData)
        End With

        'Debug
        showByte(BitData)

        '-----------------------------------------------------------
        If Not USBHID.WriteReport(BitData) Then
            CtlVarStatusOver()
        Else
            ' After a successful write, the state becomes Busy with UPDATA_HD_START and a 9000
            ' wait.
            WaitBegin(9000)
            CurStu.CmdStaus = otherMdl.eCmdStatus.Busy
            CurStu.CurrCmd = eMyCMD.UPDATA_HD_START
            BitData = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Linear, exact string match that returns False on an empty collection. Because mClt is ByRef,
    ''' a Nothing collection passed in is replaced in the caller's variable by a new empty one.
    ''' </summary>
    Private Function FindClltItem(ByRef mClt As Collection, ByVal mStr As String) As Boolean
        Dim n As Integer, mvStr As String
        FindClltItem = False
        If mClt Is Nothing Then mClt = New Collection
        For n = 1 To mClt.Count
            mvStr = CStr(mClt.Item(n))
            If mvStr = mStr Then
                FindClltItem = True
                Exit For
            End If
        Next
    End Function

    ''' <summary>
    ''' Unlike pictures, the image text comes from the zero-based pPicStr array, hence mIndex - 1.
    ''' It is expanded with StrCompactToDetail before rendering into PicCapTmp.
    ''' </summary>
    Private Sub StartCapTran(ByVal mIndex As Integer)
        If mIndex < 1 Or mIndex > pDownloadCapCllt.Count Then
            otherMdl.gMsgErr("Paramter 'mIndex' error for function 'StartCapTran'", "Message")
            Exit Sub
        End If

        Me.CurPst = 1
        Me.SendCount = 0

        '从紧凑的字符, 得到细节文本
        Dim mFileStr As String
        mFileStr = pPicStr(mIndex - 1)
        mFileStr = StrCompactToDetail(mFileStr)

        '=======================================
        '将文本转为Bit: 640*480*2
        displayImgFromCompactStr(mFileStr, PicCapTmp)

        pp.ReadBitmapData_16Bit555(Me.PicCapTmp, pPicByt)
        RotateBytesTmp(pPicByt)
        ColorBit555To565(pPicByt)
        RotateBytes2(pPicByt, Me.PicCapTmp.Width, Me.PicCapTmp.Height)
        Dim mLen As Double
        ' The length comes from the PicCapTmp size rather than the buffer. For 640×480 it is
        ' 614400, sent as 00 09 60 00.
        mLen = Me.PicCapTmp.Height * Me.PicCapTmp.Width * 2

        '-------------------------------
        If (Not pDownAll) And (pRndInit = pRndOldInit) And (pFlowIndex = pFlowOldIndex) Then
            mFileStr = CStr(Me.pDownloadCapCllt.Item(mIndex))
            '为了与图片判断一致；如果是空的，即时去掉、或在旧的集合中找到就去掉
            If mFileStr = "" Or FindClltItem(pDownloadOldCapCllt, mFileStr) Then
                Me.pTotlPst = CInt(Me.pTotlPst + mLen)
                Me.PB.Value = CInt(IIf(Me.pTotlPst > Me.PB.Maximum, Me.PB.Maximum, Me.pTotlPst))
                Me.nextOneCap()
                Exit Sub
            End If
        End If
        '--------------------------------

        Me.Cursor = Cursors.WaitCursor

        '-----------------------------------------------------------
        Dim BitData() As Byte
        Dim CmdBits As New clsCmd

        With CmdBits
            '========================================
            .addBits(otherMdl.eCmdPstType.Header_CmdPstType, New Byte() {&HCC, &H77})
            .addBits(otherMdl.eCmdPstType.Len_CmdPstType, New Byte() {0, 0})
            .addBits(otherMdl.eCmdPstType.Code_CmdPstType, New Byte() {&HF7, &HA2})
            '---------
            .addBits(otherMdl.eCmdPstType.Data_CmdPstType, New Byte() {&HF, &H0, &H0, CByte(mIndex)})
            .addBits(otherMdl.eCmdPstType.Data_CmdPstType, New Byte() {CByte(Int(mLen / (256 ^ 3))), _
                CByte(Int(otherMdl.gMod(mLen, 256 ^ 3) / (256 ^ 2))), _
                CByte(Int(otherMdl.gMod(mLen, 256 ^ 2) / 256)), _
                CByte(otherMdl.gMod(mLen, 256))})

            '-将所有索引
            .addBits(otherMdl.eCmdPstType.Check_CmdPstType, New Byte() {0, 0})

            .LenCacl_IpsConfig()
            .gCRC_IpsConfig(pStrByte)
            .GetCmdBits(BitData)
        End With

        'Debug
        showByte(BitData)

        '-----------------------------------------------------------
        If Not USBHID.WriteReport(BitData) Then
            CtlVarStatusOver()
        Else
            WaitBegin(9000)
            CurStu.CmdStaus = otherMdl.eCmdStatus.Busy
            CurStu.CurrCmd = eMyCMD.UPDATA_HD_START
            BitData = Nothing
        End If
    End Sub

    '===================================================================
    Private Sub nextOneCap()
        ' The test is for equality, so pCurPicIndex must stay within 1..Count for the capture
        ' phase to end.
        If pCurPicIndex <> pDownloadCapCllt.Count Then
            pCurPicIndex += 1
            StartCapTran(pCurPicIndex)

        Else
            '如果 pDownloadPicCllt = 0, end
            If pDownloadPicCllt.Count = 0 Then
                Me.CurStu.CmdStaus = otherMdl.eCmdStatus.Free

                ' Saving comes before UpdateDownloadIndex because the save increments pFlowIndex,
                ' and the device must receive the value just written to the record.
                SaveTFTDownloadData(Application.StartupPath & "\downloadTmpTFT.xml")
                '    =================
                UpdateDownloadIndex()
                '    =================
                otherMdl.gMsgOK("Download complete!", "Message")
                Me.CtlVarStatusOver()

            Else
                pCurPicIndex = 1
                pDlTftWithCap = 2
                StartPicTran(pCurPicIndex)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Moves to the next picture. After the last one it saves the record, sends the new index and
    ''' ends the transfer state.
    ''' </summary>
    Private Sub nextOnePic()
        If pCurPicIndex <> pDownloadPicCllt.Count Then
            pCurPicIndex += 1
            StartPicTran(pCurPicIndex)

        Else
            Me.CurStu.CmdStaus = otherMdl.eCmdStatus.Free

            SaveTFTDownloadData(Application.StartupPath & "\downloadTmpTFT.xml")
            '    =================
            UpdateDownloadIndex()
            '    =================
            otherMdl.gMsgOK("Download complete!", "Message")
            Me.CtlVarStatusOver()
        End If
    End Sub


    ''' <summary>
    ''' Sends one chunk of pPicByt starting at the 1-based CurPst. Once CurPst passes the end, it
    ''' sends the end command instead.
    ''' </summary>
    Private Sub SendNextBlock()
        ' The cancel flag is cleared before asking. Answering No continues with this chunk, while
        ' Yes hides the progress UI and sends nothing.
        If pCancel Then
            pCancel = False
            If MsgBox("Are you sure you want to cancel the download?", vbQuestion + vbYesNo, "Message") = vbYes Then
                Me.PB.Visible = False
                Me.cmdCancel.Visible = Me.PB.Visible
                Me.ctlBusy()
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
        End If

        Me.Cursor = Cursors.WaitCursor

        Dim mLen As Int32
        mLen = UBound(pPicByt) + 1

        If mLen >= 1 And mLen >= Me.CurPst And Me.CurPst > 0 Then
            '"-----------------------------------------------------------------------------"
            Dim mCnt As Int32
            ' The chunk is the smaller of cst_SendSize and the bytes left. For example, with mLen
            ' 1000 and CurPst 901, 100 bytes remain, so mCnt is 100 whenever cst_SendSize is at
            ' least 100.
            If mLen - Me.CurPst + 1 >= cst_SendSize Then
                mCnt = cst_SendSize
            Else
                mCnt = mLen - Me.CurPst + 1
            End If

            Dim mByt(mCnt - 1) As Byte
            Dim n As Int32

            For n = 0 To mCnt - 1
                mByt(n) = pPicByt(Me.CurPst + n - 1)
            Next

            '-----------------------------------------------------------
            Dim BitData() As Byte
            Dim CmdBits As New clsCmd
            With CmdBits
                '========================================
                .addBits(otherMdl.eCmdPstType.Header_CmdPstType, New Byte() {&HCC, &H77})
                .addBits(otherMdl.eCmdPstType.Len_CmdPstType, New Byte() {0, 0})
                .addBits(otherMdl.eCmdPstType.Code_CmdPstType, New Byte() {&HF7, &HA3})

                '-最多25个, 索引自动加1
                'mCnt 包含两个设置参数
                .addBits(otherMdl.eCmdPstType.Data_CmdPstType, New Byte() {CByte(Me.SendCount \ 256), CByte(Me.SendCount Mod 256)})
                .addBits(otherMdl.eCmdPstType.Data_CmdPstType, New Byte() {CByte(mCnt \ 256), CByte(mCnt Mod 256)})
                '-
                .addBytes(otherMdl.eCmdPstType.Data_CmdPstType, mByt)

                '-将所有索引
                .addBits(otherMdl.eCmdPstType.Check_CmdPstType, New Byte() {0, 0})

                .LenCacl_IpsConfig()
                .gCRC_IpsConfig(pStrByte)
                .GetCmdBits(BitData)
            End With

            'Debug-------------------------------------------------------
            showByte(BitData)

            '-----------------------------------------------------------
            If Not USBHID.WriteReport(BitData) Then
                CtlVarStatusOver()
            Else
                WaitBegin(3000)
                CurStu.CmdStaus = otherMdl.eCmdStatus.Busy
                CurStu.CurrCmd = eMyCMD.UPDATA_HD_DATA

                BitData = Nothing

                '=============================
                If PB.Maximum >= pTotlPst Then PB.Value = pTotlPst


                ' Position, chunk number and total advance only after a successful write, so a
                ' failed write leaves the next call resending from the same offset.
                Me.CurPst = Me.CurPst + mCnt
                Me.SendCount = Me.SendCount + 1
                Me.pTotlPst = Me.pTotlPst + mCnt
            End If

        ElseIf mLen < 1 Then
            otherMdl.gMsgErr("Empty file!", "Message")
            CtlVarStatusOver()

        Else
            '如上传完成, 请给命令 CMD_PC_TO_HD_ENDOFUPDATA 及等待命令反馈
            'Return 0-完成, 100-有空行
            completeTran()
        End If
    End Sub

    ''' <summary>
    ''' Sends F7 A4 with SendCount, the number of chunks successfully written for this entry, then
    ''' waits 3000 in UPDATA_HD_END.
    ''' </summary>
    Private Sub completeTran()
        '-----------------------------------------------------------
        Dim BitData() As Byte
        Dim CmdBits As New clsCmd
        With CmdBits
            .addBits(otherMdl.eCmdPstType.Header_CmdPstType, New Byte() {&HCC, &H77})
            .addBits(otherMdl.eCmdPstType.Len_CmdPstType, New Byte() {0, 0})
            .addBits(otherMdl.eCmdPstType.Code_CmdPstType, New Byte() {&HF7, &HA4})

            '----------
            .addBits(otherMdl.eCmdPstType.Data_CmdPstType, New Byte() {CByte(Me.SendCount \ 256), CByte(Me.SendCount Mod 256)})
            '-

            .addBits(otherMdl.eCmdPstType.Check_CmdPstType, New Byte() {0, 0})

            .LenCacl_IpsConfig()
            .gCRC_IpsConfig(pStrByte)
            .GetCmdBits(BitData)
        End With

        'Debug-------------------------------------------------------
        showByte(BitData)

        '-----------------------------------------------------------
        If Not USBHID.WriteReport(BitData) Then
            CtlVarStatusOver()
        Else
            WaitBegin(3000)
            CurStu.CmdStaus = otherMdl.eCmdStatus.Busy
            CurStu.CurrCmd = eMyCMD.UPDATA_HD_END

            BitData = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Sets the progress Maximum and starts the download: captures first, then pictures. With
    ''' neither, it goes straight to saving the record and sending the index.
    ''' </summary>
    Private Sub DownUserDefineCap()
        Dim s As String
        Dim n As Int32, tLen As Integer
        Dim mPic As System.Windows.Forms.PictureBox

        '-- 6次100%
        tLen = 0
        mPic = PicCapTmp

        '-----------------------------------
        ' cap
        For n = 1 To pDownloadCapCllt.Count
            tLen = tLen + CInt(mPic.Height * mPic.Width * 2)
        Next


        'icon
        mPic = PicIco10
        ' Each non-empty picture counts the PicIco10 size, matching StartPicTran, which skips
        ' empty entries.
        For n = 1 To pDownloadPicCllt.Count
            s = CStr(pDownloadPicCllt.Item(n))
            If s = "" Then Continue For

            tLen = tLen + CInt(mPic.Height * mPic.Width * 2)
        Next

        '------------------
        ' 6次100%

        With PB
            .Maximum = tLen
            .Minimum = 0
            .Value = 0
            .Visible = True
        End With


        ' Progress starts at 1, not 0. Later additions build on this offset.
        pTotlPst = 1

        If pDownloadCapCllt.Count > 0 Then
            pCurPicIndex = 1
            StartCapTran(pCurPicIndex)

        ElseIf pDownloadPicCllt.Count > 0 Then
            pCurPicIndex = 1
            ' pDlTftWithCap is set to 2 whenever the picture phase starts, whether directly here
            ' or after the captures in nextOneCap.
            pDlTftWithCap = 2
            StartPicTran(pCurPicIndex)


        Else
            '-----------------------------
            ' 'Picture(无)，请做其他事件
            Me.PB.Visible = False
            Me.cmdCancel.Visible = Me.PB.Visible
            Me.ctlBusy()
            ' This path hides the bar and calls ctlBusy before saving. The save still increments
            ' pFlowIndex, so the device receives a new index even though nothing was sent.
            SaveTFTDownloadData(Application.StartupPath & "\downloadTmpTFT.xml")
            '    =================
            UpdateDownloadIndex()
            '    =================
            otherMdl.gMsgOK("Download complete!", "Message")
        End If
    End Sub
#End Region
End Class
