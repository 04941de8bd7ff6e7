''' <summary>
''' Shared helpers for the rest of the program: Win32 memory-copy and timer imports, command and
''' status enums, and small routines for zero-padding, hex parsing, XOR checksums, grid numbering,
''' control lookup and XML child lookup. After the module, picPrintTextCls draws a text label into a
''' PictureBox image. It also turns that image into 16-bit 555 or 565 byte buffers and back. A
''' Graphics object is tied to the box's image by the Picturebox property, so that property must be
''' set before the one-argument Print can draw. The four Read/Write bitmap methods all go through
''' the shared Pack16 and Unpack16 routines.
''' </summary>
Public Module otherMdl

#Region " ===================================1st API_Memory================================="
    ''' <summary>
    ''' Byte arrays are marshalled as pointers to their first element, so ByteLen bytes are copied
    ''' from the start of pSrc to the start of pDst, and both arrays must hold at least ByteLen
    ''' bytes.
    ''' </summary>
    Declare Sub CopyMemory Lib "kernel32" Alias "RtlMoveMemory" (ByVal pDst As Byte(), ByVal pSrc As Byte(), ByVal ByteLen As Integer)
#End Region

#Region " ===================================2st API_TimeGetTime================================="
    ''' <summary>
    ''' Returns milliseconds since Windows started as an unsigned 32-bit count, which wraps to zero
    ''' after about 49.7 days, so elapsed times should be taken as a difference of two readings.
    ''' </summary>
    Declare Function timeGetTime Lib "winmm.dll" () As UInteger
#End Region

#Region " ===================================0.DaLi_Cmd================================="
    Enum eDaLiCmd As Integer

        GetVersionNumber = &H97


        Off_dimming = &H0
        Up_dimming = &H1
        Down_dimming = &H2
        StepUp_dimming = &H3
        StepDown_dimming = &H4
        Max_dimming = &H5
        Min_dimming = &H6
        Reset_dimming = &H20

        'only device cmd does not need addr.
        UpdateDTR_asAddr = &H80
        GetStatus = &H90
        GetDTR_value = &H98
        GetDeviceType = &H99
        GetGroup0_7 = &HC0
        GetGroup8_15 = &HC1

        AddGroup_ = &H60
        DelGroup_ = &H70

        AddScene_ = &H40
        DelScene_ = &H50
        GetScene_ = &HB0

        useScene_ = &H10


        ValueCurrent_ = &HA0
        ValueMax_ = &HA1
        ValueMin_ = &HA2
        ValuePowerUp_ = &HA3
        ValueFailuer_ = &HA4
        FadeTimeRate_ = &HA5
        ValuePhyscMin_ = &H9A

        DTR_as_MaxValue_ = &H2A
        DTR_as_MinValue_ = &H2B
        DTR_as_FailureValue_ = &H2C
        DTR_as_PowerOnValue_ = &H2D
        DTR_as_FadeTime_ = &H2E
        DTR_as_FadeRate_ = &H2F

    End Enum
#End Region

#Region " ===================================0.DaLiTime_Status================================="
    Enum eDevStatus As Integer

        Connected = 1
        disConnected = 0

    End Enum
#End Region

#Region " ===================================0.CmdItem_CmdStatus================================="
    Enum eCmdStatus As Integer

        Free = 0
        Busy = 10

    End Enum

#End Region

#Region " ===================================1.eCmdPstType================================="
    ''' <summary>
    ''' The unlisted members count on from the previous one: Code is 1, Len 2, Data 3, Fixed 4, and
    ''' Other follows Check as 10.
    ''' </summary>
    Enum eCmdPstType As Integer

        Header_CmdPstType = 0
        Code_CmdPstType
        Len_CmdPstType
        Data_CmdPstType
        Fixed_CmdPstType

        Check_CmdPstType = 9
        Other_CmdPstType

    End Enum

#End Region

