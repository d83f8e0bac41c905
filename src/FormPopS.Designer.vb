<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormPopS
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormPopS))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ButtonDel = New System.Windows.Forms.Button()
        Me.ComboBoxToList = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ButtonSendMsg = New System.Windows.Forms.Button()
        Me.TextBoxSendMsg = New System.Windows.Forms.TextBox()
        Me.CheckBoxFusho = New System.Windows.Forms.CheckBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.ButtonDel)
        Me.Panel1.Controls.Add(Me.ComboBoxToList)
        Me.Panel1.Location = New System.Drawing.Point(12, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(321, 41)
        Me.Panel1.TabIndex = 0
        '
        'ButtonDel
        '
        Me.ButtonDel.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.ButtonDel.BackgroundImage = CType(resources.GetObject("ButtonDel.BackgroundImage"), System.Drawing.Image)
        Me.ButtonDel.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ButtonDel.Location = New System.Drawing.Point(294, 11)
        Me.ButtonDel.Name = "ButtonDel"
        Me.ButtonDel.Size = New System.Drawing.Size(22, 23)
        Me.ButtonDel.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.ButtonDel, "この宛先を履歴から削除します。")
        Me.ButtonDel.UseVisualStyleBackColor = True
        '
        'ComboBoxToList
        '
        Me.ComboBoxToList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBoxToList.FormattingEnabled = True
        Me.ComboBoxToList.Location = New System.Drawing.Point(4, 11)
        Me.ComboBoxToList.Name = "ComboBoxToList"
        Me.ComboBoxToList.Size = New System.Drawing.Size(284, 20)
        Me.ComboBoxToList.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(74, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Message to ..."
        '
        'ButtonSendMsg
        '
        Me.ButtonSendMsg.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonSendMsg.Image = CType(resources.GetObject("ButtonSendMsg.Image"), System.Drawing.Image)
        Me.ButtonSendMsg.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonSendMsg.Location = New System.Drawing.Point(134, 170)
        Me.ButtonSendMsg.Name = "ButtonSendMsg"
        Me.ButtonSendMsg.Size = New System.Drawing.Size(77, 33)
        Me.ButtonSendMsg.TabIndex = 3
        Me.ButtonSendMsg.Text = "書き込み"
        Me.ButtonSendMsg.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonSendMsg.UseVisualStyleBackColor = True
        '
        'TextBoxSendMsg
        '
        Me.TextBoxSendMsg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxSendMsg.Location = New System.Drawing.Point(12, 62)
        Me.TextBoxSendMsg.Multiline = True
        Me.TextBoxSendMsg.Name = "TextBoxSendMsg"
        Me.TextBoxSendMsg.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBoxSendMsg.Size = New System.Drawing.Size(321, 102)
        Me.TextBoxSendMsg.TabIndex = 4
        '
        'CheckBoxFusho
        '
        Me.CheckBoxFusho.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBoxFusho.AutoSize = True
        Me.CheckBoxFusho.Location = New System.Drawing.Point(238, 187)
        Me.CheckBoxFusho.Name = "CheckBoxFusho"
        Me.CheckBoxFusho.Size = New System.Drawing.Size(48, 16)
        Me.CheckBoxFusho.TabIndex = 5
        Me.CheckBoxFusho.Text = "封書"
        Me.CheckBoxFusho.UseVisualStyleBackColor = True
        '
        'FormPopS
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Ivory
        Me.ClientSize = New System.Drawing.Size(345, 208)
        Me.Controls.Add(Me.CheckBoxFusho)
        Me.Controls.Add(Me.TextBoxSendMsg)
        Me.Controls.Add(Me.ButtonSendMsg)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormPopS"
        Me.Text = "Send Message | zaltaLio"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ButtonSendMsg As System.Windows.Forms.Button
    Friend WithEvents ComboBoxToList As System.Windows.Forms.ComboBox
    Friend WithEvents TextBoxSendMsg As System.Windows.Forms.TextBox
    Friend WithEvents ButtonDel As System.Windows.Forms.Button
    Friend WithEvents CheckBoxFusho As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
