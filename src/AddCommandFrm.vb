''' <summary>
''' Dialog for adding or editing one lighting command, which it passes to masterFrm.AddCommand.
''' Init_ fills the address, group and command lists and sets pFlag to True (add mode). showData
''' calls Init_, then sets pFlag to False (edit mode) and loads an existing row into the controls.
''' btnOK_Click validates the target, brightness and delay, turns them into a target byte and
''' command byte, and hands them over. In add mode the form stays open so more commands can be
''' added; in edit mode it closes after one submit.
''' </summary>
Public Class AddCommandFrm
    Dim pFlag As Boolean

    Private Sub AddCommandFrm_FormClosed( _
        ByVal sender As System.Object, _
        ByVal e As System.Windows.Forms.FormClosedEventArgs) _
        Handles Me.FormClosed
        ' The form is disposed when it closes, so a caller needs a new instance for each time it
        ' shows the dialog.
        Me.Dispose()
    End Sub

    Private Sub AddCommandFrm_Load( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) _
        Handles MyBase.Load

    End Sub
    ''' <summary>
    ''' Lists are filled before SelectedIndex is set, because setting an index on an empty list
    ''' would throw. The unicast list holds 0-63 and the group list holds 0-15.
    ''' </summary>
    Public Sub Init_()
        pFlag = True
        Me.cboUnicastAddr.Items.Clear()
        Me.cboGroup.Items.Clear()
        For i As Integer = 0 To 63
            Me.cboUnicastAddr.Items.Add(i)
            If i < 16 Then
                Me.cboGroup.Items.Add(i)
            End If
        Next
        Me.cboUnicastAddr.SelectedIndex = 0
        If Me.rdbUnicast.Checked Then
            Me.cboUnicastAddr.Enabled = True
        ElseIf Me.rdbMultcast.Checked Then
            Me.cboGroup.Enabled = True
        End If
        Me.cboGroup.SelectedIndex = 0
        ' Calling loadcmd last selects index 0. That raises cboCmd_SelectedIndexChanged, which
        ' enables the brightness box.
        Call Me.loadcmd()
    End Sub

    Private Sub rdbUnicast_CheckedChanged( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) _
        Handles rdbUnicast.CheckedChanged
        If Me.rdbUnicast.Checked Then
            Me.cboGroup.Enabled = False
            Me.cboUnicastAddr.Enabled = True
        End If
    End Sub

    Private Sub rdbMultcast_CheckedChanged( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) _
        Handles rdbMultcast.CheckedChanged
        If Me.rdbMultcast.Checked Then
            Me.cboGroup.Enabled = True
            Me.cboUnicastAddr.Enabled = False
        End If
    End Sub

    Private Sub radBroadcast_CheckedChanged( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) _
        Handles radBroadcast.CheckedChanged
        If Me.radBroadcast.Enabled Then
            Me.cboGroup.Enabled = False
            Me.cboUnicastAddr.Enabled = False
        End If
    End Sub

    Private Sub loadcmd()
        Me.cboCmd.Items.Clear()
        ' The trailing numbers are 1-based positions. The SelectedIndex values are one lower, so
        ' brightness control is 0 and the scenes are 8-23, matching getCmd.
        Me.cboCmd.Items.Add("Brightness control") '1
        Me.cboCmd.Items.Add("Off") '2
        Me.cboCmd.Items.Add("Down") '3
        Me.cboCmd.Items.Add("Up") '4
        Me.cboCmd.Items.Add("Max") '5
        Me.cboCmd.Items.Add("Min") '6
        Me.cboCmd.Items.Add("Step down") '7
        Me.cboCmd.Items.Add("Step up") '8
        For i As Byte = 0 To 15
            Me.cboCmd.Items.Add("Go to scene " & i) '9-24
        Next
        Me.cboCmd.SelectedIndex = 0
    End Sub

    Private Sub btnCancel_Click( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) _
        Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub cboCmd_SelectedIndexChanged( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) _
        Handles cboCmd.SelectedIndexChanged
        If Me.cboCmd.SelectedIndex = 0 Then
            Me.txtBrightness.Enabled = True
        Else : Me.txtBrightness.Enabled = False
        End If
    End Sub

    Private Sub btnOK_Click( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) _
        Handles btnOK.Click
        Dim mAddr As Byte
        Dim mAddr_in As Byte
        Dim mStrType As String = Nothing
        If Me.rdbUnicast.Checked Then
            If Me.cboUnicastAddr.SelectedIndex = -1 Then
                gMsgErr("Select the 'Unicast(Addr)' please!", "Message")
                Exit Sub
            ElseIf Not IsNumeric(Me.cboUnicastAddr.Text) Then
                gMsgErr("Invalid Unicase(Addr)", "Message")
                Exit Sub
            ElseIf CInt(Me.cboUnicastAddr.Text) > 63 Or CInt(Me.cboUnicastAddr.Text) < 0 Then
                gMsgErr("Invalid Unicase(Addr)[0-63]", "Message")
                Exit Sub
            Else
                mAddr = CByte(Me.cboUnicastAddr.Text)
                mAddr_in = mAddr
                mStrType = "Unicast"
            End If
        ElseIf Me.radBroadcast.Checked Then
            mAddr = 255
            mStrType = "Broadcast"
            mAddr_in = mAddr
        ElseIf Me.rdbMultcast.Checked Then
            If Me.cboGroup.SelectedIndex = -1 Then
                gMsgErr("Select the 'Multcast(Group No.)' please!", "Message")
                Exit Sub
            ElseIf Not IsNumeric(Me.cboGroup.Text) Then
                gMsgErr("Invalid Multcast(Group No.)[0-15]", "Message")
                Exit Sub
            ElseIf CInt(Me.cboGroup.Text) > 15 Or CInt(Me.cboGroup.Text) < 0 Then
                gMsgErr("Invalid Multcast(Group No.)[0-15]", "Message")
                Exit Sub
            Else
                ' Group g becomes 128 + 2g + 1. For example, group 3 gives 135 and group 15 gives
                ' 159. mAddr_in keeps the plain group number for display.
                mAddr = CByte(128 + CByte(Me.cboGroup.Text) * 2 + 1)
                mStrType = "GroupNo."
                mAddr_in = CByte(Me.cboGroup.Text)
            End If
        End If
        ' A blank field is written back as "0", so the brightness check passes even when the
        ' command does not use brightness.
        If Me.txtBrightness.Text = "" Then Me.txtBrightness.Text = "0"
        If Not IsNumeric(Me.txtBrightness.Text) Then
            gMsgErr("Invalid 'Brightness'.", "Message")
            Exit Sub
        ElseIf CLng(Me.txtBrightness.Text) > 100 Or CLng(Me.txtBrightness.Text) < 0 Then
            gMsgErr("Invalid 'Brightness'[0-100]", "Message")
            Exit Sub
        End If
        If Me.txtDelay.Text = "" Then Me.txtDelay.Text = "0"
        ' TryParse rejects text that is not a whole number, so a value such as "1.5" fails here
        ' before CLng runs.
        If Not Long.TryParse(Me.txtDelay.Text, 0) OrElse CLng(Me.txtDelay.Text) < 0 Then
            gMsgErr("Invalid 'Delay(ms)'.", "Message")
            Exit Sub
        End If
        Dim mCmd As Byte
        Dim mValue As String
        If Me.cboCmd.SelectedIndex = 0 Then
            ' Converts a percentage to a 0-254 value. For example, 50 gives 127, and 33 gives
            ' 83.82, which rounds to 84.
            mValue = CByte(CByte(Me.txtBrightness.Text) / 100 * 254)
            mCmd = Me.cboCmd.SelectedIndex
        Else
            mValue = "-"
            ' Every command other than brightness control sends "-" as its value and takes its
            ' command byte from getCmd.
            mCmd = getCmd(Me.cboCmd.SelectedIndex)
        End If
        masterFrm.AddCommand(mStrType, mAddr_in, mValue, Me.cboCmd.Text, CLng(Me.txtDelay.Text), Me.cboCmd.SelectedIndex, mAddr, mCmd, pFlag)
        ' pFlag is False only after showData, so only the edit dialog closes here.
        If Not pFlag Then Me.Close()
    End Sub
    ''' <summary>
    ''' Maps a list index to a command byte. All sixteen scene entries share &amp;H10, and the scene
    ''' number is carried by the index passed alongside it. Index 0 falls to Case Else and returns
    ''' 0, although btnOK_Click sets that byte itself.
    ''' </summary>
    Private Function getCmd(ByVal mCmd_index As Integer) As Byte
        If mCmd_index >= 8 And mCmd_index <= 23 Then
            Return &H10 '设置场景
        Else
            Select Case mCmd_index
                Case 1 : Return &H0  '关闭场景
                Case 2 : Return &H2 '场景 下降
                Case 3 : Return &H1 '场景 上升
                Case 4 : Return &H5 '场景 最大
                Case 5 : Return &H6 '场景 最小
                Case 6 : Return &H4 '场景 步进下降
                Case 7 : Return &H3 '场景 步进上升
                Case Else : Return CByte(mCmd_index Mod 256)
            End Select
        End If
    End Function
    Public Sub showData(ByVal mType As String, ByVal mDelay As Long, ByVal mCmd_index As Integer, ByVal mAddr_in As Byte, ByVal mValue As String)
        Call Me.Init_()
        ' This must come after Init_, because Init_ sets pFlag back to True.
        pFlag = False
        Me.Text = "Edit command"
        Me.txtDelay.Text = mDelay
        ' Setting the index raises cboCmd_SelectedIndexChanged, which enables or disables the
        ' brightness box to suit the command.
        Me.cboCmd.SelectedIndex = mCmd_index
        If mValue = "-" Then '路由指令 
            Me.txtBrightness.Text = ""
        Else
            ' Reverses the percent scaling. For example, a stored 84 gives 84 / 254 * 100 = 33.07,
            ' which rounds to 33.
            Me.txtBrightness.Text = CByte(CDbl(mValue) / 254 * 100)
        End If
        ' Matches the type strings btnOK_Click produces. Any other value, including "Broadcast",
        ' selects broadcast.
        Select Case mType.ToLower
            Case "unicast"
                ' Checking a radio button raises its CheckedChanged handler, which enables the
                ' matching address list.
                Me.rdbUnicast.Checked = True
                Me.cboUnicastAddr.Text = mAddr_in
            Case "groupno."
                Me.rdbMultcast.Checked = True
                Me.cboGroup.Text = mAddr_in
            Case Else
                Me.radBroadcast.Checked = True
        End Select
    End Sub
End Class
