' Stand-in for the USB gateway (a USB HID device reached through Windows DLLs in the original).
' It answers the program's frames the way the program reads them, from what it was sent and from
' the devices it simulates: a DALI bus with three control gear, the firmware upgrade loader
' (header BB 33) and the TFT40 panel (header CC 77). Every answer is one 65-byte report: byte 0 is
' the report id, the payload starts at byte 1.
Public Module USBHID

    Private Class DaliGear
        Public ShortAddr As Integer
        Public DeviceType As Byte
        Public Level As Integer = 254
        Public MaxLevel As Integer = 254
        Public MinLevel As Integer = 1
        Public PhysMin As Integer = 1
        Public PowerOn As Integer = 254
        Public Failure As Integer = 254
        Public FadeTime As Integer = 0
        Public FadeRate As Integer = 7
        Public Dtr As Integer
        Public Groups As Integer
        Public Scenes() As Integer = Enumerable.Repeat(255, 16).ToArray()
        Public RandomAddr As Integer = &HFFFFFF
        Public Initialised As Boolean
        Public Withdrawn As Boolean

        Public Sub New(ByVal mShortAddr As Integer, ByVal mDeviceType As Byte)
            ShortAddr = mShortAddr
            DeviceType = mDeviceType
        End Sub
    End Class

    ' Short address 0 (LED), short address 1 (fluorescent) and one with no short address (LED).
    Private pGear() As DaliGear = NewBus()
    Private ReadOnly pReports As New Queue(Of Byte())
    Private ReadOnly pRandom As New Random()
    Private pSearchAddr As Integer

    ' Firmware loader and panel transfers: what the start command announced and what has come since.
    Private pLoadSize, pLoadBytes, pLoadBlocks As Integer
    ' The panel's stored download index: random id and flow index.
    Private pPanelId, pPanelFlow As Integer

    Private Function NewBus() As DaliGear()
        Return {New DaliGear(0, 6), New DaliGear(1, 0), New DaliGear(255, 6)}
    End Function

    Public Function FindTheHid() As Boolean
        Return True
    End Function

    Public Function WriteReport(ByVal mFrame() As Byte) As Boolean
        If mFrame(0) = &HAA And mFrame.Length = 4 Then
            DaliFrame(mFrame)
        ElseIf mFrame.Length >= 8 And ((mFrame(0) = &HBB And mFrame(1) = &H33) Or (mFrame(0) = &HCC And mFrame(1) = &H77)) Then
            If Crc16(mFrame, 2, mFrame.Length - 3) <> mFrame(mFrame.Length - 2) * 256 + mFrame(mFrame.Length - 1) Then
                Answer(mFrame, &HF55E)
            Else
                FramedCommand(mFrame)
            End If
        End If
        Return True
    End Function

    Public Function ReadReport(ByRef mBuf() As Byte) As Boolean
        If pReports.Count = 0 Then Return False
        If mBuf Is Nothing OrElse mBuf.Length < 65 Then ReDim mBuf(64)
        Array.Clear(mBuf, 0, mBuf.Length)
        Dim vReport() As Byte = pReports.Dequeue()
        Array.Copy(vReport, 0, mBuf, 1, vReport.Length)
        Return True
    End Function

