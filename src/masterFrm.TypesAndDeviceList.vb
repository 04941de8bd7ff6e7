' Part of the main form that declares the column-index enums for the monitor, device, command and
' group grids, the DALI address codes, the firmware-update command codes and a shared status
' structure. saveXmlData_DeviceList writes the device and command grids to one XML file, and
' OpenXmlFile_DeviceList reads that same layout back. The up and down buttons swap command rows by
' value. TimerShowMonitor shows buffered USB records and then purges those already handled and
' shown, while TimerReadCash processes buffered reads. All of these share pUsbDataRecCllt and
' pFileDevice.
Imports System.IO
Imports System.ComponentModel
Imports System.threading
Imports System.Net.Sockets


Partial Public Class masterFrm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Members take the values 0 to 5 and are used directly as dgMonitor cell indices, so their
    ''' order must follow the grid's columns; Content_ (3) is the column written by btnShow_Click
    ''' and copied by btnClipboard_Click.
    ''' </summary>
    Private Enum eMonitorCol
        index_
        Type_
        Time_
        Content_
        Addr_
        Property_
    End Enum

    ''' <summary>
    ''' Values 0 to 3, used as dgDevice cell indices.
    ''' </summary>
    Private Enum eDevCol
        Addr_
        Status_
        Name_
        Type_
    End Enum

    ''' <summary>
    ''' Member order matches dgCommand's columns.
    ''' </summary>
    Private Enum eCmdCol
        ID_
        Type_
        Addr_
        Value_
        Commnad_
        Delay_
        cmd_index
        addr_in
        cmd_in
    End Enum

    Private Enum eGroupCol
        GroupNo_
        DeviceList_
    End Enum

    Private Delegate Sub getUsbDataDelegate()

    Private Delegate Sub readUsbDataDelegate()


    ''' <summary>
    ''' Every value except DeleteAllAddr has 101 as its top three bits, so it falls under
    ''' eAddrType.SpecialCmd. For example, &amp;HB9 And &amp;HE0 = &amp;HA0. DeleteAllAddr
    ''' (&amp;HFF) masks to &amp;HE0, which is BroadcastCmd.
    ''' </summary>
    Private Enum eDaLiSpecialCmdAddr As Integer
        Terminate_Addr = &HA1
        SaveToDTR_Addr = &HA3
        VerifyShortAddr = &HB9
        Initialise_ = &HA5
        Randomise_ = &HA7
        Compare_ = &HA9
        WithDraw_ = &HAB
        SearchAddrH = &HB1
        SearchAddrM = &HB3
        SearchAddrL = &HB5
        ProgramAddr_ = &HB7
        ' Deleting all addresses sends DTR 255 and then "store DTR as short address" to broadcast.
        DeleteAllAddr = &HFF
    End Enum

    ''' <summary>
    ''' The top three bits of a DALI address byte (mAddr And &amp;HE0).
    ''' </summary>
    Private Enum eAddrType As Integer
        ''' <summary>
        ''' Comparing a masked address byte against these values selects the case. For example,
        ''' &amp;H85 And &amp;HE0 = &amp;H80 gives GroupCmd.
        ''' </summary>
        GroupCmd = &H80
        SpecialCmd = &HA0
        BroadcastCmd = &HE0
    End Enum

    Private Enum eDaLiCmdType
        Brightness_value
        DaLi_Command
    End Enum

    ''' <summary>
    ''' These values lie above the 0 to 255 byte range, so they fit only in an Integer field such as
    ''' myStatus.cmdFinal and not in the Byte fields.
    ''' </summary>
    Private Enum eFinalCmd As Integer
        Null_ = &H8001
        GetEdition = &H8002
        ReadParaSetting = &H8003
    End Enum

    ''' <summary>
    ''' Requests and responses pair up by their low nibble: HD_RST &amp;HF5A1 goes with RESP_RESET
    ''' &amp;HF5B1, START with START, DATA with DATA, and END &amp;HF5A4 with RESULT &amp;HF5B4.
    ''' </summary>
    Private Enum eMyCMD As Integer
        NullCmd = 0
        UPDATA_HD_RST = &HF5A1
        UPDATA_HD_START = &HF5A2
        UPDATA_HD_DATA = &HF5A3
        UPDATA_HD_END = &HF5A4
        UPDATA_RESP_RESET = &HF5B1
        UPDATA_RESP_START = &HF5B2
        UPDATA_RESP_DATA = &HF5B3
        UPDATA_RESP_RESULT = &HF5B4
        CRC_CHECK_ERROR = &HF55E
        PSW_CHECK_ERROR = &HF55F
        CMD_PC_TO_HD_BootApp = &HF9E9
    End Enum

    ''' <summary>
    ''' This is a value type, so assigning it copies every field; ClnList is a Collection, so a copy
    ''' still refers to the same collection object.
    ''' </summary>
    Private Structure myStatus
        Dim CurrCmd As Byte
        Dim CmdStaus As eCmdStatus
        Dim DevStatus As eDevStatus
        Dim Index As Long
        Dim ClnList As Collection
        Dim WaitRcvByt As Boolean
        Dim ServerIP As String
        Dim ServerPort As Long
        Dim DevicePassword As String
        Dim RandByte As Byte
        Dim CmdDaliStaus As eCmdStatus
        Dim isScan As Boolean
        'DaLi bus
        Dim isSpecialCmd As Boolean
        Dim cmdFinal As Integer
        Dim addr_ As Byte
        Dim DTR_ As Byte
        Dim ExeCount As Byte
        Dim DaliReturn As Byte
        Dim DaliIsReturn As Boolean
        Dim Cancel_ As Boolean
        Dim AssignAddressType As eAssignType
        'Assign
        Dim BeginAssign As Boolean
        Dim Group0_7 As Byte
        Dim cmdTop As Integer
        Dim AssignAddr As Byte
        'threading
        Dim readUsbData As Boolean

    End Structure

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Holds the path of the last chosen or loaded XML file. While it is empty, the open dialog
    ''' starts in the application folder.
    ''' </summary>
    Private pFileDevice As String = ""

    ''' <summary>
    ''' Only Addr_, Status_ and Type_ are written per device, so the Name_ column is not
    ''' saved.
    ''' </summary>
    Private Sub saveXmlData_DeviceList(ByVal mFileName As String)

        Dim i_ As Integer
        Dim pElmt_p As Xml.XmlElement
        Dim pElmt As Xml.XmlElement
        Dim pNode As Xml.XmlNode
        Dim xmlDoc As New Xml.XmlDocument
        ' Builds root > rec_list > rec_data and root > rec_command_list > rec_command_data.
        ' OpenXmlFile_DeviceList expects exactly this layout.
        pNode = xmlDoc.CreateElement("root")

        '==>设备列表
        pElmt_p = xmlDoc.CreateElement("rec_list")
        ' The loop is 1-based but indexes with i_ - 1; with zero rows it writes an empty rec_list.
        For i_ = 1 To dgDevice.Rows.Count

            pElmt = xmlDoc.CreateElement("rec_data")
            pElmt.AppendChild(CreateField(xmlDoc, "Addr_", dgDevice.Rows(i_ - 1).Cells(eDevCol.Addr_).Value))
            pElmt.AppendChild(CreateField(xmlDoc, "Status_", dgDevice.Rows(i_ - 1).Cells(eDevCol.Status_).Value))
            pElmt.AppendChild(CreateField(xmlDoc, "Type_", dgDevice.Rows(i_ - 1).Cells(eDevCol.Type_).Value))
            pElmt_p.AppendChild(pElmt)
        Next

        pNode.AppendChild(pElmt_p)

        '==>命令列表

        pElmt_p = xmlDoc.CreateElement("rec_command_list")
        ' The nine fields are written in alphabetical order, and the loader passes each field's
        ' position in this order (0 to 8) as its third argument.
        For i_ = 1 To dgCommand.Rows.Count

            pElmt = xmlDoc.CreateElement("rec_command_data")
            pElmt.AppendChild(CreateField(xmlDoc, "Addr_", dgCommand.Rows(i_ - 1).Cells(eCmdCol.Addr_).Value))
            pElmt.AppendChild(CreateField(xmlDoc, "addr_in", dgCommand.Rows(i_ - 1).Cells(eCmdCol.addr_in).Value))
            pElmt.AppendChild(CreateField(xmlDoc, "cmd_in", dgCommand.Rows(i_ - 1).Cells(eCmdCol.cmd_in).Value))
            pElmt.AppendChild(CreateField(xmlDoc, "cmd_index", dgCommand.Rows(i_ - 1).Cells(eCmdCol.cmd_index).Value))
            pElmt.AppendChild(CreateField(xmlDoc, "Commnad_", dgCommand.Rows(i_ - 1).Cells(eCmdCol.Commnad_).Value))
            pElmt.AppendChild(CreateField(xmlDoc, "Delay_", dgCommand.Rows(i_ - 1).Cells(eCmdCol.Delay_).Value))
            pElmt.AppendChild(CreateField(xmlDoc, "ID_", dgCommand.Rows(i_ - 1).Cells(eCmdCol.ID_).Value))
            pElmt.AppendChild(CreateField(xmlDoc, "Type_", dgCommand.Rows(i_ - 1).Cells(eCmdCol.Type_).Value))
            pElmt.AppendChild(CreateField(xmlDoc, "Value_", dgCommand.Rows(i_ - 1).Cells(eCmdCol.Value_).Value))

            pElmt_p.AppendChild(pElmt)
        Next

        pNode.AppendChild(pElmt_p)

        xmlDoc.AppendChild(pNode)
        ' There is no error handler in this sub, so a failed save raises to the caller.
        xmlDoc.Save(mFileName)
        xmlDoc = Nothing


    End Sub

    Private Sub tbOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbOpen.Click, OpenToolStripMenuItem.Click
        openFileDevice()
    End Sub

    Private Sub openFileDevice()

        ofdDevice.Filter = "XML Files(*.xml)|*.xml"
        ofdDevice.FilterIndex = 1
        ' After the first load, FileName carries the previous path, so the dialog reopens at that
        ' file.
        If pFileDevice = "" Then ofdDevice.InitialDirectory = Application.StartupPath
        ofdDevice.Title = "Open file"
        ofdDevice.FileName = pFileDevice

        ' Cancel leaves the grids and pFileDevice untouched.
        If ofdDevice.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
        Else
            pFileDevice = ofdDevice.FileName
            Me.Cursor = Cursors.WaitCursor
            OpenXmlFile_DeviceList(pFileDevice)
            Me.Cursor = Cursors.Default
        End If

    End Sub

    Public Sub OpenXmlFile_DeviceList(ByVal mFilePath As String)

        Err.Clear()
        ' Any failure jumps to ErrHand. The success path also falls through into ErrHand, where
        ' Err.Number is 0, so a message appears only on error.
        On Error GoTo ErrHand
        Me.Cursor = Cursors.WaitCursor

        Dim xmlDoc As New System.Xml.XmlDocument
        ' With no resolver set, external DTDs and entities referenced by the file are not fetched.
        xmlDoc.XmlResolver = Nothing
        xmlDoc.Load(mFilePath)
        ' Updated only after Load succeeds, so a file that cannot be read does not replace the
        ' remembered path.
        pFileDevice = mFilePath

        Dim pNodetmp_01 As System.Xml.XmlNode
        Dim pNodetmp_02 As System.Xml.XmlNode
        Dim pNodetmp_03 As System.Xml.XmlNode

        ' Both grids are cleared before parsing, so a load replaces their contents rather than
        ' appending. An error later on leaves them partly filled.
        dgDevice.Rows.Clear()
        dgCommand.Rows.Clear()

        pNodetmp_01 = xmlDoc.SelectSingleNode("root")

        ' A missing section is just skipped. A file holding only rec_list loads the devices and
        ' leaves the command grid empty.
        pNodetmp_03 = getChildNodeByName(pNodetmp_01, "rec_list", -1)
        If Not pNodetmp_03 Is Nothing Then

            For Each pNodetmp_02 In pNodetmp_03.ChildNodes

                ' The name is passed as an empty string because it is never saved. The numbers 0,
                ' 1 and 2 are the positions of Addr_, Status_ and Type_ in the saved record.
                addDevice(getChildNodeTextByName(pNodetmp_02, "Addr_", 0), "", getChildNodeTextByName(pNodetmp_02, "Status_", 1),
                        getChildNodeTextByName(pNodetmp_02, "Type_", 2), True)

            Next

        End If

        ' The count is refreshed after all device rows are added and before commands are read.
        refreshDeviceCount()

        pNodetmp_03 = getChildNodeByName(pNodetmp_01, "rec_command_list", -1)
        If Not pNodetmp_03 Is Nothing Then

            For Each pNodetmp_02 In pNodetmp_03.ChildNodes

                ' Each number is the field's position in the alphabetical order written by
                ' saveXmlData_DeviceList, for example Type_ 7 and Value_ 8.
                AddCommand(getChildNodeTextByName(pNodetmp_02, "Type_", 7), getChildNodeTextByName(pNodetmp_02, "Addr_", 0),
                           getChildNodeTextByName(pNodetmp_02, "Value_", 8), getChildNodeTextByName(pNodetmp_02, "Commnad_", 4),
                           getChildNodeTextByName(pNodetmp_02, "Delay_", 5), getChildNodeTextByName(pNodetmp_02, "cmd_index", 3),
                           getChildNodeTextByName(pNodetmp_02, "addr_in", 1), getChildNodeTextByName(pNodetmp_02, "cmd_in", 2), True)

            Next

        End If
ErrHand:

        xmlDoc = Nothing
        Me.Cursor = Cursors.Default

        If Err.Number <> 0 Then gMsgErr(Err.Description, "Message")

    End Sub

    Private Sub btnClipboard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClipboard.Click

        Dim mstr_ As String = ""

        Dim i_ As Long

        ' Each row is prefixed with vbCrLf, so two rows "A" and "B" give vbCrLf & "A" & vbCrLf &
        ' "B". Only a grid with no rows leaves the string empty; rows with empty content still
        ' produce line breaks.
        For i_ = 1 To dgMonitor.Rows.Count
            mstr_ = mstr_ & vbCrLf & dgMonitor.Rows(i_ - 1).Cells(eMonitorCol.Content_).Value
        Next

        If mstr_ = "" Then
            gMsgErr("The content is empty and the clip is invalid.", "Message")
            Exit Sub
        End If

        Clipboard.Clear()
        Clipboard.SetText(mstr_)
        gMsgOK("The data has been added to the clipboard--" & dgMonitor.Rows.Count, "Message")

    End Sub

    Private Sub btnDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDown.Click
        Dim i_ As Integer
        Dim NextIndex_ As Integer

        ' Only the first selected row is moved; any other selected rows are ignored.
        i_ = getSeletedRowIndex(dgCommand)

        If i_ = -1 Then
            gMsgErr("Please select the command record .", "Message")
            Exit Sub
        End If

        NextIndex_ = i_ + 1
        ' The last row cannot move down, and nothing is reported.
        If NextIndex_ >= dgCommand.Rows.Count Then Exit Sub

        ' Values are copied column by column and swapped with SetValues, so the row objects stay
        ' in place and only their contents trade places.
        Dim mval1(dgCommand.ColumnCount - 1) As Object
        Dim mval2(dgCommand.ColumnCount - 1) As Object
        Dim ii As Integer

        For ii = 0 To dgCommand.ColumnCount - 1
            mval1(ii) = dgCommand.Rows(i_).Cells(ii).Value
            mval2(ii) = dgCommand.Rows(NextIndex_).Cells(ii).Value
        Next

        dgCommand.Rows(i_).SetValues(mval2)
        dgCommand.Rows(NextIndex_).SetValues(mval1)

        ' Selection follows the moved record, so repeated clicks keep moving the same record.
        dgCommand.Rows(i_).Selected = False
        dgCommand.Rows(NextIndex_).Selected = True

        ' Called with column 0, which is ID_ in eCmdCol.
        gRefreshDataGridIndex(dgCommand, 0)

    End Sub
    ''' <summary>
    ''' 获取选中行的Index
    ''' </summary>
    ''' <param name="mdg"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function getSeletedRowIndex(ByRef mdg As DataGridView) As Long
        Dim ii As Long
        Dim mrowCount As Long

        ' Scans from the top and returns the first selected index. It returns -1 when nothing is
        ' selected or the grid is empty, because the loop from 0 to -1 does not run.
        mrowCount = mdg.Rows.Count - 1

        For ii = 0 To mrowCount
            If mdg.Rows(ii).Selected Then
                Return ii
            End If
        Next

        Return -1

    End Function

    Private Sub btnUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUp.Click
        Dim i_ As Integer
        Dim NextIndex_ As Integer

        i_ = getSeletedRowIndex(dgCommand)

        If i_ = -1 Then
            gMsgErr("Please select the command record .", "Message")
            Exit Sub
        End If

        NextIndex_ = i_ - 1
        ' The first row cannot move up, and nothing is reported.
        If NextIndex_ < 0 Then Exit Sub

        Dim mval1(dgCommand.ColumnCount - 1) As Object
        Dim mval2(dgCommand.ColumnCount - 1) As Object
        Dim ii As Integer

        For ii = 0 To dgCommand.ColumnCount - 1
            mval1(ii) = dgCommand.Rows(i_).Cells(ii).Value
            mval2(ii) = dgCommand.Rows(NextIndex_).Cells(ii).Value
        Next

        dgCommand.Rows(i_).SetValues(mval2)
        dgCommand.Rows(NextIndex_).SetValues(mval1)

        dgCommand.Rows(i_).Selected = False
        dgCommand.Rows(NextIndex_).Selected = True

        '更新DataGridViewr的数值
        gRefreshDataGridIndex(dgCommand, 0)

    End Sub

    Private Sub TimerShowMonitor_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerShowMonitor.Tick
        ' Records are displayed before removeUsbDataRec runs, so a record can be shown and purged
        ' within the same tick.
        tickMS()
        ShowMonitorUsbDataRec()
        removeUsbDataRec()

    End Sub

    Private Sub removeUsbDataRec()
        Dim ii As Integer
        Dim iCount As Integer
        Dim mObj As usbDataRecCls

        iCount = pUsbDataRecCllt.Count

        If iCount > 0 Then

            ' The loop always inspects item 1 of the 1-based Collection, so it removes only a
            ' leading run of records that are both handled and shown. For example, flags done,
            ' done, pending, done remove the first two; the remaining passes keep seeing the
            ' pending record and leave the fourth in place.
            For ii = 1 To iCount

                mObj = CType(pUsbDataRecCllt(1), usbDataRecCls)
                If mObj.Handled_ And mObj.Showed_ Then
                    pUsbDataRecCllt.Remove(1)
                End If

            Next
        End If

    End Sub

    Private Sub TimerReadCash_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerReadCash.Tick
        readUsbDataPro()

    End Sub

    Private Sub btnShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim ii As Long
        Dim cnt_ As Long
        Dim mObj As usbDataRecCls
        Dim mstr_ As String = ""

        Dim mColumnIndex As Integer

        dgMonitor.Rows.Clear()

        cnt_ = pUsbDataRecCllt.Count

        ' Each record is inserted at row 0, so the newest ends up on top. Only bytes 1 to 3 are
        ' shown, so DataByte needs at least four elements. Hex gives uppercase digits, for example
        ' Hex(255) = "FF".
        For ii = 1 To cnt_
            mObj = CType(pUsbDataRecCllt.Item(ii), usbDataRecCls)
            mColumnIndex = mObj.DataByte.Length - 1
            If mColumnIndex > 5 Then mColumnIndex = 5
            mstr_ = gPreAddZero(Hex(mObj.DataByte(1)), 2) & " " &
                    gPreAddZero(Hex(mObj.DataByte(2)), 2) & " " &
                    gPreAddZero(Hex(mObj.DataByte(3)), 2)
            dgMonitor.Rows.Insert(0, 1)
            dgMonitor.Rows(0).Cells(eMonitorCol.Content_).Value = mstr_
        Next

        ' The buffer is emptied after display, so each record appears only once.
        pUsbDataRecCllt.Clear()


    End Sub


    ''' <summary>
    ''' A 1-based Collection of usbDataRecCls records, shared by btnShow_Click and the monitor
    ''' timer.
    ''' </summary>
    Private pUsbDataRecCllt As New Collection


    Private pStart As Boolean = False

    Private pOldBit() As Byte = {&HAA, 0, 0, 0}
    Private pSendCountRepeat As Byte = 0

    Private pSendRepeatTotl As Integer = 0


    Private Sub dgDevice_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgDevice.CellContentClick

    End Sub

    Private Sub btnUpdateDeviceAddr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdateDeviceAddr.Click
        ' CurrentRow is Nothing when the grid has no current cell, for example when it is empty.
        If dgDevice.CurrentRow Is Nothing Then
            gMsgErr("Please select the record in the device list box on the left", "Message")
            Exit Sub
        End If
        changeShortAddr()
    End Sub

    Private Sub btnTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTest.Click
        TestShowData()
    End Sub

    Private Sub btnGetCount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetCount.Click
        OtherCommandExe(225)
    End Sub
End Class
