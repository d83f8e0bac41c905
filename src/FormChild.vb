' Shows a monitored text file in a window, polls it for changes, appends new messages to it and
' opens a FormPopR window when a change arrives. The FormChildConfig passed to the constructor is
' the shared state: every control handler writes into it, and OpenFile, UpdateCheck, TimerSetting
' and GetEncoding read it back. Load copies that state into the controls and starts the timer.
' Shown runs the first UpdateCheck, and each timer tick runs it again. UpdateCheck compares a
' fresh read against a cached copy, reloads the text through OpenFile and, if notices are on,
' parses the newest message for the popup.
Imports System.IO
Imports System.Text
Imports ellenixCom

Public Class FormChild

#Region "<< 定数・列挙体 >>"

    ''' <summary>
    ''' 時間管理単位列挙体
    ''' </summary>
    ''' <remarks></remarks>
    Enum ITVTYP

        ''' <summary>
        ''' 分
        ''' </summary>
        ''' <remarks></remarks>
        MIN

        ''' <summary>
        ''' 秒
        ''' </summary>
        ''' <remarks></remarks>
        SEC

        ''' <summary>
        ''' チェックしない
        ''' </summary>
        ''' <remarks></remarks>
        NON
    End Enum

    ''' <summary>
    ''' Each member must be handled in both GetEncoding and GetEncStr, since both throw for any
    ''' value they do not list.
    ''' </summary>
    Enum ENC
        UTF8
        Shift_JIS
    End Enum

