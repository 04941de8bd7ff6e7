' Keeps the form's page and section settings in an XML file and drives a download to a USB HID
' device. The New, Open, Save and Save As handlers all return early when isBusy reports work in
' progress, and New and Open offer to save pending changes first. Saving writes pTPCllt to XML,
' and loading copies records back into the page and section objects already held there. A download
' sends a request through USBHID, and TimerRead then polls for the reply and hands it to
' ReceivByteArray, which checks the frame and its CRC and dispatches on the command code. CurStu
' is shared by sender and receiver: a reply is handled only while a command is marked Busy.
Imports TFT40PageSetting.otherMdl
Imports System.IO.Ports
Imports System.Threading
Imports System.Xml
Partial Public Class TFT40Frm
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Turns image bytes into a run-length string of four-hex-digit tokens, one token per pair of
    ''' bytes. A run of two or more equal tokens becomes "(token*count)". For example, tokens 1111
    ''' 2222 2222 2222 3333 give "1111(2222*3)3333". The first token is written at once and never
    ''' starts a run, so 1111 1111 gives "11111111". StrCompactToDetail reverses the grouping.
    ''' </summary>
    Public Function imgByteToCompactStr(ByRef byt() As Byte) As String
        Dim tmpCompacStr As String = ""
        Dim tmpReCount As Integer
        Dim tmpByte As String = ""
        Dim tmpByteBefor As String = ""
        Dim LowByt As Integer = LBound(byt)
        Dim LenByt As Integer = UBound(byt)

        tmpByteBefor = ""
        tmpReCount = 0

        ' The array needs an even number of elements, because byt(i + 1) is read on every step.
        For i = LowByt To LenByt Step 2
            tmpByte = gPreAddZero(Hex(byt(i)), 2) & gPreAddZero(Hex(byt(i + 1)), 2)
            If i = LowByt Then
                tmpCompacStr = tmpByte
            Else
                If tmpByte = tmpByteBefor Then
                    tmpReCount = tmpReCount + 1
                Else
                    ' tmpByteBefor is empty only just after the first token, so nothing is flushed
                    ' there.
                    If Not tmpByteBefor = "" Then
                        If tmpReCount < 2 Then
                            tmpCompacStr = tmpCompacStr & tmpByteBefor
                        Else
                            ' Trim turns the Integer count into text, so a count of 12 gives
                            ' "(ABCD*12)".
                            tmpCompacStr = tmpCompacStr & "(" & tmpByteBefor & "*" & Trim(tmpReCount) & ")"

                        End If
                        tmpByteBefor = ""
                        tmpReCount = 0
                    End If

                    tmpByteBefor = tmpByte
                    tmpReCount = 1
                End If
            End If
        Next i

        ' Flushes the last pending token or run, which the loop only writes when a different token
        ' follows it.
        If Not tmpByteBefor = "" Then
            If tmpReCount < 2 Then
                tmpCompacStr = tmpCompacStr & tmpByteBefor
            Else
                tmpCompacStr = tmpCompacStr & "(" & tmpByteBefor & "*" & Trim(tmpReCount) & ")"

            End If
        End If

        Return tmpCompacStr
    End Function

    ''' <summary>
    ''' Expands one group such as "(ABCD*3)" into "ABCDABCDABCD". Without a "*" in the fifth
    ''' position after the parentheses are stripped, only the first four characters are returned.
    ''' </summary>
    Private Function createRepeatStr(ByVal mStr As String) As String
        Dim tmpStr As String
        Dim tmpRepeatCount As Integer
        Dim i As Integer
        tmpStr = Replace(mStr, "(", "")
        tmpStr = Replace(tmpStr, ")", "")
        ' The count is everything after the "*", so "(ABCD*12)" repeats twelve times.
        If Mid(tmpStr, 5, 1) = "*" And Len(mStr) >= 6 Then
            tmpRepeatCount = CLng(Mid(tmpStr, 6))
            tmpStr = Mid(tmpStr, 1, 4)
            createRepeatStr = ""
            For i = 1 To tmpRepeatCount
                createRepeatStr = createRepeatStr & tmpStr
            Next i
        Else
            createRepeatStr = Mid(tmpStr, 1, 4)
        End If

    End Function
    ''' <summary>
    ''' Rebuilds the full hex string by copying the text between groups as it is and expanding each
    ''' parenthesised group. For example, "1234(ABCD*2)5678" gives "1234ABCDABCD5678".
    ''' </summary>
    Private Function StrCompactToDetail(ByVal mStr As String) As String
        Dim tmpStr As String
        Dim tmpStartPos, tmpEndPos As Integer
        Dim tmpStart As Integer

        Dim tmpSubString As String

        tmpStart = 1
        StrCompactToDetail = ""
        While True
            ' Both searches start at tmpStart, so the first ")" must come after the first "(".
            ' Otherwise the rest of the string is appended unexpanded and the scan ends.
            tmpStartPos = InStr(tmpStart, mStr, "(")
            tmpEndPos = InStr(tmpStart, mStr, ")")

            ' tmpStartPos of 0 (no "(" left) fails the first test and ends the loop.
            If tmpStartPos >= tmpStart And tmpEndPos > tmpStartPos Then
                tmpSubString = Mid(mStr, tmpStartPos, tmpEndPos - tmpStartPos + 1)
                StrCompactToDetail = StrCompactToDetail & Mid(mStr, tmpStart, tmpStartPos - tmpStart) & createRepeatStr(tmpSubString)
                tmpStart = tmpEndPos + 1
            Else
                StrCompactToDetail = StrCompactToDetail & Mid(mStr, tmpStart)
                Exit While
            End If
        End While


    End Function
    ''' <summary>
    ''' Parses a plain hex string two characters per byte, so "0AFF" gives {&amp;H0A, &amp;HFF}. An
    ''' empty string returns at once and leaves mByte as it was.
    ''' </summary>
    Private Sub imgStrToByte(ByVal mStr As String, ByRef mByte() As Byte)
        Dim i As Integer

        Dim cmpStrByBit As String = "" 'Convert to 4bit compact string
        Dim detailStrByBit As String = "" ' It  is 4bit compact string convert to  4bit detail string
        Dim tmplen As Integer

        If mStr = "" Then
            Exit Sub
        End If


        ' Each byte takes two characters, so a 6-character string gives a 3-element array (0 to
        ' 2).
        tmplen = Len(mStr) / 2
        ReDim mByte(tmplen - 1)
        For i = 1 To tmplen
            mByte(i - 1) = Val("&H" & (Mid(mStr, (i - 1) * 2 + 1, 2)))
        Next i


    End Sub
