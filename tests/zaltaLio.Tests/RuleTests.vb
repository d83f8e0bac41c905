''' <summary>The rules that the jobs rest on: the parse of the newest message, the popup's
''' switches, the timer, the send checks and the destination history.</summary>
Public Class RuleTests
    Inherits FormTest

    <Fact>
    Public Sub Check_ParsesOnlyTheNewestBlock()
        ' Both blocks arrive in one append, but only the last one is parsed. It has no Reply-To,
        ' so m_replyPath stays Nothing.
        Dim pop = PopupOf(Message(" From: A", "first") & Message(" From: B", "second"))
        Assert.Equal(" From: B" & vbCrLf, pop.LabelMetaInfo.Text)
        Assert.Equal("second" & vbCrLf, pop.TextBoxReceiveMsg.Text)
        Assert.Null(pop.m_replyPath)

        ' With no ----- line the whole block is the body and there is no header.
        pop = PopupOf(vbCrLf & FMUtils.MSG_SEP_TEXT & " Option: 封書" & vbCrLf & "raw" & vbCrLf)
        Assert.Equal("", pop.LabelMetaInfo.Text)
        ' An Option line inside the body is not read as a header, so the letter is not sealed.
        Assert.False(pop.m_isFusho)
        Assert.Contains("raw", pop.TextBoxReceiveMsg.Text)
    End Sub

    <Fact>
    Public Sub Check_WithoutHeaderSaysTheFileChanged()
        Dim filePath = NewFile("box.txt", "")
        Dim child = Watch(filePath, True)
        ' Text without a message separator opens no popup; a box naming the changed file appears
        ' instead.
        IO.File.AppendAllText(filePath, "plain text" & vbCrLf)
        CheckNow(child)
        Assert.Empty(Popups)
        Assert.Equal("ファイルが更新されました。：" & filePath, boxes.Last())
    End Sub

    <Fact>
    Public Sub Popup_OptionsSwitchSealedAndNoReply()
        Dim pop = PopupOf(Message(" Option: 封書" & vbCrLf & " Option: 返信不要", "x"))
        Assert.True(pop.ButtonOpenMsg.Visible)
        Assert.False(pop.TextBoxReceiveMsg.Visible)
        Assert.False(pop.ButtonReply.Visible)

        ' A sealed letter stays closed with no Reply-To, or with one whose file is missing.
        pop.ButtonOpenMsg.PerformClick()
        Assert.False(pop.TextBoxReceiveMsg.Visible)
        pop = PopupOf(Message(" Reply-To: " & IO.Path.Combine(dir, "none.txt") & vbCrLf & " Option: 封書", "x"))
        pop.ButtonOpenMsg.PerformClick()
        Assert.False(pop.TextBoxReceiveMsg.Visible)
    End Sub

    <Fact>
    Public Sub Timer_FollowsTheIntervalSettings()
        Dim child = Watch(NewFile("box.txt", ""))
        Assert.True(child.Timer.Enabled)
        ' The default of 5 minutes gives 5*60*1000 = 300000 ms.
        Assert.Equal(5 * 60 * 1000, child.Timer.Interval)
        child.RadioButtonSecond.Checked = True
        child.NumericUpDown1.Value = 30
        ' Seconds with 30 gives 30000 ms, applied without a check.
        Assert.Equal(30 * 1000, child.Timer.Interval)
        child.RadioButtonNon.Checked = True
        CheckNow(child)
        ' After choosing none and checking once, the timer is off.
        Assert.False(child.Timer.Enabled)
    End Sub

    <Fact>
    Public Sub Send_ChecksReturnBeforeWriting()
        ' Clears a Reply-To left by earlier tests, since the shared config lives across them.
        FMConfig.getInstance().FMReplyTo = ""
        Dim filePath = NewFile("to.txt", "")
        Dim send As New FormPopS
        send.Show()
        send.CheckBoxFusho.Checked = True
        ' Sealing refuses to stay checked without a Reply-To and shows the first box.
        Assert.False(send.CheckBoxFusho.Checked)
        send.TextBoxSendMsg.Text = "x"
        send.ButtonSendMsg.PerformClick()
        send.ComboBoxToList.Text = IO.Path.Combine(dir, "missing.txt")
        send.ButtonSendMsg.PerformClick()
        send.ComboBoxToList.Text = filePath
        send.TextBoxSendMsg.Text = " "
        send.ButtonSendMsg.PerformClick()
        ' Each send stops at its first failed check, in this order: empty destination, missing
        ' file, blank message. A lone space counts as blank.
        Assert.Equal({"封書にするためには、Reply-Toを設定してください。", "書き込み先を入力してください。",
                      "書き込み先のファイルに接続できません。", "メッセージを入力してください。"}, boxes)
        Assert.Equal("", IO.File.ReadAllText(filePath))
    End Sub

    <Fact>
    Public Sub History_CloseSavesCurrentFirstAndDeleteDrops()
        FMConfig.getInstance().FMTextPathList = New List(Of String) From {"a", "b", "c"}
        Dim send As New FormPopS
        send.Show()
        send.ComboBoxToList.Text = "b"
        ' Del removes the entry in the box, here "b", and empties the text.
        send.ButtonDel.PerformClick()
        Assert.Equal("", send.ComboBoxToList.Text)
        send.ComboBoxToList.Text = "c"
        send.Close()
        RestartConfig()
        ' Closing saves the current text first without duplicating it, so {"a","c"} becomes
        ' {"c","a"}.
        Assert.Equal({"c", "a"}, FMConfig.getInstance().FMTextPathList)
    End Sub

End Class
