<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormChild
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormChild))
        Me.Timer = New System.Windows.Forms.Timer(Me.components)
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripDropDownButtonEnc = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripMenuItemUTF8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemSJ = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.SplitContainer = New System.Windows.Forms.SplitContainer()
        Me.LabelNowOffline = New System.Windows.Forms.Label()
        Me.TextBoxMsg = New System.Windows.Forms.TextBox()
        Me.ButtonAddMsg = New System.Windows.Forms.Button()
        Me.TextBoxInputMsg = New System.Windows.Forms.TextBox()
        Me.GroupBoxControllers = New System.Windows.Forms.GroupBox()
        Me.RadioButtonNon = New System.Windows.Forms.RadioButton()
        Me.RadioButtonMinutes = New System.Windows.Forms.RadioButton()
        Me.RadioButtonSecond = New System.Windows.Forms.RadioButton()
        Me.ButtonCheckNow = New System.Windows.Forms.Button()
        Me.CheckBoxNeedPopup = New System.Windows.Forms.CheckBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.StatusStrip1.SuspendLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer.Panel1.SuspendLayout()
        Me.SplitContainer.Panel2.SuspendLayout()
        Me.SplitContainer.SuspendLayout()
        Me.GroupBoxControllers.SuspendLayout()
        Me.SuspendLayout()
        '
        'Timer
        '
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripDropDownButtonEnc})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 188)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(456, 24)
        Me.StatusStrip1.TabIndex = 0
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripDropDownButtonEnc
        '
        Me.ToolStripDropDownButtonEnc.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripDropDownButtonEnc.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemUTF8, Me.ToolStripMenuItemSJ})
        Me.ToolStripDropDownButtonEnc.Image = CType(resources.GetObject("ToolStripDropDownButtonEnc.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButtonEnc.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButtonEnc.Name = "ToolStripDropDownButtonEnc"
        Me.ToolStripDropDownButtonEnc.Size = New System.Drawing.Size(95, 22)
        Me.ToolStripDropDownButtonEnc.Text = "{文字コード}"
        '
        'ToolStripMenuItemUTF8
        '
        Me.ToolStripMenuItemUTF8.Name = "ToolStripMenuItemUTF8"
        Me.ToolStripMenuItemUTF8.Size = New System.Drawing.Size(152, 22)
        Me.ToolStripMenuItemUTF8.Text = "UTF-8"
        '
        'ToolStripMenuItemSJ
        '
        Me.ToolStripMenuItemSJ.Name = "ToolStripMenuItemSJ"
        Me.ToolStripMenuItemSJ.Size = New System.Drawing.Size(152, 22)
        Me.ToolStripMenuItemSJ.Text = "Shift_JIS"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 38
        Me.Label1.Text = "間隔設定"
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Location = New System.Drawing.Point(65, 9)
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.NumericUpDown1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(47, 19)
        Me.NumericUpDown1.TabIndex = 37
        Me.NumericUpDown1.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'SplitContainer
        '
        Me.SplitContainer.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer.Location = New System.Drawing.Point(0, 39)
        Me.SplitContainer.Name = "SplitContainer"
        Me.SplitContainer.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer.Panel1
        '
        Me.SplitContainer.Panel1.Controls.Add(Me.LabelNowOffline)
        Me.SplitContainer.Panel1.Controls.Add(Me.TextBoxMsg)
        '
        'SplitContainer.Panel2
        '
        Me.SplitContainer.Panel2.Controls.Add(Me.ButtonAddMsg)
        Me.SplitContainer.Panel2.Controls.Add(Me.TextBoxInputMsg)
        Me.SplitContainer.Size = New System.Drawing.Size(456, 148)
        Me.SplitContainer.SplitterDistance = 102
        Me.SplitContainer.TabIndex = 39
        '
        'LabelNowOffline
        '
        Me.LabelNowOffline.AutoSize = True
        Me.LabelNowOffline.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LabelNowOffline.Font = New System.Drawing.Font("MS UI Gothic", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelNowOffline.Location = New System.Drawing.Point(12, 6)
        Me.LabelNowOffline.Name = "LabelNowOffline"
        Me.LabelNowOffline.Size = New System.Drawing.Size(316, 27)
        Me.LabelNowOffline.TabIndex = 30
        Me.LabelNowOffline.Text = "ファイルにアクセスできません。"
        Me.LabelNowOffline.Visible = False
        '
        'TextBoxMsg
        '
        Me.TextBoxMsg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxMsg.Location = New System.Drawing.Point(3, 3)
        Me.TextBoxMsg.Multiline = True
        Me.TextBoxMsg.Name = "TextBoxMsg"
        Me.TextBoxMsg.ReadOnly = True
        Me.TextBoxMsg.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBoxMsg.Size = New System.Drawing.Size(450, 100)
        Me.TextBoxMsg.TabIndex = 29
        '
        'ButtonAddMsg
        '
        Me.ButtonAddMsg.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonAddMsg.Image = CType(resources.GetObject("ButtonAddMsg.Image"), System.Drawing.Image)
        Me.ButtonAddMsg.Location = New System.Drawing.Point(424, 15)
        Me.ButtonAddMsg.Name = "ButtonAddMsg"
        Me.ButtonAddMsg.Size = New System.Drawing.Size(29, 25)
        Me.ButtonAddMsg.TabIndex = 35
        Me.ToolTip1.SetToolTip(Me.ButtonAddMsg, "追記書込み")
        Me.ButtonAddMsg.UseVisualStyleBackColor = True
        '
        'TextBoxInputMsg
        '
        Me.TextBoxInputMsg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxInputMsg.Location = New System.Drawing.Point(3, 3)
        Me.TextBoxInputMsg.Multiline = True
        Me.TextBoxInputMsg.Name = "TextBoxInputMsg"
        Me.TextBoxInputMsg.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBoxInputMsg.Size = New System.Drawing.Size(415, 36)
        Me.TextBoxInputMsg.TabIndex = 33
        '
        'GroupBoxControllers
        '
        Me.GroupBoxControllers.Controls.Add(Me.RadioButtonNon)
        Me.GroupBoxControllers.Controls.Add(Me.RadioButtonMinutes)
        Me.GroupBoxControllers.Controls.Add(Me.RadioButtonSecond)
        Me.GroupBoxControllers.Controls.Add(Me.Label1)
        Me.GroupBoxControllers.Controls.Add(Me.NumericUpDown1)
        Me.GroupBoxControllers.Location = New System.Drawing.Point(104, 0)
        Me.GroupBoxControllers.Name = "GroupBoxControllers"
        Me.GroupBoxControllers.Size = New System.Drawing.Size(352, 33)
        Me.GroupBoxControllers.TabIndex = 42
        Me.GroupBoxControllers.TabStop = False
        '
        'RadioButtonNon
        '
        Me.RadioButtonNon.AutoSize = True
        Me.RadioButtonNon.Location = New System.Drawing.Point(200, 9)
        Me.RadioButtonNon.Name = "RadioButtonNon"
        Me.RadioButtonNon.Size = New System.Drawing.Size(76, 16)
        Me.RadioButtonNon.TabIndex = 43
        Me.RadioButtonNon.Text = "監視しない"
        Me.RadioButtonNon.UseVisualStyleBackColor = True
        '
        'RadioButtonMinutes
        '
        Me.RadioButtonMinutes.AutoSize = True
        Me.RadioButtonMinutes.Checked = True
        Me.RadioButtonMinutes.Location = New System.Drawing.Point(118, 9)
        Me.RadioButtonMinutes.Name = "RadioButtonMinutes"
        Me.RadioButtonMinutes.Size = New System.Drawing.Size(35, 16)
        Me.RadioButtonMinutes.TabIndex = 11
        Me.RadioButtonMinutes.TabStop = True
        Me.RadioButtonMinutes.Text = "分"
        Me.RadioButtonMinutes.UseVisualStyleBackColor = True
        '
        'RadioButtonSecond
        '
        Me.RadioButtonSecond.AutoSize = True
        Me.RadioButtonSecond.Location = New System.Drawing.Point(159, 9)
        Me.RadioButtonSecond.Name = "RadioButtonSecond"
        Me.RadioButtonSecond.Size = New System.Drawing.Size(35, 16)
        Me.RadioButtonSecond.TabIndex = 12
        Me.RadioButtonSecond.Text = "秒"
        Me.RadioButtonSecond.UseVisualStyleBackColor = True
        '
        'ButtonCheckNow
        '
        Me.ButtonCheckNow.Location = New System.Drawing.Point(3, 5)
        Me.ButtonCheckNow.Name = "ButtonCheckNow"
        Me.ButtonCheckNow.Size = New System.Drawing.Size(95, 28)
        Me.ButtonCheckNow.TabIndex = 43
        Me.ButtonCheckNow.Text = "今すぐチェック"
        Me.ButtonCheckNow.UseVisualStyleBackColor = True
        '
        'CheckBoxNeedPopup
        '
        Me.CheckBoxNeedPopup.AutoSize = True
        Me.CheckBoxNeedPopup.Checked = True
        Me.CheckBoxNeedPopup.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxNeedPopup.Location = New System.Drawing.Point(386, 10)
        Me.CheckBoxNeedPopup.Name = "CheckBoxNeedPopup"
        Me.CheckBoxNeedPopup.Size = New System.Drawing.Size(67, 16)
        Me.CheckBoxNeedPopup.TabIndex = 44
        Me.CheckBoxNeedPopup.Text = "通知する"
        Me.CheckBoxNeedPopup.UseVisualStyleBackColor = True
        '
        'FormChild
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Ivory
        Me.ClientSize = New System.Drawing.Size(456, 212)
        Me.Controls.Add(Me.CheckBoxNeedPopup)
        Me.Controls.Add(Me.ButtonCheckNow)
        Me.Controls.Add(Me.GroupBoxControllers)
        Me.Controls.Add(Me.SplitContainer)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormChild"
        Me.Text = "{ファイルパス}"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer.Panel1.ResumeLayout(False)
        Me.SplitContainer.Panel1.PerformLayout()
        Me.SplitContainer.Panel2.ResumeLayout(False)
        Me.SplitContainer.Panel2.PerformLayout()
        CType(Me.SplitContainer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer.ResumeLayout(False)
        Me.GroupBoxControllers.ResumeLayout(False)
        Me.GroupBoxControllers.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Timer As System.Windows.Forms.Timer
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents SplitContainer As System.Windows.Forms.SplitContainer
    Friend WithEvents TextBoxInputMsg As System.Windows.Forms.TextBox
    Friend WithEvents ToolStripDropDownButtonEnc As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripMenuItemUTF8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemSJ As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TextBoxMsg As System.Windows.Forms.TextBox
    Friend WithEvents GroupBoxControllers As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButtonNon As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonMinutes As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonSecond As System.Windows.Forms.RadioButton
    Friend WithEvents ButtonCheckNow As System.Windows.Forms.Button
    Friend WithEvents CheckBoxNeedPopup As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonAddMsg As System.Windows.Forms.Button
    Friend WithEvents LabelNowOffline As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
