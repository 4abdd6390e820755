Partial Friend Class FormSureAns
    Inherits System.Windows.Forms.Form
    ''送信する答え ("$" で改行)
    Public WP As String

    Private Sub FormSureAns_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim S As String
        Dim B As Bitmap

        '［×］で閉じたときはキャンセル
        OkF = False

        '答えを数式画面に描く
        SetBelvarenScreen(&HFFFFFF)
        XB = 0
        XP = MarginLeft + XB
        YP = MarginTop
        UsedX = 0
        UsedY = 0
        ProLevel = 2
        InitExp()
        For Each S In Split(WP, "$")
            StartExp(S)
        Next
        PrintDo(PrintDoc)
        B = New Bitmap(CInt(UsedX + MarginRight), CInt(UsedY + GetEndMargin()))
        Graphics.FromImage(B).DrawImage(BitMapA, 0, 0)
        Picture1.Image = B
    End Sub

    Private Sub btnOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnOK.Click
        OkF = True
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCancel.Click
        OkF = False
        Me.Close()
    End Sub
End Class
