Partial Friend Class FormSureAns
    Inherits System.Windows.Forms.Form
    ''送信する答え ("$" で改行)
    Public WP As String

    Private Sub FormSureAns_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim S As String
        Dim B As Bitmap

        '答えを数式画面に描く
        SetBelvarenScreen(&HFFFFFF)
        ' Resets the drawing position and the used extents, so the bitmap is sized from this
        ' answer only.
        XB = 0
        XP = MarginLeft + XB
        YP = MarginTop
        UsedX = 0
        UsedY = 0
        ProLevel = 2
        InitExp()
        ' Each piece between "$" marks is drawn as a separate line.
        For Each S In Split(WP, "$")
            StartExp(S)
        Next
        PrintDo(PrintDoc)
        ' The bitmap keeps only the drawn area plus the right and end margins.
        B = New Bitmap(CInt(UsedX + MarginRight), CInt(UsedY + GetEndMargin()))
        Graphics.FromImage(B).DrawImage(BitMapA, 0, 0)
        Picture1.Image = B
    End Sub

    '［OK］だけが送信。［キャンセル］・［×］は送らない
    Private Sub FormSureAns_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' OkF is True only when DialogResult is OK.
        OkF = (Me.DialogResult = System.Windows.Forms.DialogResult.OK)
    End Sub
End Class
