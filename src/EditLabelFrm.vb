''' <summary>
''' Dialog that edits the text and font size of a label drawn into a PictureBox. Init_ must run
''' before the form is shown: it keeps the box, back colour, size and the box's Tag text, which Load
''' uses and closing restores. Each size change previews by redrawing the box; OK redraws with the
''' entered text and leaves the size in gTmpByte, while any other close redraws the kept text and
''' size.
''' </summary>
Public Class EditLabelFrm

    Dim pLabelPic As PictureBox
    Dim pBackColor As Color
    Dim pFontsize As Byte
    Dim pLabelText As String

    Public Sub Init_(ByRef mPic As PictureBox, ByVal mBackcolor As Color, ByRef fontSize As Byte)

        pLabelPic = mPic
        pBackColor = mBackcolor
        pFontsize = fontSize
        pLabelText = mPic.Tag

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click

        Dim mp As New picPrintTextCls

        If Me.txtLabel.Text = "" Then Me.txtLabel.Text = " "

        mp.Print(Me.txtLabel.Text, pLabelPic, udFontSize.Value, pBackColor, True)

        gTmpByte = udFontSize.Value


        Me.DialogResult = DialogResult.OK
        Me.Close()

    End Sub

    Private Sub EditLabelFrm_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Closed without OK: the size preview has redrawn the label, so it goes back to its text and size.
        If Me.DialogResult <> DialogResult.OK Then Call New picPrintTextCls().Print(pLabelText, pLabelPic, pFontsize, pBackColor, True)
        pLabelPic = Nothing
    End Sub

    Private Sub EditLabelFrm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.txtLabel.Text = pLabelPic.Tag


        ' Sizes outside 6 to 26 open at 15, so a stored 30 shows as 15, and closing without OK
        ' then restores 15.
        If pFontsize < 6 Or pFontsize > 26 Then pFontsize = 15
        udFontSize.Value = pFontsize

    End Sub

    Private Sub udFontSize_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles udFontSize.ValueChanged
        ' Skips the preview once FormClosed has cleared the box.
        If pLabelPic Is Nothing Then Exit Sub
        Dim mp As New picPrintTextCls
        mp.Print(Me.txtLabel.Text, pLabelPic, CByte(udFontSize.Value), pBackColor, True)
    End Sub
End Class
