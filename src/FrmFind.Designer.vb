<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFind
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFind))
        Me.txtFind = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtAfter = New System.Windows.Forms.TextBox
        Me.chkCaps = New System.Windows.Forms.CheckBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.rdDown = New System.Windows.Forms.RadioButton
        Me.rdUp = New System.Windows.Forms.RadioButton
        Me.btnFind = New System.Windows.Forms.Button
        Me.btnReplace = New System.Windows.Forms.Button
        Me.btnReplaceall = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtFind
        '
        Me.txtFind.Location = New System.Drawing.Point(129, 12)
        Me.txtFind.Name = "txtFind"
        Me.txtFind.Size = New System.Drawing.Size(285, 19)
        Me.txtFind.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(23, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "検索する文字列(&N)"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(23, 53)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(102, 12)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "置換後の文字列(&P)"
        '
        'txtAfter
        '
        Me.txtAfter.Location = New System.Drawing.Point(129, 50)
        Me.txtAfter.Name = "txtAfter"
        Me.txtAfter.Size = New System.Drawing.Size(285, 19)
        Me.txtAfter.TabIndex = 1
        '
        'chkCaps
        '
        Me.chkCaps.AutoSize = True
        Me.chkCaps.Location = New System.Drawing.Point(25, 98)
        Me.chkCaps.Name = "chkCaps"
        Me.chkCaps.Size = New System.Drawing.Size(172, 16)
        Me.chkCaps.TabIndex = 2
        Me.chkCaps.Text = "大文字と小文字を区別する(&C)"
        Me.chkCaps.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rdDown)
        Me.GroupBox1.Controls.Add(Me.rdUp)
        Me.GroupBox1.Location = New System.Drawing.Point(222, 98)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(192, 37)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "検索する方向"
        '
        'rdDown
        '
        Me.rdDown.AutoSize = True
        Me.rdDown.Checked = True
        Me.rdDown.Location = New System.Drawing.Point(103, 17)
        Me.rdDown.Name = "rdDown"
        Me.rdDown.Size = New System.Drawing.Size(61, 16)
        Me.rdDown.TabIndex = 1
        Me.rdDown.TabStop = True
        Me.rdDown.Text = "下へ(&D)"
        Me.rdDown.UseVisualStyleBackColor = True
        '
        'rdUp
        '
        Me.rdUp.AutoSize = True
        Me.rdUp.Location = New System.Drawing.Point(11, 17)
        Me.rdUp.Name = "rdUp"
        Me.rdUp.Size = New System.Drawing.Size(61, 16)
        Me.rdUp.TabIndex = 0
        Me.rdUp.Text = "上へ(&U)"
        Me.rdUp.UseVisualStyleBackColor = True
        '
        'btnFind
        '
        Me.btnFind.Location = New System.Drawing.Point(482, 12)
        Me.btnFind.Name = "btnFind"
        Me.btnFind.Size = New System.Drawing.Size(133, 22)
        Me.btnFind.TabIndex = 3
        Me.btnFind.Text = "次を検索(&F)"
        Me.btnFind.UseVisualStyleBackColor = True
        '
        'btnReplace
        '
        Me.btnReplace.Location = New System.Drawing.Point(481, 46)
        Me.btnReplace.Name = "btnReplace"
        Me.btnReplace.Size = New System.Drawing.Size(133, 22)
        Me.btnReplace.TabIndex = 4
        Me.btnReplace.Text = "置換して次に(&R)"
        Me.btnReplace.UseVisualStyleBackColor = True
        '
        'btnReplaceall
        '
        Me.btnReplaceall.Location = New System.Drawing.Point(481, 83)
        Me.btnReplaceall.Name = "btnReplaceall"
        Me.btnReplaceall.Size = New System.Drawing.Size(133, 22)
        Me.btnReplaceall.TabIndex = 8
        Me.btnReplaceall.Text = "全て置換(&A)"
        Me.btnReplaceall.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(481, 115)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(133, 22)
        Me.btnCancel.TabIndex = 9
        Me.btnCancel.Text = "ｷｬﾝｾﾙ"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frmFind
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(626, 164)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnReplaceall)
        Me.Controls.Add(Me.btnReplace)
        Me.Controls.Add(Me.btnFind)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.chkCaps)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtAfter)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtFind)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmFind"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Form3"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtFind As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtAfter As System.Windows.Forms.TextBox
    Friend WithEvents chkCaps As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rdDown As System.Windows.Forms.RadioButton
    Friend WithEvents rdUp As System.Windows.Forms.RadioButton
    Friend WithEvents btnFind As System.Windows.Forms.Button
    Friend WithEvents btnReplace As System.Windows.Forms.Button
    Friend WithEvents btnReplaceall As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
