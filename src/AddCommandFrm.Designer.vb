<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AddCommandFrm
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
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

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AddCommandFrm))
        Me.cboGroup = New System.Windows.Forms.ComboBox
        Me.cboUnicastAddr = New System.Windows.Forms.ComboBox
        Me.radBroadcast = New System.Windows.Forms.RadioButton
        Me.rdbMultcast = New System.Windows.Forms.RadioButton
        Me.rdbUnicast = New System.Windows.Forms.RadioButton
        Me.cboCmd = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtBrightness = New System.Windows.Forms.TextBox
        Me.txtDelay = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'cboGroup
        '
        Me.cboGroup.Enabled = False
        Me.cboGroup.FormattingEnabled = True
        Me.cboGroup.Location = New System.Drawing.Point(367, 25)
        Me.cboGroup.Name = "cboGroup"
        Me.cboGroup.Size = New System.Drawing.Size(47, 20)
        Me.cboGroup.TabIndex = 115
        '
        'cboUnicastAddr
        '
        Me.cboUnicastAddr.FormattingEnabled = True
        Me.cboUnicastAddr.Location = New System.Drawing.Point(159, 25)
        Me.cboUnicastAddr.Name = "cboUnicastAddr"
        Me.cboUnicastAddr.Size = New System.Drawing.Size(47, 20)
        Me.cboUnicastAddr.TabIndex = 114
        '
        'radBroadcast
        '
        Me.radBroadcast.AutoSize = True
        Me.radBroadcast.Location = New System.Drawing.Point(440, 28)
        Me.radBroadcast.Name = "radBroadcast"
        Me.radBroadcast.Size = New System.Drawing.Size(77, 16)
        Me.radBroadcast.TabIndex = 113
        Me.radBroadcast.Text = "Broadcast"
        Me.radBroadcast.UseVisualStyleBackColor = True
        '
        'rdbMultcast
        '
        Me.rdbMultcast.AutoSize = True
        Me.rdbMultcast.Location = New System.Drawing.Point(232, 28)
        Me.rdbMultcast.Name = "rdbMultcast"
        Me.rdbMultcast.Size = New System.Drawing.Size(137, 16)
        Me.rdbMultcast.TabIndex = 112
        Me.rdbMultcast.Text = "Multcast(Group No.)"
        Me.rdbMultcast.UseVisualStyleBackColor = True
        '
        'rdbUnicast
        '
        Me.rdbUnicast.AutoSize = True
        Me.rdbUnicast.Checked = True
        Me.rdbUnicast.Location = New System.Drawing.Point(59, 27)
        Me.rdbUnicast.Name = "rdbUnicast"
        Me.rdbUnicast.Size = New System.Drawing.Size(101, 16)
        Me.rdbUnicast.TabIndex = 111
        Me.rdbUnicast.TabStop = True
        Me.rdbUnicast.Text = "Unicast(Addr)"
        Me.rdbUnicast.UseVisualStyleBackColor = True
        '
        'cboCmd
        '
        Me.cboCmd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCmd.FormattingEnabled = True
        Me.cboCmd.Location = New System.Drawing.Point(159, 66)
        Me.cboCmd.Name = "cboCmd"
        Me.cboCmd.Size = New System.Drawing.Size(350, 20)
        Me.cboCmd.TabIndex = 116
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(90, 72)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 12)
        Me.Label1.TabIndex = 117
        Me.Label1.Text = "Command"
        '
        'txtBrightness
        '
        Me.txtBrightness.Enabled = False
        Me.txtBrightness.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtBrightness.Location = New System.Drawing.Point(159, 102)
        Me.txtBrightness.MaxLength = 3
        Me.txtBrightness.Name = "txtBrightness"
        Me.txtBrightness.Size = New System.Drawing.Size(81, 21)
        Me.txtBrightness.TabIndex = 118
        '
        'txtDelay
        '
        Me.txtDelay.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtDelay.Location = New System.Drawing.Point(159, 140)
        Me.txtDelay.MaxLength = 8
        Me.txtDelay.Name = "txtDelay"
        Me.txtDelay.Size = New System.Drawing.Size(81, 21)
        Me.txtDelay.TabIndex = 119
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(90, 105)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 12)
        Me.Label2.TabIndex = 120
        Me.Label2.Text = "Brightness"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(90, 146)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(35, 12)
        Me.Label3.TabIndex = 121
        Me.Label3.Text = "Delay"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(182, 194)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(95, 30)
        Me.btnOK.TabIndex = 122
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(297, 194)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(95, 30)
        Me.btnCancel.TabIndex = 123
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label4.Location = New System.Drawing.Point(243, 107)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(14, 14)
        Me.Label4.TabIndex = 124
        Me.Label4.Text = "%"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(96, 118)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(47, 12)
        Me.Label5.TabIndex = 125
        Me.Label5.Text = "(0-100)"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(245, 145)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(71, 12)
        Me.Label6.TabIndex = 126
        Me.Label6.Text = "(unit:20ms)"
        '
        'AddCommandFrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(580, 244)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtDelay)
        Me.Controls.Add(Me.txtBrightness)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cboCmd)
        Me.Controls.Add(Me.cboGroup)
        Me.Controls.Add(Me.cboUnicastAddr)
        Me.Controls.Add(Me.radBroadcast)
        Me.Controls.Add(Me.rdbMultcast)
        Me.Controls.Add(Me.rdbUnicast)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "AddCommandFrm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Add command"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cboGroup As System.Windows.Forms.ComboBox
    Friend WithEvents cboUnicastAddr As System.Windows.Forms.ComboBox
    Friend WithEvents radBroadcast As System.Windows.Forms.RadioButton
    Friend WithEvents rdbMultcast As System.Windows.Forms.RadioButton
    Friend WithEvents rdbUnicast As System.Windows.Forms.RadioButton
    Friend WithEvents cboCmd As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtBrightness As System.Windows.Forms.TextBox
    Friend WithEvents txtDelay As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class
