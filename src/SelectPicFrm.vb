''' <summary>
''' Picks one of the lamp pictures My.Resources holds in pairs ("name-正常状态" and "name-点击状态")
''' and puts the pair on an icon and its note picture, the way picOld and picOldNote pair them.
''' </summary>
Public Class SelectPicFrm
    Inherits System.Windows.Forms.Form

    Friend WithEvents lstPic As New ListBox
    Friend WithEvents picView As New PictureBox
    Friend WithEvents cmdOK As New Button
    Friend WithEvents cmdCancel As New Button

    Private pNotePic As PictureBox
    Private pIconPic As PictureBox
    ''' <summary>
    ''' Each name is a resource base name. getLampPic appends "-" and a state to it, and a name with
    ''' no matching resource gives Nothing as the image.
    ''' </summary>
    Private Shared ReadOnly pLampNames() As String = {"卧室台灯", "卧室吊灯", "卧室壁灯", "卧室夜灯", "卧室射灯", _
        "卧室灯带", "卧室筒灯", "吊灯", "通用灯", "阅读灯"}

    Public Sub New()
        Me.Text = "Select picture"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(300, 200)
        lstPic.SetBounds(12, 12, 160, 176)
        lstPic.Items.AddRange(pLampNames)
        picView.SetBounds(190, 12, 94, 76)
        cmdOK.SetBounds(190, 136, 94, 23)
        cmdOK.Text = "OK"
        cmdCancel.SetBounds(190, 165, 94, 23)
        cmdCancel.Text = "Cancel"
        Me.AcceptButton = cmdOK
        Me.CancelButton = cmdCancel
        Me.Controls.AddRange(New Control() {lstPic, picView, cmdOK, cmdCancel})
    End Sub

    ''' <summary>
    ''' cmdOK writes into the two boxes stored here, so Init_ must run before the dialog is shown.
    ''' Setting index 0 raises SelectedIndexChanged, which fills the preview.
    ''' </summary>
    Public Sub Init_(ByVal mNotePic As PictureBox, ByVal mIconPic As PictureBox)
        pNotePic = mNotePic
        pIconPic = mIconPic
        lstPic.SelectedIndex = 0
    End Sub

    Private Function getLampPic(ByVal mState As String) As Image
        ' lstPic.Text is the selected item, so "吊灯" with state "点击状态" looks up the resource
        ' "吊灯-点击状态".
        Return CType(My.Resources.ResourceManager.GetObject(lstPic.Text & "-" & mState), Image)
    End Function

    Private Sub lstPic_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstPic.SelectedIndexChanged
        picView.Image = getLampPic("点击状态")
    End Sub

    ''' <summary>
    ''' The icon box gets the clicked-state picture and the note box the normal-state one, both for
    ''' the lamp selected when OK is pressed.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        pIconPic.Image = getLampPic("点击状态")
        pNotePic.Image = getLampPic("正常状态")
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closes without touching either target box, so both keep their previous images.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub
End Class
