''' <summary>
''' Describes one TFT screen page: its index, its page type and a collection of four sections. Each
''' section is a clsTFTsection created with split 0, empty caption texts and zero section and
''' caption types, so a new page starts with four blank, unsplit sections. A section has two halves,
''' A and B, each with its own display type, caption, font size and image data or index, plus the
''' main function and dimming flag shared by the section.
''' </summary>
Public Class clsTFTpage
    Public pPageIndex As Integer
    Public pSetnCllt As Collection
    Public pPageType As ePageType
    Public Sub New()
        pSetnCllt = New Collection
        Dim mSet As clsTFTsection
        ' Collection is 1-based, so the sections are items 1 to 4 in the order added.
        For i = 1 To 4
            mSet = New clsTFTsection
            With mSet
                .pSplit = 0
                .pCaptionAText = ""
                .pCaptionAType = 0
                .pSectionAType = 0
                .pCaptionBText = ""
                .pCaptionBType = 0
                .pSectionBType = 0
            End With
            pSetnCllt.Add(mSet)
        Next
    End Sub
    Private Sub Finalize()
        ' Empties the collection and drops its reference when the object is finalized.
        pSetnCllt.Clear()
        pSetnCllt = Nothing
    End Sub
End Class

''' <summary>
''' Layout and content of one page section; the split mode decides how the area is shared between
''' half A and half B.
''' </summary>
Public Class clsTFTsection
    Public pSectionAType As Integer '0:not show;1:icon;2:image; 
    Public pCaptionAType As Integer  '0:none;1:text;2:Img;
    Public pCaptionAText As String
    Public pSplit As Integer '0:full;1:1/2;2:1/3;3:2/3
    Public pSectionBType As Integer '0:not show;1:icon;2:image;
    Public pCaptionBType As Integer  '0:none;1:text;2:Img; 
    Public pCaptionBText As String
    Public pSecMainType As Integer 'main function:0:ligth;1:motor;2:speaker
    Public pSecDimming As Integer '0/1 : dimming or not
    Public pSecA1ImgDataStr As String
    Public pSecA2ImgDataStr As String
    Public pSecB1ImgDataStr As String
    Public pSecB2ImgDataStr As String
    Public pSecAFontSize As Integer
    Public pSecBFontSize As Integer
    Public pSec1CapImgDataStr As String
    Public pSec2CapImgDataStr As String
    Public pSecA1ImgIndex As Integer
    Public pSecB1ImgIndex As Integer
    Public pSecA2ImgIndex As Integer
    Public pSecB2ImgIndex As Integer
    Public pCaptionA_Index As Byte 'pSplit=[0/1] A=Caption 1
    Public pCaptionB_Index As Byte 'pSplit=1 the B=Caption2 other pSplit=0 B=Caption 1
End Class