#Region " ===================================2.eBusWorkStatus================================="
    Enum eAssignType As Integer

        AllAddr_ = 0
        AssignLess_
        Someone_

    End Enum
#End Region

#Region " ===================================.ePageType================================="
    Enum ePageType As Integer

        Null_pageType = 0
        Dimming_pageType
        Curtain_pageType
        Switch_pageType
        Scene_pageType

    End Enum
#End Region

#Region " ===================================.TFT40=28xRom16Bit[0]"
    Public gTmpByte As Byte
    Public gTmpInt As Byte
    Public gTmpLong As Byte
    Public gUsbWaitMs As Integer
    ''' <summary>
    ''' Place values of the second, third and fourth byte of a multi-byte integer.
    ''' </summary>
    Public Const gHex1Byte As Integer = &H100       '256
    Public Const gHex2Byte As Integer = &H10000     '65536
    Public Const gHex3Byte As Integer = &H1000000   '16777216

    Public Const gUsbMonitorWaitMs As Integer = &H0  '0 ms
    Public Const gUsbUpgradeWaitMs As Integer = &H64  '100 ms

    Public Const gIsThread As Integer = &H0

    ''' <summary>
    ''' Pads on the left to mCount characters after trimming, e.g. " A" with mCount 2 gives "0A".
    ''' Text already mCount long or longer comes back trimmed but otherwise unchanged, and the
    ''' result is returned as Object because no return type is declared.
    ''' </summary>
    Public Function gPreAddZero(ByVal mStr As String, Optional ByVal mCount As Integer = 2)
        Dim mNewStr As String
        Dim mStrLen As Integer

        mStr = Trim(mStr)
        mStrLen = Len(mStr)
        mNewStr = ""

        ' Runs mCount - mStrLen times; when mStrLen is at least mCount the range is empty and no
        ' zeros are added.
        For i = mStrLen To mCount - 1
            mNewStr = mNewStr & "0"
        Next

        Return mNewStr & mStr

    End Function

    Public Sub gMsgErr(ByVal mMasg As String, Optional ByVal mTitl As String = "Message")

        MsgBox(mMasg, MsgBoxStyle.Exclamation, mTitl)

    End Sub

    Public Sub gMsgOK(ByVal mMsg As String, Optional ByVal mTitl As String = "Message")

        MsgBox(mMsg, MsgBoxStyle.Information, mTitl)

    End Sub

    ''' <summary>
    ''' Returns the element count, 0 for an empty array (UBound is -1), and -1 for Nothing or when
    ''' UBound fails.
    ''' </summary>
    Public Function gGetArrayLen(ByRef mArray() As Byte) As Integer
        On Error GoTo L0
        Dim d As Integer
        If mArray Is Nothing Then
            Return -1
        End If
        d = UBound(mArray)
        Return d + 1
L0:
        Return -1

    End Function
    ''' <summary>
    ''' Parses a hex string into a non-negative Double; blank input gives 0, and on a parse error
    ''' the message is shown and 0 is returned.
    ''' </summary>
    Public Function gHexToLong(ByVal mStr As String) As Double

        Dim mValue, mLeftValue, mRightValue As Double
        On Error GoTo L0

        mStr = Trim(mStr)
        If mStr = "" Then
            mStr = "0"
        End If
        ' 2^32 - 1, used to move a negative parse result into the unsigned 32-bit range: -1
        ' becomes 4294967295 + (-1) + 1 = 4294967295.
        mLeftValue = &HFFFFFFFFUL

        mRightValue = CDbl("&H" & mStr)

        If mRightValue < 0 Then
            mValue = mLeftValue + mRightValue + 1
        Else
            mValue = mRightValue
        End If

        Return mValue
