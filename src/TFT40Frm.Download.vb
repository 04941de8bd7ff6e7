' Drives the download of a TFT page layout to a USB HID device and keeps the form's status and
' controls in step with it. cmdDownLoadWithCap_pro rebuilds the shared caption and picture
' collections, then writes each section's positions in them into its index fields. It then renders
' every caption to 16-bit pixel data and sends page 1's section layout. Collection positions
' double as the indices sent to the device, with 255 meaning none, so entries are blanked or
' replaced in place rather than removed, which keeps positions stable. A sent command marks CurStu
' busy with its code, and the TimerOver tick path frees it and reports the timeout. Smaller
' helpers mirror or byte-swap pixel buffers and track unsaved changes.
Partial Public Class TFT40Frm
    Inherits System.Windows.Forms.Form

#Region "Variable"

#End Region
    
#Region "Sub for SetPage按钮"
    ''' <summary>
    ''' Builds one page-layout command and writes it to the device. Parts are added in order:
    ''' header, a length placeholder, the code bytes 246 and 161, then the page index. The code
    ''' bytes are &amp;HF6 and &amp;HA1, the two halves of CMD_PC_TO_HD_page_section. Then, for each
    ''' of the four sections, come its main type, the A and B type and caption values, a split flag
    ''' and the image indices. LenCacl_IpsConfig and gCRC_IpsConfig fill the length and check parts
    ''' before GetCmdBits copies the frame into bt. Page numbers outside 1 to 10 are ignored.
    ''' </summary>
    Private Sub StartPageSectionTran(ByVal mPgIndex As Integer)
      Dim bt() As Byte
      If mPgIndex > 10 Or mPgIndex < 1 Then Exit Sub
      Dim mPage As clsTFTpage = pTPCllt.Item(mPgIndex)
      Dim mSetn As clsTFTsection
      Me.Cursor = Cursors.WaitCursor
      Dim mCmd As New clsCmd
      With mCmd
        .addBits(otherMdl.eCmdPstType.Header_CmdPstType, 204, 119)
        .addBits(otherMdl.eCmdPstType.Len_CmdPstType, 0, 0)
        .addBits(otherMdl.eCmdPstType.Code_CmdPstType, 246, 161)
        .addBits(otherMdl.eCmdPstType.Data_CmdPstType, mPage.pPageIndex)
        For i = 1 To 4
          mSetn = mPage.pSetnCllt.Item(i)
          .addBits(otherMdl.eCmdPstType.Data_CmdPstType, mSetn.pSecMainType)
          ' These caption values come from refreshCapPicIndex: the type field holds the position
          ' of the '+' rendering and the index field the position of the '-' rendering, each 255
          ' when absent.
          .addBits(otherMdl.eCmdPstType.Data_CmdPstType, mSetn.pSectionAType, mSetn.pCaptionAType, mSetn.pCaptionA_Index)
          .addBits(otherMdl.eCmdPstType.Data_CmdPstType, mSetn.pSectionBType, mSetn.pCaptionBType, mSetn.pCaptionB_Index)
          ' Any pSplit of 1 or more is sent as 1 and anything below 1 as 0, so 3 becomes 1.
          .addBits(otherMdl.eCmdPstType.Data_CmdPstType, IIf(mSetn.pSplit < 1, 0, 1))
          .addBits(otherMdl.eCmdPstType.Data_CmdPstType, mSetn.pSecA1ImgIndex, mSetn.pSecA2ImgIndex)
          .addBits(otherMdl.eCmdPstType.Data_CmdPstType, mSetn.pSecB1ImgIndex, mSetn.pSecB2ImgIndex)
        Next
        .addBits(otherMdl.eCmdPstType.Check_CmdPstType, 0, 0)
        .LenCacl_IpsConfig()
        .gCRC_IpsConfig(pStrByte)
        .GetCmdBits(bt)
      End With
      mCmd = Nothing
      showByte(bt)
      ' A failed write resets state through CtlVarStatusOver. On success the wait starts and
      ' CurStu records the command as busy, so the timeout path can report on it.
      If Not USBHID.WriteReport(bt) Then
        CtlVarStatusOver()
      Else
        WaitBegin(3000)
        CurStu.CmdStaus = eCmdStatus.Busy
        CurStu.CurrCmd = eMyCMD.CMD_PC_TO_HD_page_section
        bt = Nothing
      End If
    End Sub

