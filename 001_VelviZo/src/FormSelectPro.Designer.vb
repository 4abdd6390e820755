<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class FormSelectPro
#Region "Windows フォーム デザイナによって生成されたコード "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'フォーム デザイナをサポートするために必要です。
		InitializeComponent()
		MdiParent = FormMain
		FormMain.Show()
	End Sub
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Windows フォーム デザイナで必要です。
	Private components As System.ComponentModel.IContainer
	Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
	Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
	Friend WithEvents SplitContainer3 As System.Windows.Forms.SplitContainer
	Friend WithEvents LabelChap As System.Windows.Forms.Label
	Friend WithEvents LabelSec As System.Windows.Forms.Label
	Friend WithEvents LabelPro As System.Windows.Forms.Label
	Friend WithEvents LabelProNo As System.Windows.Forms.Label

	Public WithEvents ListChap As ListBox
	Public WithEvents ListSec As ListBox
	Public WithEvents Text1 As TextBox
	Public WithEvents VScroll1 As VScrollBar
	Public WithEvents HScroll1 As HScrollBar
    Public WithEvents Picture1 As PictureBox
	'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
	'Windows フォーム デザイナを使用して変更できます。  
	'コード エディタを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.ListChap = New System.Windows.Forms.ListBox()
        Me.LabelChap = New System.Windows.Forms.Label()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.ListSec = New System.Windows.Forms.ListBox()
        Me.LabelSec = New System.Windows.Forms.Label()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.Picture1 = New System.Windows.Forms.PictureBox()
        Me.HScroll1 = New System.Windows.Forms.HScrollBar()
        Me.VScroll1 = New System.Windows.Forms.VScrollBar()
        Me.LabelPro = New System.Windows.Forms.Label()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me.LabelProNo = New System.Windows.Forms.Label()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.ListChap)
        Me.SplitContainer1.Panel1.Controls.Add(Me.LabelChap)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Size = New System.Drawing.Size(719, 432)
        Me.SplitContainer1.SplitterDistance = 198
        Me.SplitContainer1.TabIndex = 0
        Me.SplitContainer1.TabStop = False
        '
        'ListChap
        '
        Me.ListChap.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListChap.ItemHeight = 12
        Me.ListChap.Location = New System.Drawing.Point(0, 12)
        Me.ListChap.Name = "ListChap"
        Me.ListChap.Size = New System.Drawing.Size(194, 416)
        Me.ListChap.TabIndex = 0
        '
        'LabelChap
        '
        Me.LabelChap.AutoSize = True
        Me.LabelChap.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelChap.Location = New System.Drawing.Point(0, 0)
        Me.LabelChap.Name = "LabelChap"
        Me.LabelChap.Size = New System.Drawing.Size(29, 12)
        Me.LabelChap.TabIndex = 0
        Me.LabelChap.Text = "▼章"
        Me.LabelChap.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SplitContainer2
        '
        Me.SplitContainer2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.ListSec)
        Me.SplitContainer2.Panel1.Controls.Add(Me.LabelSec)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.SplitContainer3)
        Me.SplitContainer2.Size = New System.Drawing.Size(517, 432)
        Me.SplitContainer2.SplitterDistance = 191
        Me.SplitContainer2.TabIndex = 0
        Me.SplitContainer2.TabStop = False
        '
        'ListSec
        '
        Me.ListSec.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListSec.ItemHeight = 12
        Me.ListSec.Location = New System.Drawing.Point(0, 12)
        Me.ListSec.Name = "ListSec"
        Me.ListSec.Size = New System.Drawing.Size(187, 416)
        Me.ListSec.TabIndex = 1
        '
        'LabelSec
        '
        Me.LabelSec.AutoSize = True
        Me.LabelSec.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelSec.Location = New System.Drawing.Point(0, 0)
        Me.LabelSec.Name = "LabelSec"
        Me.LabelSec.Size = New System.Drawing.Size(17, 12)
        Me.LabelSec.TabIndex = 0
        Me.LabelSec.Text = "▼"
        Me.LabelSec.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SplitContainer3
        '
        Me.SplitContainer3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer3.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer3.Name = "SplitContainer3"
        Me.SplitContainer3.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.Controls.Add(Me.Picture1)
        Me.SplitContainer3.Panel1.Controls.Add(Me.HScroll1)
        Me.SplitContainer3.Panel1.Controls.Add(Me.VScroll1)
        Me.SplitContainer3.Panel1.Controls.Add(Me.LabelPro)
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.Text1)
        Me.SplitContainer3.Panel2.Controls.Add(Me.LabelProNo)
        Me.SplitContainer3.Size = New System.Drawing.Size(322, 432)
        Me.SplitContainer3.SplitterDistance = 195
        Me.SplitContainer3.TabIndex = 0
        Me.SplitContainer3.TabStop = False
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.Color.White
        Me.Picture1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Picture1.Cursor = System.Windows.Forms.Cursors.Cross
        Me.Picture1.ForeColor = System.Drawing.Color.Black
        Me.Picture1.Location = New System.Drawing.Point(0, 15)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(156, 124)
        Me.Picture1.TabIndex = 4
        Me.Picture1.TabStop = False
        '
        'HScroll1
        '
        Me.HScroll1.LargeChange = 1
        Me.HScroll1.Location = New System.Drawing.Point(0, 139)
        Me.HScroll1.Maximum = 32767
        Me.HScroll1.Name = "HScroll1"
        Me.HScroll1.Size = New System.Drawing.Size(116, 17)
        Me.HScroll1.TabIndex = 4
        '
        'VScroll1
        '
        Me.VScroll1.LargeChange = 1
        Me.VScroll1.Location = New System.Drawing.Point(162, 12)
        Me.VScroll1.Maximum = 32767
        Me.VScroll1.Name = "VScroll1"
        Me.VScroll1.Size = New System.Drawing.Size(17, 103)
        Me.VScroll1.TabIndex = 3
        '
        'LabelPro
        '
        Me.LabelPro.AutoSize = True
        Me.LabelPro.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelPro.Location = New System.Drawing.Point(0, 0)
        Me.LabelPro.Name = "LabelPro"
        Me.LabelPro.Size = New System.Drawing.Size(53, 12)
        Me.LabelPro.TabIndex = 0
        Me.LabelPro.Text = "▼出題例"
        Me.LabelPro.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Text1
        '
        Me.Text1.AcceptsReturn = True
        Me.Text1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Text1.Location = New System.Drawing.Point(0, 12)
        Me.Text1.Multiline = True
        Me.Text1.Name = "Text1"
        Me.Text1.Size = New System.Drawing.Size(318, 217)
        Me.Text1.TabIndex = 5
        '
        'LabelProNo
        '
        Me.LabelProNo.AutoSize = True
        Me.LabelProNo.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelProNo.Location = New System.Drawing.Point(0, 0)
        Me.LabelProNo.Name = "LabelProNo"
        Me.LabelProNo.Size = New System.Drawing.Size(284, 12)
        Me.LabelProNo.TabIndex = 0
        Me.LabelProNo.Text = "▼問題番号（Shift + Enter、Shift +クリック 、ダブルクリック）"
        Me.LabelProNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FormSelectPro
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(719, 432)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Name = "FormSelectPro"
        Me.Text = "問題番号"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.PerformLayout()
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel1.PerformLayout()
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        Me.SplitContainer3.Panel2.PerformLayout()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer3.ResumeLayout(False)
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
