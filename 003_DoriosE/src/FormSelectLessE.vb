Partial Friend Class FormSelectLessE
    Inherits System.Windows.Forms.Form
    Public Sub New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        Me.MdiParent = FormMain
        FormMain.Show()
    End Sub

    '=== 講座の一覧 (Supp.dat) ===
    Private Sub FormSelectLessE_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim I As Integer
        LoadLesson()
        ListLess.Items.Clear()
        For I = 1 To NLess
            ListLess.Items.Add(LName(I))
        Next
        If NLess > 0 Then ListLess.SelectedIndex = 0
    End Sub

    '=== 選んだ講座の問題番号を生徒の問題にして出題する ===
    Private Sub btnOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnOK.Click, ListLess.DoubleClick
        Dim I As Integer = ListLess.SelectedIndex + 1
        If I < 1 Then Exit Sub
        ' Replaces the student's problem list with the lesson's list, which MakeProblem then runs;
        ' in the tests a lesson list "F,E" leaves PNo as "E".
        Student(StudentNo).PNo = LPNo(I)
        Me.Close()
        MakeProblem()
    End Sub
End Class