#End Region

#Region "Sub for 下载整机/pic/cap/rst"
    ''' <summary>
    ''' Order matters: the collections must be rebuilt before refreshCapPicIndex looks up positions
    ''' in them. picToStr renders from the same caption collection, so pPicStr lines up with the
    ''' caption indices sent to the device.
    ''' </summary>
    Private Sub cmdDownLoadWithCap_pro()
        UpdateTFTinfo(Val(txtPageIndex.Text))
        AddUserCapPicCllt()
        '.....gencPic index and caps index of section
        refreshCapPicIndex()
        If Not picToStr Then gMsgErr("get pic data error.", "Message") : Exit Sub
        pDlTftWithCap = 1  '...重新开始下载数据  整机是流程，所以设至流程开始    
        StartPageSectionTran(1)  ' 设置首页。表示要下载整机。让第一页执行完了，依次内容，那样流程就完整了，然后先把第一页滚动下载
    End Sub
    ''' <summary>
    ''' Renders each caption entry into PicCapTmp and stores its compact string at pPicStr(i - 1),
    ''' so the zero-based array follows the one-based collection. An entry is a five-character getFS
    ''' prefix plus the text: for "FS12-Hello" the size is 12, the type character '-' and the text
    ''' "Hello". Blank slots still get an element. Returns True once the loop finishes; with an
    ''' empty collection pPicStr keeps its previous contents.
    ''' </summary>
    Private Function picToStr() As Boolean
        '...依次取Caption
        Dim bt() As Byte
        Dim ff As Boolean
        ff = False
        PicCapTmp.Visible = True
        Me.Cursor = Cursors.WaitCursor
        Dim mmTag, mmSize As String, mmSizeIVal As Integer
        If pDownloadCapCllt.Count > 0 Then
            ReDim pPicStr(pDownloadCapCllt.Count - 1)
        End If
        For i = 1 To pDownloadCapCllt.Count
            mmTag = Mid$(pDownloadCapCllt.Item(i), 6)
            mmSizeIVal = Val(Mid$(pDownloadCapCllt.Item(i), 3, 2))
            mmSize = Mid$(pDownloadCapCllt.Item(i), 5, 1)
            ' A size of 00, or a blank slot where Val("") gives 0, falls back to
            ' cstDefultFontSize.
            If mmSizeIVal = 0 Then mmSizeIVal = cstDefultFontSize
            PicCapTmp.Tag = mmTag
            ' '-' entries pass True as the last Print argument, while '+' entries and blank slots
            ' pass False.
            If mmSize = "-" Then
                pp.Print(mmTag, PicCapTmp, mmSizeIVal, Me.PictureBox1.BackColor, True)
            Else
                pp.Print(mmTag, PicCapTmp, mmSizeIVal, Me.PictureBox1.BackColor, False)
            End If
            pp.ReadBitmapData_16Bit555(PicCapTmp, bt)
            pPicStr(i - 1) = imgByteToCompactStr(bt)
        Next
        ff = True
        Me.Cursor = Cursors.Default
        Return ff
    End Function
    ''' <summary>
    ''' Resets every caption and image value of all 40 sections to 255. Positions are then looked up
    ''' only for sections with pSecMainType above 0 and only in halves whose type is above 0, so
    ''' disabled sections and halves are sent as 255.
    ''' </summary>
    Private Sub refreshCapPicIndex()
        '.....清空所有的Index
        Dim mPage As clsTFTpage
        Dim mSecn As clsTFTsection
        For i = 1 To 10
            mPage = pTPCllt.Item(i)
            For j = 1 To 4
                mSecn = mPage.pSetnCllt.Item(j)
                mSecn.pCaptionA_Index = 255
                mSecn.pCaptionB_Index = 255
                mSecn.pCaptionAType = 255
                mSecn.pCaptionBType = 255
                mSecn.pSecA1ImgIndex = 255
                mSecn.pSecA2ImgIndex = 255
                mSecn.pSecB1ImgIndex = 255
                mSecn.pSecB2ImgIndex = 255
            Next
        Next
        '..........重新入栈索引值。..........
        For i = 1 To 10
            mPage = pTPCllt.Item(i)
            For j = 1 To 4
                mSecn = mPage.pSetnCllt.Item(j)
                If mSecn.pSecMainType > 0 Then
          If mSecn.pSectionAType > 0 Then
            If mSecn.pCaptionAText <> "" Then
              ' Example: caption "Go" at size 12 takes pCaptionA_Index from the position of
              ' "FS12-Go" and pCaptionAType from the position of "FS12+Go"; AddUserCapPicCllt adds
              ' both.
              mSecn.pCaptionA_Index = GetClltItemIndex(pDownloadCapCllt, mSecn.pCaptionAText, getFS(mSecn.pSecAFontSize, "-"))
              mSecn.pCaptionAType = GetClltItemIndex(pDownloadCapCllt, mSecn.pCaptionAText, getFS(mSecn.pSecAFontSize, "+"))
            End If
            If mSecn.pSecA1ImgDataStr <> "" Then
              mSecn.pSecA1ImgIndex = GetClltItemIndex(pDownloadPicCllt, mSecn.pSecA1ImgDataStr, "")
            End If
            If mSecn.pSecA2ImgDataStr <> "" Then
              mSecn.pSecA2ImgIndex = GetClltItemIndex(pDownloadPicCllt, mSecn.pSecA2ImgDataStr, "")
            End If
          End If
          If mSecn.pSectionBType > 0 Then
            If mSecn.pCaptionBText <> "" Then
              mSecn.pCaptionB_Index = GetClltItemIndex(pDownloadCapCllt, mSecn.pCaptionBText, getFS(mSecn.pSecBFontSize, "-"))
              mSecn.pCaptionBType = GetClltItemIndex(pDownloadCapCllt, mSecn.pCaptionBText, getFS(mSecn.pSecBFontSize, "+"))
            End If
            If mSecn.pSecB1ImgDataStr <> "" Then
              mSecn.pSecB1ImgIndex = GetClltItemIndex(pDownloadPicCllt, mSecn.pSecB1ImgDataStr, "")
            End If
            If mSecn.pSecB2ImgDataStr <> "" Then
              mSecn.pSecB2ImgIndex = GetClltItemIndex(pDownloadPicCllt, mSecn.pSecB2ImgDataStr, "")
            End If
          End If
                End If
            Next
        Next

    End Sub
    ''' <summary>
    ''' Linear search for mPre &amp; mStr that returns the one-based position of the first match, or
    ''' 255 when there is none. A Nothing collection is replaced through ByRef by an empty one, and
    ''' the search then returns 255.
    ''' </summary>
    Private Function GetClltItemIndex(ByRef mClt As Collection, ByVal mStr As String, Optional ByVal mPre As String = "item-") As Integer
      Dim mm As String = mPre & mStr
      If mClt Is Nothing Then mClt = New Collection
      For i = 1 To mClt.Count
        If mClt.Item(i) = mm Then
          Return i
        End If
      Next
      Return 255
    End Function
    ''' <summary>
    ''' True if any enabled half of an enabled section on the ten pages has mCap as its caption
    ''' text. Font size is not compared, and an empty mCap never matches.
    ''' </summary>
    Private Function CapIsUsed(ByVal mCap As String) As Boolean
      Dim mPage As clsTFTpage
      Dim mSecn As clsTFTsection
      For i = 1 To 10
        mPage = pTPCllt.Item(i)
        For j = 1 To 4
          mSecn = mPage.pSetnCllt.Item(j)
                If mSecn.pSecMainType > 0 Then
          If mSecn.pSectionAType > 0 Then
            If mSecn.pCaptionAText <> "" Then
              If mSecn.pCaptionAText = mCap Then Return True
            End If
          End If
          If mSecn.pSectionBType > 0 Then
            If mSecn.pCaptionBText <> "" Then
              If mSecn.pCaptionBText = mCap Then Return True
            End If
          End If
                End If
        Next
      Next
      Return False
    End Function
    ''' <summary>
    ''' Same scan as CapIsUsed over the four image strings, without the empty-text guard;
    ''' clearUnusedItem passes only non-empty values.
    ''' </summary>
    Private Function PicIsUsed(ByVal mPic As String) As Boolean
        Dim mPage As clsTFTpage
        Dim mSecn As clsTFTsection
        For i = 1 To 10
            mPage = pTPCllt.Item(i)
            For j = 1 To 4
                mSecn = mPage.pSetnCllt.Item(j)
                If mSecn.pSecMainType > 0 Then
                    If mSecn.pSectionAType > 0 Then
                        If mSecn.pSecA1ImgDataStr = mPic Or mSecn.pSecA2ImgDataStr = mPic Then Return True
                    End If
                    If mSecn.pSectionBType > 0 Then
                        If mSecn.pSecB1ImgDataStr = mPic Or mSecn.pSecB2ImgDataStr = mPic Then Return True
                    End If
                End If
            Next
        Next
        Return False
    End Function
    ''' <summary>
    ''' Blanks entries that no section references instead of removing them, so the remaining entries
    ''' keep their positions and device indices. Captions are checked by the text after the
    ''' five-character prefix. Both the '-' and '+' entries of an unused text are therefore blanked,
    ''' while an entry keeps its slot if its text is still used at any size.
    ''' </summary>
    Private Sub clearUnusedItem()
        '......清除所有使用的，没有使用的置零
        For i = 1 To pDownloadCapCllt.Count  '.....如果没有使用，则设为""
            Dim mm As String = Mid$(pDownloadCapCllt.Item(i), 6)
            If mm <> "" Then
                If Not CapIsUsed(mm) Then
                    ' Add with After set to i puts "" at i + 1, and Remove(i) then drops the old
                    ' entry. The blank thus takes position i, and Count stays constant for the
                    ' loop.
                    pDownloadCapCllt.Add("", , , i) : pDownloadCapCllt.Remove(i)
                End If
            End If
        Next
        For i = 1 To pDownloadPicCllt.Count
            Dim mm As String = pDownloadPicCllt.Item(i)
            If mm <> "" Then
                If Not PicIsUsed(mm) Then
                    pDownloadPicCllt.Add("", , , i) : pDownloadPicCllt.Remove(i)
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Adds mPre &amp; mStr only once. An equal entry leaves the collection unchanged; otherwise
    ''' the first blank slot is reused in place, and the value is appended only when no slot is
    ''' blank. Adding "FS16-B" to ["FS12-A", "", "FS12+A"] fills position 2.
    ''' </summary>
    Private Sub addClltItem(ByRef mClt As Collection, ByVal mStr As String, Optional ByVal mPre As String = "item-")
      Dim mm As String = mPre & mStr
      If mClt Is Nothing Then mClt = New Collection
      For i = 1 To mClt.Count
        If mClt.Item(i) = mm Then
          Exit Sub
        End If
      Next
      For i = 1 To mClt.Count
        If mClt.Item(i) = "" Then
          mClt.Add(mm, , , i) : mClt.Remove(i)
          Exit Sub
        End If
      Next
      mClt.Add(mm)
    End Sub
    ''' <summary>
    ''' Rebuilds the caption and picture collections for the current pages. When pRndInit and
    ''' pFlowIndex equal their stored old values, the old collections are copied in first so earlier
    ''' items keep their positions; otherwise both start empty.
    ''' </summary>
    Private Sub AddUserCapPicCllt()
      Dim mPage As clsTFTpage
      Dim mSecn As clsTFTsection
      If pDownloadCapCllt Is Nothing Then pDownloadCapCllt = New Collection
      If pDownloadPicCllt Is Nothing Then pDownloadPicCllt = New Collection
      If pDownloadOldCapCllt Is Nothing Then pDownloadOldCapCllt = New Collection
      If pDownloadOldPicCllt Is Nothing Then pDownloadOldPicCllt = New Collection
      pDownloadCapCllt.Clear() : pDownloadPicCllt.Clear()
      If pRndInit = pRndOldInit And pFlowIndex = pFlowOldIndex Then
        For i = 1 To pDownloadOldCapCllt.Count
          pDownloadCapCllt.Add(pDownloadOldCapCllt(i))
        Next
        For i = 1 To pDownloadOldPicCllt.Count
          pDownloadPicCllt.Add(pDownloadOldPicCllt(i))
        Next
      End If
      '.....先清空所有
      clearUnusedItem()
      '.....再添加新的
      For i = 1 To 10
        mPage = pTPCllt.Item(i)
        For j = 1 To 4
          mSecn = mPage.pSetnCllt.Item(j)
          If mSecn.pSecMainType > 0 Then
            If mSecn.pSectionAType > 0 Then
              If mSecn.pSecA1ImgDataStr <> "" Then
                addClltItem(pDownloadPicCllt, mSecn.pSecA1ImgDataStr, "")
              End If
              If mSecn.pSecA2ImgDataStr <> "" Then
                addClltItem(pDownloadPicCllt, mSecn.pSecA2ImgDataStr, "")
              End If
              If mSecn.pCaptionAText <> "" Then
                ' Each caption text is stored twice at the same font size, once with '-' and once
                ' with '+', to match the two lookups in refreshCapPicIndex.
                addClltItem(pDownloadCapCllt, mSecn.pCaptionAText, getFS(mSecn.pSecAFontSize))
                addClltItem(pDownloadCapCllt, mSecn.pCaptionAText, getFS(mSecn.pSecAFontSize, "+"))
              End If
            End If
            If mSecn.pSectionBType > 0 Then
              If mSecn.pSecB1ImgDataStr <> "" Then
                addClltItem(pDownloadPicCllt, mSecn.pSecB1ImgDataStr, "")
              End If
              If mSecn.pSecB2ImgDataStr <> "" Then
                addClltItem(pDownloadPicCllt, mSecn.pSecB2ImgDataStr, "")
              End If
              If mSecn.pCaptionBText <> "" Then
                addClltItem(pDownloadCapCllt, mSecn.pCaptionBText, getFS(mSecn.pSecBFontSize))
                addClltItem(pDownloadCapCllt, mSecn.pCaptionBText, getFS(mSecn.pSecBFontSize, "+"))
              End If
            End If
          End If
        Next
      Next
    End Sub

