<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormEnviron
#Region "Windows フォーム デザイナーによって生成されたコード "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'この呼び出しは、Windows フォーム デザイナーで必要です。
		InitializeComponent()
	End Sub
	'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Windows フォーム デザイナーで必要です。
	Private components As System.ComponentModel.IContainer
	Public WithEvents btnCancel As System.Windows.Forms.Button
	Public WithEvents btnOK As System.Windows.Forms.Button
	Public WithEvents btnStudPath As System.Windows.Forms.Button
	Public WithEvents btnProbPath As System.Windows.Forms.Button
	Public WithEvents txtStudPath As System.Windows.Forms.TextBox
	Public WithEvents txtRegion As System.Windows.Forms.TextBox
	Public WithEvents txtProbPath As System.Windows.Forms.TextBox
	Public WithEvents lblRegionEnd As System.Windows.Forms.Label
	Public WithEvents lblStudPath As System.Windows.Forms.Label
	Public WithEvents lblRegion As System.Windows.Forms.Label
	Public WithEvents lblProbPath As System.Windows.Forms.Label
	'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
	'Windows フォーム デザイナーを使用して変更できます。  
	'コード エディターを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.btnCancel = New System.Windows.Forms.Button
		Me.btnOK = New System.Windows.Forms.Button
		Me.btnStudPath = New System.Windows.Forms.Button
		Me.btnProbPath = New System.Windows.Forms.Button
		Me.txtStudPath = New System.Windows.Forms.TextBox
		Me.txtRegion = New System.Windows.Forms.TextBox
		Me.txtProbPath = New System.Windows.Forms.TextBox
		Me.lblRegionEnd = New System.Windows.Forms.Label
		Me.lblStudPath = New System.Windows.Forms.Label
		Me.lblRegion = New System.Windows.Forms.Label
		Me.lblProbPath = New System.Windows.Forms.Label
		Me.lblBelvarenPath = New System.Windows.Forms.Label
		Me.txtBelvarenPath = New System.Windows.Forms.TextBox
		Me.btnBelvarenPath = New System.Windows.Forms.Button
		Me.SuspendLayout()
		'
		'btnCancel
		'
		Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.btnCancel.Location = New System.Drawing.Point(284, 192)
		Me.btnCancel.Margin = New System.Windows.Forms.Padding(4)
		Me.btnCancel.Name = "btnCancel"
		Me.btnCancel.Size = New System.Drawing.Size(97, 41)
		Me.btnCancel.TabIndex = 8
		Me.btnCancel.Text = "キャンセル"
		Me.btnCancel.UseVisualStyleBackColor = False
		'
		'btnOK
		'
		Me.btnOK.Location = New System.Drawing.Point(149, 192)
		Me.btnOK.Margin = New System.Windows.Forms.Padding(4)
		Me.btnOK.Name = "btnOK"
		Me.btnOK.Size = New System.Drawing.Size(97, 41)
		Me.btnOK.TabIndex = 7
		Me.btnOK.Text = "OK"
		Me.btnOK.UseVisualStyleBackColor = False
		'
		'btnStudPath
		'
		Me.btnStudPath.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.btnStudPath.Location = New System.Drawing.Point(468, 100)
		Me.btnStudPath.Margin = New System.Windows.Forms.Padding(4)
		Me.btnStudPath.Name = "btnStudPath"
		Me.btnStudPath.Size = New System.Drawing.Size(65, 26)
		Me.btnStudPath.TabIndex = 5
		Me.btnStudPath.Tag = "1"
		Me.btnStudPath.Text = "設定"
		Me.btnStudPath.UseVisualStyleBackColor = False
		'
		'btnProbPath
		'
		Me.btnProbPath.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.btnProbPath.Location = New System.Drawing.Point(468, 60)
		Me.btnProbPath.Margin = New System.Windows.Forms.Padding(4)
		Me.btnProbPath.Name = "btnProbPath"
		Me.btnProbPath.Size = New System.Drawing.Size(65, 28)
		Me.btnProbPath.TabIndex = 3
		Me.btnProbPath.Tag = "0"
		Me.btnProbPath.Text = "設定"
		Me.btnProbPath.UseVisualStyleBackColor = False
		'
		'txtStudPath
		'
		Me.txtStudPath.AcceptsReturn = True
		Me.txtStudPath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.txtStudPath.Location = New System.Drawing.Point(149, 100)
		Me.txtStudPath.Margin = New System.Windows.Forms.Padding(4)
		Me.txtStudPath.Name = "txtStudPath"
		Me.txtStudPath.Size = New System.Drawing.Size(297, 22)
		Me.txtStudPath.TabIndex = 4
		Me.txtStudPath.Tag = "1"
		Me.txtStudPath.Text = "Text1"
		'
		'txtRegion
		'
		Me.txtRegion.AcceptsReturn = True
		Me.txtRegion.Location = New System.Drawing.Point(149, 140)
		Me.txtRegion.Margin = New System.Windows.Forms.Padding(4)
		Me.txtRegion.MaxLength = 4
		Me.txtRegion.Name = "txtRegion"
		Me.txtRegion.Size = New System.Drawing.Size(75, 22)
		Me.txtRegion.TabIndex = 6
		Me.txtRegion.Text = "Text2"
		'
		'txtProbPath
		'
		Me.txtProbPath.AcceptsReturn = True
		Me.txtProbPath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.txtProbPath.Location = New System.Drawing.Point(149, 60)
		Me.txtProbPath.Margin = New System.Windows.Forms.Padding(4)
		Me.txtProbPath.Name = "txtProbPath"
		Me.txtProbPath.Size = New System.Drawing.Size(297, 22)
		Me.txtProbPath.TabIndex = 2
		Me.txtProbPath.Tag = "0"
		Me.txtProbPath.Text = "Text1"
		'
		'lblRegionEnd
		'
		Me.lblRegionEnd.AutoSize = True
		Me.lblRegionEnd.Location = New System.Drawing.Point(245, 142)
		Me.lblRegionEnd.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.lblRegionEnd.Name = "lblRegionEnd"
		Me.lblRegionEnd.Size = New System.Drawing.Size(135, 15)
		Me.lblRegionEnd.TabIndex = 15
		Me.lblRegionEnd.Text = "（kバイト／生徒１人）"
		'
		'lblStudPath
		'
		Me.lblStudPath.AutoSize = True
		Me.lblStudPath.Location = New System.Drawing.Point(11, 102)
		Me.lblStudPath.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.lblStudPath.Name = "lblStudPath"
		Me.lblStudPath.Size = New System.Drawing.Size(92, 15)
		Me.lblStudPath.TabIndex = 11
		Me.lblStudPath.Text = "生徒フォルダー"
		'
		'lblRegion
		'
		Me.lblRegion.AutoSize = True
		Me.lblRegion.Location = New System.Drawing.Point(11, 142)
		Me.lblRegion.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.lblRegion.Name = "lblRegion"
		Me.lblRegion.Size = New System.Drawing.Size(97, 15)
		Me.lblRegion.TabIndex = 10
		Me.lblRegion.Text = "学習履歴領域"
		'
		'lblProbPath
		'
		Me.lblProbPath.AutoSize = True
		Me.lblProbPath.Location = New System.Drawing.Point(11, 62)
		Me.lblProbPath.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.lblProbPath.Name = "lblProbPath"
		Me.lblProbPath.Size = New System.Drawing.Size(92, 15)
		Me.lblProbPath.TabIndex = 0
		Me.lblProbPath.Text = "問題フォルダー"
		'
		'lblBelvarenPath
		'
		Me.lblBelvarenPath.AutoSize = True
		Me.lblBelvarenPath.Location = New System.Drawing.Point(11, 22)
		Me.lblBelvarenPath.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.lblBelvarenPath.Name = "lblBelvarenPath"
		Me.lblBelvarenPath.Size = New System.Drawing.Size(104, 15)
		Me.lblBelvarenPath.TabIndex = 16
		Me.lblBelvarenPath.Text = "ドリオスフォルダー"
		'
		'txtBelvarenPath
		'
		Me.txtBelvarenPath.AcceptsReturn = True
		Me.txtBelvarenPath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.txtBelvarenPath.Location = New System.Drawing.Point(149, 20)
		Me.txtBelvarenPath.Margin = New System.Windows.Forms.Padding(4)
		Me.txtBelvarenPath.Name = "txtBelvarenPath"
		Me.txtBelvarenPath.Size = New System.Drawing.Size(297, 22)
		Me.txtBelvarenPath.TabIndex = 0
		Me.txtBelvarenPath.Tag = "0"
		Me.txtBelvarenPath.Text = "Text1"
		'
		'btnBelvarenPath
		'
		Me.btnBelvarenPath.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.btnBelvarenPath.Location = New System.Drawing.Point(468, 20)
		Me.btnBelvarenPath.Margin = New System.Windows.Forms.Padding(4)
		Me.btnBelvarenPath.Name = "btnBelvarenPath"
		Me.btnBelvarenPath.Size = New System.Drawing.Size(65, 28)
		Me.btnBelvarenPath.TabIndex = 1
		Me.btnBelvarenPath.Tag = "0"
		Me.btnBelvarenPath.Text = "設定"
		Me.btnBelvarenPath.UseVisualStyleBackColor = False
		'
		'FormEnviron
		'
		Me.AcceptButton = Me.btnOK
		Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.CancelButton = Me.btnCancel
		Me.ClientSize = New System.Drawing.Size(549, 246)
		Me.Controls.Add(Me.btnCancel)
		Me.Controls.Add(Me.btnBelvarenPath)
		Me.Controls.Add(Me.btnOK)
		Me.Controls.Add(Me.txtBelvarenPath)
		Me.Controls.Add(Me.lblBelvarenPath)
		Me.Controls.Add(Me.btnStudPath)
		Me.Controls.Add(Me.btnProbPath)
		Me.Controls.Add(Me.txtStudPath)
		Me.Controls.Add(Me.txtRegion)
		Me.Controls.Add(Me.txtProbPath)
		Me.Controls.Add(Me.lblRegionEnd)
		Me.Controls.Add(Me.lblStudPath)
		Me.Controls.Add(Me.lblRegion)
		Me.Controls.Add(Me.lblProbPath)
		Me.KeyPreview = True
		Me.Margin = New System.Windows.Forms.Padding(4)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "FormEnviron"
		Me.Text = "使用環境"
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Public WithEvents lblBelvarenPath As System.Windows.Forms.Label
	Public WithEvents txtBelvarenPath As System.Windows.Forms.TextBox
	Public WithEvents btnBelvarenPath As System.Windows.Forms.Button
#End Region
End Class