L0:
        If Err.Number <> 0 Then
            gMsgErr(Err.Description)
        End If

        Return mValue

    End Function

    ''' <summary>
    ''' XORs the bytes from mStartPst, or from the first element when it is -1, up to but not
    ''' including the last element, which is never part of the result.
    ''' </summary>
    Public Function gXOR_Cacl(ByRef mByte() As Byte, Optional ByVal mStartPst As Integer = -1) As Byte

        Dim i As Integer, mxor As Byte

        ' A start past the end gives 0; a start equal to UBound leaves the loop empty and returns
        ' that last byte alone.
        If mStartPst > UBound(mByte) Then
            mxor = 0
        ElseIf mStartPst = -1 Then
            mxor = CByte(mByte(LBound(mByte)))
            ' E.g. for {1, 2, 4, 8} this gives 1 Xor 2 Xor 4 = 7, and 8 is left out.
            For i = LBound(mByte) + 1 To UBound(mByte) - 1 Step 1
                mxor = mxor Xor CByte(mByte(i))
            Next
        Else
            mxor = CByte(mByte(mStartPst))
            For i = mStartPst + 1 To UBound(mByte) - 1 Step 1
                mxor = mxor Xor CByte(mByte(i))
            Next
        End If

        Return mxor

    End Function

    ''' <summary>
    ''' Remainder with the sign of a, as Fix truncates toward zero: gMod(-7, 3) gives -7 - (-2 * 3)
    ''' = -1. A fractional remainder is rounded by CInt, so gMod(7.5, 2) gives 1.5, which rounds to
    ''' 2.
    ''' </summary>
    Public Function gMod(ByVal a As Double, ByVal b As Double) As Integer
        Return CInt(a - Fix(a / b) * b)
    End Function
    ''' <summary>
    ''' Writes 1-based row numbers into the given column, overwriting whatever it held, so call it
    ''' again after rows are added, removed or re-sorted.
    ''' </summary>
    Public Sub gRefreshDataGridIndex(ByRef mDataGrid As DataGridView, ByVal mcolumnIndex As Integer)
        Dim i As Integer

        For i = 0 To mDataGrid.RowCount - 1 Step 1
            mDataGrid.Rows(i).Cells(mcolumnIndex).Value = i + 1
        Next

    End Sub


    ''' <summary>
    ''' Looks only at direct children of mParent, compares names without regard to case, and returns
    ''' the first match or Nothing.
    ''' </summary>
    Public Function getControlByName(ByVal mName As String, ByRef mParent As Control) As Control
        Dim mTmpControl As Control
        Dim mControl As Control = Nothing

        For Each mTmpControl In mParent.Controls

            If mTmpControl.Name.ToLower = mName.ToLower Then
                mControl = mTmpControl
                Exit For
            End If

        Next

        Return mControl

    End Function
    ''' <summary>
    ''' The element is created by mXD but not attached; the caller must append it to a node.
    ''' </summary>
    Public Function CreateField(ByRef mXD As Xml.XmlDocument, ByVal mName As String, ByVal mTxt As String) As Xml.XmlElement
        Dim mXE As Xml.XmlElement

        mXE = mXD.CreateElement(mName)
        mXE.InnerText = mTxt
        Return mXE


    End Function

    ''' <summary>
    ''' Pairs with ASCToSpace for a round trip; any text that already holds "/ASC32/" comes back
    ''' with a space in its place.
    ''' </summary>
    Public Function SpaceToASC(ByVal mText As String) As String

        Return Replace(mText, " ", "/ASC32/")

    End Function
    Public Function ASCToSpace(ByVal mText As String) As String

        Return Replace(mText, "/ASC32/", " ")

    End Function

    ''' <summary>
    ''' A non-negative mIndex takes precedence and mName is then ignored; an index past the last
    ''' child gives Nothing. Otherwise the first child whose name matches, ignoring case, is
    ''' returned.
    ''' </summary>
    Public Function getChildNodeByName(ByRef mNode As Xml.XmlNode, ByVal mName As String, Optional ByVal mIndex As Integer = -1) As Xml.XmlNode
        Dim j As Integer

        If (mIndex > -1) Then

            If mIndex <= mNode.ChildNodes.Count - 1 Then
                Return mNode.ChildNodes.Item(mIndex)
            End If

        Else
            For j = 0 To mNode.ChildNodes.Count - 1
                If LCase(mNode.ChildNodes.Item(j).Name) = LCase(mName) Then
                    Return mNode.ChildNodes.Item(j)
                End If
            Next

        End If


        Return Nothing

    End Function

    ''' <summary>
    ''' Same lookup rules as getChildNodeByName, but gives the InnerText of the node found, or ""
    ''' where that method gives Nothing.
    ''' </summary>
    Public Function getChildNodeTextByName(ByRef mNode As Xml.XmlNode, ByVal mName As String, Optional ByVal mIndex As Integer = -1) As String
        Dim j As Integer
        getChildNodeTextByName = ""

        If (mIndex > -1) Then

            If mIndex < mNode.ChildNodes.Count Then
                getChildNodeTextByName = mNode.ChildNodes.Item(mIndex).InnerText
            Else
                getChildNodeTextByName = ""
            End If

        Else
            For j = 0 To mNode.ChildNodes.Count - 1
                If LCase(mNode.ChildNodes.Item(j).Name) = LCase(mName) Then
                    getChildNodeTextByName = mNode.ChildNodes.Item(j).InnerText

                    Exit Function
                End If
            Next
            getChildNodeTextByName = ""
        End If


    End Function

#End Region

End Module


#Region " ===================================4.PictureBox_Print_Bmp_Wd_Menu_TextPage================================="
    ''' <summary>
    ''' Draws one text label into the image of a PictureBox through a Graphics object built on that
    ''' image, and converts the image to and from 16-bit pixel buffers.
    ''' </summary>
    Public Class picPrintTextCls
        Private mfntFontStyle As System.Drawing.FontStyle
        Private mftFont As System.Drawing.Font

        ''' <summary>
        ''' Brushes for enabled (white) and disabled (grey) text; ForeColor replaces only the white
        ''' one.
        ''' </summary>
        Private mbrsColorOn As System.Drawing.Brush = New System.Drawing.SolidBrush(System.Drawing.Color.FromArgb(255, 255, 255))
        Private mbrsColorOff As System.Drawing.Brush = New System.Drawing.SolidBrush(System.Drawing.Color.FromArgb(115, 115, 115))
        Private mgfxGraphics As System.Drawing.Graphics
        Private mpicPictureBox As PictureBox

        ''' <summary>
        ''' Text cursor in image pixels; the one-argument Print advances X and NewLine advances Y.
        ''' </summary>
        Public msngCurPosY As Single = 0
        Public msngCurPosX As Single = 0
        Private msFontSize As Single = 10
        ''' <summary>
        ''' Size of the last text drawn by the one-argument Print; NewLine uses its height as the
        ''' line step.
        ''' </summary>
        Dim StringSize As New SizeF

        Public backColor As System.Drawing.Color

        Private msFontName As System.String = "Arial"


        ''' <summary>
        ''' Shows the current Err details in a critical message box, except error numbers 482 and
        ''' 32755, which pass silently.
        ''' </summary>
        Private Sub CriticalError(ByRef sCaption As String, ByRef sErrProcedure As String)
            Dim sError As String = ""

            System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default

            With Err

                If Err.Number = 482 Or Err.Number = 32755 Then

                    'The user hit the Cancel button in CMDialog.
                Else

                    sError = "Error:       " & Err.Number & vbCrLf _
                        & "Description: " & Err.Description & vbCrLf _
                        & "Line #:      " & Err.Erl & vbCrLf _
                        & "Caption:     " & sCaption & vbCrLf _
                        & "Procedure:   " & sErrProcedure & vbCrLf

                    MsgBox(sError, vbCritical, "ODS Print to Picturebox")

                End If

            End With

        End Sub

        ''' <summary>
        ''' Needs Picturebox to have been set, since the Graphics it draws with comes from that
        ''' setter; without it the call ends in the error dialog.
        ''' </summary>
        Public Sub Print(ByVal sText As String)

            'Prints the Text to the picturebox at the
            'current text position

            On Error GoTo mPrint_Error

            With Me
                ' The whole image is cleared first, so only this text remains visible even though
                ' X keeps advancing between calls.
                .mgfxGraphics.Clear(Me.backColor)
                If Not .mftFont Is Nothing Then .mftFont.Dispose()
                .mftFont = New System.Drawing.Font(Me.msFontName, Me.msFontSize, .mfntFontStyle, System.Drawing.GraphicsUnit.Pixel)



                .mgfxGraphics.DrawString(sText, .mftFont, .mbrsColorOn, .msngCurPosX, .msngCurPosY, System.Drawing.StringFormat.GenericDefault)

                .mpicPictureBox.Refresh()
                ' Measured after drawing so that NewLine and the next Print can use this size.
                StringSize = .mgfxGraphics.MeasureString(sText, .mftFont)

                .msngCurPosX += StringSize.Width


            End With

            Exit Sub

