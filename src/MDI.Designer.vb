<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MDI
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MenuStrip = New System.Windows.Forms.MenuStrip()
        Me.MenuItemOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemNewMsg = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemReplyTo = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.MenuStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip
        '
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItemOpen, Me.MenuItemNewMsg, Me.MenuItemReplyTo})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Size = New System.Drawing.Size(800, 24)
        Me.MenuStrip.TabIndex = 0
        '
        'MenuItemOpen
        '
        Me.MenuItemOpen.Name = "MenuItemOpen"
        Me.MenuItemOpen.Size = New System.Drawing.Size(100, 20)
        Me.MenuItemOpen.Text = "ファイルを開く(&O)"
        '
        'MenuItemNewMsg
        '
        Me.MenuItemNewMsg.Name = "MenuItemNewMsg"
        Me.MenuItemNewMsg.Size = New System.Drawing.Size(100, 20)
        Me.MenuItemNewMsg.Text = "新規メッセージ(&N)"
        '
        'MenuItemReplyTo
        '
        Me.MenuItemReplyTo.Name = "MenuItemReplyTo"
        Me.MenuItemReplyTo.Size = New System.Drawing.Size(100, 20)
        Me.MenuItemReplyTo.Text = "Reply-To設定(&R)"
        '
        'OpenFileDialog
        '
        Me.OpenFileDialog.Filter = "テキストファイル (*.txt)|*.txt|すべてのファイル (*.*)|*.*"
        '
        'MDI
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 500)
        Me.Controls.Add(Me.MenuStrip)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip
        Me.Name = "MDI"
        Me.Text = "zaltaLio"
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents MenuItemOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemNewMsg As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemReplyTo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
End Class
