<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormPopR
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormPopR))
        Me.Panel = New System.Windows.Forms.Panel()
        Me.LabelMetaInfo = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBoxReceiveMsg = New System.Windows.Forms.TextBox()
        Me.SplitContainer = New System.Windows.Forms.SplitContainer()
        Me.ButtonOpenMsg = New System.Windows.Forms.Button()
        Me.ButtonReply = New System.Windows.Forms.Button()
        Me.Panel.SuspendLayout()
        CType(Me.SplitContainer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer.Panel1.SuspendLayout()
        Me.SplitContainer.Panel2.SuspendLayout()
        Me.SplitContainer.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel
        '
        Me.Panel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel.Controls.Add(Me.LabelMetaInfo)
        Me.Panel.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Panel.Location = New System.Drawing.Point(3, 19)
        Me.Panel.Name = "Panel"
        Me.Panel.Size = New System.Drawing.Size(321, 54)
        Me.Panel.TabIndex = 0
        '
        'LabelMetaInfo
        '
        Me.LabelMetaInfo.AutoSize = True
        Me.LabelMetaInfo.Location = New System.Drawing.Point(0, 0)
        Me.LabelMetaInfo.Name = "LabelMetaInfo"
        Me.LabelMetaInfo.Size = New System.Drawing.Size(26, 11)
        Me.LabelMetaInfo.TabIndex = 0
        Me.LabelMetaInfo.Text = "XXX"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(87, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Message from ..."
        '
        'TextBoxReceiveMsg
        '
        Me.TextBoxReceiveMsg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxReceiveMsg.Location = New System.Drawing.Point(3, 3)
        Me.TextBoxReceiveMsg.Multiline = True
        Me.TextBoxReceiveMsg.Name = "TextBoxReceiveMsg"
        Me.TextBoxReceiveMsg.ReadOnly = True
        Me.TextBoxReceiveMsg.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBoxReceiveMsg.Size = New System.Drawing.Size(321, 107)
        Me.TextBoxReceiveMsg.TabIndex = 5
        '
        'SplitContainer
        '
        Me.SplitContainer.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer.Location = New System.Drawing.Point(4, 5)
        Me.SplitContainer.Name = "SplitContainer"
        Me.SplitContainer.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer.Panel1
        '
        Me.SplitContainer.Panel1.Controls.Add(Me.Panel)
        Me.SplitContainer.Panel1.Controls.Add(Me.Label1)
        '
        'SplitContainer.Panel2
        '
        Me.SplitContainer.Panel2.Controls.Add(Me.ButtonOpenMsg)
        Me.SplitContainer.Panel2.Controls.Add(Me.TextBoxReceiveMsg)
        Me.SplitContainer.Size = New System.Drawing.Size(327, 191)
        Me.SplitContainer.SplitterDistance = 74
        Me.SplitContainer.TabIndex = 6
        '
        'ButtonOpenMsg
        '
        Me.ButtonOpenMsg.Enabled = False
        Me.ButtonOpenMsg.Location = New System.Drawing.Point(15, 17)
        Me.ButtonOpenMsg.Name = "ButtonOpenMsg"
        Me.ButtonOpenMsg.Size = New System.Drawing.Size(88, 35)
        Me.ButtonOpenMsg.TabIndex = 6
        Me.ButtonOpenMsg.Text = "開封"
        Me.ButtonOpenMsg.UseVisualStyleBackColor = True
        Me.ButtonOpenMsg.Visible = False
        '
        'ButtonReply
        '
        Me.ButtonReply.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonReply.Location = New System.Drawing.Point(253, 202)
        Me.ButtonReply.Name = "ButtonReply"
        Me.ButtonReply.Size = New System.Drawing.Size(75, 23)
        Me.ButtonReply.TabIndex = 8
        Me.ButtonReply.Text = "返信"
        Me.ButtonReply.UseVisualStyleBackColor = True
        '
        'FormPopR
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Ivory
        Me.ClientSize = New System.Drawing.Size(335, 227)
        Me.Controls.Add(Me.ButtonReply)
        Me.Controls.Add(Me.SplitContainer)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormPopR"
        Me.Text = "Receive Message | zaltaLio"
        Me.Panel.ResumeLayout(False)
        Me.Panel.PerformLayout()
        Me.SplitContainer.Panel1.ResumeLayout(False)
        Me.SplitContainer.Panel1.PerformLayout()
        Me.SplitContainer.Panel2.ResumeLayout(False)
        Me.SplitContainer.Panel2.PerformLayout()
        CType(Me.SplitContainer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LabelMetaInfo As System.Windows.Forms.Label
    Friend WithEvents TextBoxReceiveMsg As System.Windows.Forms.TextBox
    Friend WithEvents SplitContainer As System.Windows.Forms.SplitContainer
    Friend WithEvents ButtonReply As System.Windows.Forms.Button
    Friend WithEvents ButtonOpenMsg As System.Windows.Forms.Button
End Class