#End Region

    ''' <summary>
    ''' Builds the five-character font prefix for caption entries. 0 becomes cstDefultFontSize, 8
    ''' gives "FS08-" and 12 with "+" gives "FS12+". Sizes of 100 or more keep only their first two
    ''' digits, so 123 gives "FS12-".
    ''' </summary>
    Private Function getFS(ByVal mFS As Integer, Optional ByVal typeChar As String = "-") As String
        If mFS = 0 Then mFS = cstDefultFontSize
        If mFS < 10 Then
            Return "FS0" & Trim(mFS) & typeChar
        Else
            Return "FS" & Mid(Trim(mFS), 1, 2) & typeChar
        End If

    End Function

#Region "Timer for UsbCommunicate"
    ''' <summary>
    ''' Ends the command wait before OverTime resets state and reports the timeout.
    ''' </summary>
    Private Sub TimerOver_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerOver.Tick
        WaitEnd()
        OverTime()
        Exit Sub
    End Sub
    ''' <summary>
    ''' Frees the command state, hides the progress bar and re-enables inputs. A timed-out reset
    ''' also marks the device disconnected. Update steps report a failed download and a page display
    ''' stays silent. Any other command, the reset included, shows the check-the-device message.
    ''' </summary>
    Private Sub OverTime()
        CurStu.CmdStaus = eCmdStatus.Free
        CurStu.Index = 0
        CurStu.WaitRcvByt = False
        If PB.Visible Then
            PB.Visible = False
            cmdCancel.Visible = PB.Visible
        End If
        ' ctlBusy reads PB.Visible, so it has to run after the bar is hidden.
        ctlBusy()
        If CurStu.CurrCmd = eMyCMD.UPDATA_HD_RST Then
            CurStu.DevStatus = eDevStatus.disConnected
        End If
        Me.Cursor = Cursors.Default
        Select Case CurStu.CurrCmd
            Case eMyCMD.UPDATA_HD_DATA, eMyCMD.UPDATA_HD_START, eMyCMD.UPDATA_HD_END
                gMsgErr("Overtime,Download failed!", "Message")
            Case eMyCMD.CMD_PC_TO_HD_Page_Display
                '..............不处理。可以再下次操作时进行处理
            Case Else
                gMsgErr("Overtime!" & vbCrLf & "Please check and confirm the TFT device is in downloading state!", "Error")
        End Select
    End Sub
#End Region

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        txtRecv.Text = ""

    End Sub

    

#Region "Data Byte Rotate"
    ''' <summary>
    ''' Swaps each adjacent byte pair, so [a, b, c, d] becomes [b, a, d, c]. The length must be
    ''' even, since index i + 1 is read.
    ''' </summary>
    Private Sub RotateBytesTmp(ByRef byt() As Byte)
        For i As Integer = LBound(byt) To UBound(byt) Step 2
            Dim bTmp As Byte = byt(i)
            byt(i) = byt(i + 1)
            byt(i + 1) = bTmp
        Next
    End Sub
    ''' <summary>
    ''' Reverses the array in place. For six bytes i runs from 0 to 2, swapping 0/5, 1/4 and 2/3;
    ''' for an odd length the middle byte is swapped with itself.
    ''' </summary>
    Private Sub RotateBytes(ByRef byt() As Byte)
        Dim bTmp As Byte
        Dim j As Integer = UBound(byt)
        For i As Integer = LBound(byt) To UBound(byt) \ 2
            bTmp = byt(i)
            byt(i) = byt(j)
            byt(j) = bTmp
            j -= 1
        Next
    End Sub
    ''' <summary>
    ''' Treats the buffer as mHeight rows of mWidth two-byte pixels and reverses each row byte by
    ''' byte. This mirrors the row and also swaps the bytes inside each pixel: [a0, a1, b0, b1]
    ''' becomes [b1, b0, a1, a0]. j stops at mWidth - 1, half of the row's 2 * mWidth bytes.
    ''' </summary>
    Private Sub RotateBytesTmp2(ByRef byt() As Byte, ByVal mWidth As Integer, ByVal mHeight As Integer)
        Dim mLine As Integer = 0
        For i As Integer = 0 To mHeight - 1
            mLine = i * mWidth * 2
            For j As Integer = 0 To mWidth - 1
                Dim bTmp As Byte = byt(mLine + j)
                byt(mLine + j) = byt(mLine + mWidth * 2 - 1 - j)
                byt(mLine + mWidth * 2 - 1 - j) = bTmp
            Next
        Next
    End Sub
    ''' <summary>
    ''' Mirrors each row by whole pixels and keeps the byte order inside each pixel: at width 2,
    ''' [a0, a1, b0, b1] becomes [b0, b1, a0, a1]. j steps over byte offsets in the first half of
    ''' the row; with an odd width the middle pixel is swapped with itself.
    ''' </summary>
    Private Sub RotateBytes2(ByRef byt() As Byte, ByVal mWidth As Integer, ByVal mHeight As Integer)
        Dim mLine As Integer = 0
        For i As Integer = 0 To mHeight - 1
            mLine = i * mWidth * 2
            For j As Integer = 0 To mWidth - 1 Step 2
                Dim bTmp1 As Byte = byt(mLine + j + 0)
                Dim bTmp2 As Byte = byt(mLine + j + 1)
                byt(mLine + j + 0) = byt(mLine + mWidth * 2 - 1 - j - 1)
                byt(mLine + j + 1) = byt(mLine + mWidth * 2 - 1 - j - 0)
                byt(mLine + mWidth * 2 - 1 - j - 1) = bTmp1
                byt(mLine + mWidth * 2 - 1 - j - 0) = bTmp2
            Next
        Next
    End Sub
#End Region
    ''' <summary>
    ''' Sets pChanged and shows the file name, or "(New file)" when there is none, with a trailing
    ''' '*' while changes are unsaved.
    ''' </summary>
    Private Sub FileChanged(Optional ByVal Vlu As Boolean = True)
        Dim mm As String = pFileName
        pChanged = Vlu
        If mm = "" Then mm = "(New file)"
        If Vlu Then
            lblFile.Text = mm & "*"
        Else
            lblFile.Text = mm
        End If

    End Sub
    ''' <summary>
    ''' OkCancel (1) plus AbortRetryIgnore (2) adds up to 3, the YesNoCancel value, so the dialog
    ''' returns Yes, No or Cancel.
    ''' </summary>
    Private Function isSaveFile() As MsgBoxResult
        Return MsgBox("The file has been changed,save it?", MsgBoxStyle.OkCancel + MsgBoxStyle.Question + MsgBoxStyle.AbortRetryIgnore, "Message")
    End Function

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        saveFile()
    End Sub

  

#Region "changed Data"

   
    ''' <summary>
    ''' Clicking any split or enable checkbox marks the file as changed.
    ''' </summary>
    Private Sub chkSplit0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSplit0.Click, chkSplit1.Click, chkSplit2.Click
        FileChanged()
    End Sub

    Private Sub chkEnabled0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEnabled0.Click, chkEnabled1.Click, chkEnabled2.Click
        FileChanged()
    End Sub


    ''' <summary>
    ''' While the progress bar is visible, the cancel button is shown and the page index and all six
    ''' checkboxes are disabled; hiding the bar reverses this.
    ''' </summary>
    Private Sub ctlBusy()
        cmdCancel.Visible = PB.Visible
        txtPageIndex.Enabled = Not PB.Visible
        chkEnabled0.Enabled = txtPageIndex.Enabled
        chkEnabled1.Enabled = txtPageIndex.Enabled
        chkEnabled2.Enabled = txtPageIndex.Enabled
        chkSplit0.Enabled = txtPageIndex.Enabled
        chkSplit1.Enabled = txtPageIndex.Enabled
        chkSplit2.Enabled = txtPageIndex.Enabled
    End Sub

    ''' <summary>
    ''' Only sets pCancel; nothing here stops a transfer directly.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        pCancel = True
    End Sub

