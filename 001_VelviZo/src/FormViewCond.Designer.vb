<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormViewCond
#Region "Windows フォーム デザイナーで生成されたコード "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'この呼び出しは Windows フォーム デザイナーで必要です。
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
    Public WithEvents optSortDown3 As System.Windows.Forms.RadioButton
    Public WithEvents optSortUp3 As System.Windows.Forms.RadioButton
    Public WithEvents grpSort3 As System.Windows.Forms.Panel
    Public WithEvents optSortUp2 As System.Windows.Forms.RadioButton
    Public WithEvents optSortDown2 As System.Windows.Forms.RadioButton
    Public WithEvents grpSort2 As System.Windows.Forms.Panel
    Public WithEvents optSortDown1 As System.Windows.Forms.RadioButton
    Public WithEvents optSortUp1 As System.Windows.Forms.RadioButton
    Public WithEvents grpSort1 As System.Windows.Forms.Panel
    Public WithEvents List2 As System.Windows.Forms.ListBox
    Public WithEvents btnDelete As System.Windows.Forms.Button
    Public WithEvents btnInsert As System.Windows.Forms.Button
    Public WithEvents btnCancel As System.Windows.Forms.Button
    Public WithEvents btnOK As System.Windows.Forms.Button
    Public WithEvents List1 As System.Windows.Forms.ListBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.grpSort3 = New System.Windows.Forms.Panel()
        Me.optSortDown3 = New System.Windows.Forms.RadioButton()
        Me.optSortUp3 = New System.Windows.Forms.RadioButton()
        Me.grpSort2 = New System.Windows.Forms.Panel()
        Me.optSortUp2 = New System.Windows.Forms.RadioButton()
        Me.optSortDown2 = New System.Windows.Forms.RadioButton()
        Me.grpSort1 = New System.Windows.Forms.Panel()
        Me.optSortDown1 = New System.Windows.Forms.RadioButton()
        Me.optSortUp1 = New System.Windows.Forms.RadioButton()
        Me.List2 = New System.Windows.Forms.ListBox()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnInsert = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.List1 = New System.Windows.Forms.ListBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.grpSort3.SuspendLayout()
        Me.grpSort2.SuspendLayout()
        Me.grpSort1.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpSort3
        '
        Me.grpSort3.Controls.Add(Me.optSortDown3)
        Me.grpSort3.Controls.Add(Me.optSortUp3)
        Me.grpSort3.Location = New System.Drawing.Point(416, 65)
        Me.grpSort3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.grpSort3.Name = "grpSort3"
        Me.grpSort3.Size = New System.Drawing.Size(185, 21)
        Me.grpSort3.TabIndex = 12
        Me.grpSort3.Text = "Frame1"
        '
        'optSortDown3
        '
        Me.optSortDown3.AutoSize = True
        Me.optSortDown3.Location = New System.Drawing.Point(107, 0)
        Me.optSortDown3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.optSortDown3.Name = "optSortDown3"
        Me.optSortDown3.Size = New System.Drawing.Size(58, 19)
        Me.optSortDown3.TabIndex = 14
        Me.optSortDown3.TabStop = True
        Me.optSortDown3.Tag = "3"
        Me.optSortDown3.Text = "降順"
        Me.optSortDown3.UseVisualStyleBackColor = False
        '
        'optSortUp3
        '
        Me.optSortUp3.AutoSize = True
        Me.optSortUp3.Location = New System.Drawing.Point(21, 0)
        Me.optSortUp3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.optSortUp3.Name = "optSortUp3"
        Me.optSortUp3.Size = New System.Drawing.Size(58, 19)
        Me.optSortUp3.TabIndex = 13
        Me.optSortUp3.TabStop = True
        Me.optSortUp3.Tag = "3"
        Me.optSortUp3.Text = "昇順"
        Me.optSortUp3.UseVisualStyleBackColor = False
        '
        'grpSort2
        '
        Me.grpSort2.Controls.Add(Me.optSortUp2)
        Me.grpSort2.Controls.Add(Me.optSortDown2)
        Me.grpSort2.Location = New System.Drawing.Point(416, 45)
        Me.grpSort2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.grpSort2.Name = "grpSort2"
        Me.grpSort2.Size = New System.Drawing.Size(185, 21)
        Me.grpSort2.TabIndex = 9
        Me.grpSort2.Text = "Frame1"
        '
        'optSortUp2
        '
        Me.optSortUp2.AutoSize = True
        Me.optSortUp2.Location = New System.Drawing.Point(21, 0)
        Me.optSortUp2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.optSortUp2.Name = "optSortUp2"
        Me.optSortUp2.Size = New System.Drawing.Size(58, 19)
        Me.optSortUp2.TabIndex = 10
        Me.optSortUp2.TabStop = True
        Me.optSortUp2.Tag = "2"
        Me.optSortUp2.Text = "昇順"
        Me.optSortUp2.UseVisualStyleBackColor = False
        '
        'optSortDown2
        '
        Me.optSortDown2.AutoSize = True
        Me.optSortDown2.Location = New System.Drawing.Point(107, 0)
        Me.optSortDown2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.optSortDown2.Name = "optSortDown2"
        Me.optSortDown2.Size = New System.Drawing.Size(58, 19)
        Me.optSortDown2.TabIndex = 11
        Me.optSortDown2.TabStop = True
        Me.optSortDown2.Tag = "2"
        Me.optSortDown2.Text = "降順"
        Me.optSortDown2.UseVisualStyleBackColor = False
        '
        'grpSort1
        '
        Me.grpSort1.Controls.Add(Me.optSortDown1)
        Me.grpSort1.Controls.Add(Me.optSortUp1)
        Me.grpSort1.Location = New System.Drawing.Point(416, 25)
        Me.grpSort1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.grpSort1.Name = "grpSort1"
        Me.grpSort1.Size = New System.Drawing.Size(185, 21)
        Me.grpSort1.TabIndex = 6
        Me.grpSort1.Text = "Frame1"
        '
        'optSortDown1
        '
        Me.optSortDown1.AutoSize = True
        Me.optSortDown1.Location = New System.Drawing.Point(107, 0)
        Me.optSortDown1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.optSortDown1.Name = "optSortDown1"
        Me.optSortDown1.Size = New System.Drawing.Size(58, 19)
        Me.optSortDown1.TabIndex = 8
        Me.optSortDown1.TabStop = True
        Me.optSortDown1.Tag = "1"
        Me.optSortDown1.Text = "降順"
        Me.optSortDown1.UseVisualStyleBackColor = False
        '
        'optSortUp1
        '
        Me.optSortUp1.AutoSize = True
        Me.optSortUp1.Location = New System.Drawing.Point(21, 0)
        Me.optSortUp1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.optSortUp1.Name = "optSortUp1"
        Me.optSortUp1.Size = New System.Drawing.Size(58, 19)
        Me.optSortUp1.TabIndex = 7
        Me.optSortUp1.TabStop = True
        Me.optSortUp1.Tag = "1"
        Me.optSortUp1.Text = "昇順"
        Me.optSortUp1.UseVisualStyleBackColor = False
        '
        'List2
        '
        Me.List2.ItemHeight = 15
        Me.List2.Location = New System.Drawing.Point(224, 30)
        Me.List2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.List2.Name = "List2"
        Me.List2.Size = New System.Drawing.Size(171, 49)
        Me.List2.TabIndex = 1
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(227, 181)
        Me.btnDelete.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(108, 41)
        Me.btnDelete.TabIndex = 3
        Me.btnDelete.Text = "削除"
        Me.btnDelete.UseVisualStyleBackColor = False
        '
        'btnInsert
        '
        Me.btnInsert.Location = New System.Drawing.Point(227, 120)
        Me.btnInsert.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnInsert.Name = "btnInsert"
        Me.btnInsert.Size = New System.Drawing.Size(108, 41)
        Me.btnInsert.TabIndex = 2
        Me.btnInsert.Text = "挿入"
        Me.btnInsert.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(493, 295)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(108, 41)
        Me.btnCancel.TabIndex = 21
        Me.btnCancel.Text = "キャンセル"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(347, 295)
        Me.btnOK.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(108, 41)
        Me.btnOK.TabIndex = 20
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'List1
        '
        Me.List1.ItemHeight = 15
        Me.List1.Location = New System.Drawing.Point(11, 30)
        Me.List1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.List1.Name = "List1"
        Me.List1.Size = New System.Drawing.Size(192, 244)
        Me.List1.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(224, 10)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(103, 15)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "並べ替えの項目"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 10)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(110, 15)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "使用可能な項目"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(421, 181)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(170, 15)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "学習状況の回収間隔（秒）"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(437, 212)
        Me.TextBox1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TextBox1.MaxLength = 3
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(132, 22)
        Me.TextBox1.TabIndex = 19
        '
        'FormViewCond
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(625, 351)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnInsert)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.grpSort3)
        Me.Controls.Add(Me.grpSort2)
        Me.Controls.Add(Me.grpSort1)
        Me.Controls.Add(Me.List2)
        Me.Controls.Add(Me.List1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormViewCond"
        Me.Text = "学習状況の設定"
        Me.grpSort3.ResumeLayout(False)
        Me.grpSort3.PerformLayout()
        Me.grpSort2.ResumeLayout(False)
        Me.grpSort2.PerformLayout()
        Me.grpSort1.ResumeLayout(False)
        Me.grpSort1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
