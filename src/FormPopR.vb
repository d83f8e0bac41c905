''' <summary>
''' Shows a received message and lets the user reply to it or confirm opening it. The opener sets
''' the reply path and both flags with the setters before showing the form, because Load reads them
''' only once. With the fusho flag set, the text box and open button are switched, and reply stays
''' disabled until an open click writes an automatic opened-notice to the reply path.
''' </summary>
Public Class FormPopR

    Friend myMDI As MDI

    Friend m_replyPath As String
    Friend m_isFusho As Boolean
    Friend m_isNores As Boolean

    Private Sub FormPopR_Load(sender As Object, e As EventArgs) Handles Me.Load

        If m_isFusho Then
            ellenixCom.NSFormUtils.SwitchControl(Me.TextBoxReceiveMsg, Me.ButtonOpenMsg)
            Me.ButtonReply.Enabled = False
        End If

        If m_isNores Then
            Me.ButtonReply.Visible = False
        Else
            Me.ButtonReply.Visible = True
        End If

    End Sub

    Public Sub SetReplyPath(ByVal replyPath)
        m_replyPath = replyPath
    End Sub

    Public Sub SetIsFusho(ByVal isFusho As Boolean)
        m_isFusho = isFusho
    End Sub

    Public Sub SetIsNores(ByVal isNores As Boolean)
        m_isNores = isNores
    End Sub

    Private Sub ButtonReply_Click(sender As Object, e As EventArgs) Handles ButtonReply.Click
        Dim formPopS = New FormPopS
        formPopS.m_SendPath = m_replyPath
        formPopS.myMDI = Me.myMDI
        formPopS.myOpenerPop = Me
        formPopS.Show()
    End Sub

    Private Sub ButtonOpenMsg_Click(sender As Object, e As EventArgs) Handles ButtonOpenMsg.Click

        Dim path = m_replyPath

        ' A blank path, or a missing non-UNC file, exits before the switch back, so the text is
        ' never revealed.
        If String.IsNullOrWhiteSpace(path) Then
            Exit Sub
        ElseIf Not System.IO.File.Exists(path) Then
            If path.StartsWith("\\") Then
                If Not FMUtils.AccessSharedFile(path) Then
                    Exit Sub
                End If
            Else
                Exit Sub
            End If
        End If

        ' This is checked again because AccessSharedFile succeeding does not prove the file now
        ' exists. If it is still missing, no notice is written, but the text is revealed anyway.
        If System.IO.File.Exists(path) Then
            Dim options = New FMUtils.WriteMessageOptions
            options.isNores = True
            FMUtils.WriteMessage(path, "==自動送信==" + vbCrLf + "以下のメッセージを開封しました。" + vbCrLf + "-------------------------------" + vbCrLf + _
                Me.TextBoxReceiveMsg.Text, FMUtils.DEFAULT_ENC, options)
        End If

        ellenixCom.NSFormUtils.SwitchControl(Me.ButtonOpenMsg, Me.TextBoxReceiveMsg)

        ' When the nores flag is set, reply stays disabled as well as hidden.
        If Not m_isNores Then
            Me.ButtonReply.Enabled = True
        End If

    End Sub

End Class
