' Fills List1 with each problem's number followed by its standard answer, one entry per problem.
' Any tab inside the answer starts a new list entry indented by four spaces. The layout is
' restored on load and saved when the form closes.
Partial Class FormDispInpAns
    Inherits System.Windows.Forms.Form
    Public Sub New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

    '=================================================
    'フォームのロード
    '*loadイベント>>
    Private Sub FormDispInpAns_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim I, II As Integer
        Dim S As String

        'フォームの最小サイズを設定する
        Call LoadForm(Me, Nothing)

        'フォントを変更
        Call SetObject(List1.Font)


        '処理を繰り返す
        List1.Items.Clear()
        ' Problems are numbered from 1; when NPro is 0 the list stays empty.
        For I = 1 To NPro
            S = FnProNo(I) + " " + StdAns(I)
            Do
                ' The search starts at position 5, which skips the four-space indent on
                ' continuation lines; "1 a<tab>b" yields "1 a" and then "    b".
                II = InStr(5, S, Chr(9))
                If II > 0 Then
                    List1.Items.Add(Microsoft.VisualBasic.Left(S, II - 1))
                    S = "    " & Mid(S, II + 1)
                Else
                    List1.Items.Add(S)
                    Exit Do
                End If
            Loop
        Next

    End Sub
    '*loadイベント<<
    '=================================================

    Private Sub FormDispInpAns_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        'フォームの最小サイズを設定する
        Call SaveForm(Me, Nothing)
    End Sub
End Class
