''' <summary>
''' Builds a command frame byte by byte and then fills in its length and check fields. Callers
''' append pieces with addBits, addBytes or addBytes_new, tagging each piece with a field kind; the
''' first piece of each kind records where that field starts in pBit. Once every byte is appended,
''' one of the LenCacl variants writes the length at the recorded length position, and Check_Xor,
''' CheckBit_AddValue, CheckBit_Reverse or gCRC_IpsConfig write the check field. GetCmdBits returns
''' a copy of the finished frame. The length and check steps read UBound(pBit), so they must run
''' after the last byte is appended.
''' </summary>
Public Class clsCmd
    Private pBit() As Byte
    ''' <summary>
    ''' Start index of each field within pBit; -1 means that field has not been placed yet.
    ''' </summary>
    Private Structure MyType
        Public HeaderPst As Integer
        Public CodePst As Integer
        Public LenPst As Integer
        Public DataPst As Integer
        Public chkPst As Integer
    End Structure
    Private pCT As MyType

    ''' <summary>
    ''' Example: on an empty frame, addBits(Header, &amp;HAA, &amp;H55) fills indexes 0 and 1 and
    ''' sets HeaderPst to 0; a following addBits(Len, 0, 0) starts at index 2 and sets LenPst to 2.
    ''' </summary>
    Public Sub addBits(ByVal mCpt As eCmdPstType, ByVal ParamArray mItem() As Byte)
        Dim mBase As Integer
        Dim mTop As Integer
        mTop = gGetArrayLen(pBit)
        ' -1 means nothing is stored yet; otherwise the new bytes begin at the index equal to the
        ' returned value, so it serves as the current byte count.
        If mTop = -1 Then
            mTop = UBound(mItem)
            mBase = 0
        Else
            mBase = mTop
            mTop = mTop + UBound(mItem)
        End If

        If mCpt = eCmdPstType.Code_CmdPstType Then
            ' Only the first piece of a kind sets its position; later pieces of the same kind are
            ' appended without moving it.
            If pCT.CodePst < 0 Then
                pCT.CodePst = mBase
            End If
        ElseIf mCpt = eCmdPstType.Len_CmdPstType Then
            If pCT.LenPst < 0 Then
                pCT.LenPst = mBase
            End If
        ElseIf mCpt = eCmdPstType.Header_CmdPstType Then
            If pCT.HeaderPst < 0 Then
                pCT.HeaderPst = mBase
            End If
        ElseIf mCpt = eCmdPstType.Data_CmdPstType Then
            If pCT.DataPst < 0 Then
                pCT.DataPst = mBase
            End If
        ElseIf mCpt = eCmdPstType.Check_CmdPstType Then
            If pCT.chkPst < 0 Then
                pCT.chkPst = mBase
            End If
        End If

        ReDim Preserve pBit(mTop)

        Dim i As Integer
        For i = 0 To UBound(mItem)
            pBit(mBase + i) = mItem(i)
        Next
    End Sub

    Public Sub addBytes(ByVal mCpt As eCmdPstType, ByRef mBit() As Byte)
        Dim lenBit As Integer
        Dim myi As Integer
        Dim miStart As Integer
        Dim mLen As Integer
        Dim mBase As Integer
        Dim mTop As Integer
        lenBit = gGetArrayLen(mBit)
        ' A source array for which gGetArrayLen returns -1 adds nothing and leaves every position
        ' unchanged.
        If lenBit = -1 Then
        Else
            mTop = gGetArrayLen(pBit)
            If mTop = -1 Then
                mTop = UBound(mBit)
                mBase = 0
            Else
                mBase = mTop
                mTop = mTop + UBound(mBit)
            End If

            If mCpt = eCmdPstType.Code_CmdPstType Then
                If pCT.CodePst < 0 Then
                    pCT.CodePst = mBase
                End If
            ElseIf mCpt = eCmdPstType.Len_CmdPstType Then
                If pCT.LenPst < 0 Then
                    pCT.LenPst = mBase
                End If
            ElseIf mCpt = eCmdPstType.Header_CmdPstType Then
                If pCT.HeaderPst < 0 Then
                    pCT.HeaderPst = mBase
                End If
            ElseIf mCpt = eCmdPstType.Data_CmdPstType Then
                If pCT.DataPst < 0 Then
                    pCT.DataPst = mBase
                End If
            ElseIf mCpt = eCmdPstType.Check_CmdPstType Then
                If pCT.chkPst < 0 Then
                    pCT.chkPst = mBase
                End If
            End If


            ReDim Preserve pBit(mTop)

            If lenBit = 1 Then
                pBit(mBase) = mBit(LBound(mBit))
            Else
                ' Copies from the source's lower bound, so an array that does not start at index 0
                ' is still copied in full.
                miStart = LBound(mBit)
                mLen = UBound(mBit) - LBound(mBit) + 1
                For myi = 0 To mLen - 1
                    pBit(mBase + myi) = mBit(miStart + myi)
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Appends mLen bytes of mBit starting at mIndex, so a slice of a larger buffer can be added
    ''' without copying it first.
    ''' </summary>
    Public Sub addBytes_new(ByVal mCpt As eCmdPstType, ByRef mBit() As Byte, ByVal mIndex As Integer, ByVal mLen As Integer)
        Dim lenBit As Integer
        Dim myi As Integer
        Dim mBase As Integer
        Dim mTop As Integer
        lenBit = gGetArrayLen(mBit)
        If lenBit = -1 Then
        Else
            mTop = gGetArrayLen(pBit)
            If mTop = -1 Then
                mTop = mLen - 1
                mBase = 0
            Else
                mBase = mTop
                mTop = mTop + mLen - 1
            End If

            If mCpt = eCmdPstType.Code_CmdPstType Then
                If pCT.CodePst < 0 Then
                    pCT.CodePst = mBase
                End If
            ElseIf mCpt = eCmdPstType.Len_CmdPstType Then
                If pCT.LenPst < 0 Then
                    pCT.LenPst = mBase
                End If
            ElseIf mCpt = eCmdPstType.Header_CmdPstType Then
                If pCT.HeaderPst < 0 Then
                    pCT.HeaderPst = mBase
                End If
            ElseIf mCpt = eCmdPstType.Data_CmdPstType Then
                If pCT.DataPst < 0 Then
                    pCT.DataPst = mBase
                End If
            ElseIf mCpt = eCmdPstType.Check_CmdPstType Then
                If pCT.chkPst < 0 Then
                    pCT.chkPst = mBase
                End If
            End If


            ReDim Preserve pBit(mTop)

            If lenBit = 1 Then
                pBit(mBase) = mBit(LBound(mBit))
            Else
                For myi = 0 To mLen - 1
                    pBit(mBase + myi) = mBit(mIndex + myi)
                Next
            End If
        End If
    End Sub
    Public Sub LenCacl_liu()
        If pCT.LenPst < 0 Then
            gMsgErr("Lenght position donot define!", "Error")
            Return
        End If
        Dim mLen As Integer
        ' One-byte length counting the bytes after the length byte minus the last byte, e.g.
        ' indexes 0 to 9 with LenPst 2 give 9-1-2 = 6 (indexes 3 to 8).
        mLen = UBound(pBit) - 1 - pCT.LenPst
        pBit(pCT.LenPst) = mLen Mod 256
    End Sub
    Public Sub LenCacl_RCU_Para()
        If pCT.LenPst < 0 Then
            gMsgErr("Lenght position donot define!", "Error")
            Return
        End If

        Dim mLen As Integer

        ' Two-byte length, high byte first, counting the bytes after the length field minus the
        ' last two, e.g. indexes 0 to 11 with LenPst 2 give 11-2-2-1 = 6.
        mLen = UBound(pBit) - 2 - pCT.LenPst - 1
        pBit(pCT.LenPst) = mLen \ 256
        pBit(pCT.LenPst + 1) = mLen Mod 256
    End Sub

    Public Sub LenCacl_IpsConfig()
        'for IPS
        If pCT.LenPst < 0 Then
            gMsgErr("Lenght position donot define!", "Error")
            Return
        End If

        Dim mLen As Integer

        ' Total frame size minus 4, high byte first, e.g. 12 bytes (UBound 11) give 8; LenPst only
        ' chooses where it is written.
        mLen = UBound(pBit) - 4 + 1   '+1 is total bytes len( MSB LSB XOR len leng)
        pBit(pCT.LenPst) = mLen \ 256
        pBit(pCT.LenPst + 1) = mLen Mod 256
    End Sub

    Public Sub LenCacl()
        If pCT.LenPst < 0 Then
            gMsgErr("Lenght position donot define!", "Error")
            Return
        End If

        Dim mLen As Integer

        ' Counts from the first length byte to the end, low byte first, e.g. UBound 9 with LenPst
        ' 2 gives 8 (indexes 2 to 9).
        mLen = UBound(pBit) - pCT.LenPst + 1   '+1 is total bytes len( MSB LSB XOR len leng)
        pBit(pCT.LenPst) = mLen Mod 256
        pBit(pCT.LenPst + 1) = mLen \ 256
    End Sub

    ''' <summary>
    ''' Table-driven 16-bit CRC over indexes 2 to UBound-2, which leaves out the first byte pair and
    ''' the last byte. mStrAry must hold hex strings for every index 0 to 255. The check position
    ''' must already be set, and the result is stored high byte first there.
    ''' </summary>
    Public Sub gCRC_IpsConfig(ByRef mStrAry() As String)
        'for ips
        Dim LL As Long
        Dim myi As Integer
        Dim myH As Byte
        Dim myU As Byte
        LL = 0

        For myi = 2 To UBound(pBit) - 2
            ' Each step takes the CRC's high byte, shifts the low byte up, and XORs in the table
            ' entry picked by that high byte XOR the data byte.
            myH = CByte((LL \ 256) Mod 256)
            LL = (LL Mod 256) * 256

            myU = CByte(myH Xor pBit(myi))
            LL = LL Xor CLng(gHexToLong(mStrAry(myU)))
        Next
        pBit(pCT.chkPst) = LL \ 256
        pBit(pCT.chkPst + 1) = LL Mod 256
    End Sub

    Public Sub Check_Xor(Optional ByVal pstStart As Integer = 0)
        If pCT.chkPst < 0 Then
            ' With no check field yet, a zero byte is appended as its placeholder, so the frame
            ' grows by one byte.
            Me.addBits(eCmdPstType.Check_CmdPstType, 0)
        End If
        pBit(pCT.chkPst) = gXOR_Cacl(pBit, pstStart)
    End Sub

    Public Sub CheckBit_AddValue(ByVal mValue As Byte)
        Dim mint As Integer
        If pCT.chkPst < 0 Then
            Me.addBits(eCmdPstType.Check_CmdPstType, 0)
        End If
        mint = CInt(pBit(pCT.chkPst)) + mValue
        ' Adds modulo 256, e.g. 250 + 10 stores 4.
        pBit(pCT.chkPst) = mint Mod 256
    End Sub


    Public Sub CheckBit_Reverse()
        If pCT.chkPst < 0 Then
            Me.addBits(eCmdPstType.Check_CmdPstType, 0)
        End If
        ' Bitwise complement of the check byte, e.g. &H0F becomes &HF0.
        pBit(pCT.chkPst) = Not pBit(pCT.chkPst)
    End Sub

    ''' <summary>
    ''' Returns a new array copied from pBit, so later changes to this command do not reach the
    ''' caller's copy; at least one byte must have been added.
    ''' </summary>
    Public Sub GetCmdBits(ByRef mBit() As Byte)
        Dim myi As Integer
        Dim mStart As Integer
        mStart = UBound(pBit)
        ReDim mBit(0 To mStart)
        For myi = 0 To mStart
            mBit(myi) = pBit(myi)
        Next
    End Sub

    ''' <summary>
    ''' All positions start at -1, so the first piece added of each kind records that field's start.
    ''' </summary>
    Public Sub New()
        pCT.chkPst = -1
        pCT.CodePst = -1
        pCT.DataPst = -1
        pCT.HeaderPst = -1
        pCT.LenPst = -1
    End Sub

End Class
