Imports System.Reflection
Imports TFT40PageSetting

''' <summary>
''' Base of the DALI tool's tests: the window's default instance, shown and connected.
''' </summary>
Public MustInherit Class DaliTest
    Inherits UiTest

    Protected ReadOnly Frm As masterFrm = Global.TFT40PageSetting.My.MyProject.Forms.masterFrm

    Protected Sub New()
        Frm.Show()
        Assert.True(WaitFor(Function() Frm.stl1.Text = "--Connected--", 10), "no connection")
        ' Answers to the connect queries TimContent sent before the first reply came in.
        Pump(1)
    End Sub

    ''' <summary>A field of the stand-in's gear at mIndex (0: address 0, 1: address 1, 2: none).</summary>
    Protected Function Gear(ByVal mIndex As Integer, ByVal mField As String) As Integer
        Dim vFlags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Static
        Dim vGear As Object = CType(GetType(masterFrm).Assembly.GetType("TFT40PageSetting.USBHID").GetField("pGear", vFlags).GetValue(Nothing), Array).GetValue(mIndex)
        Return CInt(vGear.GetType().GetField(mField).GetValue(vGear))
    End Function

    Protected Function Cell(ByVal mGrid As DataGridView, ByVal mRow As Integer, ByVal mCol As Integer) As String
        Return CStr(mGrid.Rows(mRow).Cells(mCol).Value)
    End Function

    ''' <summary>The short addresses the device list shows.</summary>
    Protected Function Listed() As String
        Return String.Join(",", Frm.dgDevice.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(0).Value)))
    End Function

    ''' <summary>Scans the bus and waits until every listed device has its type.</summary>
    Protected Sub Scan()
        Frm.btnClear.PerformClick()
        Frm.btnSrc.PerformClick()
        Assert.True(WaitFor(Function() Frm.dgDevice.Rows.Count > 0 AndAlso Frm.Cursor = Cursors.Default AndAlso Cell(Frm.dgDevice, Frm.dgDevice.Rows.Count - 1, 3) <> ""), "scan did not end: " & Listed() & " " & Frm.Cursor.ToString & " " & Frm.TSPB1.Value & " " & String.Join(";", Messages))
    End Sub

    ''' <summary>Waits until the window's sequence ends with its cursor back to default.</summary>
    Protected Function Idle(Optional ByVal mSeconds As Double = 30) As Boolean
        Dim vIdle As Func(Of Boolean) = Function() Frm.Cursor Is Cursors.Default And Answers.Count = 0 And Not Application.OpenForms.Cast(Of Form)().Any(Function(f) f.Modal)
        Do
            If Not WaitFor(vIdle, mSeconds) Then Return False
            Pump(0.5)
        Loop Until vIdle()
        Return True
    End Function

    Protected Sub SelectRow(ByVal mAddr As Integer)
        Dim vRow As DataGridViewRow = Frm.dgDevice.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(0).Value) = CStr(mAddr))
        Frm.dgDevice.CurrentCell = vRow.Cells(0)
    End Sub
End Class
