''' <summary>
''' Lets the user assign bus addresses in one of three modes: addressless devices from a chosen
''' start address, all devices, or one specific address, each address in the range 0 to 63. On OK
''' the chosen address is validated and confirmed, the mode controls are locked, and the work is
''' handed to masterFrm: SetStartAddr first, then scanDeviceBeforeAssign or
''' AssignAddressBeforeDelAllAddrPro. A disabled btnOK marks an assignment in progress, so closing
''' the form then asks for confirmation and calls masterFrm.AssignAddressCancelPro. completePro
''' unlocks the controls and closes the form without that prompt.
''' </summary>
Public Class AssignAddressFrm

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click

        Dim mAdd As Integer

        If RadAddressless.Checked Then
            ' Text that is not a whole number becomes -1, so it fails the range check below.
            If Not Integer.TryParse(cboAddrStart.Text, mAdd) Then mAdd = -1
            If mAdd > 63 Or mAdd < 0 Then
                gMsgErr("Invalid address!", "Message")
                cboAddrStart.Focus()
                Return
            End If
        ElseIf radSpeAddr.Checked Then
            If Not Integer.TryParse(cboSpeAddr.Text, mAdd) Then mAdd = -1
            If mAdd > 63 Or mAdd < 0 Then
                gMsgErr("Invalid address!", "Message")
                cboSpeAddr.Focus()
                Return
            End If
        End If

        If MsgBox("Assign address,continue?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirm") = MsgBoxResult.No Then
            Return
        End If

        ' Disabling btnOK is the in-progress flag that FormClosing and btnCancel_Click test.
        btnOK.Enabled = False
        RadAddressless.Enabled = False
        RadAll.Enabled = False
        radSpeAddr.Enabled = False

        If RadAddressless.Checked Then
            masterFrm.SetStartAddr(CByte(CInt(cboAddrStart.Text)), eAssignType.AssignLess_, 255)
            masterFrm.scanDeviceBeforeAssign()
        ElseIf RadAll.Checked Then
            masterFrm.SetStartAddr(0, eAssignType.AllAddr_, 0)
            masterFrm.AssignAddressBeforeDelAllAddrPro()
        Else
            mAdd = CType(cboSpeAddr.Text, Integer)
            ' The third argument is derived from the address, e.g. address 5 gives 5*2+1 = 11.
            masterFrm.SetStartAddr(CByte(mAdd), eAssignType.Someone_, CByte((mAdd * 2) + 1))
            masterFrm.scanDeviceBeforeAssign()
        End If

    End Sub

    Public Sub completePro()
        btnOK.Enabled = True
        RadAddressless.Enabled = True
        RadAll.Enabled = True
        radSpeAddr.Enabled = True
        ' The controls are re-enabled before Close, so FormClosing sees btnOK enabled and closes
        ' without asking.
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        ' Both paths close; the cancel prompt for a running assignment comes from FormClosing.
        If btnOK.Enabled Then
            Me.Close()
            Return
        End If
        Me.Close()
    End Sub

    Private Sub AssignAddressFrm_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dispose()
    End Sub

    Private Sub AssignAddressFrm_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not btnOK.Enabled Then
            If MsgBox("Cancel?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirm") = MsgBoxResult.Yes Then
                masterFrm.AssignAddressCancelPro()
            Else
                ' Answering No keeps the form open and the assignment running.
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub AssignAddressFrm_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        cboAddrStart.Items.Clear()
        cboSpeAddr.Items.Clear()
        Dim i As Byte = 0
        ' Fills both lists with 0 to 63, the same range OK accepts; the loop exits when i reaches
        ' 64.
        Do While True
            cboAddrStart.Items.Add(i)
            cboSpeAddr.Items.Add(i)
            i = i + 1
            If i >= 64 Then
                Exit Do
            End If
        Loop
        cboAddrStart.SelectedIndex = 0
        cboSpeAddr.SelectedIndex = 0
    End Sub
End Class