#Region "Button"
    ''' <summary>
    ''' Starts a new document, but only after any unsaved changes have been saved or knowingly
    ''' dropped.
    ''' </summary>
    Private Sub cmdNew_Click(sender As Object, e As EventArgs) Handles cmdNew.Click
        Dim tmpVal As MsgBoxResult
        Dim tmpBl As Boolean


        tmpBl = isBusy()
        If tmpBl Then
            Exit Sub
        End If

        ' pChanged is cleared by FileChanged(False) at the end of a save that completes.
        If pChanged Then
            tmpVal = isSaveFile()
            Select Case tmpVal
                Case MsgBoxResult.Yes
                    saveFile()
                    ' A save cancelled in its dialog leaves the changes unsaved, so they stay.
                    If pChanged Then Exit Sub
                Case MsgBoxResult.No

                Case MsgBoxResult.Cancel
                    Exit Sub
            End Select

        End If

        newFile()

    End Sub
    ''' <summary>
    ''' Writes to the current file, asking for a name only when none is set yet. FileChanged(False)
    ''' is reached only after a write, so callers can test pChanged to see whether the dialog was
    ''' cancelled.
    ''' </summary>
    Private Sub saveFile()
        Dim tmpBl As Boolean

        tmpBl = isBusy()
        If tmpBl Then
            Exit Sub
        End If
        ' Runs before the file name is checked, so the page shown in txtPageIndex is passed to
        ' UpdateTFTinfo before the model is written.
        UpdateTFTinfo(txtPageIndex.Value)


        ' The dialog opens only for a document that has never been saved. Later saves reuse
        ' pFileName silently.
        If pFileName = "" Then
            sfdDevice.Filter = "XML Files(*.xml)|*.xml"    '设置文件格式
            sfdDevice.FilterIndex = 1
            sfdDevice.InitialDirectory = Application.StartupPath
            sfdDevice.FileName = ""
            sfdDevice.Title = "Save file"
            If Not sfdDevice.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                pFileName = sfdDevice.FileName
            Else
                Exit Sub
            End If
        End If


        Me.Cursor = Cursors.WaitCursor
        saveXmlData(pFileName)
        Me.Cursor = Cursors.Default

        ' Skipped on a cancelled dialog, which leaves the changed state as it was.
        FileChanged(False)
    End Sub

    ''' <summary>
    ''' Builds root/TFT_page_list with one TFT_page_rec per section, not per page. Each record
    ''' repeats its page's index and type and adds SecionIndex, the section's 1-based position. The
    ''' element names, including the spellings "SecionIndex" and "pSecBfontSize", must match the
    ''' ones OpenXmlFile reads.
    ''' </summary>
    Private Sub saveXmlData(ByVal mFileName As String)

        Dim tmpDoc As XmlDocument = New XmlDocument
        Dim tmpDeclaration As XmlDeclaration
        Dim tmpElementPageList As XmlElement
        Dim tmpElePage As XmlElement
        Dim tmpEleRoot As XmlNode

        Dim lsPage As clsTFTpage
        Dim lsSetn As clsTFTsection
        Dim tmpEle As XmlElement

        Dim pIndex As Integer
        Dim sIndex As Integer

        tmpEleRoot = tmpDoc.CreateElement("root")

        ' With no pages the file still gets an empty root element.
        If Not pTPCllt Is Nothing Then
            If pTPCllt.Count > 0 Then

                tmpElementPageList = tmpDoc.CreateElement("TFT_page_list")
                For pIndex = 1 To pTPCllt.Count
                    lsPage = pTPCllt.Item(pIndex)


                    ' A page with no sections writes no record, so its pPageIndex and pPageType
                    ' are not stored.
                    For sIndex = 1 To lsPage.pSetnCllt.Count
                        lsSetn = lsPage.pSetnCllt.Item(sIndex)


                        tmpElePage = tmpDoc.CreateElement("TFT_page_rec")

                        tmpElePage.AppendChild(CreateField(tmpDoc, "pPageIndex", lsPage.pPageIndex))
                        tmpElePage.AppendChild(CreateField(tmpDoc, "pPageType", lsPage.pPageType))


                        ' Caption texts pass through SpaceToASC here and back through ASCToSpace
                        ' on load. The two must stay paired.
                        tmpElePage.AppendChild(CreateField(tmpDoc, "pCaptionAText", SpaceToASC(lsSetn.pCaptionAText)))
                        tmpElePage.AppendChild(CreateField(tmpDoc, "pCaptionAType", lsSetn.pCaptionAType))

                        tmpElePage.AppendChild(CreateField(tmpDoc, "pCaptionBText", SpaceToASC(lsSetn.pCaptionBText)))
                        tmpElePage.AppendChild(CreateField(tmpDoc, "pCaptionBType", lsSetn.pCaptionBType))

                        tmpElePage.AppendChild(CreateField(tmpDoc, "pSectionAType", lsSetn.pSectionAType))
                        tmpElePage.AppendChild(CreateField(tmpDoc, "pSectionBType", lsSetn.pSectionBType))
                        tmpElePage.AppendChild(CreateField(tmpDoc, "pSplit", lsSetn.pSplit))
                        tmpElePage.AppendChild(CreateField(tmpDoc, "SecionIndex", sIndex))


                        tmpElePage.AppendChild(CreateField(tmpDoc, "pSecMainType", lsSetn.pSecMainType))
                        tmpElePage.AppendChild(CreateField(tmpDoc, "pSecDimming", lsSetn.pSecDimming))

                        tmpElePage.AppendChild(CreateField(tmpDoc, "pSecA1ImgDataStr", lsSetn.pSecA1ImgDataStr))
                        tmpElePage.AppendChild(CreateField(tmpDoc, "pSecA2ImgDataStr", lsSetn.pSecA2ImgDataStr))
                        tmpElePage.AppendChild(CreateField(tmpDoc, "pSecB1ImgDataStr", lsSetn.pSecB1ImgDataStr))
                        tmpElePage.AppendChild(CreateField(tmpDoc, "pSecB2ImgDataStr", lsSetn.pSecB2ImgDataStr))

                        tmpElePage.AppendChild(CreateField(tmpDoc, "pSecAFontSize", lsSetn.pSecAFontSize))
                        tmpElePage.AppendChild(CreateField(tmpDoc, "pSecBfontSize", lsSetn.pSecBFontSize))

                        tmpElementPageList.AppendChild(tmpElePage)
                    Next sIndex
                Next pIndex

                tmpEleRoot.AppendChild(tmpElementPageList)

            End If
        End If


        tmpDoc.AppendChild(tmpEleRoot)

        ' XmlDocument.Save replaces any existing file at this path.
        tmpDoc.Save(mFileName)

        tmpDoc = Nothing
    End Sub

    ''' <summary>
    ''' Opens an XML document after the same busy check and save prompt as cmdNew_Click.
    ''' </summary>
    Private Sub cmdOpen_Click(sender As Object, e As EventArgs) Handles cmdOpen.Click
        Dim tmpBl As Boolean
        Dim tmpVal As MsgBoxResult

        tmpBl = isBusy()
        If tmpBl Then
            Exit Sub
        End If

        If pChanged Then
            tmpVal = isSaveFile()
            Select Case tmpVal
                Case MsgBoxResult.Yes
                    saveFile()
                    ' A save cancelled in its dialog leaves the changes unsaved, so they stay.
                    If pChanged Then Exit Sub
                Case MsgBoxResult.No

                Case MsgBoxResult.Cancel
                    Exit Sub
            End Select

        End If
        ofdDevice.Filter = "XML Files(*.xml)|*.xml"
        ofdDevice.FilterIndex = 1
        ' InitialDirectory is set only when no file is open yet. Otherwise the dialog starts from
        ' the current file name set below.
        If pFileName = "" Then
            ofdDevice.InitialDirectory = Application.StartupPath
        End If

        ofdDevice.Title = "Open file"
        ofdDevice.FileName = pFileName

        If Not ofdDevice.ShowDialog() = Windows.Forms.DialogResult.Cancel Then

            pFileName = ofdDevice.FileName

            Me.Cursor = Cursors.WaitCursor

            ' Resets the page selector to 1 before loading, and page 1 is shown once loading ends.
            txtPageIndex.Value = 1
            OpenXmlFile(pFileName)
            showTFT_Info(1)

            FileChanged(False)
            Me.Cursor = Cursors.Default
        Else
            Exit Sub
        End If



    End Sub
    ''' <summary>
    ''' Loads the records into the page and section objects already in pTPCllt. It changes only the
    ''' fields it reads and creates no new objects. Sections that have no record in the file keep
    ''' their current values. Any run-time error jumps to err_handle, which shows the error text.
    ''' </summary>
    Public Sub OpenXmlFile(ByVal mFilePath As String)
        Err.Clear()
        On Error GoTo err_handle
        Me.Cursor = Cursors.WaitCursor

        Dim xmlDoc As XmlDocument
        Dim tmpEleRoot As XmlNode
        Dim tmpEleList As XmlNode
        Dim tmpEle As XmlNode

        Dim PgIndex As Byte
        Dim SectIndex As Byte
        Dim lsPage As clsTFTpage
        Dim lsSetn As clsTFTsection
        'create a new XML file instance 

        xmlDoc = New XmlDocument
        ' Without a resolver, XmlDocument does not fetch external DTDs or entities named in the
        ' file.
        xmlDoc.XmlResolver = Nothing
        xmlDoc.Load(mFilePath)


        tmpEleRoot = xmlDoc.SelectSingleNode("root")

        If pTPCllt Is Nothing Then
            gMsgErr("Open file fasle!", "Message")
            Exit Sub
        End If
        tmpEleList = getChildNodeByName(tmpEleRoot, "TFT_page_list", -1)
        If Not tmpEleList Is Nothing Then
            For Each tmpEle In tmpEleList.ChildNodes

                ' PgIndex and SectIndex are Bytes, so a number above 255 raises an overflow that
                ' jumps to err_handle and stops the load at that record.
                PgIndex = Val(getChildNodeTextByName(tmpEle, "pPageIndex", 0))
                SectIndex = Val(getChildNodeTextByName(tmpEle, "SecionIndex", 9))
                ' Only pages 1 to 10 and sections 1 to 4 are applied. Records outside that range
                ' are skipped without a message.
                If PgIndex > 0 And PgIndex < 11 And SectIndex > 0 And SectIndex < 5 Then

                    ' pTPCllt must already hold a page at PgIndex, and that page a section at
                    ' SectIndex, for the record to be stored.
                    lsPage = pTPCllt(PgIndex)
                    lsSetn = lsPage.pSetnCllt(SectIndex)

                    lsPage.pPageIndex = PgIndex
                    lsPage.pPageType = getChildNodeTextByName(tmpEle, "pPageType", 1)

                    With lsSetn
                        .pCaptionAText = ASCToSpace(getChildNodeTextByName(tmpEle, "pCaptionAText", 2))
                        .pCaptionAType = Val(getChildNodeTextByName(tmpEle, "pCaptionAType", 3))
                        .pCaptionBText = ASCToSpace(getChildNodeTextByName(tmpEle, "pCaptionBText", 4))
                        .pCaptionBType = Val(getChildNodeTextByName(tmpEle, "pCaptionBType", 5))
                        .pSectionAType = Val(getChildNodeTextByName(tmpEle, "pSectionAType", 6))
                        .pSectionBType = Val(getChildNodeTextByName(tmpEle, "pSectionBType", 7))
                        .pSplit = Val(getChildNodeTextByName(tmpEle, "pSplit", 8))


                        .pSecMainType = Val(getChildNodeTextByName(tmpEle, "pSecMainType", 10))
                        .pSecDimming = Val(getChildNodeTextByName(tmpEle, "pSecDimming", 11))

                        .pSecA1ImgDataStr = (getChildNodeTextByName(tmpEle, "pSecA1ImgDataStr", 12))
                        .pSecA2ImgDataStr = (getChildNodeTextByName(tmpEle, "pSecA2ImgDataStr", 13))
                        .pSecB1ImgDataStr = (getChildNodeTextByName(tmpEle, "pSecB1ImgDataStr", 14))
                        .pSecB2ImgDataStr = (getChildNodeTextByName(tmpEle, "pSecB2ImgDataStr", 15))

                        .pSecAFontSize = Val(getChildNodeTextByName(tmpEle, "pSecAFontSize", 16))
                        .pSecBFontSize = Val(getChildNodeTextByName(tmpEle, "pSecBfontSize", 17))
                    End With
                End If

            Next

        End If
' Reached both after a normal load (Err.Number 0, no message) and after an error, so the cursor is
' restored on both paths.
err_handle:
        xmlDoc = Nothing

        Me.Cursor = Cursors.Default
        If Err.Number <> 0 Then
            gMsgErr(Err.Description, "Message")
        End If

    End Sub
    ''' <summary>
    ''' Always asks for a file name. Cancelling keeps pFileName and the changed state unchanged.
    ''' </summary>
    Private Sub cmdSaveAs_Click(sender As Object, e As EventArgs) Handles cmdSaveAs.Click
        Dim tmpBl As Boolean

        tmpBl = isBusy()
        If tmpBl Then
            Exit Sub
        End If
        UpdateTFTinfo(txtPageIndex.Value)

        sfdDevice.Filter = "XML Files(*.xml)|*.xml"
        sfdDevice.FilterIndex = 1
        sfdDevice.InitialDirectory = Application.StartupPath

        sfdDevice.FileName = pFileName
        sfdDevice.Title = "Save as"

        If Not sfdDevice.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            pFileName = sfdDevice.FileName
        Else
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        saveXmlData(pFileName)
        Me.Cursor = Cursors.Default

        FileChanged(False)

    End Sub


    ''' <summary>
    ''' Checks for the USB device before the busy test, so a missing device is reported even while
    ''' busy. pCancel is cleared before the first request goes out.
    ''' </summary>
    Private Sub cmdDownload_Click(sender As Object, e As EventArgs) Handles cmdDownload.Click
        Dim tmpBl As Boolean
        tmpBl = USBHID.FindTheHid()
        If Not tmpBl Then
            gMsgErr("Failed to connect USB device!", "Message")
            Exit Sub
        End If

        tmpBl = isBusy()
        If tmpBl Then
            Exit Sub
        End If
        pCancel = False
        GetDownloadIndex()

    End Sub

