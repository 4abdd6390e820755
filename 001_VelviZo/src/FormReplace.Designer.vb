<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormReplace
#Region "Windows フォーム デザイナーで生成されたコード "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'If this call is removed it will cause errors in the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Control は、Dispose をオーバーライドしてコンポーネント一覧をクリーンアップします。
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'System.Windows.Forms.Form デザイナーで必要です。
	Private components As System.ComponentModel.IContainer
	Public WithEvents txtReplaceWord As System.Windows.Forms.TextBox
	Public WithEvents txtSearchWord As System.Windows.Forms.TextBox
	Public WithEvents btnCancel As System.Windows.Forms.Button
	Public WithEvents btnAllReplace As System.Windows.Forms.Button
	Public WithEvents btnReplace As System.Windows.Forms.Button
	Public WithEvents btnNext As System.Windows.Forms.Button
	Public WithEvents optTop As System.Windows.Forms.RadioButton
	Public WithEvents optCurrent As System.Windows.Forms.RadioButton
	Public WithEvents optSelect As System.Windows.Forms.RadioButton
	Public WithEvents frmRange As System.Windows.Forms.GroupBox
	Public WithEvents Frame1 As System.Windows.Forms.Panel
	Public WithEvents lblReplaceWord As System.Windows.Forms.Label
	Public WithEvents lblSearchWord As System.Windows.Forms.Label
	'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
	'Windows フォーム デザイナーを使用して変更できます。
	'コード エディタを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.txtReplaceWord = New System.Windows.Forms.TextBox()
        Me.txtSearchWord = New System.Windows.Forms.TextBox()
        Me.Frame1 = New System.Windows.Forms.Panel()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnAllReplace = New System.Windows.Forms.Button()
        Me.btnReplace = New System.Windows.Forms.Button()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.frmRange = New System.Windows.Forms.GroupBox()
        Me.optTop = New System.Windows.Forms.RadioButton()
        Me.optCurrent = New System.Windows.Forms.RadioButton()
        Me.optSelect = New System.Windows.Forms.RadioButton()
        Me.lblReplaceWord = New System.Windows.Forms.Label()
        Me.lblSearchWord = New System.Windows.Forms.Label()
        Me.Frame1.SuspendLayout()
        Me.frmRange.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtReplaceWord
        '
        Me.txtReplaceWord.AcceptsReturn = True
        Me.txtReplaceWord.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtReplaceWord.Location = New System.Drawing.Point(96, 40)
        Me.txtReplaceWord.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtReplaceWord.Name = "txtReplaceWord"
        Me.txtReplaceWord.Size = New System.Drawing.Size(253, 22)
        Me.txtReplaceWord.TabIndex = 1
        Me.txtReplaceWord.Tag = "1"
        Me.txtReplaceWord.Text = "Text1"
        Me.txtReplaceWord.Visible = False
        '
        'txtSearchWord
        '
        Me.txtSearchWord.AcceptsReturn = True
        Me.txtSearchWord.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSearchWord.Location = New System.Drawing.Point(96, 10)
        Me.txtSearchWord.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtSearchWord.Name = "txtSearchWord"
        Me.txtSearchWord.Size = New System.Drawing.Size(253, 22)
        Me.txtSearchWord.TabIndex = 0
        Me.txtSearchWord.Tag = "0"
        Me.txtSearchWord.Text = "Text1"
        '
        'Frame1
        '
        Me.Frame1.Controls.Add(Me.btnCancel)
        Me.Frame1.Controls.Add(Me.btnAllReplace)
        Me.Frame1.Controls.Add(Me.btnReplace)
        Me.Frame1.Controls.Add(Me.btnNext)
        Me.Frame1.Controls.Add(Me.frmRange)
        Me.Frame1.Location = New System.Drawing.Point(0, 80)
        Me.Frame1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(353, 191)
        Me.Frame1.TabIndex = 2
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(203, 140)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(119, 31)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "キャンセル"
        '
        'btnAllReplace
        '
        Me.btnAllReplace.Location = New System.Drawing.Point(203, 100)
        Me.btnAllReplace.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnAllReplace.Name = "btnAllReplace"
        Me.btnAllReplace.Size = New System.Drawing.Size(119, 31)
        Me.btnAllReplace.TabIndex = 3
        Me.btnAllReplace.Text = "すべて置換(&A)"
        Me.btnAllReplace.Visible = False
        '
        'btnReplace
        '
        Me.btnReplace.Enabled = False
        Me.btnReplace.Location = New System.Drawing.Point(203, 60)
        Me.btnReplace.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnReplace.Name = "btnReplace"
        Me.btnReplace.Size = New System.Drawing.Size(119, 31)
        Me.btnReplace.TabIndex = 2
        Me.btnReplace.Text = "置換(&R)"
        Me.btnReplace.Visible = False
        '
        'btnNext
        '
        Me.btnNext.Location = New System.Drawing.Point(203, 20)
        Me.btnNext.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(119, 31)
        Me.btnNext.TabIndex = 1
        Me.btnNext.Text = "次を検索(&N)"
        '
        'frmRange
        '
        Me.frmRange.Controls.Add(Me.optTop)
        Me.frmRange.Controls.Add(Me.optCurrent)
        Me.frmRange.Controls.Add(Me.optSelect)
        Me.frmRange.Location = New System.Drawing.Point(11, 10)
        Me.frmRange.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.frmRange.Name = "frmRange"
        Me.frmRange.Padding = New System.Windows.Forms.Padding(0)
        Me.frmRange.Size = New System.Drawing.Size(172, 111)
        Me.frmRange.TabIndex = 0
        Me.frmRange.TabStop = False
        Me.frmRange.Text = "検索範囲"
        '
        'optTop
        '
        Me.optTop.AutoSize = True
        Me.optTop.Location = New System.Drawing.Point(11, 50)
        Me.optTop.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.optTop.Name = "optTop"
        Me.optTop.Size = New System.Drawing.Size(110, 19)
        Me.optTop.TabIndex = 1
        Me.optTop.TabStop = True
        Me.optTop.Text = "先頭位置から"
        '
        'optCurrent
        '
        Me.optCurrent.AutoSize = True
        Me.optCurrent.Checked = True
        Me.optCurrent.Location = New System.Drawing.Point(11, 20)
        Me.optCurrent.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.optCurrent.Name = "optCurrent"
        Me.optCurrent.Size = New System.Drawing.Size(126, 19)
        Me.optCurrent.TabIndex = 0
        Me.optCurrent.TabStop = True
        Me.optCurrent.Text = "カーソル位置から"
        '
        'optSelect
        '
        Me.optSelect.AutoSize = True
        Me.optSelect.Location = New System.Drawing.Point(11, 80)
        Me.optSelect.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.optSelect.Name = "optSelect"
        Me.optSelect.Size = New System.Drawing.Size(88, 19)
        Me.optSelect.TabIndex = 2
        Me.optSelect.TabStop = True
        Me.optSelect.Text = "選択部分"
        '
        'lblReplaceWord
        '
        Me.lblReplaceWord.AutoSize = True
        Me.lblReplaceWord.Location = New System.Drawing.Point(11, 40)
        Me.lblReplaceWord.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblReplaceWord.Name = "lblReplaceWord"
        Me.lblReplaceWord.Size = New System.Drawing.Size(67, 15)
        Me.lblReplaceWord.TabIndex = 12
        Me.lblReplaceWord.Text = "置換文字"
        Me.lblReplaceWord.Visible = False
        '
        'lblSearchWord
        '
        Me.lblSearchWord.AutoSize = True
        Me.lblSearchWord.Location = New System.Drawing.Point(11, 10)
        Me.lblSearchWord.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSearchWord.Name = "lblSearchWord"
        Me.lblSearchWord.Size = New System.Drawing.Size(67, 15)
        Me.lblSearchWord.TabIndex = 11
        Me.lblSearchWord.Text = "検索文字"
        '
        'FormReplace
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(372, 300)
        Me.Controls.Add(Me.txtReplaceWord)
        Me.Controls.Add(Me.txtSearchWord)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.lblReplaceWord)
        Me.Controls.Add(Me.lblSearchWord)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormReplace"
        Me.Text = "検索"
        Me.Frame1.ResumeLayout(False)
        Me.frmRange.ResumeLayout(False)
        Me.frmRange.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
