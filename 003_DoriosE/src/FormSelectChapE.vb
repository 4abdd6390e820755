Partial Friend Class FormSelectChapE
    Inherits System.Windows.Forms.Form
    Public Sub New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' Setting MdiParent makes the list a child of FormMain, which is shown first.
        Me.MdiParent = FormMain
        FormMain.Show()
    End Sub

    '=== 章の一覧。今の章を選んでおく ===
    Private Sub FormSelectChapE_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim I As Integer
        ListChap.Items.Clear()
        ' Always lists 80 chapters. Setting SelectedIndex raises SelectedIndexChanged, which fills
        ' the section list for the current chapter.
        For I = 1 To 80
            ListChap.Items.Add(FNListChap(I, Chapter(I)))
        Next
        ListChap.SelectedIndex = ChapNo - 1
    End Sub

    '=== 選んだ章の節の一覧 ===
    Private Sub ListChap_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ListChap.SelectedIndexChanged
        Dim I As Integer
        Dim C As Integer = ListChap.SelectedIndex + 1
        LoadSecName(C)
        ListSec.Items.Clear()
        For I = 1 To 80
            ListSec.Items.Add(FNListSec(I, Section(C, I)))
        Next
    End Sub

    '=== 選んだ章・節の問題を作って出題する ===
    Private Sub btnOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnOK.Click, ListSec.DoubleClick
        Dim C As Integer = ListChap.SelectedIndex + 1
        Dim S As Integer = ListSec.SelectedIndex + 1
        ' A list with nothing selected gives 0 here.
        If C < 1 Or S < 1 Then Exit Sub
        ' A section with an empty name is not offered, so the click does nothing.
        If Section(C, S).Name = "" Then Exit Sub
        ChapNo = C
        SecNo = S
        ' The list closes before ProProduce builds the problems and SetBelvaren starts them.
        Me.Close()
        ProProduce()
        FormMain.SetBelvaren()
    End Sub
End Class