#End Region

#Region "MY function"
    ''' <summary>
    ''' Returns whether USBHID.FindTheHid found the device, and shows a message when it did not.
    ''' </summary>
    Private Function UsbReconnect() As Boolean

        UsbReconnect = USBHID.FindTheHid()
        If Not UsbReconnect Then
            gMsgErr("Failed to connect USB device!", "Message")
            Exit Function
        End If

    End Function


#End Region
#Region "Read Byte"

    ''' <summary>
    ''' Sends the request whose reply, CMD_HD_TO_PC_GetDownloadIndex in ReceivByteArray, carries the
    ''' stored index values and starts the download.
    ''' </summary>
    Private Sub GetDownloadIndex()
        Dim tmpByte() As Byte

        Dim tmpCmd As New clsCmd
        With tmpCmd
            .addBits(eCmdPstType.Header_CmdPstType, {CByte(&HCC), CByte(&H77)})
            ' The length and check fields start as zero placeholders. They are filled by the two
            ' calls below, length first and then the CRC, which uses the same table pStrByte as
            ' isCommandCheckOut.
            .addBits(eCmdPstType.Len_CmdPstType, {CByte(0), CByte(0)})
            .addBits(eCmdPstType.Code_CmdPstType, {CByte(&HF9), CByte(&HD9)})
            .addBits(eCmdPstType.Check_CmdPstType, {CByte(0), CByte(0)})
            .LenCacl_IpsConfig()
            .gCRC_IpsConfig(pStrByte)
            .GetCmdBits(tmpByte)
        End With
        tmpCmd = Nothing

        showByte(tmpByte)

        ' If the write fails, the UI is reset at once. Otherwise the command is marked Busy, so
        ' ReceivByteArray will accept its reply.
        If USBHID.WriteReport(tmpByte) = False Then
            CtlVarStatusOver()
        Else
            WaitBegin()
            With CurStu
                .CmdStaus = eCmdStatus.Busy
                .CurrCmd = eMyCMD.CMD_HD_TO_PC_GetDownloadIndex
            End With
            tmpByte = Nothing
        End If


    End Sub

#End Region

#Region "Wait over cycle"
    ''' <summary>
    ''' Starts waiting for a reply: TimerOver gets the timeout (2000 ms by default) and TimerRead
    ''' polls the device.
    ''' </summary>
    Private Sub WaitBegin(Optional ByVal mInterval As Integer = 2000)
        ' Disabling before setting the interval restarts the timeout from zero even when it was
        ' already running.
        TimerOver.Enabled = False
        TimerOver.Interval = mInterval
        TimerOver.Enabled = True

        TimerRead.Enabled = True

        ctlBusy()

    End Sub
    Private Sub WaitEnd()
        TimerOver.Enabled = False
        TimerRead.Enabled = False
    End Sub

#End Region


    ''' <summary>
    ''' Polls for one report. On success both timers stop, so each request is answered by a single
    ''' report.
    ''' </summary>
    Private Sub TimerRead_Tick(sender As Object, e As EventArgs) Handles TimerRead.Tick


        Dim readOk As Boolean

        readOk = USBHID.ReadReport(pByt)
        If readOk = True Then
            WaitEnd()

            ' Index 0 of the report is skipped, and the frame is taken to start at index 1. When
            ' the header bytes and a length below 61 are found, only the frame is passed on.
            If pByt(1) = Val("&HCC") And pByt(2) = Val("&H77") And pByt(4) < 61 Then
                Dim tmpByt() As Byte
                ' Keeps pByt(4) + 2 bytes: a length byte of 6 gives tmpByt(0 To 7), copied from
                ' pByt(1 To 8). After the shift the length byte sits at index 3, where
                ' ReceivByteArray reads it.
                ReDim tmpByt(pByt(4) + 1)
                For i = 0 To UBound(tmpByt)
                    tmpByt(i) = pByt(i + 1)
                Next i
                ReceivByteArray(tmpByt)
            Else
                ReceivByteArray(pByt)

            End If

        End If



    End Sub

    ''' <summary>
    ''' Returns the UI to idle after a download ends or fails: it clears CurPst, hides the progress
    ''' bar and its Cancel button, and restores the cursor.
    ''' </summary>
    Private Sub CtlVarStatusOver()
        CurPst = 0
        PB.Visible = False
        cmdCancel.Visible = PB.Visible
        ctlBusy()
        Me.Cursor = Cursors.Default

    End Sub


#Region "Receive Byte"
    ''' <summary>
    ''' A frame must have at least six bytes (index 0 to 5, through the command code) and start with
    ''' &amp;HCC &amp;H77. Any run-time error also gives False.
    ''' </summary>
    Private Function isCommandIntegrity(ByRef mByte() As Byte) As Boolean
        On Error GoTo err_h
        Dim tmplen As Integer

        Dim tmpCMMD As Integer
        isCommandIntegrity = True
        If UBound(mByte) < 5 Then
            isCommandIntegrity = False
            Exit Function
        End If

        tmplen = mByte(3)
        If mByte(0) <> &HCC Or mByte(1) <> &H77 Then
            isCommandIntegrity = False
            Exit Function
        End If
        Exit Function

err_h:
        isCommandIntegrity = False

    End Function

    ''' <summary>
    ''' Recomputes the 16-bit check over bytes 2 through UBound - 2 and compares it with the last
    ''' two bytes, high byte first. For a 10-byte frame (UBound 9), bytes 2 to 7 are covered, and
    ''' bytes 8 and 9 hold the check.
    ''' </summary>
    Private Function isCommandCheckOut(ByRef mByte() As Byte) As Boolean
        On Error GoTo err_h
        Dim i As Integer
        Dim tmpTable As Integer
        Dim tmpXor As Byte

        Dim tmpTable1 As Byte


        isCommandCheckOut = True

        tmpTable = 0
        ' Each step shifts the running value left by one byte. It then XORs in the table entry
        ' indexed by the old high byte XOR the data byte, with pStrByte holding the entries as hex
        ' text.
        For i = 2 To UBound(mByte) - 2
            tmpTable1 = (tmpTable \ 256) Mod 256
            tmpTable = (tmpTable Mod 256) * 256
            tmpXor = tmpTable1 Xor mByte(i)
            tmpTable = tmpTable Xor gHexToLong(pStrByte(tmpXor))

        Next i

        ' A mismatch also shows a message here, so callers only need to return.
        If (tmpTable \ 256) Mod 256 = mByte(UBound(mByte) - 1) And (tmpTable Mod 256) = mByte(UBound(mByte) - 0) Then
            isCommandCheckOut = True

        Else
            isCommandCheckOut = False
            gMsgErr("The system receives data,but check failed!", "Message")

        End If
        Exit Function
