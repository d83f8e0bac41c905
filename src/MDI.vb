''' <summary>
''' Hosts the program's windows. The Open menu passes a chosen file to OpenChild, which puts a
''' FormChild on it as an MDI child. The new-message menu opens a FormPopS as a free-standing
''' window. The Reply-To menu edits the shared FMConfig setting and saves it. Both kinds of window
''' get a back reference to this form through myMDI.
''' </summary>
Public Class MDI

    Private Sub MenuItemOpen_Click(sender As Object, e As EventArgs) Handles MenuItemOpen.Click
        If OpenFileDialog.ShowDialog(Me) = DialogResult.OK Then
            OpenChild(OpenFileDialog.FileName)
        End If
    End Sub

    ''' <summary>
    ''' 監視するファイルを子ウィンドウで開きます。ファイルごとに子ウィンドウが一つ開きます。
    ''' </summary>
    Friend Sub OpenChild(ByVal filePath As String)
        ' Every child starts with a 5-minute check, UTF-8 reading and notices on. The child's own
        ' controls change these later.
        Dim config As New FormChild.FormChildConfig
        config.m_filePath = filePath
        config.m_interval = 5
        config.m_intervalType = FormChild.ITVTYP.MIN
        config.m_encMode = FormChild.ENC.UTF8
        config.m_needNotice = True

        Dim child As New FormChild(config)
        child.MdiParent = Me
        child.myMDI = Me
        child.Show()
    End Sub

    Private Sub MenuItemNewMsg_Click(sender As Object, e As EventArgs) Handles MenuItemNewMsg.Click
        Dim formPopS As New FormPopS
        formPopS.myMDI = Me
        formPopS.Show()
    End Sub

    Private Sub MenuItemReplyTo_Click(sender As Object, e As EventArgs) Handles MenuItemReplyTo.Click
        Dim answer As String = InputBox("返信先（Reply-To）のファイルパス：", "Reply-To | zaltaLio", FMConfig.getInstance().FMReplyTo)
        ' キャンセルは空文字で返るため、空なら何も変えない。
        If answer = "" Then Exit Sub
        FMConfig.getInstance().FMReplyTo = answer
        ' Saved at once, so the new Reply-To survives a reload.
        FMConfig.getInstance().Save()
    End Sub

End Class