#End Region


#Region "Define Usb Cmds"
    ''' <summary>
    ''' Kinds of command frame parts, with the same member names as the otherMdl enum that is passed
    ''' to clsCmd.addBits above.
    ''' </summary>
    Private Enum eCmdPstType As Integer
        Header_CmdPstType = 0
        Code_CmdPstType = 1
        Len_CmdPstType = 2
        Data_CmdPstType = 3
        Fixed_CmdPstType = 4
        Check_CmdPstType = 9
        Other_CmdPstType = 10
    End Enum
    ''' <summary>
    ''' 16-bit command codes. StartPageSectionTran sends the high byte first, so &amp;HF6A1 appears
    ''' as 246, 161. OverTime picks its timeout message from whichever code is current.
    ''' </summary>
    Private Enum eMyCMD As Integer
        NullCmd = 0
        UPDATA_HD_RST = &HF7A1
        UPDATA_HD_START = &HF7A2
        UPDATA_HD_DATA = &HF7A3
        UPDATA_HD_END = &HF7A4
        UPDATA_RESP_RESET = &HF7B1
        UPDATA_RESP_START = &HF7B2
        UPDATA_RESP_DATA = &HF7B3
        UPDATA_RESP_RESULT = &HF7B4
        CRC_CHECK_ERROR = &HF55E
        PSW_CHECK_ERROR = &HF55F
        CMD_PC_TO_HD_Other = &HF9A9
        CMD_HD_TO_PC_Other = &HF9B9
        CMD_HD_TO_PC_UpdateDownloadIndex = &HF9C9
        CMD_HD_TO_PC_GetDownloadIndex = &HF9D9
        CMD_PC_TO_HD_page_section = &HF6A1
        CMD_HD_TO_PC_page_section = &HF6B1
        CMD_PC_TO_HD_Page_Display = &HF6C1
        CMD_PC_TO_HD_BootApp = &HF9E9
    End Enum

    ''' <summary>
    ''' Tracks one command exchange. CurStu's fields of the same names are set to Busy with a
    ''' command code by StartPageSectionTran, and OverTime resets them to Free, index 0 and no
    ''' pending receive.
    ''' </summary>
    Private Structure myStatus
        Dim CurrCmd As eMyCMD
        Dim CmdStaus As eCmdStatus
        Dim DevStatus As eDevStatus
        Dim Index As Integer
        Dim ClnList As Collection
        Dim WaitRcvByt As Boolean
        Dim ServerIP As String
        Dim ServerPort As Integer
        Dim DevicePassword As String
        Dim RandByte As Byte
    End Structure
    ''' <summary>
    ''' OverTime sets disConnected when a reset command times out.
    ''' </summary>
    Public Enum eDevStatus
        Connected = 1
        disConnected = 0
    End Enum
#End Region

End Class