err_h:
        isCommandCheckOut = False

    End Function

#Region "Receive byte"
    Private Sub showByte(ByRef mByte() As Byte)
    End Sub

    ''' <summary>
    ''' Handles one reply frame. It ignores the frame unless a command is pending, checks the frame
    ''' and its CRC, and then acts on the command code in bytes 4 and 5.
    ''' </summary>
    Private Sub ReceivByteArray(mByte() As Byte)

        Err.Clear()
        Dim tmpMMDNum As Integer
        Dim tmplen As Integer
        Dim tmpCMMD As Integer

        ' Replies that arrive while no command is pending are dropped, so a stray or late report
        ' cannot advance a download.
        If CurStu.CurrCmd = eMyCMD.NullCmd Or CurStu.CmdStaus = eCmdStatus.Free Then
            Exit Sub
        End If

        ' The command is freed before validation, so a bad frame also ends the wait instead of
        ' leaving it Busy.
        CurStu.CmdStaus = eCmdStatus.Free


        If Not isCommandIntegrity(mByte) Then
            gMsgErr("Received command not integrated!", "Error")
            Exit Sub
        End If

        If Not isCommandCheckOut(mByte) Then
            Exit Sub
        End If


        ' Big-endian: bytes &H12 &H34 give code &H1234.
        tmpCMMD = mByte(4) * 256 + mByte(5)
        tmplen = mByte(3)

        Select Case tmpCMMD
            Case eMyCMD.UPDATA_RESP_RESET '获取得下载索引
                CurStu.CmdStaus = eCmdStatus.Free
                CurStu.DevStatus = eDevStatus.Connected
                PB.Value = 0
                PB.Visible = True
                cmdCancel.Visible = PB.Visible
                ctlBusy()


            Case eMyCMD.CRC_CHECK_ERROR
                CurStu.CmdStaus = eCmdStatus.Free
                gMsgErr("Parity error!", "Err")

            Case eMyCMD.PSW_CHECK_ERROR
                CurStu.CmdStaus = eCmdStatus.Free
                gMsgErr("Wrong password!", "Err")
            Case eMyCMD.CMD_HD_TO_PC_Other
                CurStu.CmdStaus = eCmdStatus.Free

            ' Block replies. A5 in byte 6 means the block was accepted, and UPDATA_RESP_RESULT marks
            ' the end of one caption or picture. Captions (mode 1) are sent before pictures (mode 2),
            ' and pCurPicIndex is 1-based within the current collection.
            Case eMyCMD.UPDATA_RESP_START, eMyCMD.UPDATA_RESP_DATA, eMyCMD.UPDATA_RESP_RESULT

                If mByte(6) = &HA5 Then
                    If tmpCMMD = eMyCMD.UPDATA_RESP_RESULT Then
                        ' When the last caption ends, the download finishes at once if there are
                        ' no pictures. Otherwise it switches to mode 2 and starts from picture 1.
                        If pDlTftWithCap = 1 Then
                            If pCurPicIndex = pDownloadCapCllt.Count Then
                                If pDownloadPicCllt.Count = 0 Then
                                    CurStu.CmdStaus = eCmdStatus.Free
                                    ' On success the sent data is saved as downloadTmpTFT.xml in
                                    ' the startup folder, and then UpdateDownloadIndex runs.
                                    SaveTFTDownloadData(Application.StartupPath & "\downloadTmpTFT.xml")
                                    UpdateDownloadIndex()
                                    gMsgOK("Download complete!", "Message")
                                    CtlVarStatusOver()

                                Else
                                    pCurPicIndex = 1
                                    pDlTftWithCap = 2
                                    StartPicTran(pCurPicIndex)
                                End If
                            Else
                                pCurPicIndex = pCurPicIndex + 1

                                StartCapTran(pCurPicIndex)
                            End If
                        ElseIf pDlTftWithCap = 2 Then
                            If pCurPicIndex = pDownloadPicCllt.Count Then
                                CurStu.CmdStaus = eCmdStatus.Free
                                SaveTFTDownloadData(Application.StartupPath & "\downloadTmpTFT.xml")
                                UpdateDownloadIndex()
                                gMsgOK("Download complete!", "Message")
                                CtlVarStatusOver()
                            Else

                                pCurPicIndex = pCurPicIndex + 1
                                StartPicTran(pCurPicIndex)
                            End If

                        End If
                    Else
                        ' A start or data block was accepted, so the next block of the same item
                        ' is sent.
                        SendNextBlock()
                    End If
                ElseIf mByte(6) = 1 Then
                    CurStu.CmdStaus = eCmdStatus.Free
                    CtlVarStatusOver()
                    gMsgErr("Initial address error!", "Error")
                    Exit Sub
                ElseIf mByte(6) = 2 Then
                    CurStu.CmdStaus = eCmdStatus.Free
                    CtlVarStatusOver()
                    gMsgErr("The Number of Frame is wrong!", "Error")
                    Exit Sub
                ElseIf mByte(6) = 3 Then
                    CurStu.CmdStaus = eCmdStatus.Free
                    CtlVarStatusOver()
                    gMsgErr("Length error!", "Error")
                    Exit Sub

                Else
                    CurStu.CmdStaus = eCmdStatus.Free
                    CtlVarStatusOver()
                    gMsgErr("Update failed!", "Error")


                End If

            ' Page and section transfer: byte 6 holds the step just done. Steps below 10 send step
            ' + 1, and 10 or more ends the transfer.
            Case eMyCMD.CMD_HD_TO_PC_page_section, eMyCMD.CMD_PC_TO_HD_page_section
                If mByte(6) >= 10 Then
                    CurStu.CmdStaus = eCmdStatus.Free
                    ' In caption mode the transfer goes on to DownUserDefineCap instead of
                    ' reporting completion.
                    If pDlTftWithCap = 1 Then
                        DownUserDefineCap()
                    Else
                        gMsgOK("The download is complete!", "Message")

                    End If


                Else
                    ' Only the reply to step 1 carries the two 4-byte values, at offsets 7 and 11.
                    If mByte(6) = &H1 Then
                        pRndOldInit = arrToLng(mByte, 4, 7)
                        pFlowOldIndex = arrToLng(mByte, 4, 11)

                    End If
                    StartPageSectionTran(mByte(6) + 1)

                End If

            ' In this reply the same two values sit one byte earlier, at offsets 6 and 10, before
            ' the caption-and-picture download starts.
            Case eMyCMD.CMD_HD_TO_PC_GetDownloadIndex
                pRndOldInit = arrToLng(mByte, 4, 6)
                pFlowOldIndex = arrToLng(mByte, 4, 10)

                CurStu.CmdStaus = eCmdStatus.Free
                cmdDownLoadWithCap_pro()


            ' The command was already set Free above, so an unknown code only reports and stops.
            Case Else
                gMsgErr("Received command not defined!", "Error")
                Exit Sub

        End Select

    End Sub
