<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetting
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSetting))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.rdWithTitle_2 = New System.Windows.Forms.RadioButton
        Me.rdWithTitle_1 = New System.Windows.Forms.RadioButton
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.rdRecordOrderRec = New System.Windows.Forms.RadioButton
        Me.rdRecordOrderDsp = New System.Windows.Forms.RadioButton
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnSet = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.txtRcntFlNum = New CSViewEdit.MyTextBox
        Me.chkExtention = New System.Windows.Forms.CheckBox
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rdWithTitle_2)
        Me.GroupBox1.Controls.Add(Me.rdWithTitle_1)
        Me.GroupBox1.Location = New System.Drawing.Point(63, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(289, 90)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "タイトル行の扱い"
        '
        'rdWithTitle_2
        '
        Me.rdWithTitle_2.AutoSize = True
        Me.rdWithTitle_2.Location = New System.Drawing.Point(21, 58)
        Me.rdWithTitle_2.Name = "rdWithTitle_2"
        Me.rdWithTitle_2.Size = New System.Drawing.Size(124, 16)
        Me.rdWithTitle_2.TabIndex = 1
        Me.rdWithTitle_2.Text = "タイトル行なしとする。"
        Me.rdWithTitle_2.UseVisualStyleBackColor = True
        '
        'rdWithTitle_1
        '
        Me.rdWithTitle_1.AutoSize = True
        Me.rdWithTitle_1.Checked = True
        Me.rdWithTitle_1.Location = New System.Drawing.Point(21, 24)
        Me.rdWithTitle_1.Name = "rdWithTitle_1"
        Me.rdWithTitle_1.Size = New System.Drawing.Size(146, 16)
        Me.rdWithTitle_1.TabIndex = 0
        Me.rdWithTitle_1.TabStop = True
        Me.rdWithTitle_1.Text = "１行目をタイトル行とする。"
        Me.rdWithTitle_1.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rdRecordOrderRec)
        Me.GroupBox2.Controls.Add(Me.rdRecordOrderDsp)
        Me.GroupBox2.Location = New System.Drawing.Point(63, 126)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(289, 102)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "保存時のレコード順"
        '
        'rdRecordOrderRec
        '
        Me.rdRecordOrderRec.AutoSize = True
        Me.rdRecordOrderRec.Location = New System.Drawing.Point(21, 67)
        Me.rdRecordOrderRec.Name = "rdRecordOrderRec"
        Me.rdRecordOrderRec.Size = New System.Drawing.Size(155, 16)
        Me.rdRecordOrderRec.TabIndex = 2
        Me.rdRecordOrderRec.Text = "レコード番号順に保存する。"
        Me.rdRecordOrderRec.UseVisualStyleBackColor = True
        '
        'rdRecordOrderDsp
        '
        Me.rdRecordOrderDsp.AutoSize = True
        Me.rdRecordOrderDsp.Checked = True
        Me.rdRecordOrderDsp.Location = New System.Drawing.Point(21, 29)
        Me.rdRecordOrderDsp.Name = "rdRecordOrderDsp"
        Me.rdRecordOrderDsp.Size = New System.Drawing.Size(201, 16)
        Me.rdRecordOrderDsp.TabIndex = 1
        Me.rdRecordOrderDsp.TabStop = True
        Me.rdRecordOrderDsp.Text = "画面で表示されている順で保存する。"
        Me.rdRecordOrderDsp.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(219, 341)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(133, 22)
        Me.btnCancel.TabIndex = 11
        Me.btnCancel.Text = "ｷｬﾝｾﾙ"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnSet
        '
        Me.btnSet.Location = New System.Drawing.Point(63, 341)
        Me.btnSet.Name = "btnSet"
        Me.btnSet.Size = New System.Drawing.Size(133, 22)
        Me.btnSet.TabIndex = 10
        Me.btnSet.Text = "設　定"
        Me.btnSet.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(212, 12)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "「最近使ったファイル」に表示するファイルの数"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtRcntFlNum)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Location = New System.Drawing.Point(63, 245)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(288, 38)
        Me.GroupBox3.TabIndex = 14
        Me.GroupBox3.TabStop = False
        '
        'txtRcntFlNum
        '
        Me.txtRcntFlNum.Location = New System.Drawing.Point(234, 12)
        Me.txtRcntFlNum.MaxLength = 1
        Me.txtRcntFlNum.Name = "txtRcntFlNum"
        Me.txtRcntFlNum.PermitChars = New Char(-1) {}
        Me.txtRcntFlNum.Size = New System.Drawing.Size(19, 19)
        Me.txtRcntFlNum.TabIndex = 14
        Me.txtRcntFlNum.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chkExtention
        '
        Me.chkExtention.AutoSize = True
        Me.chkExtention.Location = New System.Drawing.Point(63, 303)
        Me.chkExtention.Name = "chkExtention"
        Me.chkExtention.Size = New System.Drawing.Size(280, 16)
        Me.chkExtention.TabIndex = 15
        Me.chkExtention.Text = "拡張子が .csv のファイルをＣＳＶびゅあーに関連付ける"
        Me.chkExtention.UseVisualStyleBackColor = True
        '
        'frmSetting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(414, 413)
        Me.Controls.Add(Me.chkExtention)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSet)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSetting"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "設　定"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rdWithTitle_1 As System.Windows.Forms.RadioButton
    Friend WithEvents rdWithTitle_2 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents rdRecordOrderRec As System.Windows.Forms.RadioButton
    Friend WithEvents rdRecordOrderDsp As System.Windows.Forms.RadioButton
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSet As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtRcntFlNum As CSViewEdit.MyTextBox
    Friend WithEvents chkExtention As System.Windows.Forms.CheckBox
End Class
