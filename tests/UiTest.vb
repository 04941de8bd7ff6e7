Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Base of the window tests: a fresh stand-in bus and panel, a pump for the message loop, and an
''' answerer for the modal boxes and dialogs the jobs open (MsgBox, InputBox, file dialogs and the
''' program's own dialogs), each taken in turn from Answers.
''' </summary>
Public MustInherit Class UiTest
    Implements IDisposable

    Protected ReadOnly Answers As New Queue(Of Action(Of Form))
    ''' <summary>The text of every message box shown, in order.</summary>
    Protected ReadOnly Messages As New List(Of String)
    Private ReadOnly pHandled As New HashSet(Of Form)
    Private WithEvents pTimer As New System.Windows.Forms.Timer With {.Interval = 50}

    Protected Sub New()
        Dim vHid As Type = GetType(TFT40PageSetting.masterFrm).Assembly.GetType("TFT40PageSetting.USBHID")
        Dim vFlags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Static
        For Each f As FieldInfo In vHid.GetFields(vFlags)
            If f.FieldType Is GetType(Integer) Then f.SetValue(Nothing, 0)
        Next
        vHid.GetField("pGear", vFlags).SetValue(Nothing, vHid.GetMethod("NewBus", vFlags).Invoke(Nothing, Nothing))
        CType(vHid.GetField("pReports", vFlags).GetValue(Nothing), Queue(Of Byte())).Clear()
        pTimer.Start()
    End Sub

    ''' <summary>Pumps the message loop until mDone holds; False when mSeconds pass first.</summary>
    Protected Function WaitFor(ByVal mDone As Func(Of Boolean), Optional ByVal mSeconds As Double = 30) As Boolean
        Dim vWatch As Stopwatch = Stopwatch.StartNew()
        While Not mDone()
            If vWatch.Elapsed.TotalSeconds > mSeconds Then Return False
            Application.DoEvents()
            Thread.Sleep(1)
        End While
        Return True
    End Function

    ''' <summary>Pumps the message loop for mSeconds.</summary>
    Protected Sub Pump(ByVal mSeconds As Double)
        WaitFor(Function() False, mSeconds)
    End Sub

    Private Sub pTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles pTimer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not f.Modal Or pHandled.Contains(f) Then Continue For
            pHandled.Add(f)
            ' A file dialog keeps its form from one showing to the next.
            AddHandler f.VisibleChanged, Sub() If Not f.Visible Then pHandled.Remove(f)
            Dim vText As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            If vText IsNot Nothing Then Messages.Add(CStr(vText.GetValue(f)))
            If Answers.Count > 0 Then
                ' Run outside this tick, so that a box the handler opens is answered too.
                Dim vAct As Action(Of Form) = Answers.Dequeue()
                f.BeginInvoke(New MethodInvoker(Sub() vAct(f)))
            Else
                Dim vButtons As List(Of String) = AllControls(f).OfType(Of Button)().Select(Function(b) b.Text.Replace("&", "")).ToList()
                Click(f, {"OK", "No", "Cancel"}.Concat(vButtons).First(Function(b) vButtons.Contains(b)))
            End If
            Exit For
        Next
    End Sub

    Protected Shared Function AllControls(ByVal mParent As Control) As IEnumerable(Of Control)
        Dim vList As New List(Of Control)
        For Each c As Control In mParent.Controls
            vList.Add(c)
            vList.AddRange(AllControls(c))
        Next
        Return vList
    End Function

    ''' <summary>Clicks the button once the answerer has returned, so that a box it opens is answered too.</summary>
    Protected Shared Sub Click(ByVal mForm As Form, ByVal mButton As String)
        Dim vButton As Button = AllControls(mForm).OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = mButton)
        mForm.BeginInvoke(New MethodInvoker(AddressOf vButton.PerformClick))
    End Sub

    ''' <summary>Handles the next dialog of type T with mAct.</summary>
    Protected Sub OnDialog(Of T As Form)(ByVal mAct As Action(Of T))
        Answers.Enqueue(Sub(f) mAct(CType(f, T)))
    End Sub

    ''' <summary>Answers a message box with the button of that text.</summary>
    Protected Sub Answer(ByVal ParamArray mButtons() As String)
        For Each b As String In mButtons
            Answers.Enqueue(Sub(f) Click(f, b))
        Next
    End Sub

    ''' <summary>Types mText into an InputBox, or a file name into a file dialog, and accepts it.</summary>
    Protected Sub TypeIn(ByVal mText As String)
        Answers.Enqueue(Sub(f)
                            Dim vBox As Control = AllControls(f).First(Function(c) c.GetType() Is GetType(TextBox) Or (c.GetType() Is GetType(ComboBox) AndAlso Not c.Text.Contains("(*.")))
                            vBox.Text = mText
                            Click(f, AllControls(f).OfType(Of Button)().Select(Function(b) b.Text.Replace("&", "")).First(Function(t) t = "OK" Or t = "Save" Or t = "Open"))
                        End Sub)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Closing lets each window stop its timers; a box that asks on closing gets "No".
        Answers.Clear()
        For Each f As Form In Application.OpenForms.Cast(Of Form)().Reverse().ToList()
            f.Close()
            f.Dispose()
        Next
        pTimer.Stop()
    End Sub
End Class