#End Region


    ''' <summary>
    ''' Reads 2, 3 or 4 bytes starting at startIndex as a big-endian number, so {01,02} with
    ''' countBytes 2 gives 258. Callers must make sure the array holds startIndex + countBytes
    ''' bytes.
    ''' </summary>
    Private Function arrToLng(ByRef mArr() As Byte, ByVal countBytes As Byte, Optional ByVal startIndex As Integer = 0) As Integer

        Select Case countBytes
            Case 4
                ' Big-endian, so {00,00,01,02} gives 258. The first byte is shifted as an Integer,
                ' so a first byte of &H80 or more gives the negative Integer of those four bytes,
                ' as FF FF FF FF gives -1. Any count other than 2 to 4 returns the single byte at
                ' startIndex.
                arrToLng = (CInt(mArr(startIndex + 0)) << 24) _
                          + mArr(startIndex + 1) * 256& * 256& _
                          + mArr(startIndex + 2) * 256& _
                          + mArr(startIndex + 3)

            ' Three bytes reach at most &HFFFFFF, so the result is never negative. {01,02,03}
            ' gives 65536 + 512 + 3 = 66051.
            Case 3
                arrToLng = mArr(startIndex + 0) * 256& * 256& _
                          + mArr(startIndex + 1) * 256& _
                          + mArr(startIndex + 2)

            ' The result for two bytes is at most 65535.
            Case 2
                arrToLng = mArr(startIndex + 0) * 256& _
                         + mArr(startIndex + 1)

            Case Else
                arrToLng = mArr(startIndex + 0)
        End Select


    End Function
#End Region
End Class
