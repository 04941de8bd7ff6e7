<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class upgradeFrm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(upgradeFrm))
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmdLookUp = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lblFileByteCount = New System.Windows.Forms.Label()
        Me.lblFileSize = New System.Windows.Forms.Label()
        Me.lblFilePath = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdSelFile = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.PB = New System.Windows.Forms.ProgressBar()
        Me.lblProgress = New System.Windows.Forms.Label()
        Me.chkSplit = New System.Windows.Forms.CheckBox()
        Me.txtFZ = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtAddrEnd = New System.Windows.Forms.TextBox()
        Me.txtAddrStart = New System.Windows.Forms.TextBox()
        Me.lblSendCount = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmdUpdate = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtRecv = New System.Windows.Forms.TextBox()
        Me.TimerOver = New System.Windows.Forms.Timer(Me.components)
        Me.TimerRead = New System.Windows.Forms.Timer(Me.components)
        Me.CommonDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "OFF")
        Me.ImageList1.Images.SetKeyName(1, "ON")
        Me.ImageList1.Images.SetKeyName(2, "writer01.ico")
        Me.ImageList1.Images.SetKeyName(3, "复件 FINDER.ICO")
        Me.ImageList1.Images.SetKeyName(4, "复件 VOLUME01.ICO")
        Me.ImageList1.Images.SetKeyName(5, "复制.ico")
        Me.ImageList1.Images.SetKeyName(6, "粘贴.ico")
        Me.ImageList1.Images.SetKeyName(7, "EXPLORER.ICO")
        Me.ImageList1.Images.SetKeyName(8, "DISK06.ICO")
        Me.ImageList1.Images.SetKeyName(9, "ARW02DN.ICO")
        Me.ImageList1.Images.SetKeyName(10, "ARW02UP.ICO")
        Me.ImageList1.Images.SetKeyName(11, "BINOCULR.ICO")
        Me.ImageList1.Images.SetKeyName(12, "CHECKMRK.ICO")
        Me.ImageList1.Images.SetKeyName(13, "CLSDFOLD.ICO")
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmdLookUp)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(648, 84)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Step 1:Connect the Device"
        '
        'cmdLookUp
        '
        Me.cmdLookUp.Font = New System.Drawing.Font("Arial", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdLookUp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdLookUp.ImageIndex = 0
        Me.cmdLookUp.ImageList = Me.ImageList1
        Me.cmdLookUp.Location = New System.Drawing.Point(256, 24)
        Me.cmdLookUp.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdLookUp.Name = "cmdLookUp"
        Me.cmdLookUp.Size = New System.Drawing.Size(142, 38)
        Me.cmdLookUp.TabIndex = 0
        Me.cmdLookUp.Text = "ON/OFF"
        Me.cmdLookUp.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lblFileByteCount)
        Me.GroupBox2.Controls.Add(Me.lblFileSize)
        Me.GroupBox2.Controls.Add(Me.lblFilePath)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.cmdSelFile)
        Me.GroupBox2.Location = New System.Drawing.Point(13, 104)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(647, 117)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Step 2:Selete File"
        '
        'lblFileByteCount
        '
        Me.lblFileByteCount.AutoSize = True
        Me.lblFileByteCount.Font = New System.Drawing.Font("Arial", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFileByteCount.Location = New System.Drawing.Point(92, 85)
        Me.lblFileByteCount.Name = "lblFileByteCount"
        Me.lblFileByteCount.Size = New System.Drawing.Size(16, 16)
        Me.lblFileByteCount.TabIndex = 7
        Me.lblFileByteCount.Text = "0"
        '
        'lblFileSize
        '
        Me.lblFileSize.AutoSize = True
        Me.lblFileSize.Font = New System.Drawing.Font("Arial", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFileSize.Location = New System.Drawing.Point(92, 57)
        Me.lblFileSize.Name = "lblFileSize"
        Me.lblFileSize.Size = New System.Drawing.Size(16, 16)
        Me.lblFileSize.TabIndex = 6
        Me.lblFileSize.Text = "0"
        '
        'lblFilePath
        '
        Me.lblFilePath.AutoSize = True
        Me.lblFilePath.Font = New System.Drawing.Font("Arial", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFilePath.Location = New System.Drawing.Point(92, 26)
        Me.lblFilePath.Name = "lblFilePath"
        Me.lblFilePath.Size = New System.Drawing.Size(197, 16)
        Me.lblFilePath.TabIndex = 5
        Me.lblFilePath.Text = "<Please select the bin file>"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(11, 85)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(73, 16)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "File bytes:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(11, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 16)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "File size   :"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "File path  :"
        '
        'cmdSelFile
        '
        Me.cmdSelFile.Enabled = False
        Me.cmdSelFile.Font = New System.Drawing.Font("Arial", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSelFile.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdSelFile.ImageIndex = 7
        Me.cmdSelFile.ImageList = Me.ImageList1
        Me.cmdSelFile.Location = New System.Drawing.Point(255, 60)
        Me.cmdSelFile.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdSelFile.Name = "cmdSelFile"
        Me.cmdSelFile.Size = New System.Drawing.Size(142, 40)
        Me.cmdSelFile.TabIndex = 1
        Me.cmdSelFile.Text = "Browse..."
        Me.cmdSelFile.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.PB)
        Me.GroupBox3.Controls.Add(Me.lblProgress)
        Me.GroupBox3.Controls.Add(Me.chkSplit)
        Me.GroupBox3.Controls.Add(Me.txtFZ)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.txtAddrEnd)
        Me.GroupBox3.Controls.Add(Me.txtAddrStart)
        Me.GroupBox3.Controls.Add(Me.lblSendCount)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.cmdUpdate)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 230)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(648, 118)
        Me.GroupBox3.TabIndex = 5
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Step 3:Begin The Upgrade"
        '
        'PB
        '
        Me.PB.Location = New System.Drawing.Point(132, 28)
        Me.PB.Name = "PB"
        Me.PB.Size = New System.Drawing.Size(506, 15)
        Me.PB.TabIndex = 3
        Me.PB.Value = 30
        '
        'lblProgress
        '
        Me.lblProgress.AutoSize = True
        Me.lblProgress.Location = New System.Drawing.Point(147, 28)
        Me.lblProgress.Name = "lblProgress"
        Me.lblProgress.Size = New System.Drawing.Size(118, 16)
        Me.lblProgress.TabIndex = 16
        Me.lblProgress.Text = "Update Progress:"
        Me.lblProgress.Visible = False
        '
        'chkSplit
        '
        Me.chkSplit.AutoSize = True
        Me.chkSplit.Location = New System.Drawing.Point(255, 118)
        Me.chkSplit.Name = "chkSplit"
        Me.chkSplit.Size = New System.Drawing.Size(54, 16)
        Me.chkSplit.TabIndex = 15
        Me.chkSplit.Text = "split"
        Me.chkSplit.UseVisualStyleBackColor = True
        Me.chkSplit.Visible = False
        '
        'txtFZ
        '
        Me.txtFZ.Location = New System.Drawing.Point(572, 70)
        Me.txtFZ.Name = "txtFZ"
        Me.txtFZ.Size = New System.Drawing.Size(65, 24)
        Me.txtFZ.TabIndex = 12
        Me.txtFZ.Text = "460"
        Me.txtFZ.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtFZ.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(451, 75)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(122, 16)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "File Max Size(KB):"
        Me.Label9.Visible = False
        '
        'txtAddrEnd
        '
        Me.txtAddrEnd.Enabled = False
        Me.txtAddrEnd.Location = New System.Drawing.Point(151, 115)
        Me.txtAddrEnd.Name = "txtAddrEnd"
        Me.txtAddrEnd.Size = New System.Drawing.Size(87, 24)
        Me.txtAddrEnd.TabIndex = 10
        Me.txtAddrEnd.Text = "807F800"
        Me.txtAddrEnd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtAddrEnd.Visible = False
        '
        'txtAddrStart
        '
        Me.txtAddrStart.Location = New System.Drawing.Point(150, 72)
        Me.txtAddrStart.Name = "txtAddrStart"
        Me.txtAddrStart.Size = New System.Drawing.Size(88, 24)
        Me.txtAddrStart.TabIndex = 9
        Me.txtAddrStart.Text = "8006000"
        Me.txtAddrStart.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblSendCount
        '
        Me.lblSendCount.AutoSize = True
        Me.lblSendCount.Font = New System.Drawing.Font("Arial", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSendCount.Location = New System.Drawing.Point(102, 51)
        Me.lblSendCount.Name = "lblSendCount"
        Me.lblSendCount.Size = New System.Drawing.Size(16, 16)
        Me.lblSendCount.TabIndex = 8
        Me.lblSendCount.Text = "0"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 120)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(136, 16)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "Application address:"
        Me.Label7.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 77)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(136, 16)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Application address:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 51)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(84, 16)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Send count:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 28)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(118, 16)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Update Progress:"
        '
        'cmdUpdate
        '
        Me.cmdUpdate.Enabled = False
        Me.cmdUpdate.Font = New System.Drawing.Font("Arial", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdUpdate.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdUpdate.ImageIndex = 10
        Me.cmdUpdate.ImageList = Me.ImageList1
        Me.cmdUpdate.Location = New System.Drawing.Point(256, 62)
        Me.cmdUpdate.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdUpdate.Name = "cmdUpdate"
        Me.cmdUpdate.Size = New System.Drawing.Size(142, 40)
        Me.cmdUpdate.TabIndex = 2
        Me.cmdUpdate.Text = "Update"
        Me.cmdUpdate.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(45, 91)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(64, 15)
        Me.Label10.TabIndex = 13
        Me.Label10.Text = "Start (Hex)"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(43, 133)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(61, 15)
        Me.Label11.TabIndex = 14
        Me.Label11.Text = "End (Hex)"
        Me.Label11.Visible = False
        '
        'txtRecv
        '
        Me.txtRecv.Location = New System.Drawing.Point(12, 354)
        Me.txtRecv.Multiline = True
        Me.txtRecv.Name = "txtRecv"
        Me.txtRecv.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtRecv.Size = New System.Drawing.Size(647, 95)
        Me.txtRecv.TabIndex = 6
        '
        'TimerOver
        '
        Me.TimerOver.Interval = 2000
        '
        'TimerRead
        '
        Me.TimerRead.Interval = 3
        '
        'upgradeFrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(672, 459)
        Me.Controls.Add(Me.txtRecv)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.Name = "upgradeFrm"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Upgrade"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdLookUp As System.Windows.Forms.Button
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents cmdSelFile As System.Windows.Forms.Button
    Friend WithEvents cmdUpdate As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents lblFileByteCount As System.Windows.Forms.Label
    Friend WithEvents lblFileSize As System.Windows.Forms.Label
    Friend WithEvents lblFilePath As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtFZ As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtAddrEnd As System.Windows.Forms.TextBox
    Friend WithEvents txtAddrStart As System.Windows.Forms.TextBox
    Friend WithEvents lblSendCount As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents PB As System.Windows.Forms.ProgressBar
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents chkSplit As System.Windows.Forms.CheckBox
    Friend WithEvents txtRecv As System.Windows.Forms.TextBox
    Friend WithEvents TimerOver As System.Windows.Forms.Timer
    Friend WithEvents TimerRead As System.Windows.Forms.Timer
    Friend WithEvents lblProgress As System.Windows.Forms.Label
    Friend WithEvents CommonDialog1 As System.Windows.Forms.OpenFileDialog
End Class