mPrint_Error:

            With Me
                CriticalError("modWord4Word", "GetDeviceByName")
            End With

        End Sub

        ''' <summary>
        ''' If nothing has been printed yet StringSize is zero, so Y stays where it is; X always
        ''' returns to 0.
        ''' </summary>
        Public Sub NewLine()

            'Adds one line to Y axis of text cursor position

            On Error Resume Next

            With Me

                .msngCurPosY = msngCurPosY + Me.StringSize.Height
                .msngCurPosX = 0

            End With

        End Sub

        Public Property FontName() As System.String

            Get
                On Error Resume Next

                Return msFontName
            End Get
            Set(ByVal Value As System.String)
                On Error Resume Next

                msFontName = Value

            End Set

        End Property

        ''' <summary>
        ''' Redraws the whole label in one call. fontSize outside 6 to 26 falls back to 15 (e.g. 30
        ''' becomes 15). ColorOnOff picks the white or grey brush. X is not reset or advanced here,
        ''' and StringSize is not updated.
        ''' </summary>
        Public Sub Print(ByVal sText As String, ByRef pic As System.Windows.Forms.PictureBox, ByVal fontSize As Byte, ByVal mBackColor As Color, Optional ByVal ColorOnOff As Boolean = True)
            Dim mColor As Brush

            'Prints the Text to the picturebox at the
            'current text position

            On Error GoTo mPrint_Error

            If ColorOnOff = True Then
                mColor = mbrsColorOn
            Else
                mColor = mbrsColorOff
            End If

            With Me

                ' Going through the property gives pic a blank image if it has none and rebuilds
                ' the Graphics for it.
                .Picturebox = pic

                If sText = "" Then
                    sText = "(Label)"
                End If

                ' Multi-line text starts at the top; a single line is drawn 9 pixels down.
                If sText.Contains(vbCrLf) Then
                    .msngCurPosY = 0
                Else
                    .msngCurPosY = 9

                End If
                If (fontSize < 6) Or (fontSize > 26) Then fontSize = 15
                .mgfxGraphics.Clear(mBackColor)
                ' The previous font is disposed before a new one is made at the requested pixel
                ' size.
                If Not .mftFont Is Nothing Then .mftFont.Dispose()
                .mftFont = New System.Drawing.Font(Me.msFontName,   fontSize, .mfntFontStyle, System.Drawing.GraphicsUnit.Pixel)
                .mgfxGraphics.DrawString(sText, .mftFont, mColor, .msngCurPosX, .msngCurPosY, System.Drawing.StringFormat.GenericDefault)

                .mpicPictureBox.Refresh()
                ' The drawn text is kept in Tag so it can be read back from the control.
                .mpicPictureBox.Tag = sText
            End With


            Exit Sub
mPrint_Error:
            With Me
                CriticalError("modWord4Word", "GetDeviceByName")
            End With

        End Sub

        Public Property Picturebox() As System.Windows.Forms.PictureBox

            Get
                On Error Resume Next


                Return mpicPictureBox
            End Get

            Set(ByVal value As System.Windows.Forms.PictureBox)


                On Error GoTo mPicture_Error

                With Me

                    mpicPictureBox = value
                    ' A box with no image is given the BlankBackground.bmp file from the program
                    ' folder; if that file is missing the error dialog is shown.
                    If value.Image Is Nothing Then
                        value.Image = Image.FromFile(My.Application.Info.DirectoryPath & "\BlankBackground.bmp")
                    End If

                    
                    ' The Graphics of the previous image is released before one is made for the
                    ' new image.
                    If Not .mgfxGraphics Is Nothing Then .mgfxGraphics.Dispose()
                    .mgfxGraphics = System.Drawing.Graphics.FromImage(value.Image)

                End With

Exit Property
mPicture_Error:
                CriticalError("modWord4Word", "GetDeviceByName")

            End Set

        End Property

        Public Property FontSize() As System.Single

            Get
                On Error Resume Next

                Return msFontSize
            End Get

            Set(ByVal Value As System.Single)
                On Error Resume Next

                msFontSize = Value

            End Set

        End Property

        Public Property FontStyle() As FontStyle

            Get
                On Error Resume Next

                Return mfntFontStyle

            End Get

            Set(ByVal Value As FontStyle)
                On Error Resume Next

                mfntFontStyle = Value

            End Set

        End Property

        Public Property ForeColor() As Brush

            Get
                On Error Resume Next

                Return mbrsColorOn
            End Get

            Set(ByVal Value As Brush)
                On Error Resume Next

                mbrsColorOn = Value

            End Set

        End Property

        ''' <summary>
        ''' libgdiplus locks no 16-bit format, so the 16-bit methods lock 32-bit ARGB and pack the
        ''' first mCount bytes here as GDI+ would: two bytes a pixel, low byte first, mCount over the
        ''' lock's height bytes a row, so columns past the lock's width stay 0; 555 keeps the alpha
        ''' bit (1555), 565 has six bits of green.
        ''' </summary>
        Private Shared Sub Pack16(ByVal mLock As System.Drawing.Imaging.BitmapData, ByVal mData() As Byte, ByVal mCount As Integer, ByVal m565 As Boolean)
            ' Bytes per data row. E.g. mCount 200 over a lock 10 high gives 20 bytes, that is 10
            ' pixels a row; with a lock 8 wide, bytes 16 to 19 of each row are skipped.
            Dim vStride As Integer = mCount \ mLock.Height
            For i As Integer = 0 To mCount - 1 Step 2
                If (i Mod vStride) \ 2 >= mLock.Width Then Continue For
                ' Pixel (i Mod vStride) \ 2 of row i \ vStride sits four bytes a pixel into the
                ' lock, hence the byte offset (i Mod vStride) * 2.
                Dim c As Integer = System.Runtime.InteropServices.Marshal.ReadInt32(mLock.Scan0, (i \ vStride) * mLock.Stride + (i Mod vStride) * 2)
                ' As an Int32, a 32-bit ARGB pixel holds blue in bits 0-7, green in 8-15, red in
                ' 16-23 and alpha in 24-31; the top five bits of blue go to bits 0-4.
                Dim v As Integer = (c And &HFF) >> 3
                If m565 Then
                    ' Top six bits of green to bits 5-10 and top five bits of red to bits 11-15;
                    ' opaque red 0xFFFF0000 gives 0xF800, stored as bytes 0x00, 0xF8.
                    v = v Or (((c >> 10) And &H3F) << 5) Or (((c >> 19) And &H1F) << 11)
                Else
                    ' Five bits each of green to bits 5-9 and red to bits 10-14; alpha of 128 or
                    ' more sets bit 15, so opaque red gives 0xFC00.
                    v = v Or (((c >> 11) And &H1F) << 5) Or (((c >> 19) And &H1F) << 10) Or If(((c >> 24) And &HFF) >= 128, &H8000, 0)
                End If
                mData(i) = v And &HFF
                If i + 1 < mCount Then mData(i + 1) = v >> 8
            Next
        End Sub

        ''' <summary>
        ''' The reverse of Pack16: writes the first mCount bytes of 16-bit pixels into a 32-bit ARGB
        ''' lock, opaque.
        ''' </summary>
        Private Shared Sub Unpack16(ByVal mData() As Byte, ByVal mLock As System.Drawing.Imaging.BitmapData, ByVal mCount As Integer, ByVal m565 As Boolean)
            ' The row layout matches Pack16, so a buffer read with one of the Read methods can be
            ' written back to a box of the same size.
            Dim vStride As Integer = mCount \ mLock.Height
            For i As Integer = 0 To mCount - 1 Step 2
                If (i Mod vStride) \ 2 >= mLock.Width Then Continue For
                ' Rebuilds the little-endian 16-bit value from its low and high bytes.
                Dim v As Integer = mData(i) Or If(i + 1 < mCount, CInt(mData(i + 1)) << 8, 0)
                Dim r, g, b As Integer
                b = (v And &H1F) << 3
                If m565 Then
                    ' Six green bits are widened to eight by repeating their top two bits below
                    ' them, so 0x3F becomes 0xFF and 0 stays 0.
                    g = ((v >> 5) And &H3F) << 2 : g = g Or (g >> 6)
                    r = ((v >> 11) And &H1F) << 3
                Else
                    g = ((v >> 5) And &H1F) << 3 : g = g Or (g >> 5)
                    r = ((v >> 10) And &H1F) << 3
                End If
                ' Five-bit channels repeat their top three bits, e.g. 0x1F << 3 = 0xF8, Or 0x07
                ' gives 0xFF.
                r = r Or (r >> 5) : b = b Or (b >> 5)
                ' Alpha is forced to 0xFF, so bit 15 of a 555 value is read by no channel here.
                System.Runtime.InteropServices.Marshal.WriteInt32(mLock.Scan0, (i \ vStride) * mLock.Stride + (i Mod vStride) * 2, &HFF000000 Or (r << 16) Or (g << 8) Or b)
            Next
        End Sub

        ''' <summary>
        ''' Fills bmpData with a fresh 1555 buffer from the box's current image; the box must have
        ''' an image.
        ''' </summary>
        Public Sub ReadBitmapData_16Bit555(ByRef mPic As PictureBox, ByRef bmpData() As Byte)
            Dim mBitMap As System.Drawing.Bitmap
            Dim bm As System.Drawing.Imaging.BitmapData
            Dim ancho, MaxLargo As Integer
            Dim ptr As IntPtr


            ' A copy of the image is locked, so the box's own image is not touched and the copy is
            ' disposed at the end.
            mBitMap = New System.Drawing.Bitmap(mPic.Image)

            With mBitMap

                ' The data rows take their width from the picture box and their count from the
                ' image; the lock stops at the image's own width where that is narrower. Every
                ' pixel becomes two bytes, whatever the image's own format.
                bm = .LockBits(New Rectangle(0, 0, Math.Min(mPic.Width, .Width), .Height), System.Drawing.Imaging.ImageLockMode.ReadOnly, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
                ' Row length in bytes, two a pixel, rounded up to a multiple of 4: a width of 101
                ' gives 202, then (205 \ 4) * 4 = 204.
                ancho = ((mPic.Width * 2 + 3) \ 4) * 4
                ptr = bm.Scan0
                ' Upper bound for ReDim, so the array holds Height * ancho bytes.
                MaxLargo = .Height * ancho - 1
                ReDim bmpData(MaxLargo)
                ' Passing the full length makes Pack16 derive the same ancho as its row stride.
                Pack16(bm, bmpData, MaxLargo + 1, False)
                .UnlockBits(bm)
                .Dispose()
            End With
        End Sub

        Public Sub ReadBitmapData_16Bit565(ByRef mPic As PictureBox, ByRef bmpData() As Byte)
            Dim mBitMap As System.Drawing.Bitmap
            Dim bm As System.Drawing.Imaging.BitmapData
            Dim ancho, MaxLargo As Integer
            Dim ptr As IntPtr

            If mPic Is Nothing Then Return

            If mPic.Image Is Nothing Then Return

            mBitMap = New System.Drawing.Bitmap(mPic.Image)

            With mBitMap

                bm = .LockBits(New Rectangle(0, 0, Math.Min(mPic.Width, .Width), .Height), System.Drawing.Imaging.ImageLockMode.ReadOnly, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
                ancho = ((mPic.Width * 2 + 3) \ 4) * 4
                ptr = bm.Scan0
                MaxLargo = .Height * ancho - 1
                ReDim bmpData(MaxLargo)
                Pack16(bm, bmpData, MaxLargo + 1, True)
                .UnlockBits(bm)
                .Dispose()
            End With
        End Sub

        ''' <summary>
        ''' BmpData must hold at least Height * ancho bytes, laid out as the Read methods produce
        ''' them, or Unpack16 runs past its end.
        ''' </summary>
        Public Sub WriteBitmapData_16Bit565(ByVal BmpData() As Byte, ByRef mPic As PictureBox)
            Dim Srcimg As System.Drawing.Bitmap
            Dim bm As System.Drawing.Imaging.BitmapData
            Dim ancho, MaxLargo As Integer
            Dim ptr As IntPtr

            If mPic Is Nothing Then Return

            ' The pixels are written into a copy of the current image, which then replaces it; the
            ' image size is unchanged.
            Srcimg = New System.Drawing.Bitmap(mPic.Image)

            With Srcimg
                bm = .LockBits(New Rectangle(0, 0, Math.Min(mPic.Width, .Width), .Height), System.Drawing.Imaging.ImageLockMode.WriteOnly, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
                ancho = ((mPic.Width * 2 + 3) \ 4) * 4
                ptr = bm.Scan0
                MaxLargo = .Height * ancho - 1
                ' Every pixel inside the locked area is written by Unpack16, so the WriteOnly lock
                ' leaves none undefined.
                Unpack16(BmpData, bm, MaxLargo + 1, True)
                .UnlockBits(bm)
                ' Assigning the new bitmap and refreshing shows the decoded pixels at once.
                mPic.Image = Srcimg
                mPic.Refresh()
            End With

        End Sub

        Public Sub WriteBitmapData_16Bit555(ByVal BmpData() As Byte, ByRef mPic As PictureBox)
            Dim Srcimg As System.Drawing.Bitmap
            Dim bm As System.Drawing.Imaging.BitmapData
            Dim ancho, MaxLargo As Integer
            Dim ptr As IntPtr

            If mPic Is Nothing Then Return

            Srcimg = New System.Drawing.Bitmap(mPic.Image)

            With Srcimg

                bm = .LockBits(New Rectangle(0, 0, Math.Min(mPic.Width, .Width), .Height), System.Drawing.Imaging.ImageLockMode.WriteOnly, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
                ancho = ((mPic.Width * 2 + 3) \ 4) * 4
                ptr = bm.Scan0
                MaxLargo = .Height * ancho - 1
                ' The 555 path ignores bit 15, so the transparency kept by ReadBitmapData_16Bit555
                ' does not survive the round trip.
                Unpack16(BmpData, bm, MaxLargo + 1, False)
                .UnlockBits(bm)

                mPic.Image = Srcimg
                mPic.Refresh()

            End With


        End Sub

    End Class
#End Region
