'問題ライブラリ（章名・節名・問題パターン）。画面と印刷の部分は BelvarenSubPrint.vb
'ファイル（UTF-8、1行に1値）:
'  ProbPath\Chapter.txt        章番号, 章名 の繰り返し
'  ProbPath\C05\Section.txt    節番号, 節名, 節の位置付け の繰り返し
'  ProbPath\C05\S13.txt        問題パターン（LoadPat の読込み順）
Partial Module BelvarenSub

    Public Structure ChapterType
        Public Name As String       '章名
    End Structure

    Public Structure SectionType
        Public Name As String       '節名
        Public Grade As String      '節の位置付け
    End Structure

    Public BelvarenPath As String       'ドリオスファイルのパス
    Public ProbPath As String           '問題フォルダー (既定 BelvarenPath\Problem)
    Public OkF As Boolean               '処理成功フラグ
    Public CancelF As Boolean           'キャンセルフラグ
    Public ErrorString As String        'エラーの内容（レポート用）

    '--- 章・節 ---
    Public ChapNo As Integer            '章番号
    Public SecNo As Integer             '節番号
    ''' <summary>
    ''' Indexed directly by the chapter number read from Chapter.txt, so numbers must stay within
    ''' 0..80. Section(C, N) is indexed the same way by chapter and section number.
    ''' </summary>
    Public Chapter(80) As ChapterType
    Public Section(80, 80) As SectionType
    Public CF(80) As Boolean            'Chapter.txt に載っている章
    ''' <summary>
    ''' SF is set even when the read fails, so LoadSecName tries each chapter only once until
    ''' LoadChapName clears the flags.
    ''' </summary>
    Public SF(80) As Boolean            '節名読込済みの章
    Public CheckChapNameF As Boolean    '起動時の読込み（読めなくてもメッセージを出さない）

    '--- 問題パターン ---
    Public PatErrorF As Boolean         'パターンエラーフラグ
    ''' <summary>
    ''' Filled by MakePro from ProT, using the same slot layout.
    ''' </summary>
    Public Pro(40) As String            '0 タイトル, n 問題, n+10 解答, n+20 ヒント, n+30 別解
    Public ProT(40) As String           'Pro の元になるテンプレート（LoadPat が読む）
    Public NPro As Integer              '問題数 (1～10)
    Public NX As Integer                '項目名の数
    Public E1(20) As String             '項目名
    Public E2(20) As String             '範囲 "最小..最大" または候補 "a,b,c"
    Public NA As Integer                '含むべき文字列の数
    ''' <summary>
    ''' CA and CB hold NA and NB strings, starting at index 1.
    ''' </summary>
    Public CA(20) As String
    Public NB As Integer                '含んではいけない文字列の数
    Public CB(20) As String
    Public NK As Integer                'ファンクションキーの数
    Public FK(12) As String             'F1～F10 とボタン 1～12 の文字
    Public CM As Integer                '1: コンマは演算子（数えない）
    Public DP As Integer                '数値検査の方法
    Public AA As Integer                '1: 答えを式の値で比べる
    Public LW As Integer                '不合格のとき戻る節
    Public HP As String                 '入力例

    '=== 章名の読込み ===
    Public Sub LoadChapName()
        Dim N As Integer
        Dim InFile As String = System.IO.Path.Combine(ProbPath, "Chapter.txt")

        Array.Clear(Chapter, 0, Chapter.Length)
        Array.Clear(Section, 0, Section.Length)
        Array.Clear(CF, 0, CF.Length)
        ' Clearing SF makes the next LoadSecName call reread sections for the new chapter list.
        Array.Clear(SF, 0, SF.Length)
        Try
            srOpen(InFile)
            Do Until srEndOfStream()
                ' Each record is a number line followed by a name line. A number outside 0..80
                ' throws, and the load is reported as failed, although the chapters read before it
                ' stay set.
                srReadData(N)
                srReadLine(Chapter(N).Name)
                CF(N) = True
            Loop
            srClose()
            OkF = True
        Catch
            srClose()
            ' At startup CheckChapNameF suppresses the message. OkF is False either way.
            If Not CheckChapNameF Then ErrorLoadFile(InFile)
            OkF = False
        End Try
    End Sub

    '=== 節名の読込み（章ごとに一度） ===
    Public Sub LoadSecName(ByVal C As Integer)
        Dim N As Integer

        If SF(C) Then Exit Sub
        ' The flag is set before reading, and the names are blanked, so entries from an earlier
        ' load never show and a failed read is not retried.
        SF(C) = True
        For N = 1 To 80
            Section(C, N).Name = ""
            Section(C, N).Grade = ""
        Next
        ' Chapters missing from Chapter.txt get empty section names and no file access.
        If Not CF(C) Then Exit Sub
        Try
            srOpen(System.IO.Path.Combine(ProbPath, FNChap(C), "Section.txt"))
            Do Until srEndOfStream()
                srReadData(N)
                srReadLine(Section(C, N).Name)
                srReadLine(Section(C, N).Grade)
            Loop
        Catch
            '読めない節は未登録のまま
        End Try
        ' srClose follows the Try, so it runs after both success and failure.
        srClose()
    End Sub

    '=== 問題パターンの読込み ===
    Public Sub LoadPat(ByVal C As Integer, ByVal S As Integer)
        Dim I, N As Integer
        Dim InFile As String = System.IO.Path.Combine(ProbPath, FNChap(C), "S" & Format(S, "00") & ".txt")

        ' PatErrorF is cleared only after the last field is read. Any throw leaves it True, and
        ' MakePro then returns ErrorString instead of problems.
        PatErrorF = True
        ErrorString = ""
        Try
            srOpen(InFile)
            srReadData(N)
            ' The limit of 10 matches the slot offsets of 10, 20 and 30 in ProT.
            If N < 1 Or N > 10 Then Throw New Exception("問題数 " & N & " は 1～10 ではありません。")
            NPro = N
            ' Clearing ProT leaves slots for problems beyond NPro as Nothing.
            Array.Clear(ProT, 0, ProT.Length)
            ProT(0) = srReadLine()
            For I = 1 To NPro
                ProT(I) = srReadLine()          '問題
                ProT(I + 10) = srReadLine()     '解答
                ProT(I + 20) = srReadLine()     'ヒント
                ProT(I + 30) = srReadLine()     '別解
            Next
            ' NX, NA or NB above 20, or NK above 12, overflows its array. The load then fails
            ' through the Catch.
            srReadData(NX)
            For I = 1 To NX
                srReadLine(E1(I))
                srReadLine(E2(I))
            Next
            srReadData(NA)
            For I = 1 To NA
                srReadLine(CA(I))
            Next
            srReadData(NB)
            For I = 1 To NB
                srReadLine(CB(I))
            Next
            srReadData(NK)
            For I = 1 To NK
                srReadLine(FK(I))
            Next
            ' Keys beyond NK are blanked so the previous pattern's keys do not remain.
            For I = NK + 1 To 12
                FK(I) = ""
            Next
            srReadData(CM)
            srReadData(DP)
            srReadData(AA)
            srReadData(LW)
            HP = srReadLine()
            ' HP is the last field, so Nothing here is treated as a file that ended early.
            If HP Is Nothing Then Throw New Exception("ファイルが途中で終わっています。")
            PatErrorF = False
        Catch ex As Exception
            ErrorString = "問題ファイル " & InFile & " を使えません。" & ex.Message
        End Try
        srClose()
    End Sub

    Private Function FNChap(ByVal C As Integer) As String
        ' Chapter 5 gives "C05". LoadPat builds section 13 into "S13.txt" the same way.
        Return "C" & Format(C, "00")
    End Function

    '=== 選択リストの行（番号は2桁右詰め＋空白） ===
    Public Function FNListChap(ByVal N As Integer, ByVal C As ChapterType) As String
        ' Right(" " & N, 2) pads to two characters: 5 becomes " 5" and 12 stays "12".
        Return Right(" " & N, 2) & " " & C.Name
    End Function

    Public Function FNListSec(ByVal N As Integer, ByVal S As SectionType) As String
        Return Right(" " & N, 2) & " " & S.Name & "  " & S.Grade
    End Function

    '=== 問題番号の見出し ===
    Public Function FnProNo(ByVal N As Integer) As String
        Return "(" & N & ")"
    End Function

End Module
