Imports TFT40PageSetting

''' <summary>
''' Runs the application's own startup, with and without the "tft40" argument.
''' </summary>
Public Class StartTests
    Inherits UiTest

    ''' <summary>
    ''' The program's own start opens the DALI tool, which connects through the gateway, or with
    ''' "tft40" the page editor.
    ''' </summary>
    <Theory>
    <InlineData("", "masterFrm", "--Connected--")>
    <InlineData("tft40", "TFT40Frm", "(New file)")>
    Public Sub StartOpensTheWindow(ByVal mArg As String, ByVal mForm As String, ByVal mStatus As String)
        Dim vSeen As String = ""
        Dim vWatch As Stopwatch = Stopwatch.StartNew()
        ' The timer starts before Run, so its ticks run on Run's message loop. Each 100 ms tick
        ' looks for the expected window by name. Once the window's status shows mStatus, or after
        ' 20 s, the tick records the text and closes the window so Run can return.
        Dim vTimer As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler vTimer.Tick, Sub()
                                    Dim f As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.Name = mForm)
                                    If f Is Nothing Then Exit Sub
                                    Dim vStatus As ToolStripItem = If(TypeOf f Is masterFrm, CType(f, masterFrm).stl1, CType(f, TFT40Frm).lblFile)
                                    If vStatus.Text = mStatus Or vWatch.Elapsed.TotalSeconds > 20 Then
                                        vSeen = vStatus.Text
                                        vTimer.Stop()
                                        f.Close()
                                    End If
                                End Sub
        vTimer.Start()
        Dim vApp As New Global.TFT40PageSetting.My.MyApplication
        ' An empty argument passes an empty array, not one empty string.
        vApp.Run(If(mArg = "", New String() {}, New String() {mArg}))
        ' On a timeout, vSeen holds whatever status was last shown, so the failure reports it.
        Assert.Equal(mStatus, vSeen)
    End Sub
End Class
