<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormReport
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
	Public WithEvents txtReport As System.Windows.Forms.TextBox
	'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
	'Windows フォーム デザイナーを使用して変更できます。  
	'コード エディターを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.txtReport = New System.Windows.Forms.TextBox
		Me.SuspendLayout()
		'
		'txtReport
		'
		Me.txtReport.Dock = System.Windows.Forms.DockStyle.Fill
		Me.txtReport.Font = New System.Drawing.Font("ＭＳ ゴシック", 10.5!)
		Me.txtReport.Multiline = True
		Me.txtReport.Name = "txtReport"
		Me.txtReport.ReadOnly = True
		Me.txtReport.ScrollBars = System.Windows.Forms.ScrollBars.Both
		Me.txtReport.TabIndex = 0
		Me.txtReport.WordWrap = False
		'
		'FormReport
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(640, 480)
		Me.Controls.Add(Me.txtReport)
		Me.Name = "FormReport"
		Me.Text = "レポート"
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region
End Class
