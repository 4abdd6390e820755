<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormView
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    Public WithEvents DataGridView1 As System.Windows.Forms.DataGridView

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.pumSetCond = New System.Windows.Forms.ToolStripMenuItem()
        Me.pumPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.pumDisplayReport = New System.Windows.Forms.ToolStripMenuItem()
        Me.pumDisplayHistory = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'DataGridView1
        '
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowTemplate.Height = 21
        Me.DataGridView1.Size = New System.Drawing.Size(611, 377)
        Me.DataGridView1.TabIndex = 1
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pumSetCond, Me.pumPrint, Me.ToolStripSeparator1, Me.pumDisplayReport, Me.pumDisplayHistory})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(161, 98)
        '
        'pumSetCond
        '
        Me.pumSetCond.Name = "pumSetCond"
        Me.pumSetCond.Size = New System.Drawing.Size(160, 22)
        Me.pumSetCond.Text = "学習状況の設定"
        '
        'pumPrint
        '
        Me.pumPrint.Name = "pumPrint"
        Me.pumPrint.Size = New System.Drawing.Size(160, 22)
        Me.pumPrint.Text = "学習状況の印刷"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(157, 6)
        '
        'pumDisplayReport
        '
        Me.pumDisplayReport.Name = "pumDisplayReport"
        Me.pumDisplayReport.Size = New System.Drawing.Size(160, 22)
        Me.pumDisplayReport.Tag = ""
        Me.pumDisplayReport.Text = "レポートの表示"
        '
        'pumDisplayHistory
        '
        Me.pumDisplayHistory.Name = "pumDisplayHistory"
        Me.pumDisplayHistory.Size = New System.Drawing.Size(160, 22)
        Me.pumDisplayHistory.Tag = ""
        Me.pumDisplayHistory.Text = "学習履歴の表示"
        '
        'FormView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(611, 377)
        Me.Controls.Add(Me.DataGridView1)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "FormView"
        Me.Tag = ""
        Me.Text = "学習状況"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents pumSetCond As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pumPrint As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents pumDisplayReport As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents pumDisplayHistory As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
End Class
