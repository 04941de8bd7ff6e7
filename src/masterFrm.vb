<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class masterFrm
    Inherits System.Windows.Forms.Form

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents TraPowerOnDimValue As System.Windows.Forms.TrackBar
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents TimTwinkle As System.Windows.Forms.Timer
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents btnAllAddr As System.Windows.Forms.Button
    Friend WithEvents dgCommand As System.Windows.Forms.DataGridView
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents ChkCycle As System.Windows.Forms.CheckBox
    Friend WithEvents btnRun As System.Windows.Forms.Button
    Friend WithEvents btnClearCMD As System.Windows.Forms.Button
    Friend WithEvents btnDelCMD As System.Windows.Forms.Button
    Friend WithEvents btnEditCMD As System.Windows.Forms.Button
    Friend WithEvents btnAddCMD As System.Windows.Forms.Button
    Friend WithEvents sfdDevice As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ofdDevice As System.Windows.Forms.OpenFileDialog
    Friend WithEvents id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmd_index As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents addr_in As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmd_in As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents btnDown As System.Windows.Forms.Button
    Friend WithEvents btnUp As System.Windows.Forms.Button
    Friend WithEvents TimerShowMonitor As System.Windows.Forms.Timer
    Friend WithEvents TimerReadCash As System.Windows.Forms.Timer
    Friend WithEvents tpMonitor As System.Windows.Forms.TabPage
    Friend WithEvents dgMonitor As System.Windows.Forms.DataGridView
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents lblCount As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents btnClipboard As System.Windows.Forms.Button
    Friend WithEvents btnClear2 As System.Windows.Forms.Button
    Friend WithEvents btnBegin As System.Windows.Forms.Button
    Friend WithEvents lblRepeatCount As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents index_ As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Addr As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnTest As System.Windows.Forms.Button
    Friend WithEvents btnGetCount As System.Windows.Forms.Button
    Friend WithEvents lblBufCount As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label

    ''' <summary>
    ''' Declared Integer and not set in any of the code shown here.
    ''' </summary>
    Dim pMS As Integer

    ''' <summary>
    ''' Status shared across this window: SetStartAddr writes AssignAddressType and AssignAddr into
    ''' it, and the upgrade menu handler clears readUsbData before opening the upgrade window.
    ''' </summary>
    Dim CurStu As myStatus
    Dim pStrByte() As String

    Dim pStrDaLiByte() As String
    ''' <summary>
    ''' Held as a Byte, so it can only take values from 0 to 255; ScanDeviceAddrPro resets it to 0
    ''' before each scan.
    ''' </summary>
    Dim pCurAddrIndex As Byte
    Dim pCurFindIndex As Byte
    ''' <summary>
    ''' Byte like the two indexes above it, so it also holds only 0 to 255.
    ''' </summary>
    Dim pCurRowIndex As Byte
    '有控制按钮要发送数据的总数
    Dim pSendCount As Integer   '发送总数
    '接收数据总数
    Dim pReceiveCountAA As Integer '只发送0，返回AA总数
    Dim pReceiveCountBB As Integer 'BB总数
    Dim pCurSearchAddr1 As Integer
    Dim pCurSearchAddr2 As Integer
    Dim pCurSearchAddr3 As Integer
    ''' <summary>
    ''' SetStartAddr sets this from a Byte argument, so the value it is given always lies between 0
    ''' and 255.
    ''' </summary>
    Dim pProgramAddr As Integer
    Dim pAssignCount As Byte
    ''' <summary>
    ''' A Visual Basic Collection, whose items are numbered from 1 rather than 0.
    ''' </summary>
    Dim pRecCllt As Collection  '接受到的数据集合
    Dim pStrTime As String '字符串所代表的时间长度，
    Dim pCountPacket As Long '要发送的命令的个数

    ''' <summary>
    ''' Declared without a type, so the constant 50 is an Integer.
    ''' </summary>
    Const cst_SendSize = 50
    Const cst_CmdRepeatCount = 2    '重复命令的次数

    Private Sub masterFrm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The CRC tables must exist before TimContent sends the first command.
        CreateByteAry()
        ' Fills both unicast lists with 64 entries, 0 to 63, and both group lists with only the
        ' first 16, 0 to 15, because of the i < 16 test.
        For i As Integer = 0 To 63
            cboUniAddr.Items.Add(i)
            cboUnicastAddrScene.Items.Add(i)
            If i < 16 Then
                cboGrpNo.Items.Add(i)
                cboGroupScene.Items.Add(i)
            End If
        Next
        ' Called only after the address and group lists are filled.
        refreshStatus(False)
    End Sub

    Private Sub masterFrm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Stops all eight timers so that none of them raises another Tick once the window starts
        ' closing.
        stopTimers()
    End Sub

    ''' <summary>
    ''' Stops every timer that polls the gateway or runs a sequence.
    ''' </summary>
    Private Sub stopTimers()
        ' Each timer is only disabled, not disposed, so it can be restarted later; the upgrade
        ' handler turns only three of them back on.
        TimContent.Enabled = False
        TimerRead.Enabled = False
        TimerReadCash.Enabled = False
        TimerShowMonitor.Enabled = False
        TimerOver.Enabled = False
        TimOverDaLi.Enabled = False
        Timer1.Enabled = False
        TimTwinkle.Enabled = False
    End Sub

    Private Sub tbSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbSave.Click, SaveToolStripMenuItem.Click
        sfdDevice.Filter = "XML Files(*.xml)|*.xml"
        sfdDevice.FilterIndex = 1
        ' The application folder is used as the start folder only when nothing has been saved yet;
        ' otherwise the earlier path is passed in through FileName.
        If pFileDevice = "" Then sfdDevice.InitialDirectory = Application.StartupPath
        sfdDevice.Title = "Save file"
        sfdDevice.FileName = pFileDevice
        If sfdDevice.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The stored path changes, and the list is written, only when the user confirms with
            ' OK; cancelling keeps the earlier path and writes nothing.
            pFileDevice = sfdDevice.FileName
            saveXmlData_DeviceList(pFileDevice)
        End If
    End Sub

    Private Sub tbQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbQuit.Click, QuitToolStripMenuItem.Click
        ' Closing the window raises FormClosing, which stops the timers through stopTimers.
        Me.Close()
    End Sub

    ''' <summary>
    ''' The upgrade window reads the same gateway, so this window stops reading while it is open and
    ''' then looks for the gateway again as at start.
    ''' </summary>
    Private Sub UpdateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdateToolStripMenuItem.Click
        stopTimers()
        ' Cleared after the timers stop and before the dialog opens, so this window is no longer
        ' reading while the upgrade window uses the gateway.
        CurStu.readUsbData = False
        ' ShowDialog is modal, so the status refresh and the timer restarts below run only after
        ' the upgrade window closes.
        upgradeFrm.ShowDialog()
        refreshStatus(False)
        ' Only TimerShowMonitor, Timer1 and TimContent are restarted; TimerRead, TimerReadCash,
        ' TimerOver, TimOverDaLi and TimTwinkle stay off.
        TimerShowMonitor.Enabled = True
        Timer1.Enabled = True
        TimContent.Enabled = True
    End Sub

    ''' <summary>
    ''' Where an assignment starts: the first short address to program, the assignment type, and the
    ''' INITIALISE argument (255: devices with no short address; 0: all; address*2+1: that device).
    ''' </summary>
    Public Sub SetStartAddr(ByVal mStartAddr As Byte, ByVal mAssignType As eAssignType, ByVal mInitAddr As Byte)
        ' These values are only stored here; the code that runs the assignment reads them later.
        ' For example, to program device 5 alone, the caller passes 5 * 2 + 1 = 11 as mInitAddr.
        pProgramAddr = mStartAddr
        CurStu.AssignAddressType = mAssignType
        CurStu.AssignAddr = mInitAddr
    End Sub

    ''' <summary>
    ''' Gets the window ready for a new address scan and then calls scanDeviceAddr to start it.
    ''' </summary>
    Private Sub ScanDeviceAddrPro()
        ' Clears the device grid first, so only devices found in this scan are listed.
        dgDevice.Rows.Clear()
        ' Both scan counters go back to 0, so the scan starts from the beginning even if an
        ' earlier scan stopped partway through.
        pCurAddrIndex = 0
        pCurFindIndex = 0
        TSPB1.Minimum = 0
        ' The progress bar runs from 0 to cst_ScanMax and is shown at 0 before the scan begins.
        TSPB1.Maximum = cst_ScanMax
        TSPB1.Value = 0
        TSPB1.Visible = True
        ' The wait cursor is set before scanDeviceAddr is called, and this method does not set it
        ' back.
        Cursor = Cursors.WaitCursor
        scanDeviceAddr()
    End Sub
End Class