#Region "DALI bus"
    Private Function Crc8(ByVal ParamArray mByte() As Byte) As Byte
        Dim vCrc As Integer = 0
        For Each b As Byte In mByte
            vCrc = vCrc Xor b
            For i As Integer = 1 To 8
                vCrc = If((vCrc And &H80) <> 0, ((vCrc << 1) Xor &H7) And &HFF, (vCrc << 1) And &HFF)
            Next
        Next
        Return CByte(vCrc Xor &HFF)
    End Function

    Private Sub DaliFrame(ByVal mFrame() As Byte)
        If Crc8(mFrame(0), mFrame(1), mFrame(2)) <> mFrame(3) Then Exit Sub
        Dim vAddr As Byte = mFrame(1), vData As Byte = mFrame(2)
        Dim vAnswer As Integer = If(IsSpecial(vAddr), SpecialCommand(vAddr, vData), BusCommand(vAddr, vData))
        Dim vReport As New List(Of Byte)
        If vAnswer >= 0 Then vReport.AddRange(New Byte() {&HDD, CByte(vAnswer), Crc8(&HDD, CByte(vAnswer)), 0})
        vReport.AddRange(New Byte() {&HCC, vAddr, vData, Crc8(&HCC, vAddr, vData)})
        pReports.Enqueue(vReport.ToArray())
    End Sub

    Private Function IsSpecial(ByVal mAddr As Byte) As Boolean
        Return (mAddr And 1) = 1 And mAddr >= &HA1 And mAddr <= &HCB
    End Function

    ''' <summary>
    ''' Returns the answer on the bus, or -1 when no gear answers.
    ''' </summary>
    Private Function SpecialCommand(ByVal mAddr As Byte, ByVal mData As Byte) As Integer
        Dim vAnswer As Integer = -1
        For Each g As DaliGear In pGear
            Select Case mAddr
                Case &HA1 ' terminate
                    g.Initialised = False
                    g.Withdrawn = False
                Case &HA3 ' DTR
                    g.Dtr = mData
                ' This stub sets the initialised state on a single INITIALISE frame and keeps it
                ' until TERMINATE. DALI control gear accept INITIALISE and RANDOMISE only when the
                ' same frame is sent twice within 100 ms, and they leave the initialised state on
                ' their own after 15 minutes.
                Case &HA5 ' initialise: 0 all, 255 those with no short address, address*2+1 that one
                    If mData = 0 Or (mData = 255 And g.ShortAddr = 255) Or (mData <> 255 And g.ShortAddr = mData >> 1) Then
                        g.Initialised = True
                        g.Withdrawn = False
                    End If
                Case &HA7 ' randomise
                    If g.Initialised Then g.RandomAddr = pRandom.Next(0, &H1000000)
                Case &HA9 ' compare
                    If g.Initialised And Not g.Withdrawn And g.RandomAddr <= pSearchAddr Then vAnswer = 255
                Case &HAB ' withdraw
                    If g.Initialised And g.RandomAddr = pSearchAddr Then g.Withdrawn = True
                Case &HB1
                    pSearchAddr = (pSearchAddr And &HFFFF) Or (CInt(mData) << 16)
                Case &HB3
                    pSearchAddr = (pSearchAddr And &HFF00FF) Or (CInt(mData) << 8)
                Case &HB5
                    pSearchAddr = (pSearchAddr And &HFFFF00) Or mData
                Case &HB7 ' program short address
                    If g.Initialised And g.RandomAddr = pSearchAddr Then g.ShortAddr = If(mData = 255, 255, (mData >> 1) And 63)
                Case &HB9 ' verify short address
                    If g.Initialised And g.ShortAddr = mData >> 1 And (mData And 1) = 1 Then vAnswer = 255
            End Select
        Next
        Return vAnswer
    End Function

    Private Function BusCommand(ByVal mAddr As Byte, ByVal mData As Byte) As Integer
        Dim vAnswer As Integer = -1
        For Each g As DaliGear In pGear
            Dim vTarget As Boolean
            If (mAddr And &H80) = 0 Then
                vTarget = g.ShortAddr = (mAddr >> 1)
            ElseIf mAddr >= &HFE Then
                vTarget = True
            ElseIf (mAddr And &HE0) = &H80 Then
                vTarget = (g.Groups And (1 << ((mAddr >> 1) And 15))) <> 0
            End If
            If Not vTarget Then Continue For
            If (mAddr And 1) = 0 Then
                If mData <> 255 Then g.Level = If(mData = 0, 0, Math.Min(Math.Max(CInt(mData), g.MinLevel), g.MaxLevel))
                Continue For
            End If
            Dim vValue As Integer = GearCommand(g, mData)
            If vValue >= 0 And vAnswer < 0 Then vAnswer = vValue
        Next
        Return vAnswer
    End Function

    ''' <summary>
    ''' Carries out one DALI command on one gear and returns the answer to a query, or -1.
    ''' </summary>
    Private Function GearCommand(ByVal g As DaliGear, ByVal mCmd As Byte) As Integer
        ' Up and down run for 200 ms at the fade rate, in steps per second.
        Dim vFadeSteps As Integer = CInt(Math.Max(1, 506 / Math.Sqrt(2 ^ g.FadeRate) * 0.2))
        Select Case mCmd
            Case &H0 : g.Level = 0
            Case &H1 : If g.Level > 0 Then g.Level = Math.Min(g.Level + vFadeSteps, g.MaxLevel)
            Case &H2 : If g.Level > 0 Then g.Level = Math.Max(g.Level - vFadeSteps, g.MinLevel)
            Case &H3 : If g.Level > 0 Then g.Level = Math.Min(g.Level + 1, g.MaxLevel)
            Case &H4 : If g.Level > 0 Then g.Level = Math.Max(g.Level - 1, g.MinLevel)
            Case &H5 : g.Level = g.MaxLevel
            Case &H6 : g.Level = g.MinLevel
            Case &H10 To &H1F
                If g.Scenes(mCmd - &H10) <> 255 Then g.Level = Math.Min(Math.Max(g.Scenes(mCmd - &H10), g.MinLevel), g.MaxLevel)
            ' RESET and the store-DTR commands below take effect on a single frame in this stub.
            ' DALI control gear carry out these configuration commands only when the same frame
            ' arrives twice within 100 ms.
            Case &H20
                g.Level = 254 : g.MaxLevel = 254 : g.MinLevel = g.PhysMin : g.PowerOn = 254 : g.Failure = 254
                g.FadeTime = 0 : g.FadeRate = 7 : g.Groups = 0 : g.RandomAddr = &HFFFFFF
                For i As Integer = 0 To 15 : g.Scenes(i) = 255 : Next
            Case &H2A : g.MaxLevel = Math.Max(g.Dtr, g.MinLevel)
            Case &H2B : g.MinLevel = Math.Min(Math.Max(g.Dtr, g.PhysMin), g.MaxLevel)
            Case &H2C : g.Failure = g.Dtr
            Case &H2D : g.PowerOn = g.Dtr
            Case &H2E : g.FadeTime = Math.Min(g.Dtr, 15)
            Case &H2F : g.FadeRate = Math.Min(Math.Max(g.Dtr, 1), 15)
            Case &H40 To &H4F : g.Scenes(mCmd - &H40) = g.Dtr
            Case &H50 To &H5F : g.Scenes(mCmd - &H50) = 255
            Case &H60 To &H6F : g.Groups = g.Groups Or (1 << (mCmd - &H60))
            Case &H70 To &H7F : g.Groups = g.Groups And Not (1 << (mCmd - &H70))
            Case &H80 : g.ShortAddr = If(g.Dtr = 255, 255, (g.Dtr >> 1) And 63)
            Case &H90 : Return If(g.Level > 0, 4, 0) Or If(g.ShortAddr = 255, &H40, 0)
            Case &H97 : Return 1
            Case &H98 : Return g.Dtr
            Case &H99 : Return g.DeviceType
            Case &H9A : Return g.PhysMin
            Case &HA0 : Return g.Level
            Case &HA1 : Return g.MaxLevel
            Case &HA2 : Return g.MinLevel
            Case &HA3 : Return g.PowerOn
            Case &HA4 : Return g.Failure
            Case &HA5 : Return (g.FadeTime << 4) Or g.FadeRate
            Case &HB0 To &HBF : Return g.Scenes(mCmd - &HB0)
            Case &HC0 : Return g.Groups And &HFF
            Case &HC1 : Return (g.Groups >> 8) And &HFF
        End Select
        Return -1
    End Function
