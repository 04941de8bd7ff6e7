' Partial form class holding this window's designer plumbing and state fields; the constructor
' builds the controls through InitializeComponent, and Dispose releases the designer component
' container before the base form's own cleanup.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class TFT40Frm
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes MyBase.Dispose run even if disposing the container throws.
        Try
            ' The container is released only when disposing is True, and is skipped when
            ' components was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    Friend WithEvents txtRecv As System.Windows.Forms.TextBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents picOldNote As System.Windows.Forms.PictureBox
    Friend WithEvents picOld As System.Windows.Forms.PictureBox
    Friend WithEvents cmdCancel As System.Windows.Forms.Button

    Private Const cstIcoLeft1 As Integer = 212
    Private Const cstIcoLeft2 As Integer = 336
    Private Const cstDefultFontSize As Integer = 16
    Private pp As New picPrintTextCls
    Private pTPCllt As Collection
    ''' <summary>
    ''' A VB array bound of 4 gives five elements, indices 0 through 4; fontSize2 is the same.
    ''' </summary>
    Private fontSize1(4) As Byte
    Private fontSize2(4) As Byte
    Private pFileName As String = ""

    Private Const cst_SendSize As Integer = 50
    ''' <summary>
    ''' VB applies the As clause to every name in the list, so both CurPst and SendCount are
    ''' Integer.
    ''' </summary>
    Private CurPst, SendCount As Integer
    Private pFiltType As Byte
    ''' <summary>
    ''' Declared without bounds, this array stays Nothing until it is assigned or ReDim'd, as do the
    ''' other unbounded arrays here.
    ''' </summary>
    Private pPicByt() As Byte
    Private pFiltAllowOrNot As Byte
    Private pCurPicIndex As Integer
    Private pClltDownload As Collection ' 保存所有要下载图片的路径。
    Private pDownloadCapCllt, pDownloadPicCllt As Collection
    Private pDownloadOldCapCllt, pDownloadOldPicCllt As Collection
    Private pTotlPst As Integer  ' 总位置，各个图片的大小加在一起。
    Private pDlTftWithCap As Byte ' 标识， 是下载所有数据，还是只是下载图片和文字信息。

    Private pRndInit As Integer
    Private pFlowIndex As Integer
    Private pRndOldInit As Integer
    Private pFlowOldIndex As Integer
    Private pDownAll As Boolean
    Private pPicStr() As String

    ''' <summary>
    ''' The page number now on screen, 0 until one is shown.
    ''' </summary>
    Private pShownPage As Integer
    Private pChanged As Boolean
    Private pCancel As Boolean

    Private CurStu As myStatus

    Private pByt() As Byte
    Private pStrByte() As String
    Private pRndByte() As String
    Private pPwdByte() As String
    Private pCurDataByte() As Byte

#Region "初始化"
    ''' <summary>
    ''' The controls are Nothing until InitializeComponent creates them, so any added setup belongs
    ''' after that call.
    ''' </summary>
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
#End Region

End Class