#End Region

    ''' <summary>
    ''' フォーム内設定
    ''' </summary>
    ''' <remarks></remarks>
    Public Class FormChildConfig

        ''' <summary>
        ''' ファイルパス
        ''' </summary>
        ''' <remarks></remarks>
        Public m_filePath As String

        ''' <summary>
        ''' 間隔
        ''' </summary>
        ''' <remarks></remarks>
        Public m_interval As Decimal

        ''' <summary>
        ''' 時間管理単位
        ''' </summary>
        ''' <remarks></remarks>
        Public m_intervalType As ITVTYP

        ''' <summary>
        ''' 文字コード
        ''' </summary>
        ''' <remarks></remarks>
        Public m_encMode As ENC

        ''' <summary>
        ''' 通知するかどうか
        ''' </summary>
        ''' <remarks></remarks>
        Public m_needNotice As Boolean

    End Class

    ''' <summary>
    ''' The constructor replaces this object with the caller's instance. Every later setting change
    ''' therefore writes through to the object the caller holds.
    ''' </summary>
    Friend config As New FormChildConfig
    ''' <summary>
    ''' This class never assigns the field. It is only handed on to each FormPopR created in
    ''' UpdateCheck.
    ''' </summary>
    Friend myMDI As MDI

    Public Sub New(ByVal p_config As FormChildConfig)

        ' この呼び出しは、Windows フォーム デザイナーで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        config = p_config

    End Sub

    ''' <summary>
    ''' OpenFile runs before the controls are set. Setting NumericUpDown1.Value and a checked radio
    ''' button fires their change handlers, which write the same values back to config and may call
    ''' TimerSetting before the final call below. A NumericUpDown throws if the stored interval lies
    ''' outside its Minimum/Maximum.
    ''' </summary>
    Private Sub FormChild_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        Dim targetFile As New FileInfo(config.m_filePath)
        Me.Text = targetFile.FullName
        OpenFile()

        '設定に合わせる
        NumericUpDown1.Value = config.m_interval
        If config.m_intervalType.Equals(ITVTYP.MIN) Then
            RadioButtonMinutes.Checked = True
            RadioButtonSecond.Checked = False
            RadioButtonNon.Checked = False
        ElseIf config.m_intervalType.Equals(ITVTYP.SEC) Then
            RadioButtonMinutes.Checked = False
            RadioButtonSecond.Checked = True
            RadioButtonNon.Checked = False
        ElseIf config.m_intervalType.Equals(ITVTYP.NON) Then
            RadioButtonMinutes.Checked = False
            RadioButtonSecond.Checked = False
            RadioButtonNon.Checked = True
        Else
            ' Reached only for an m_intervalType value outside the three defined members, such as
            ' an integer cast to ITVTYP.
            Throw New Exception
        End If
        CheckBoxNeedPopup.Checked = config.m_needNotice

        If CheckBoxNeedPopup.Checked Then
            FMUtils.MsgInfo(targetFile.FullName & vbCrLf & " はnaniFMが稼働していない間に更新されている可能性があります。")
        End If

        TimerSetting()

    End Sub

    ''' <summary>
    ''' This first UpdateCheck finds checkCache still Nothing, so it only primes the cache and never
    ''' raises a popup for text already in the file.
    ''' </summary>
    Private Sub FormChild_Shown(sender As Object, e As System.EventArgs) Handles MyBase.Shown
        TextBoxMsg.SelectionStart = TextBoxMsg.Text.Length '一番後ろへ移動
        TextBoxMsg.Focus()
        TextBoxMsg.ScrollToCaret()
        UpdateCheck()

    End Sub

    ''' <summary>
    ''' The handler is empty, so closing leaves config as the handlers last wrote it.
    ''' </summary>
    Private Sub FormChild_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyClass.Closing

    End Sub

    ''' <summary>
    ''' EncChangeCheck receives the new choice before m_encMode changes, and the reload then decodes
    ''' the file with the new encoding.
    ''' </summary>
    Private Sub ToolStripMenuItemSJ_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItemSJ.Click
        EncChangeCheck(ENC.Shift_JIS)
        config.m_encMode = ENC.Shift_JIS
        OpenFile()
    End Sub

    Private Sub ToolStripMenuItemUTF8_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItemUTF8.Click
        EncChangeCheck(ENC.UTF8)
        config.m_encMode = ENC.UTF8
        OpenFile()
    End Sub

    ''' <summary>
    ''' Warns only when notices are on and the chosen encoding is not UTF-8. A switch to UTF-8 never
    ''' warns.
    ''' </summary>
    Private Sub EncChangeCheck(selectedEnc As ENC)
        If selectedEnc <> ENC.UTF8 Then
            If CheckBoxNeedPopup.Checked Then
                FMUtils.MsgInfo("メッセンジャーの受信ファイルとして利用する場合" & vbCrLf &
                                "文字コードがUTF-8でないと、正しく受信できません。")
            End If
        End If
    End Sub

    Private Sub ButtonCheckNow_Click(sender As System.Object, e As System.EventArgs) Handles ButtonCheckNow.Click
        UpdateCheck()
    End Sub

    Private Sub RadioButtonMinutes_CheckedChanged(ByVal sender As System.Object, e As System.EventArgs) Handles RadioButtonMinutes.CheckedChanged
        If RadioButtonMinutes.Checked Then
            config.m_intervalType = ITVTYP.MIN
            TimerSetting()
        End If
    End Sub

    Private Sub RadioButtonSecond_CheckedChanged(ByVal sender As System.Object, e As System.EventArgs) Handles RadioButtonSecond.CheckedChanged
        If RadioButtonSecond.Checked Then
            config.m_intervalType = ITVTYP.SEC
            TimerSetting()
        End If
    End Sub

    Private Sub RadioButtonNon_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButtonNon.CheckedChanged
        If RadioButtonNon.Checked Then
            config.m_intervalType = ITVTYP.NON
            TimerSetting()
        End If
    End Sub


    Private Sub NumericUpDown1_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumericUpDown1.ValueChanged
        config.m_interval = NumericUpDown1.Value
        TimerSetting()
    End Sub

    ''' <summary>
    ''' Because this also fires when Load checks the box, a non-UTF-8 config can show this warning
    ''' and the Load message together.
    ''' </summary>
    Private Sub CheckBoxNeedPopup_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBoxNeedPopup.CheckedChanged
        config.m_needNotice = CheckBoxNeedPopup.Checked
        If CheckBoxNeedPopup.Checked Then
            If config.m_encMode <> ENC.UTF8 Then
                FMUtils.MsgInfo("メッセンジャーの受信ファイルとして利用する場合" & vbCrLf &
                                "文字コードがUTF-8でないと、正しく受信できません。")
            End If
        End If
    End Sub

    ''' <summary>
    ''' The existence check blocks writing to a vanished file. GetEncoding makes the write use the
    ''' same encoding as the read.
    ''' </summary>
    Private Sub ButtonAddMsg_Click(sender As System.Object, e As System.EventArgs) Handles ButtonAddMsg.Click
        If Not (File.Exists(config.m_filePath)) Then
            FMUtils.MsgInfo("ファイルにアクセスできないため、保存できません。：" & config.m_filePath)
            Exit Sub
        End If

        FMUtils.WriteMessage(config.m_filePath, TextBoxInputMsg.Text, GetEncoding, Nothing)
        TextBoxInputMsg.Clear()
        OpenFile()

    End Sub

    Private Sub Timer_Tick(sender As System.Object, e As System.EventArgs) Handles Timer.Tick
        UpdateCheck()
    End Sub

    ''' <summary>
    ''' When the file is missing, input and the encoding menu are disabled so nothing can be
    ''' written. The view always ends scrolled to the last character. This method does not touch
    ''' UpdateCheck's checkCache, so text added by ButtonAddMsg_Click counts as a change on the next
    ''' check.
    ''' </summary>
    Private Sub OpenFile()

        If File.Exists(config.m_filePath) Then

            LabelNowOffline.Visible = False
            ToolStripDropDownButtonEnc.Enabled = True

            '文字コード表示設定
            ToolStripDropDownButtonEnc.Text = GetEncStr()

            '読み込み
            Dim msg As String = NSUtils.ReadText(config.m_filePath, GetEncoding)
            TextBoxMsg.Text = msg
            TextBoxInputMsg.Enabled = True
            ButtonAddMsg.Enabled = True
        Else
            LabelNowOffline.Visible = True
            ToolStripDropDownButtonEnc.Enabled = False

            '文字コード非表示
            ToolStripDropDownButtonEnc.Text = ""
            TextBoxInputMsg.Enabled = False
            ButtonAddMsg.Enabled = False

        End If

        TextBoxMsg.SelectionStart = TextBoxMsg.Text.Length '一番後ろへ移動
        TextBoxMsg.Focus()
        TextBoxMsg.ScrollToCaret()
    End Sub

    ''' <summary>
    ''' The timer is stopped for the whole check, so a tick cannot start a second check while a
    ''' message box is open, and it restarts at the end unless the type is NON.
    ''' </summary>
    Private Sub UpdateCheck()
        Timer.Enabled = False

        If File.Exists(config.m_filePath) Then
            LabelNowOffline.Visible = False

            ' A VB Static local in an instance method is kept per form instance. The cache holds
            ' decoded text, so changing the encoding can also make the next check see a change.
            Static checkCache As String
            Dim msg As String = NSUtils.ReadText(config.m_filePath, GetEncoding)

            If IsNothing(checkCache) Then
                checkCache = msg
            ElseIf msg.Equals(checkCache) Then
            Else
                checkCache = msg
                OpenFile()
                If config.m_needNotice Then
                    ' Only the last separator is used, so a change that adds several messages
                    ' shows just the final one, and a file without any separator gets a plain
                    ' update notice.
                    Dim headPoint As Integer = msg.LastIndexOf(FMUtils.MSG_SEP_TEXT)
                    If headPoint = -1 Then
                        FMUtils.MsgInfo("ファイルが更新されました。：" & config.m_filePath)
                    Else
                        '========================
                        '    反映中メッセージ表示処理
                        '========================
                        Dim addMsg As String = msg.Substring(headPoint)
                        ' Example: with a separator of length 3 and the meta separator at index 10
                        ' of addMsg, msgInfo is addMsg.Substring(3, 7) and msgBody starts at 10
                        ' plus the meta separator's length.
                        Dim tabPoint As Integer = addMsg.IndexOf(FMUtils.MSG_META_SEP_TEXT)
                        Dim msgInfo As String
                        Dim msgBody As String
                        If tabPoint > -1 Then
                            msgInfo = addMsg.Substring(FMUtils.MSG_SEP_TEXT.Length, tabPoint - FMUtils.MSG_SEP_TEXT.Length)
                            msgBody = addMsg.Substring(tabPoint + FMUtils.MSG_META_SEP_TEXT.Length)

                            '追記モード計算
                            If msgBody.IndexOf(FMUtils.MSG_EOM_TEXT) > -1 Then msgBody = NSUtils.PickoutBefore(msgBody, FMUtils.MSG_EOM_TEXT)
                        Else
                            ' Without a meta separator, the body keeps the leading separator, and
                            ' the empty info yields no reply path and no flags.
                            msgInfo = ""
                            msgBody = addMsg
                        End If

                        '返信先
                        Dim replyPath As Object = Nothing
                        ' Each CRLF-split info line is tested. If several lines match, the last
                        ' Reply-To wins, and replyPath stays Nothing when none match.
                        For Each c As String In Split(msgInfo, vbCrLf)
                            If NSUtils.IsMatchPattern(c, "^\s*Reply-To:\s*(.+)$") Then
                                replyPath = NSUtils.PickoutText(c, "^\s*Reply-To:\s*(.+)$")
                            End If
                        Next

                        'naniMailとしてもろもろ
                        Dim isFusho As Boolean = False
                        ' The flag lines must equal the option texts exactly, so surrounding
                        ' spaces prevent a match, unlike the Reply-To pattern, which allows
                        ' leading whitespace.
                        For Each c As String In Split(msgInfo, vbCrLf)
                            If FMUtils.WriteMessageOptions.IS_FUSHO_TEXT.Equals(c) Then isFusho = True
                        Next
                        Dim isNores As Boolean = False
                        For Each c As String In Split(msgInfo, vbCrLf)
                            If FMUtils.WriteMessageOptions.IS_NORES_TEXT.Equals(c) Then isNores = True
                        Next

                        ' A new, untracked popup is created for every detected change, so several
                        ' changes produce several windows.
                        Dim childWindow As New FormPopR()
                        childWindow.myMDI = myMDI
                        childWindow.LabelMetaInfo.Text = msgInfo
                        childWindow.TextBoxReceiveMsg.Text = msgBody
                        childWindow.SetReplyPath(replyPath)
                        childWindow.SetIsFusho(isFusho)
                        childWindow.SetIsNores(isNores)
                        childWindow.Show()
                    End If
                End If
            End If
        Else
            LabelNowOffline.Visible = True
        End If

        ' With NON, the timer stays off and only ButtonCheckNow or the Shown event runs a check.
        If config.m_intervalType.Equals(ITVTYP.NON) Then
            Exit Sub
        End If
        Timer.Enabled = True
    End Sub

    ''' <summary>
    ''' Example: 1.5 with MIN gives 1.5*60*1000 = 90000 ms, and 2 with SEC gives 2000 ms. CInt
    ''' rounds half to even, and it throws OverflowException if the millisecond count exceeds
    ''' Int32.MaxValue.
    ''' </summary>
    Private Sub TimerSetting()

        Dim itv As Integer
        'itvへ変換
        Dim isNON As Boolean = False
        If config.m_intervalType = ITVTYP.MIN Then
            itv = CInt(config.m_interval * 60 * 1000)
        ElseIf config.m_intervalType = ITVTYP.SEC Then
            itv = CInt(config.m_interval * 1000)
        ElseIf config.m_intervalType = ITVTYP.NON Then
            isNON = True
        Else
            Throw New Exception
        End If

        'Timer設定
        If isNON Then
            ' With NON, the interval is left unchanged.
            Timer.Enabled = False
        Else
            Timer.Enabled = True
            Timer.Interval = itv
        End If

    End Sub

    ''' <summary>
    ''' Code page 932 is the Windows Japanese code page used for the Shift_JIS choice.
    ''' </summary>
    Private Function GetEncoding() As Encoding
        If config.m_encMode = ENC.UTF8 Then
            Return Encoding.UTF8
        ElseIf config.m_encMode = ENC.Shift_JIS Then
            Return Encoding.GetEncoding(932)
        Else
            Throw New Exception
        End If
    End Function

    ''' <summary>
    ''' Supplies the label shown on the encoding drop-down, in step with GetEncoding.
    ''' </summary>
    Private Function GetEncStr() As String
        If config.m_encMode = ENC.UTF8 Then
            Return "UTF-8"
        ElseIf config.m_encMode = ENC.Shift_JIS Then
            Return "Shift_JIS"
        Else
            Throw New Exception
        End If
    End Function

End Class