#End Region

#Region "Framed commands: upgrade loader and TFT40 panel"
    Private Function Crc16(ByVal mByte() As Byte, ByVal mFrom As Integer, ByVal mTo As Integer) As Integer
        Dim vCrc As Integer = 0
        For i As Integer = mFrom To mTo
            vCrc = vCrc Xor (CInt(mByte(i)) << 8)
            For j As Integer = 1 To 8
                vCrc = If((vCrc And &H8000) <> 0, ((vCrc << 1) Xor &H1021) And &HFFFF, (vCrc << 1) And &HFFFF)
            Next
        Next
        Return vCrc
    End Function

    Private Function GetInt(ByVal mFrame() As Byte, ByVal mIndex As Integer, ByVal mCount As Integer) As Integer
        Dim vValue As Integer = 0
        For i As Integer = 0 To mCount - 1
            vValue = vValue * 256 + mFrame(mIndex + i)
        Next
        Return vValue
    End Function

    ''' <summary>
    ''' Queues an answer with the frame's header, the command code and the data from byte 6 on (the
    ''' status byte first), with a low length byte equal to the frame's size less 2 and the same
    ''' 16-bit check.
    ''' </summary>
    Private Sub Answer(ByVal mFrame() As Byte, ByVal mCmd As Integer, ByVal ParamArray mData() As Byte)
        Dim vAnswer As New List(Of Byte) From {mFrame(0), mFrame(1), 0, 0, CByte(mCmd >> 8), CByte(mCmd And &HFF)}
        vAnswer.AddRange(mData)
        vAnswer.AddRange(New Byte() {0, 0})
        vAnswer(3) = CByte(vAnswer.Count - 2)
        Dim vCrc As Integer = Crc16(vAnswer.ToArray(), 2, vAnswer.Count - 3)
        vAnswer(vAnswer.Count - 2) = CByte(vCrc >> 8)
        vAnswer(vAnswer.Count - 1) = CByte(vCrc And &HFF)
        pReports.Enqueue(vAnswer.ToArray())
    End Sub

    Private Function IntBytes(ByVal mValue As Integer) As Byte()
        Return {CByte((mValue >> 24) And &HFF), CByte((mValue >> 16) And &HFF), CByte((mValue >> 8) And &HFF), CByte(mValue And &HFF)}
    End Function

    Private Sub FramedCommand(ByVal mFrame() As Byte)
        Dim vCmd As Integer = GetInt(mFrame, 4, 2)
        Select Case vCmd
            Case &HF5A1
                Answer(mFrame, &HF5B1, &HA5)
            Case &HF5A2, &HF7A2 ' start: the size follows a 4-byte load address, or the kind and index
                pLoadSize = GetInt(mFrame, 10, 4)
                pLoadBytes = 0
                pLoadBlocks = 0
                Answer(mFrame, vCmd + &H10, &HA5)
            Case &HF5A3, &HF7A3 ' block: number, count, the bytes
                Dim vStatus As Byte = &HA5
                If GetInt(mFrame, 6, 2) <> pLoadBlocks Then
                    vStatus = 2
                ElseIf GetInt(mFrame, 8, 2) <> mFrame.Length - 12 Then
                    vStatus = 3
                Else
                    pLoadBlocks += 1
                    pLoadBytes += mFrame.Length - 12
                End If
                Answer(mFrame, vCmd + &H10, vStatus)
            Case &HF5A4, &HF7A4 ' end: the block count
                Answer(mFrame, vCmd + &H10, If(GetInt(mFrame, 6, 2) = pLoadBlocks And pLoadBytes = pLoadSize, &HA5, 3))
            Case &HF9D9
                Answer(mFrame, &HF9D9, IntBytes(pPanelId).Concat(IntBytes(pPanelFlow)).ToArray())
            Case &HF9C9
                pPanelId = GetInt(mFrame, 6, 4)
                pPanelFlow = GetInt(mFrame, 10, 4)
            Case &HF6A1
                Answer(mFrame, &HF6B1, New Byte() {mFrame(6)}.Concat(IntBytes(pPanelId)).Concat(IntBytes(pPanelFlow)).ToArray())
        End Select
    End Sub
#End Region

End Module
