' Keeps ten display pages, each with three sections, in the collection pTPCllt, and moves them to
' and from the form's checkboxes and picture boxes. showTFT_Info copies a page onto the controls
' and UpdateTFTinfo copies the controls back. pageIndexChanged saves the page in pShownPage before
' loading the new one, so each edit stays with its page. Section images are stored as compact
' strings, expanded to 16-bit 555 pixel data for display and read back the same way on save. A
' visible progress bar PB marks the form busy, which blocks clicks, page changes and closing.
Imports System.ComponentModel
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Net.Sockets
Imports System.Environment
Imports System
Imports System.IO.Ports
Partial Public Class TFT40Frm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Replaces all pages with ten fresh ones, fills page 1 with sample lamp sections, shows it and
    ''' marks the result as an unnamed, unchanged file.
    ''' </summary>
    Private Sub newFile()
        Dim pageIdx As Integer
        Dim newPage As clsTFTpage
        Dim newSection As clsTFTsection

        ' pTPCllt must already exist, which is why the Load handler creates it before calling
        ' here. Pages are added in order, so Collection position n (1-based) holds the page whose
        ' pPageIndex is n.
        Call pTPCllt.Clear()
        For pageIdx = 1 To 10
            newPage = New clsTFTpage()
            Call pTPCllt.Add(newPage)
            newPage.pPageIndex = pageIdx
            If pageIdx = 1 Then
                newPage.pPageType = ePageType.Dimming_pageType
                ' Each new page must already hold at least three sections, because Item(1) to
                ' Item(3) are read here and in showTFT_Info.
                newSection = newPage.pSetnCllt.Item(1)
                ' A main type above 0 is what showTFT_Info treats as an enabled section, and
                ' UpdateTFTinfo writes 3 for enabled ones.
                newSection.pSecMainType = 3
                newSection.pSectionAType = 1    'For Lamp
                newSection.pCaptionAText = "Living Room" & vbCrLf & "Lamp"
                newSection.pCaptionAType = 0
                newSection.pSectionBType = 1

                newSection = newPage.pSetnCllt.Item(2)
                newSection.pSecMainType = 3
                newSection.pSectionAType = 1    'For Lamp
                newSection.pSectionBType = 1    'For Lamp
                newSection.pCaptionAText = "Bathroom" & vbCrLf & "Lamp"
                newSection.pCaptionBText = "Kitchen"
                newSection.pCaptionAType = 0
                newSection.pCaptionBType = 0
                newSection.pSecAFontSize = cstDefultFontSize
                newSection.pSecBFontSize = cstDefultFontSize
                ' Only the second sample section is split, so its B half with the "Kitchen"
                ' caption shows on screen.
                newSection.pSplit = 1

                newSection = newPage.pSetnCllt.Item(3)
                newSection.pSecMainType = 3
                newSection.pSectionAType = 1    'For Lamp
                newSection.pSplit = 0
                newSection.pSectionBType = 1    'For Lamp
                newSection.pCaptionAText = "Master Room" & vbCrLf & "Lamp"
                newSection.pCaptionAType = 0
                newSection.pCaptionBType = 0
            Else
                ' Pages 2 to 10 keep their default sections apart from the page type.
                newPage.pPageType = ePageType.Null_pageType
            End If
        Next
        showTFT_Info(1)
        ' Setting Value fires ValueChanged when it differs, which first saves the controls into
        ' page pShownPage. Page 1 is shown above and pShownPage set to it, so the controls already
        ' hold page 1's new data and go back into page 1 when that happens.
        pShownPage = 1
        txtPageIndex.Value = 1

        ' An empty name marks the data as not yet saved to any file.
        pFileName = ""

        FileChanged(False)
    End Sub

    Private Sub TFT40Frm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim ans As MsgBoxResult

        ' While PB is visible, closing is refused outright, with no save prompt.
        If isBusy() = True Then
            e.Cancel = True
        Else

            If pChanged = True Then
                ' Cancel keeps the form open, Yes saves first, and No lets it close and drops the
                ' changes.
                Select Case isSaveFile()
                    Case MsgBoxResult.Cancel
                        e.Cancel = True
                    Case MsgBoxResult.Yes
                        Call saveFile()
                        ' A save cancelled in its dialog leaves the changes unsaved and the form open.
                        e.Cancel = pChanged
                    Case MsgBoxResult.No
                        'do_nothing
                    Case Else   'Do_nothing
                End Select
            End If
        End If
    End Sub

    ''' <summary>
    ''' Gives every icon and note box the same 94 by 76 size, including the spare boxes picOld,
    ''' picOldNote and picTmp, so images moved between them match in size. Caption boxes are 126
    ''' wide and cst_SendSize high.
    ''' </summary>
    Private Sub setPicWH()
        PicIco10.Width = 94
        PicIco10.Height = 76
        PicIco11.Width = 94
        PicIco11.Height = 76
        PicIco12.Width = 94
        PicIco12.Height = 76

        PicIco20.Width = 94
        PicIco20.Height = 76
        PicIco21.Width = 94
        PicIco21.Height = 76
        PicIco22.Width = 94
        PicIco22.Height = 76

        PicIcoNote10.Width = 94
        PicIcoNote10.Height = 76
        PicIcoNote11.Width = 94
        PicIcoNote11.Height = 76
        PicIcoNote12.Width = 94
        PicIcoNote12.Height = 76

        PicIcoNote20.Width = 94
        PicIcoNote20.Height = 76
        PicIcoNote21.Width = 94
        PicIcoNote21.Height = 76
        PicIcoNote22.Width = 94
        PicIcoNote22.Height = 76

        picOld.Width = 94
        picOld.Height = 76
        picOldNote.Width = 94
        picOldNote.Height = 76

        picTmp.Width = 94
        picTmp.Height = 76

        PicIcoCap10.Width = 126
        PicIcoCap10.Height = cst_SendSize
        PicIcoCap11.Width = 126
        PicIcoCap11.Height = cst_SendSize
        PicIcoCap12.Width = 126
        PicIcoCap12.Height = cst_SendSize

        PicIcoCap20.Width = 126
        PicIcoCap20.Height = cst_SendSize
        PicIcoCap21.Width = 126
        PicIcoCap21.Height = cst_SendSize
        PicIcoCap22.Width = 126
        PicIcoCap22.Height = cst_SendSize

        PicCapTmp.Width = 126
        PicCapTmp.Height = cst_SendSize
    End Sub

    Private Sub TFT40Frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Sets the global USB wait to 100 ms before any other setup runs.
        gUsbWaitMs = 100

        setPicWH()
        Call CreateByteAry()
        ' isBusy reads PB.Visible, so hiding the bar here is what lets the click and page handlers
        ' run. The cancel button is tied to the same visibility.
        PB.Visible = False
        cmdCancel.Visible = PB.Visible

        ' All sections start off with their icons and split parts hidden. showTFT_Info then turns
        ' them on through the checkbox handlers.
        chkSplit0.Enabled = False
        chkSplit1.Enabled = False
        chkSplit2.Enabled = False
        picSplit0.Visible = False
        picSplit1.Visible = False
        picSplit2.Visible = False

        PicIco10.Visible = False
        PicIco11.Visible = False
        PicIco12.Visible = False
        PicIco20.Visible = False
        PicIco21.Visible = False
        PicIco22.Visible = False

        PicIcoCap10.Visible = False
        PicIcoCap11.Visible = False
        PicIcoCap12.Visible = False
        PicIcoCap20.Visible = False
        PicIcoCap21.Visible = False
        PicIcoCap22.Visible = False
        ' Draws placeholder text into the six caption boxes. newFile then redraws them with page
        ' 1's captions.
        Call pp.Print("(Label11)", PicIcoCap10, cstDefultFontSize, PictureBox1.BackColor, True)
        Call pp.Print("(Label12)", PicIcoCap11, cstDefultFontSize, PictureBox1.BackColor, True)
        Call pp.Print("(Label13)", PicIcoCap12, cstDefultFontSize, PictureBox1.BackColor, True)
        Call pp.Print("(Label21)", PicIcoCap20, cstDefultFontSize, PictureBox1.BackColor, True)
        Call pp.Print("(Label22)", PicIcoCap21, cstDefultFontSize, PictureBox1.BackColor, True)
        Call pp.Print("(Label23)", PicIcoCap22, cstDefultFontSize, PictureBox1.BackColor, True)

        ' The collection is created here because newFile clears it and would fail on Nothing.
        pTPCllt = New Collection
        Call newFile()
        showTFT_Info(1)
    End Sub

    ''' <summary>
    ''' Builds pStrByte from a fixed list of 32 rows of 8 hex values. Spaces and "0x" prefixes are
    ''' removed, then the text is split on commas. The last row has no trailing comma, so the array
    ''' holds exactly 256 four-digit hex strings with no empty entry.
    ''' </summary>
    Private Sub CreateByteAry()
        Dim TmpStr As String

        TmpStr = ""
        TmpStr = TmpStr & "0x0000, 0x1021, 0x2042, 0x3063, 0x4084, 0x50a5, 0x60c6, 0x70e7,"
        TmpStr = TmpStr & "0x8108, 0x9129, 0xa14a, 0xb16b, 0xc18c, 0xd1ad, 0xe1ce, 0xf1ef,"
        TmpStr = TmpStr & "0x1231, 0x0210, 0x3273, 0x2252, 0x52b5, 0x4294, 0x72f7, 0x62d6,"
        TmpStr = TmpStr & "0x9339, 0x8318, 0xb37b, 0xa35a, 0xd3bd, 0xc39c, 0xf3ff, 0xe3de,"
        TmpStr = TmpStr & "0x2462, 0x3443, 0x0420, 0x1401, 0x64e6, 0x74c7, 0x44a4, 0x5485,"
        TmpStr = TmpStr & "0xa56a, 0xb54b, 0x8528, 0x9509, 0xe5ee, 0xf5cf, 0xc5ac, 0xd58d,"

        TmpStr = TmpStr & "0x3653, 0x2672, 0x1611, 0x0630, 0x76d7, 0x66f6, 0x5695, 0x46b4,"
        TmpStr = TmpStr & "0xb75b, 0xa77a, 0x9719, 0x8738, 0xf7df, 0xe7fe, 0xd79d, 0xc7bc,"
        TmpStr = TmpStr & "0x48c4, 0x58e5, 0x6886, 0x78a7, 0x0840, 0x1861, 0x2802, 0x3823,"
        TmpStr = TmpStr & "0xc9cc, 0xd9ed, 0xe98e, 0xf9af, 0x8948, 0x9969, 0xa90a, 0xb92b,"
        TmpStr = TmpStr & "0x5af5, 0x4ad4, 0x7ab7, 0x6a96, 0x1a71, 0x0a50, 0x3a33, 0x2a12,"
        TmpStr = TmpStr & "0xdbfd, 0xcbdc, 0xfbbf, 0xeb9e, 0x9b79, 0x8b58, 0xbb3b, 0xab1a,"
        TmpStr = TmpStr & "0x6ca6, 0x7c87, 0x4ce4, 0x5cc5, 0x2c22, 0x3c03, 0x0c60, 0x1c41,"
        TmpStr = TmpStr & "0xedae, 0xfd8f, 0xcdec, 0xddcd, 0xad2a, 0xbd0b, 0x8d68, 0x9d49,"
        TmpStr = TmpStr & "0x7e97, 0x6eb6, 0x5ed5, 0x4ef4, 0x3e13, 0x2e32, 0x1e51, 0x0e70,"
        TmpStr = TmpStr & "0xff9f, 0xefbe, 0xdfdd, 0xcffc, 0xbf1b, 0xaf3a, 0x9f59, 0x8f78,"
        TmpStr = TmpStr & "0x9188, 0x81a9, 0xb1ca, 0xa1eb, 0xd10c, 0xc12d, 0xf14e, 0xe16f,"

        TmpStr = TmpStr & "0x1080, 0x00a1, 0x30c2, 0x20e3, 0x5004, 0x4025, 0x7046, 0x6067,"
        TmpStr = TmpStr & "0x83b9, 0x9398, 0xa3fb, 0xb3da, 0xc33d, 0xd31c, 0xe37f, 0xf35e,"
        TmpStr = TmpStr & "0x02b1, 0x1290, 0x22f3, 0x32d2, 0x4235, 0x5214, 0x6277, 0x7256,"
        TmpStr = TmpStr & "0xb5ea, 0xa5cb, 0x95a8, 0x8589, 0xf56e, 0xe54f, 0xd52c, 0xc50d,"
        TmpStr = TmpStr & "0x34e2, 0x24c3, 0x14a0, 0x0481, 0x7466, 0x6447, 0x5424, 0x4405,"
        TmpStr = TmpStr & "0xa7db, 0xb7fa, 0x8799, 0x97b8, 0xe75f, 0xf77e, 0xc71d, 0xd73c,"
        TmpStr = TmpStr & "0x26d3, 0x36f2, 0x0691, 0x16b0, 0x6657, 0x7676, 0x4615, 0x5634,"
        TmpStr = TmpStr & "0xd94c, 0xc96d, 0xf90e, 0xe92f, 0x99c8, 0x89e9, 0xb98a, 0xa9ab,"
        TmpStr = TmpStr & "0x5844, 0x4865, 0x7806, 0x6827, 0x18c0, 0x08e1, 0x3882, 0x28a3,"
        TmpStr = TmpStr & "0xcb7d, 0xdb5c, 0xeb3f, 0xfb1e, 0x8bf9, 0x9bd8, 0xabbb, 0xbb9a,"
        TmpStr = TmpStr & "0x4a75, 0x5a54, 0x6a37, 0x7a16, 0x0af1, 0x1ad0, 0x2ab3, 0x3a92,"
        TmpStr = TmpStr & "0xfd2e, 0xed0f, 0xdd6c, 0xcd4d, 0xbdaa, 0xad8b, 0x9de8, 0x8dc9,"
        TmpStr = TmpStr & "0x7c26, 0x6c07, 0x5c64, 0x4c45, 0x3ca2, 0x2c83, 0x1ce0, 0x0cc1,"
        TmpStr = TmpStr & "0xef1f, 0xff3e, 0xcf5d, 0xdf7c, 0xaf9b, 0xbfba, 0x8fd9, 0x9ff8,"
        TmpStr = TmpStr & "0x6e17, 0x7e36, 0x4e55, 0x5e74, 0x2e93, 0x3eb2, 0x0ed1, 0x1ef0"
        TmpStr = Replace(TmpStr, " ", "")
        TmpStr = Replace(TmpStr, "0x", "")
        pStrByte = Split(TmpStr, ",")
    End Sub

    ''' <summary>
    ''' Turning a section on shows its A icon and caption and lets the split box be used. The B half
    ''' appears only if the split box is also checked. Turning the section off hides the B half but
    ''' leaves the split box's Checked state alone, so turning it back on restores the earlier
    ''' split.
    ''' </summary>
    Private Sub chkEnabled0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEnabled0.CheckedChanged
        chkSplit0.Enabled = chkEnabled0.Checked

        PicIco10.Visible = chkEnabled0.Checked
        PicIcoCap10.Visible = chkEnabled0.Checked

        If chkEnabled0.Checked = True Then
            picSplit0.Visible = chkSplit0.Checked
            PicIco20.Visible = chkSplit0.Checked
            PicIcoCap20.Visible = chkSplit0.Checked
        Else
            picSplit0.Visible = False
            PicIco20.Visible = False
            PicIcoCap20.Visible = False
        End If
    End Sub

    Private Sub chkEnabled1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEnabled1.CheckedChanged
        chkSplit1.Enabled = chkEnabled1.Checked

        PicIco11.Visible = chkEnabled1.Checked
        PicIcoCap11.Visible = chkEnabled1.Checked

        If chkEnabled1.Checked = True Then
            picSplit1.Visible = chkSplit1.Checked
            PicIco21.Visible = chkSplit1.Checked
            PicIcoCap21.Visible = chkSplit1.Checked
        Else
            picSplit1.Visible = False
            PicIco21.Visible = False
            PicIcoCap21.Visible = False
        End If
    End Sub

    Private Sub chkEnabled2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEnabled2.CheckedChanged
        chkSplit2.Enabled = chkEnabled2.Checked

        PicIco12.Visible = chkEnabled2.Checked
        PicIcoCap12.Visible = chkEnabled2.Checked

        If chkEnabled2.Checked = True Then
            picSplit2.Visible = chkSplit2.Checked
            PicIco22.Visible = chkSplit2.Checked
            PicIcoCap22.Visible = chkSplit2.Checked
        Else
            picSplit2.Visible = False
            PicIco22.Visible = False
            PicIcoCap22.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Shows or hides the section's B half. The split box can only be clicked while it is enabled,
    ''' and showTFT_Info sets the enabled box before the split box, so this normally runs with the
    ''' section on.
    ''' </summary>
    Private Sub chkSplit0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSplit0.CheckedChanged
        picSplit0.Visible = chkSplit0.Checked
        PicIco20.Visible = chkSplit0.Checked
        PicIcoCap20.Visible = chkSplit0.Checked
    End Sub

    Private Sub chkSplit1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSplit1.CheckedChanged
        picSplit1.Visible = chkSplit1.Checked
        PicIco21.Visible = chkSplit1.Checked
        PicIcoCap21.Visible = chkSplit1.Checked
    End Sub

    Private Sub chkSplit2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSplit2.CheckedChanged
        picSplit2.Visible = chkSplit2.Checked
        PicIco22.Visible = chkSplit2.Checked
        PicIcoCap22.Visible = chkSplit2.Checked
    End Sub

    ''' <summary>
    ''' Test button: draws TextBox1's text at size 15 into the first A caption box.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call pp.Print(TextBox1.Text, PicIcoCap10, 15, PictureBox1.BackColor, True)
    End Sub

    ''' <summary>
    ''' Test button: reads caption box 10's pixels as 16-bit 565 data and writes them into caption
    ''' box 20, copying the rendered caption.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim _result(2) As Byte

        Call pp.ReadBitmapData_16Bit565(PicIcoCap10, _result)
        Call pp.WriteBitmapData_16Bit565(_result, PicIcoCap20)
    End Sub

    ''' <summary>
    ''' Same copy as Button2, but the source is caption box 11.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim _result(2) As Byte

        Call pp.ReadBitmapData_16Bit565(PicIcoCap11, _result)
        Call pp.WriteBitmapData_16Bit565(_result, PicIcoCap20)
    End Sub

    ''' <summary>
    ''' Busy is the progress bar's visibility, not a separate flag.
    ''' </summary>
    Private Function isBusy() As Boolean
        isBusy = (PB.Visible)
    End Function

    Private Sub SelectPicBmp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles PicIco10.Click, PicIco11.Click, PicIco12.Click, PicIco22.Click, PicIco21.Click, PicIco20.Click
        If isBusy() Then Exit Sub   'Due to UI not ready, block it temp.

        On Error GoTo L0
        Dim refPic As PictureBox
        Dim noteName As String

        ' The sender's name picks its note box. For example, "PicIco21" gives characters 7 and 8
        ' as "21", so "picIcoNote21" is passed with the icon to the selection dialog.
        refPic = sender
        noteName = "picIcoNote" & Mid(refPic.Name, 7, 2)
        With SelectPicFrm
            Call .Init_(getControlByName(noteName, Me), refPic)
            Call .ShowDialog()
        End With

        ' Runs once the dialog returns, whatever was chosen there. An error jumps past it to the
        ' message, so the file is not marked changed then.
        FileChanged(True)

        Exit Sub
L0:
        Call MsgBox(Err.Description, , "Err")
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        If isBusy() Then Exit Sub   'Due to UI not ready, block it temp.

        Call Me.Close()
    End Sub

    Private Sub PicIcoCap10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles PicIcoCap10.Click, PicIcoCap11.Click, PicIcoCap12.Click, PicIcoCap20.Click, PicIcoCap21.Click, PicIcoCap22.Click
        Dim mIdx As Byte
        Dim refPic As PictureBox

        If isBusy() Then Exit Sub   'Due to UI not ready, block it temp.

        refPic = sender
        ' Character 10 of the name is the row (A or B half) and character 11 is the section index.
        ' For example, "PicIcoCap21" gives row "2" and index 1, so fontSize2(1) is edited.
        mIdx = Val(Mid(refPic.Name, 11, 1))
        If Mid$(refPic.Name, 10, 1) = "1" Then
            ' gTmpByte carries the size into EditLabelFrm and is read back after ShowDialog
            ' returns, so whatever the dialog leaves there becomes the section's size.
            gTmpByte = fontSize1(mIdx)
            EditLabelFrm.Init_(refPic, PictureBox1.BackColor, gTmpByte)
            EditLabelFrm.ShowDialog()

            fontSize1(mIdx) = gTmpByte
        Else
            gTmpByte = fontSize2(mIdx)
            EditLabelFrm.Init_(refPic, PictureBox1.BackColor, gTmpByte)
            EditLabelFrm.ShowDialog()

            fontSize2(mIdx) = gTmpByte
        End If

        FileChanged(True)
    End Sub

    ''' <summary>
    ''' Loads page mIdx onto the controls. The index is clamped to 1 to 10, the pages newFile
    ''' creates. Setting the checkboxes fires their handlers, which set which icons are visible.
    ''' UpdateTFTinfo later uses that visibility to decide what to save.
    ''' </summary>
    Private Sub showTFT_Info(ByVal mIdx As Integer)
        Dim mPage As clsTFTpage
        Dim mSection As clsTFTsection
        Dim mChkEnabled As CheckBox
        Dim mChkSplit As CheckBox
        Dim i As Integer

        Dim picIco1 As PictureBox
        Dim picIco2 As PictureBox
        Dim picIcoNote1 As PictureBox
        Dim picIcoNote2 As PictureBox
        Dim picIcoCap1 As PictureBox
        Dim picIcoCap2 As PictureBox
        If mIdx > 10 Then mIdx = 10
        If mIdx < 1 Then mIdx = 1

        If pTPCllt Is Nothing Then Exit Sub
        mPage = pTPCllt.Item(mIdx)

        For i = 1 To 3
            mChkEnabled = getControlByName("chkEnabled" & (i - 1), Me)
            mChkSplit = getControlByName("chkSplit" & (i - 1), Me)
            picIcoCap1 = getControlByName("PicIcoCap1" & (i - 1), Me)
            picIcoCap2 = getControlByName("PicIcoCap2" & (i - 1), Me)
            picIco1 = getControlByName("PicIco1" & (i - 1), Me)
            picIco2 = getControlByName("PicIco2" & (i - 1), Me)
            picIcoNote1 = getControlByName("PicIcoNote1" & (i - 1), Me)
            picIcoNote2 = getControlByName("PicIcoNote2" & (i - 1), Me)

            'Change Section Info.
            mSection = mPage.pSetnCllt.Item(i)

            'Update Caption data and decide "Enable button"
            picIcoCap1.Tag = mSection.pCaptionAText
            ' The caption text is kept in each box's Tag because the box itself only holds the
            ' drawn bitmap. UpdateTFTinfo reads the text back from the Tag.
            picIcoCap2.Tag = mSection.pCaptionBText

            If mSection.pSecMainType > 0 Then
                mChkEnabled.Checked = True
                ' Any nonzero pSplit, such as 1 or -1, checks the split box.
                mChkSplit.Checked = (mSection.pSplit <> 0)
            Else
                mChkEnabled.Checked = False
            End If

            ' Sizes are cached per section (index 0 to 2) so the caption click handler and
            ' UpdateTFTinfo can read and change them.
            fontSize1(i - 1) = mSection.pSecAFontSize
            fontSize2(i - 1) = mSection.pSecBFontSize
            Call pp.Print(mSection.pCaptionAText, picIcoCap1, mSection.pSecAFontSize, PictureBox1.BackColor, True)
            Call pp.Print(mSection.pCaptionBText, picIcoCap2, mSection.pSecBFontSize, PictureBox1.BackColor, True)

            'Update icon images data.
            If mSection.pSecA1ImgDataStr = "" Then
                ' An empty A1 string shows the picOld and picOldNote images. UpdateTFTinfo stores
                ' "" for hidden halves, so those come back as these images.
                picIco1.Image = picOld.Image
                picIcoNote1.Image = picOldNote.Image
            Else
                Call displayImgFromCompactStr(mSection.pSecA1ImgDataStr, picIco1)
                Call displayImgFromCompactStr(mSection.pSecA2ImgDataStr, picIcoNote1)
            End If

            If mSection.pSecB1ImgDataStr = "" Then
                picIcoNote2.Image = picOldNote.Image
                picIco2.Image = picOld.Image
            Else
                Call displayImgFromCompactStr(mSection.pSecB1ImgDataStr, picIco2)
                Call displayImgFromCompactStr(mSection.pSecB2ImgDataStr, picIcoNote2)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Expands the stored compact string to full text, converts that to bytes and draws them as
    ''' 16-bit 555 pixels. getImgCompactStr does the reverse.
    ''' </summary>
    Private Sub displayImgFromCompactStr(ByVal imgStr As String, ByVal mPic As PictureBox)
        Dim _result(1) As Byte
        Dim _16BitStr As String

        _16BitStr = StrCompactToDetail(imgStr)

        Call imgStrToByte(_16BitStr, _result)
        Call pp.WriteBitmapData_16Bit555(_result, mPic)
    End Sub

    Private Sub txtPageIndex_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPageIndex.ValueChanged
        Call pageIndexChanged()
    End Sub

    Private Sub pageIndexChanged()
        If isBusy() Then            'Due to UI not ready, block it temp.
        Else
            ' pShownPage holds the page currently on screen; 0 means nothing has been shown yet, so
            ' page 1 is used.
            If pShownPage = 0 Then pShownPage = 1
            ' The screen is saved back into the old page before the new one is loaded. Updating
            ' pShownPage first would write the old screen into the new page.
            Call UpdateTFTinfo(pShownPage)
            ' Loads the page chosen in txtPageIndex, then records it as the page on screen for the
            ' next save.
            Call showTFT_Info(txtPageIndex.Value)
            pShownPage = txtPageIndex.Value
        End If
    End Sub

    ''' <summary>
    ''' Writes the controls into page mIdx, clamped to 1 to 10. This overwrites every section field
    ''' it sets, whatever the page held before.
    ''' </summary>
    Private Sub UpdateTFTinfo(ByVal mIdx As Integer)
        Dim mPage As clsTFTpage
        Dim mSection As clsTFTsection
        Dim mChkEnabled As CheckBox
        Dim mChkSplit As CheckBox
        Dim i As Integer

        Dim picIco1 As PictureBox
        Dim picIco2 As PictureBox
        Dim picIcoNote1 As PictureBox
        Dim picIcoNote2 As PictureBox
        Dim picIcoCap1 As PictureBox
        Dim picIcoCap2 As PictureBox

        If pTPCllt Is Nothing Then Exit Sub
        If mIdx > 10 Then mIdx = 10
        If mIdx < 1 Then mIdx = 1
        mPage = pTPCllt.Item(mIdx)

        For i = 1 To 3
            mChkEnabled = getControlByName("chkEnabled" & (i - 1), Me)
            mChkSplit = getControlByName("chkSplit" & (i - 1), Me)
            picIcoCap1 = getControlByName("PicIcoCap1" & (i - 1), Me)
            picIcoCap2 = getControlByName("PicIcoCap2" & (i - 1), Me)
            picIco1 = getControlByName("PicIco1" & (i - 1), Me)
            picIco2 = getControlByName("PicIco2" & (i - 1), Me)
            picIcoNote1 = getControlByName("PicIcoNote1" & (i - 1), Me)
            picIcoNote2 = getControlByName("PicIcoNote2" & (i - 1), Me)

            'Change Section Info.
            mSection = mPage.pSetnCllt.Item(i)
            ' Enabled becomes main type 3, which showTFT_Info reads back as enabled because it is
            ' above 0.
            mSection.pSecMainType = IIf(mChkEnabled.Checked, 3, 0)
            mSection.pCaptionAText = picIcoCap1.Tag
            mSection.pCaptionBText = picIcoCap2.Tag
            ' A checked box converts to -1 in Visual Basic. The check below turns that into 1, so
            ' a split section stores pSplit = 1 and an unsplit one stores 0.
            mSection.pSplit = mChkSplit.Checked

            If mChkEnabled.Checked Then
                mSection.pSectionAType = 1
            Else
                mSection.pSectionAType = 0
            End If

            'Dimming
            mSection.pSecDimming = 0

            'Caption Font Size
            mSection.pSecAFontSize = fontSize1(i - 1)
            ' For example, a section whose size was never set reads 0 from the cache and is stored
            ' as cstDefultFontSize.
            mSection.pSecBFontSize = fontSize2(i - 1)
            ' A size of 0 is stored as the default size that newFile uses.
            If mSection.pSecAFontSize = 0 Then mSection.pSecAFontSize = cstDefultFontSize
            If mSection.pSecBFontSize = 0 Then mSection.pSecBFontSize = cstDefultFontSize

            If mChkSplit.Checked Then
                mSection.pSectionBType = 1
            Else
                mSection.pSectionBType = 0
            End If

            If mSection.pSectionAType < 0 Then mSection.pSectionAType = 0   'Rule for Caption "A" Type
            If mSection.pSectionBType < 0 Then mSection.pSectionBType = 0   'Rule for Caption "B" Type
            If mSection.pSplit < 0 Then mSection.pSplit = 1

            'Update icon images data.
            If picIco1.Visible Then
                mSection.pSecA1ImgDataStr = getImgCompactStr(picIco1)
                mSection.pSecA2ImgDataStr = getImgCompactStr(picIcoNote1)
            Else
                mSection.pSecA1ImgDataStr = ""
                mSection.pSecA2ImgDataStr = ""
            End If

            If picIco2.Visible Then
                mSection.pSecB1ImgDataStr = getImgCompactStr(picIco2)
                mSection.pSecB2ImgDataStr = getImgCompactStr(picIcoNote2)
            Else
                mSection.pSecB1ImgDataStr = ""
                mSection.pSecB2ImgDataStr = ""
            End If
        Next
    End Sub

    ''' <summary>
    ''' Reads the box's pixels as 16-bit 555 data and packs them into the compact string that
    ''' displayImgFromCompactStr expands again.
    ''' </summary>
    Public Function getImgCompactStr(ByRef mPic As PictureBox) As String
        Dim _buffer(1) As Byte

        Call pp.ReadBitmapData_16Bit555(mPic, _buffer)
        getImgCompactStr = imgByteToCompactStr(_buffer)
    End Function
End Class
