Imports System.Drawing
Imports System.IO
Imports System.Reflection
Imports TFT40PageSetting

''' <summary>
''' The TFT40 page editor: pages, captions, icons, page files, download to the stand-in's panel and
''' exit.
''' </summary>
Public Class TftTests
    Inherits UiTest

    Private ReadOnly Frm As TFT40Frm = Global.TFT40PageSetting.My.MyProject.Forms.TFT40Frm

    ''' <summary>
    ''' Shows the editor and pumps briefly so its load has run before a test reads the controls.
    ''' </summary>
    Public Sub New()
        Frm.Show()
        Pump(0.2)
    End Sub

    ''' <summary>A user's click on a check box or picture.</summary>
    Private Sub ClickOn(ByVal mControl As Control)
        ' PerformClick is only on buttons, so the protected OnClick is invoked instead. It raises
        ' Click as a user's click would, and on a check box it also toggles Checked.
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(mControl, {EventArgs.Empty})
        Pump(0.1)
    End Sub

    Private Sub ShowPage(ByVal mPage As Integer)
        ' Setting the page number makes the editor load that page into the controls.
        Frm.txtPageIndex.Value = mPage
        Pump(0.1)
    End Sub

    Private Function Captions() As String
        ' Each caption is read from a picture's Tag, with line breaks written as "/".
        Return String.Join("|", {Frm.PicIcoCap10, Frm.PicIcoCap11, Frm.PicIcoCap12, Frm.PicIcoCap20, Frm.PicIcoCap21, Frm.PicIcoCap22}.Select(Function(p) CStr(p.Tag).Replace(vbCrLf, "/")))
    End Function

    Private Function Sections() As String
        ' There are six digits, an enabled digit and a split digit for each of sections 0 to 2.
        ' For example, "101110" means sections 0 and 2 are enabled and unsplit, and section 1 is
        ' enabled and split.
        Return String.Join("", {Frm.chkEnabled0, Frm.chkSplit0, Frm.chkEnabled1, Frm.chkSplit1, Frm.chkEnabled2, Frm.chkSplit2}.Select(Function(c) If(c.Checked, "1", "0")))
    End Function

    Private Function TempXml() As String
        Return Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".xml")
    End Function

    ''' <summary>
    ''' Page 1's captions in a new file.
    ''' </summary>
    Private Const cstSample As String = "Living Room/Lamp|Bathroom/Lamp|Master Room/Lamp|(Label)|Kitchen|(Label)"

    <Fact>
    Public Sub NewFileHoldsTheSampleAndAsksBeforeDiscardingChanges()
        Assert.Equal("(New file)", Frm.lblFile.Text)
        Assert.Equal(cstSample, Captions())
        Assert.Equal("101110", Sections())
        ShowPage(2)
        Assert.Equal("000000", Sections().Substring(0, 6).Replace("1", "0"))
        Assert.False(Frm.chkEnabled0.Checked Or Frm.chkEnabled1.Checked Or Frm.chkEnabled2.Checked)
        ClickOn(Frm.chkEnabled0)
        ' Any change marks the file name with an asterisk.
        Assert.Equal("(New file)*", Frm.lblFile.Text)
        Answer("Cancel")
        Frm.cmdNew.PerformClick()
        Assert.True(WaitFor(Function() Answers.Count = 0))
        Pump(0.3)
        ' Cancel on the save question keeps the change and the page.
        Assert.True(Frm.chkEnabled0.Checked)
        ' Yes, then Cancel in the save dialog: nothing is saved, so nothing is discarded.
        Answer("Yes", "Cancel")
        Frm.cmdNew.PerformClick()
        Assert.Equal("(New file)*", Frm.lblFile.Text)
        Assert.Equal(2, CInt(Frm.txtPageIndex.Value))
        ' No discards the changes: the editor returns to page 1 and the sample captions.
        Answer("No")
        Frm.cmdNew.PerformClick()
        Assert.True(WaitFor(Function() Frm.lblFile.Text = "(New file)"))
        Assert.Equal(1, CInt(Frm.txtPageIndex.Value))
        Assert.Equal(cstSample, Captions())
        ShowPage(2)
        Assert.False(Frm.chkEnabled0.Checked Or Frm.chkEnabled1.Checked Or Frm.chkEnabled2.Checked)
        ShowPage(1)
        Dim vFile As String = TempXml()
        ClickOn(Frm.chkSplit0)
        ' Yes with a file name saves the changed file first and then starts a new one.
        Answer("Yes")
        TypeIn(vFile)
        Frm.cmdNew.PerformClick()
        Assert.True(WaitFor(Function() File.Exists(vFile) And Frm.lblFile.Text = "(New file)"))
        ' Each of the four New clicks on a changed file asks once.
        Assert.Equal(Enumerable.Repeat("The file has been changed,save it?", 4), Messages)
    End Sub

    <Fact>
    Public Sub PagesKeepWhatWasChangedOnThem()
        ClickOn(Frm.chkSplit1)
        Assert.Equal("101010", Sections())
        ' Section 1 is no longer split, so its second caption is hidden.
        Assert.False(Frm.PicIcoCap21.Visible)
        ShowPage(2)
        ClickOn(Frm.chkEnabled2)
        ' Page 2 starts with no section enabled, and only section 2 is enabled now.
        Assert.Equal("000010", Sections())
        ShowPage(3)
        Assert.Equal("000000", Sections())
        ShowPage(1)
        ' Returning to a page shows the state it was left in, not the defaults.
        Assert.Equal("101010", Sections())
        ShowPage(2)
        Assert.Equal("000010", Sections())
        Assert.True(Frm.PicIcoCap12.Visible)
        Assert.Equal("(New file)*", Frm.lblFile.Text)
    End Sub

    <Fact>
    Public Sub CaptionsAreEditedAndKept()
        Dim vShown As String = ""
        OnDialog(Of EditLabelFrm)(Sub(d)
                                      ' The dialog opens with the current caption, line break
                                      ' included, and font size 15.
                                      vShown = d.txtLabel.Text & "," & d.udFontSize.Value
                                      d.txtLabel.Text = "My Hall"
                                      d.udFontSize.Value = 22
                                      Click(d, "OK")
                                  End Sub)
        ClickOn(Frm.PicIcoCap10)
        Assert.True(WaitFor(Function() Answers.Count = 0 And Not Application.OpenForms.OfType(Of EditLabelFrm)().Any()))
        Assert.Equal("Living Room" & vbCrLf & "Lamp,15", vShown)
        Assert.Equal("My Hall", CStr(Frm.PicIcoCap10.Tag))
        ' Leaving the page and coming back checks that the new caption and font size were stored
        ' with the page.
        ShowPage(2)
        ShowPage(1)
        Dim vSize As Integer
        OnDialog(Of EditLabelFrm)(Sub(d)
                                      vSize = CInt(d.udFontSize.Value)
                                      Click(d, "Cancel")
                                  End Sub)
        ClickOn(Frm.PicIcoCap10)
        Assert.True(WaitFor(Function() vSize > 0))
        ' The second edit opens with the stored font size of 22.
        Assert.Equal(22, vSize)
        Assert.Equal("My Hall", CStr(Frm.PicIcoCap10.Tag))
    End Sub

    <Fact>
    Public Sub IconsTakeTheChosenLampPair()
        ' Image references are kept so the test can tell whether the pictures were replaced.
        Dim vIcon As Image = Frm.PicIco10.Image, vNote As Image = Frm.PicIcoNote10.Image
        OnDialog(Of SelectPicFrm)(Sub(d)
                                      d.lstPic.SelectedIndex = 3
                                      Click(d, "OK")
                                  End Sub)
        ClickOn(Frm.PicIco10)
        Assert.True(WaitFor(Function() Not Frm.PicIco10.Image Is vIcon))
        Assert.NotSame(vNote, Frm.PicIcoNote10.Image)
        ' The chosen icon is 94 × 76.
        Assert.Equal(New Size(94, 76), Frm.PicIco10.Image.Size)
        ' A blank picture: the last pixel's high byte equals the one before it.
        Dim vData() As Byte = Nothing
        Call New picPrintTextCls().ReadBitmapData_16Bit555(Frm.PicIco10, vData)
        Assert.Equal(vData(vData.Length - 3), vData(vData.Length - 1))
        ' The pictures are compared by content rather than by object, since showing the page again
        ' may load new images.
        Dim vPicked As String = Frm.getImgCompactStr(Frm.PicIco10) & Frm.getImgCompactStr(Frm.PicIcoNote10)
        ShowPage(2)
        ShowPage(1)
        Assert.Equal(vPicked, Frm.getImgCompactStr(Frm.PicIco10) & Frm.getImgCompactStr(Frm.PicIcoNote10))
        vIcon = Frm.PicIco11.Image
        OnDialog(Of SelectPicFrm)(Sub(d) Click(d, "Cancel"))
        ClickOn(Frm.PicIco11)
        Assert.True(WaitFor(Function() Answers.Count = 0 And Not Application.OpenForms.OfType(Of SelectPicFrm)().Any()))
        ' Cancel leaves the very same Image object in place.
        Assert.Same(vIcon, Frm.PicIco11.Image)
    End Sub

    <Fact>
    Public Sub PageFilesAreSavedAndOpened()
        ShowPage(4)
        ClickOn(Frm.chkEnabled1)
        ' Split keeps the state page 1 left on it.
        Assert.Equal("001100", Sections())
        OnDialog(Of EditLabelFrm)(Sub(d)
                                      d.txtLabel.Text = "Guest Room"
                                      d.udFontSize.Value = 10
                                      Click(d, "OK")
                                  End Sub)
        ' Section 1 is split now, so its second caption can be edited.
        ClickOn(Frm.PicIcoCap21)
        Assert.True(WaitFor(Function() Answers.Count = 0))
        Dim vFile As String = TempXml(), vCopy As String = TempXml()
        TypeIn(vFile)
        Frm.cmdSave.PerformClick()
        Assert.True(WaitFor(Function() Frm.lblFile.Text = vFile))
        ' The file already has a name, so this save asks for none and uses up no typed-in name.
        Frm.cmdSave.PerformClick()
        TypeIn(vCopy)
        Frm.cmdSaveAs.PerformClick()
        Assert.True(WaitFor(Function() Frm.lblFile.Text = vCopy))
        ' Save As writes the same content under the new name.
        Assert.Equal(File.ReadAllText(vFile), File.ReadAllText(vCopy))
        ' The space in "Guest Room" is written to the file as "/ASC32/", 32 being the ASCII code
        ' of a space.
        Assert.Contains("Guest/ASC32/Room", File.ReadAllText(vFile))
        Frm.cmdNew.PerformClick()
        Assert.True(WaitFor(Function() Frm.lblFile.Text = "(New file)"))
        ClickOn(Frm.chkEnabled0)
        Answer("Yes", "Cancel")
        TypeIn(vFile)
        Frm.cmdOpen.PerformClick()
        ' Yes followed by Cancel in the save dialog stops the open, and the changed page stays.
        Assert.Equal("(New file)*", Frm.lblFile.Text)
        ' Drops any reply the stopped open left unused, so it cannot answer a later question.
        Answers.Clear()
        Answer("No")
        TypeIn(vFile)
        Frm.cmdOpen.PerformClick()
        Assert.True(WaitFor(Function() Frm.lblFile.Text = vFile))
        Assert.Equal(cstSample, Captions())
        ShowPage(4)
        Assert.Equal("001100", Sections())
        Assert.Equal("Guest Room", CStr(Frm.PicIcoCap21.Tag))
        File.WriteAllText(vCopy, "not xml")
        TypeIn(vCopy)
        Frm.cmdOpen.PerformClick()
        ' The three messages are the two save questions and the parse error. The file opened
        ' before was unchanged, so the third open asks nothing.
        Assert.True(WaitFor(Function() Messages.Count = 3))
        Assert.StartsWith("Data at the root level is invalid", Messages(2))
    End Sub

    Private Function Panel(ByVal mField As String) As Integer
        Return CInt(GetType(masterFrm).Assembly.GetType("TFT40PageSetting.USBHID").GetField(mField, BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing))
    End Function

    Private Sub SetPanel(ByVal mField As String, ByVal mValue As Integer)
        GetType(masterFrm).Assembly.GetType("TFT40PageSetting.USBHID").GetField(mField, BindingFlags.NonPublic Or BindingFlags.Static).SetValue(Nothing, mValue)
    End Sub

    <Fact>
    Public Sub DownloadSendsThePagesAndThenOnlyWhatThePanelLacks()
        ' The leftover file is deleted so the check below reads only what this download writes.
        Dim vTmp As String = Path.Combine(Application.StartupPath, "downloadTmpTFT.xml")
        File.Delete(vTmp)
        ' A caption on page 1's fourth section, which only a page file can set.
        Dim vFile As String = TempXml(), vPages As New Xml.XmlDocument
        TypeIn(vFile)
        Frm.cmdSave.PerformClick()
        vPages.Load(vFile)
        ' The fourth page record is changed in the saved XML, then opened again.
        Dim vRec As Xml.XmlNode = vPages.GetElementsByTagName("TFT_page_rec")(3)
        vRec("pSecMainType").InnerText = "3" : vRec("pSectionAType").InnerText = "1" : vRec("pCaptionAText").InnerText = "Hall"
        vPages.Save(vFile)
        TypeIn(vFile)
        Frm.cmdOpen.PerformClick()
        ' A panel that has never been given an index reports FF FF FF FF.
        SetPanel("pPanelId", -1)
        Frm.cmdDownload.PerformClick()
        Assert.True(WaitFor(Function() Frm.PB.Visible, 10))
        ' A full download is given up to 180 s.
        Assert.True(WaitFor(Function() Messages.Count > 0, 180))
        Assert.Equal({"Download complete!"}, Messages)
        Assert.False(Frm.PB.Visible)
        Dim vDoc As New Xml.XmlDocument
        vDoc.Load(vTmp)
        Assert.Equal(10, vDoc.GetElementsByTagName("capData").Count)
        ' After the first download the panel reports flow 1 and has been given a non-zero index.
        Assert.Equal(1, Panel("pPanelFlow"))
        Assert.NotEqual(0, Panel("pPanelId"))
        ' Setting the block count to 0 lets the next download be checked for sending no blocks.
        ' The second download sets flow 2 and sends nothing the panel already has.
        SetPanel("pLoadBlocks", 0)
        Frm.cmdDownload.PerformClick()
        Assert.True(WaitFor(Function() Messages.Count > 1, 60))
        Assert.Equal("Download complete!", Messages(1))
        Assert.Equal(2, Panel("pPanelFlow"))
        Assert.Equal(0, Panel("pLoadBlocks"))
    End Sub

    <Fact>
    Public Sub CancelStopsADownloadAndTheWindowStaysOpenMeanwhile()
        Frm.cmdDownload.PerformClick()
        ' The cancel comes after more than 10 blocks, so it lands in the middle of the download.
        Assert.True(WaitFor(Function() Panel("pLoadBlocks") > 10, 30))
        Frm.Close()
        ' Closing the window during a download is refused.
        Assert.False(Frm.IsDisposed)
        Answer("Yes")
        Frm.cmdCancel.PerformClick()
        Assert.True(WaitFor(Function() Not Frm.PB.Visible, 10))
        Dim vBlocks As Integer = Panel("pLoadBlocks")
        Pump(1)
        ' The block count stays the same for a second after the cancel, so the sending really
        ' stopped.
        Assert.Equal(vBlocks, Panel("pLoadBlocks"))
        Assert.Equal({"Are you sure you want to cancel the download?"}, Messages)
    End Sub

    <Fact>
    Public Sub ExitAsksToSaveAChangedFile()
        ClickOn(Frm.chkEnabled0)
        ' Cancel on the save question keeps the window open.
        Answer("Cancel")
        Frm.cmdExit.PerformClick()
        Pump(0.5)
        Assert.False(Frm.IsDisposed)
        ' Yes and then Cancel in the save dialog saves nothing, so the window also stays open.
        Answer("Yes", "Cancel")
        Frm.cmdExit.PerformClick()
        Pump(0.5)
        Assert.False(Frm.IsDisposed)
        Dim vFile As String = TempXml()
        Answer("Yes")
        TypeIn(vFile)
        ' Yes with a file name saves the file and then closes the window.
        Frm.cmdExit.PerformClick()
        Assert.True(WaitFor(Function() Frm.IsDisposed))
        Assert.True(File.Exists(vFile))
    End Sub
End Class
