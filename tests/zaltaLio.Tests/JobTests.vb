Imports System.IO
Imports System.Text

''' <summary>One test for each job of the program, through its own forms.</summary>
Public Class JobTests
    Inherits FormTest

    <Fact>
    Public Sub Job01_StartOpensTheMdiWithItsMenu()
        ' The program must start from MDI: the entry point's declaring type has to be this form.
        Assert.Equal(GetType(MDI), GetType(MDI).Assembly.EntryPoint.DeclaringType)
        Dim mdi As New MDI
        mdi.Show()
        Assert.True(mdi.IsMdiContainer)
        ' Fixes the menu at three top-level items, so adding or removing one means changing this
        ' count.
        Assert.Equal(3, mdi.MainMenuStrip.Items.Count)
    End Sub

    <Fact>
    Public Sub Job02_OpenShowsTheFileInAChild()
        Dim filePath = NewFile("box.txt", "こんにちは" & vbCrLf)
        Dim missingPath = Path.Combine(dir, "missing.txt")
        Dim mdi As New MDI
        mdi.Show()
        mdi.OpenChild(filePath)
        ' A path with no file behind it still gets a child, which comes up offline with writing
        ' disabled.
        mdi.OpenChild(missingPath)
        Pump()
        ' Children are found by caption, which is expected to equal the watched path.
        Dim child = mdi.MdiChildren.Cast(Of FormChild).Single(Function(c) c.Text = filePath)
        Assert.Contains("こんにちは", child.TextBoxMsg.Text)
        Assert.Equal("UTF-8", child.ToolStripDropDownButtonEnc.Text)
        Dim missing = mdi.MdiChildren.Cast(Of FormChild).Single(Function(c) c.Text = missingPath)
        Assert.True(missing.LabelNowOffline.Visible)
        Assert.False(missing.ButtonAddMsg.Enabled)
        ' Two children give two of these boxes, one each, whether the file exists or not.
        ' FormTest's timer closes each box.
        Assert.Equal(2, boxes.Where(Function(b) b.Contains("更新されている可能性があります")).Count)
    End Sub

    <Fact>
    Public Sub Job03_CheckPopsUpTheNewMessage()
        ' The first block is in the file before watching starts, so the first check on Show must
        ' open no popup.
        Dim filePath = NewFile("box.txt", Message(" From: A", "old"))
        Dim child = Watch(filePath, True)
        Assert.Empty(Popups)
        ' The appended block has two header lines, and only this newest block should reach the
        ' popup.
        File.AppendAllText(filePath, Message(" From: B" & vbCrLf & " Reply-To: \\pc\r.txt", "new"))
        CheckNow(child)
        Dim pop = Popups.Single()
        ' Header text keeps its leading spaces and each line ends with CRLF.
        Assert.Equal(" From: B" & vbCrLf & " Reply-To: \\pc\r.txt" & vbCrLf, pop.LabelMetaInfo.Text)
        Assert.Equal("new" & vbCrLf, pop.TextBoxReceiveMsg.Text)
        ' The Reply-To path is taken from the header with the label and leading space removed.
        Assert.Equal("\\pc\r.txt", pop.m_replyPath)
        Assert.Contains("new", child.TextBoxMsg.Text)
    End Sub

    <Fact>
    Public Sub Job04_WriteAppendsAFramedMessage()
        ' FMConfig is one shared instance and tests run one at a time, so this value stays for
        ' later tests unless they reset it.
        FMConfig.getInstance().FMReplyTo = "\\pc\reply.txt"
        Dim filePath = NewFile("box.txt", "")
        Dim child = Watch(filePath)
        child.TextBoxInputMsg.Text = "書き込み"
        child.ButtonAddMsg.PerformClick()
        ' The written block starts and ends with CRLF, so the split gives an empty first element
        ' and an empty last element.
        Dim lines = File.ReadAllText(filePath).Split({vbCrLf}, StringSplitOptions.None)
        ' Trim drops the line break that the separator constants carry, as Message() shows by
        ' joining them straight to the next text.
        Assert.Equal({"", FMUtils.MSG_SEP_TEXT.Trim(), " From: " & Environment.MachineName}, lines.Take(3))
        ' The at: line holds the write time, so only its prefix is fixed.
        Assert.StartsWith(" at: ", lines(3))
        ' The by: line carries the program name and version, so changing the version breaks this
        ' assertion.
        Assert.Equal({" Reply-To: \\pc\reply.txt", " by: zaltaLio 1.0.0", FMUtils.MSG_META_SEP_TEXT.Trim(), "書き込み",
                      FMUtils.MSG_EOM_TEXT.Trim(), ""}, lines.Skip(4))
        Assert.Contains("書き込み", child.TextBoxMsg.Text)
    End Sub

    <Fact>
    Public Sub Job05_ShiftJisRereadsTheFile()
        ' Code page 932 is Shift_JIS. Its bytes for this text are not valid UTF-8, so the default
        ' UTF-8 read garbles it.
        Dim filePath = NewFile("box.txt", "日本語" & vbCrLf, Encoding.GetEncoding(932))
        Dim child = Watch(filePath, True)
        Assert.DoesNotContain("日本語", child.TextBoxMsg.Text)
        ' Choosing Shift_JIS rereads the whole file at once. With notices on, it also shows a
        ' warning box.
        child.ToolStripMenuItemSJ.PerformClick()
        Assert.Contains("日本語", child.TextBoxMsg.Text)
        Assert.Equal("Shift_JIS", child.ToolStripDropDownButtonEnc.Text)
        Assert.Contains(boxes, Function(b) b.Contains("UTF-8でないと"))
    End Sub

    <Fact>
    Public Sub Job06_NoticesOffRefreshesWithoutPopup()
        Dim filePath = NewFile("box.txt", "")
        Dim child = Watch(filePath)
        File.AppendAllText(filePath, Message(" From: B", "quiet"))
        ' With notices off, the new block still reaches the text box but no popup opens.
        CheckNow(child)
        Assert.Contains("quiet", child.TextBoxMsg.Text)
        Assert.Empty(Popups)
        child.ToolStripMenuItemSJ.PerformClick()
        ' With notices off, the encoding warning is held back. Turning notices on shows it exactly
        ' once.
        Assert.Empty(boxes)
        child.CheckBoxNeedPopup.Checked = True
        Assert.Contains("UTF-8でないと", boxes.Single())
    End Sub

    <Fact>
    Public Sub Job07_SealedLetterOpensWithAReadReceipt()
        Dim reply = NewFile("reply.txt", "")
        ' Option: 封書 seals the popup, hiding the body and disabling reply until it is opened. The
        ' Reply-To file must exist to take the receipt.
        Dim pop = PopupOf(Message(" From: B" & vbCrLf & " Reply-To: " & reply & vbCrLf & " Option: 封書", "秘密"))
        Assert.False(pop.TextBoxReceiveMsg.Visible)
        Assert.False(pop.ButtonReply.Enabled)
        ' Opening appends a read receipt to the Reply-To file. The receipt is marked 返信不要, carries
        ' a fixed notice and quotes the original body.
        pop.ButtonOpenMsg.PerformClick()
        Assert.True(pop.TextBoxReceiveMsg.Visible)
        Assert.True(pop.ButtonReply.Enabled)
        Dim receipt = File.ReadAllText(reply)
        Assert.Contains(" Option: 返信不要" & vbCrLf, receipt)
        Assert.Contains("==自動送信==" & vbCrLf & "以下のメッセージを開封しました。" & vbCrLf, receipt)
        Assert.Contains("秘密", receipt)
    End Sub

    <Fact>
    Public Sub Job08_NoReplyMessageHasNoReplyButton()
        Dim pop = PopupOf(Message(" From: B" & vbCrLf & " Option: 返信不要", "x"))
        Assert.False(pop.ButtonReply.Visible)
    End Sub

    <Fact>
    Public Sub Job09_ReplyWritesToTheReplyToFile()
        Dim reply = NewFile("reply.txt", "")
        ' Reply opens a FormPopS with the Reply-To path filled in, and a successful send closes
        ' both windows.
        Dim pop = PopupOf(Message(" Reply-To: " & reply, "質問"))
        pop.ButtonReply.PerformClick()
        Pump()
        Dim send = Application.OpenForms.OfType(Of FormPopS).Single()
        Assert.Equal(reply, send.ComboBoxToList.Text)
        send.TextBoxSendMsg.Text = "答え"
        send.ButtonSendMsg.PerformClick()
        Pump()
        Assert.Contains("答え", File.ReadAllText(reply))
        Assert.True(pop.IsDisposed)
        Assert.True(send.IsDisposed)
    End Sub

    <Fact>
    Public Sub Job10_NewMessageFromTheMenu()
        FMConfig.getInstance().FMReplyTo = "\\pc\reply.txt"
        Dim filePath = NewFile("to.txt", "")
        Dim mdi As New MDI
        mdi.Show()
        mdi.MenuItemNewMsg.PerformClick()
        Pump()
        Dim send = Application.OpenForms.OfType(Of FormPopS).Single()
        send.ComboBoxToList.Text = filePath
        send.TextBoxSendMsg.Text = "新規"
        ' Sealing needs a non-empty Reply-To, which is why the test sets it first.
        send.CheckBoxFusho.Checked = True
        send.ButtonSendMsg.PerformClick()
        Pump()
        Dim text = File.ReadAllText(filePath)
        Assert.Contains(" Option: 封書" & vbCrLf, text)
        Assert.Contains("新規", text)
        ' Reloading from disk shows that the send saved the destination at the front of the
        ' history.
        RestartConfig()
        Assert.Equal(filePath, FMConfig.getInstance().FMTextPathList(0))
    End Sub

    <Fact>
    Public Sub Job11_ReplyToFromTheMenuIsSavedAndUsed()
        Dim mdi As New MDI
        mdi.Show()
        answer = "\\pc\mine.txt"
        mdi.MenuItemReplyTo.PerformClick()
        ' An empty answer is treated as a cancelled InputBox and leaves the saved value alone.
        answer = ""
        mdi.MenuItemReplyTo.PerformClick()
        RestartConfig()
        Assert.Equal("\\pc\mine.txt", FMConfig.getInstance().FMReplyTo)
        Dim filePath = NewFile("to.txt", "")
        ' WriteMessage takes its Reply-To header from the saved setting.
        FMUtils.WriteMessage(filePath, "x", FMUtils.DEFAULT_ENC)
        Assert.Contains(" Reply-To: \\pc\mine.txt" & vbCrLf, File.ReadAllText(filePath))
    End Sub

    <Fact>
    Public Sub Job12_SharePathsConnectTheirFolder()
        ' Under MONO_IOMAP=all a \\ path names a folder on this machine.
        Dim share = "\\" & dir.TrimStart("/"c).Replace("/"c, "\"c)
        ' True for a missing file in an existing folder, false when the folder itself is missing,
        ' so the result depends on the folder.
        Assert.True(FMUtils.AccessSharedFile(share & "\absent.txt"))
        Assert.False(FMUtils.AccessSharedFile(share & "\nofolder\absent.txt"))
        Dim filePath = NewFile("box.txt", "")
        Dim send As New FormPopS
        send.Show()
        send.TextBoxSendMsg.Text = "共有"
        send.ComboBoxToList.Text = share & "\nofolder\box.txt"
        send.ButtonSendMsg.PerformClick()
        ' Exactly one box is recorded, so the later successful send must add none.
        Assert.Equal({"書き込み先の共有ファイルに接続できません。"}, boxes)
        send.ComboBoxToList.Text = share & "\box.txt"
        send.ButtonSendMsg.PerformClick()
        Assert.Contains("共有", File.ReadAllText(filePath))
    End Sub

End Class
