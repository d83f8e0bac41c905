' Lets the user write a message into a text file chosen from an editable combo box of remembered
' paths. The constructor loads the saved path list, and Load then puts m_SendPath into the box, so
' the caller must set that field before showing the form. Whenever the form closes, after a send
' or not, the path list is saved back to FMConfig. A send checks the target and the message,
' writes it, then closes the opener form (if any) and this form.
Imports System.IO
Imports ellenixCom

Public Class FormPopS

    Friend myMDI As MDI
    ''' <summary>
    ''' Read only in Load; the constructor has already cleared the box text, so this value is the
    ''' one shown.
    ''' </summary>
    Friend m_SendPath As String

    Friend myOpenerPop As FormPopR


    '■■■■■■■■■■ Public Method ■■■■■■■■■■

    '★★★コンストラクタ★★★
    Public Sub New()
        InitializeComponent()
        ' 宛先の初期化。
        Dim pathList As List(Of String) = FMConfig.getInstance().FMTextPathList
        SetUpComboBoxPathList(pathList)
    End Sub


    '■■■■■■■■■■ イベント ■■■■■■■■■■
    Private Sub FormPopS_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ComboBoxToList.Text = m_SendPath
    End Sub

    '■■■■■ 終了処理（”Msgを書き込む”フォーム内）■■■■■
    Private Sub FormPopS_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        '■■ 現在のグリッドの出力方向の全パスをリスト化する ■■

        Dim tmpPathList As New List(Of String)

        '▼現在選択中の出力パスを先頭に加える（重複しない場合）。
        If Not String.IsNullOrWhiteSpace(ComboBoxToList.Text) Then
            ' The current text is saved first so it heads the list next time; with text "B" and
            ' items A, B, the saved list is B, A.
            tmpPathList.Add(ComboBoxToList.Text)
        End If

        '▼リストを追加（重複してる場合は追加しない）
        For Each strTmp As String In ComboBoxToList.Items
            If tmpPathList.Contains(strTmp) Then
                Continue For
            End If

            If String.IsNullOrWhiteSpace(strTmp) Then
                '空文字なら追加しない
                Continue For
            End If

            tmpPathList.Add(strTmp)
        Next

        '▼このパスリストを FMTextPathList に設定する
        FMConfig.getInstance.FMTextPathList = tmpPathList
        FMConfig.getInstance.Save()

    End Sub


    '■■■■■ 選択中の書き込み先を削除する ■■■■■

    Private Sub ButtonDel_Click(sender As Object, e As EventArgs) Handles ButtonDel.Click
        If String.IsNullOrWhiteSpace(ComboBoxToList.Text) Then
            Return
        End If

        Dim newPathList As New List(Of String)

        '▼現在選択中の書き込み先パスを消去する。
        For Each strTmp As String In ComboBoxToList.Items
            ' String.Equals here is case-sensitive, so "A.txt" survives deleting "a.txt"; every
            ' exact match is dropped, and the rebuild clears the text.
            If Not ComboBoxToList.Text.Equals(strTmp) Then
                newPathList.Add(strTmp)
            End If
        Next

        SetUpComboBoxPathList(newPathList)
    End Sub

    '■■■■■ コンボボックスに PathList をセットアップする ■■■■■

    Private Sub SetUpComboBoxPathList(newPathList As List(Of String))
        ComboBoxToList.Items.Clear()
        ComboBoxToList.Text = ""

        For Each textPath As String In newPathList
            ComboBoxToList.Items.Add(textPath)
        Next
    End Sub


    '■■■■■ 書き込みボタンのイベント ■■■■■

    Private Sub ButtonSendMsg_Click(sender As Object, e As EventArgs) Handles ButtonSendMsg.Click

        ' 書きこみ先取得

        Dim writePath As String = ComboBoxToList.Text

        ' 書きこみ先チェック

        If String.IsNullOrWhiteSpace(writePath) Then
            NSUtils.MsgErr("書き込み先を入力してください。")
            Return
        End If


        Dim isCanAccessTextFile As Boolean

        ' An existing file passes; a missing path starting with "\\" gets one connection attempt
        ' through FMUtils.AccessSharedFile; any other missing path is refused.
        If Not File.Exists(writePath) Then
            If writePath.StartsWith("\\") Then
                isCanAccessTextFile = FMUtils.AccessSharedFile(writePath)
                If Not isCanAccessTextFile Then
                    ' 共有ファイルにアクセス失敗
                    NSUtils.MsgErr("書き込み先の共有ファイルに接続できません。")
                    Return
                End If
            Else
                NSUtils.MsgErr("書き込み先のファイルに接続できません。")
                Return
            End If
        End If

        ' メッセージ内容チェック

        If String.IsNullOrWhiteSpace(TextBoxSendMsg.Text) Then
            NSUtils.MsgErr("メッセージを入力してください。")
            Return
        End If

        ' 書きこみオプション

        Dim writeOpt As New FMUtils.WriteMessageOptions
        writeOpt.isFusho = CheckBoxFusho.Checked

        ' OK

        FMUtils.WriteMessage(writePath, TextBoxSendMsg.Text, FMUtils.DEFAULT_ENC, writeOpt)
        If Not IsNothing(myOpenerPop) Then
            myOpenerPop.Close()
        End If
        ' Close raises the Closing handler, which saves the path list.
        Me.Close()
    End Sub

    Private Sub CheckBoxFusho_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxFusho.CheckedChanged
        ' Only ticking is checked; resetting Checked to False raises this event again, but the If
        ' skips it.
        If CheckBoxFusho.Checked Then
            '封書にしようとした場合、Reply-Toを確認
            Dim replyTo As String = FMConfig.getInstance.FMReplyTo
            If String.IsNullOrWhiteSpace(replyTo) Then
                NSUtils.MsgErr("封書にするためには、Reply-Toを設定してください。")
                CheckBoxFusho.Checked = False
            End If
        End If
    End Sub
End Class
