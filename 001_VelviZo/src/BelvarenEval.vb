'問題の作成と答えの評価
'テンプレートの {式} は項目の値で計算した結果に、{項目名} はその値に置き換わる。
'式の記号: 数, ( ), R (√), ^ (累乗), * /, + - _ (帯分数 2_1/3), 単項の -。R と ( の前の * は省略できる。
Module BelvarenEval

    ''' <summary>
    ''' The symbol set passed to Calc as MW for template expressions. It has no comma, so CalcPrim
    ''' never accepts a comma inside a number in templates.
    ''' </summary>
    Const ProMW As String = "R^_/+-()*"     'テンプレートの式で使う記号
    ''' <summary>
    ''' Values of items 1..NX, stored as text and indexed like E1 and E2. SetValue refills them, so
    ''' every line MakeLine builds after one SetValue uses the same draw.
    ''' </summary>
    Private EV(20) As String                '項目の値
    ''' <summary>
    ''' EW, EP and EMW are the parser's shared state. Calc sets all three on entry, and CalcAdd down
    ''' to CalcPrim read EW at the 1-based position EP and advance it.
    ''' </summary>
    Private EW As String                    '計算中の式
    Private EP As Integer                   '計算中の位置
    Private EMW As String                   '計算中の記号

    '=== 初期設定（乱数の種） ===
    Public Sub SetInit()
        ' Randomize seeds Rnd from the system timer, so the drawn values differ from run to run.
        Randomize()
    End Sub

    '=== 問題文の作成: LoadPat のテンプレートから A(0..40) ===
    Public Sub MakePro(ByVal A() As String)
        Dim N, I, K, T As Integer

        ' A needs at least 41 elements, because slots reach NPro + 30 and NPro is at most 10.
        ' Clearing leaves every unused slot as Nothing.
        Array.Clear(A, 0, A.Length)
        ' Once a pattern has failed, only the stored message is returned and nothing is drawn.
        If PatErrorF Then A(0) = ErrorString : Exit Sub
        Try
            SetValue()
            A(0) = MakeLine(ProT(0))
            For N = 1 To NPro
                '同じ問題が重ならないよう引き直す
                For T = 1 To 20
                    ' Each problem gets up to 20 draws. If every draw repeats an earlier problem,
                    ' the last draw is kept.
                    SetValue()
                    A(N) = MakeLine(ProT(N))
                    ' The inner loop ends with I = N only when no earlier problem matched. For N =
                    ' 1 it runs zero times, so I = 1 and the first draw is accepted.
                    For I = 1 To N - 1
                        If A(I) = A(N) Then Exit For
                    Next
                    If I = N Then Exit For
                Next
                ' K = 10, 20 and 30 build the answer, hint and alternate answer of problem N from
                ' the accepted draw. They must be made before the next SetValue replaces EV.
                For K = 10 To 30 Step 10
                    A(N + K) = MakeLine(ProT(N + K))
                Next
            Next
        Catch ex As Exception
            ' Any throw from SetValue or MakeLine (an empty range, a bad expression, a missing })
            ' marks the pattern as failed. Only the message is left in A(0), so no partial set
            ' remains.
            PatErrorF = True
            ErrorString = "第" & ChapNo & "章 第" & SecNo & "節の問題を作れません。" & ex.Message
            Array.Clear(A, 0, A.Length)
            A(0) = ErrorString
        End Try
    End Sub

    '--- 項目の値を決める（範囲の式には前の項目が使える） ---
    Private Sub SetValue()
        Dim I, P As Integer
        Dim Lo, Hi As Double
        Dim W() As String

        ' Because EV is cleared first, a range that names its own item or a later item substitutes
        ' "()", and Calc rejects that with an exception.
        Array.Clear(EV, 0, EV.Length)
        For I = 1 To NX
            ' "Lo..Hi" draws Lo plus a whole step. For "2..5", Hi - Lo + 1 = 4 and Int(Rnd() * 4)
            ' is 0 to 3, giving 2 to 5. When Lo = Hi the result is always Lo.
            P = InStr(E2(I), "..")
            If P > 0 Then
                Lo = Calc(Subst(Left(E2(I), P - 1)), ProMW)
                Hi = Calc(Subst(Mid(E2(I), P + 2)), ProMW)
                If Hi < Lo Then Throw New Exception(E1(I) & " の範囲 " & E2(I) & " が空です。")
                EV(I) = FNum(Lo + Int(Rnd() * (Hi - Lo + 1)), 9)
            Else
                ' Without "..", the text is a comma list and one entry is picked with equal
                ' chance, then trimmed. A single entry is always the one chosen.
                W = Split(E2(I), ",")
                EV(I) = Trim(W(Int(Rnd() * (UBound(W) + 1))))
            End If
        Next
    End Sub

    '--- 項目名を値に置き換える ---
    Private Function Subst(ByVal W As String) As String
        Dim I As Integer
        ' Spaces are dropped so names match however the template spaced them. Each value is
        ' wrapped in parentheses to keep precedence: with x = -2, "x^2" becomes "(-2)^2" = 4,
        ' whereas "-2^2" would parse as -(2^2) = -4.
        W = Replace(W, " ", "")
        For I = 1 To NX
            W = Replace(W, E1(I), "(" & EV(I) & ")")
        Next
        Return W
    End Function

    '--- テンプレート1行 ---
    Private Function MakeLine(ByVal T As String) As String
        Dim P, Q, J As Integer
        Dim W As String
        Dim R As String = ""

        Do
            ' Each pass handles the first "{" and the first "}" after it, so braces do not nest.
            ' Once no "{" remains, the rest of the text is appended unchanged and the loop ends.
            P = InStr(T, "{")
            If P = 0 Then Return R & T
            Q = InStr(P, T, "}")
            If Q = 0 Then Throw New Exception("{ に対応する } がありません。")
            W = Replace(Mid(T, P + 1, Q - P - 1), " ", "")
            ' IndexOf returns the first matching name, or -1 if none matches. The test J > 0 And J
            ' <= NX excludes the unused slot 0 and leftover names past NX from an earlier pattern.
            J = Array.IndexOf(E1, W)
            If J > 0 And J <= NX Then
                ' An exact item name inserts the stored value text, and anything else is
                ' evaluated. With a = 3, "{a}+{a*2}" gives "3+6".
                W = EV(J)
            Else
                W = FNum(Calc(Subst(W), ProMW), 9)
            End If
            R = R & Left(T, P - 1) & W
            T = Mid(T, Q + 1)
        Loop
    End Function

    '=== 表示する答え: 最初の正解の形（;まで）と $ 以降の説明。$ は改行 ===
    Public Sub MakeAnswer(ByRef S As String)
        Dim P As Integer
        Dim Tail As String = ""

        ' The part from "$" on is kept as is, with no symbol conversion. Before it, ";" separates
        ' accepted answer forms and only the first is shown, so "2_1/3;7/3$ex" becomes "2と1/3$ex".
        P = InStr(S, "$")
        If P > 0 Then Tail = Mid(S, P) : S = Left(S, P - 1)
        P = InStr(S, ";")
        If P > 0 Then S = Left(S, P - 1)
        ' These replacements reverse Change1's mapping for display. Every capital R in the first
        ' form becomes √.
        S = Replace(S, "*", "×")
        S = Replace(S, "R", "√")
        S = Replace(S, "_", "と")
        S = S & Tail
    End Sub

    '=== 入力された演算記号を MW の記号に ===
    Public Sub Change1(ByRef WP As String)
        ' Maps on-screen symbols to Calc's symbols. This includes ÷ and the minus sign U+2212,
        ' which MakeAnswer never produces.
        WP = Replace(WP, "×", "*")
        WP = Replace(WP, "÷", "/")
        WP = Replace(WP, "√", "R")
        WP = Replace(WP, "−", "-")
        WP = Replace(WP, "と", "_")
    End Sub

    '=== 残った全角英数記号を半角に ===
    Public Sub Change2(ByRef WP As String)
        Dim I As Integer
        Dim C As Integer
        ' Assigning through Mid keeps the length unchanged, so Len(WP) stays a valid loop bound.
        For I = 1 To Len(WP)
            C = AscW(Mid(WP, I, 1))
            ' Full-width U+FF01..U+FF5E map to ASCII U+0021..U+007E by subtracting 0xFEE0; for
            ' example, full-width 1 (U+FF11) becomes "1" (U+0031). The ideographic space becomes
            ' an ASCII space.
            If C >= &HFF01 And C <= &HFF5E Then
                Mid(WP, I, 1) = ChrW(C - &HFEE0)
            ElseIf C = &H3000 Then
                Mid(WP, I, 1) = " "
            End If
        Next
    End Sub

    '=== 意味のない括弧を外す: 全体・二重の括弧、数や文字だけの括弧 (N 文字目より後) ===
    Public Sub DelPa(ByRef WP As String, ByVal N As Integer)
        Dim P, Q, D As Integer
        Dim S As String
        Dim Pr As String
        Dim Nx As String

        ' Only a "(" after position N is considered, so N = 0 scans the whole string.
        P = N
        Do
            P = InStr(P + 1, WP, "(")
            If P = 0 Then Exit Sub
            D = 0
            ' Depth counting finds the matching ")". If there is none, Q passes the end and the
            ' sub stops, leaving the rest of the string unchanged.
            For Q = P To Len(WP)
                Select Case Mid(WP, Q, 1)
                    Case "(" : D += 1
                    Case ")" : D -= 1
                End Select
                If D = 0 Then Exit For
            Next
            If Q > Len(WP) Then Exit Sub
            S = Mid(WP, P + 1, Q - P - 1)
            Pr = If(P = 1, "", Mid(WP, P - 1, 1))
            Nx = Mid(WP, Q + 1, 1)
            ' The token case needs the string start, an operator, "(", "_", "," or "=" before the
            ' pair, and the end, an operator, ")", "_", "," or "=" after it. So "2*(3)+1" becomes
            ' "2*3+1", but "(-3)^2" keeps its parentheses because "^" is not allowed after the
            ' pair.
            If (Pr = "" And Nx = "") Or (Pr = "(" And Nx = ")") Or
               (S <> "" And Not Mid(S, 2) Like "*[!0-9.A-Za-z]*" And Left(S, 1) Like "[-0-9.A-Za-z]" And
                (Pr = "" Or InStr("+-*/^(_,=", Pr) > 0) And (Nx = "" Or InStr("+-*/)_,=", Nx) > 0)) Then
                WP = Left(WP, P - 1) & S & Mid(WP, Q + 1)
                ' Stepping back makes the next search start at the removed "(", so nested pairs
                ' are checked again: "((3))" becomes "(3)" and then "3".
                P = P - 1
            End If
        Loop
    End Sub

    '=== N 文字目を削除 ===
    Public Sub DelCha(ByRef WP As String, ByVal N As Integer)
        ' N is 1-based. An N past the end leaves WP unchanged.
        WP = Left(WP, N - 1) & Mid(WP, N + 1)
    End Sub

    '=== 数と MW の記号が続く部分を計算し、N4 桁の値に置き換える ===
    'EN: 3 実数型（呼出しは 3 のみ）, PW: 予備
    Public Sub EvalOpe(ByVal EN As Integer, ByRef WP As String, ByVal MW As String, ByRef PW As String, ByVal N4 As Integer)
        Dim P, Q As Integer
        Dim S As String
        Dim R As String = ""

        P = 1
        ' Each maximal run of digits, dots and MW symbols is evaluated and replaced by its value,
        ' and other characters are copied. With ProMW, "x=2*3+1" becomes "x=7".
        Do While P <= Len(WP)
            Q = P
            Do While Q <= Len(WP) AndAlso InStr("0123456789." & MW, Mid(WP, Q, 1)) > 0
                Q += 1
            Loop
            If Q = P Then
                R = R & Mid(WP, P, 1)
                P += 1
            Else
                S = Mid(WP, P, Q - P)
                Try
                    ' A run that Calc rejects, such as "3-", is kept exactly as written.
                    S = FNum(Calc(S, MW), N4)
                Catch
                    '式にならない部分はそのまま
                End Try
                R = R & S
                P = Q
            End If
        Loop
        WP = R
    End Sub

    '--- 数値を N4 桁で ---
    Private Function FNum(ByVal X As Double, ByVal N4 As Integer) As String
        ' Magnitudes under 1e-12 print as "0", so residue such as 0.1 + 0.2 - 0.3 (about 5.6e-17)
        ' never appears.
        If Math.Abs(X) < 0.000000000001 Then Return "0"
        ' "G" with N4 gives N4 significant digits, and InvariantCulture keeps "." as the decimal
        ' point. For example, 1/3 with N4 = 9 gives "0.333333333".
        Return X.ToString("G" & N4, System.Globalization.CultureInfo.InvariantCulture)
    End Function

    '--- 式の値（式でなければ例外） ---
    Private Function Calc(ByVal W As String, ByVal MW As String) As Double
        ' Recursive descent from lowest to highest precedence: + - _ in CalcAdd, * / and implicit
        ' products in CalcMul, unary minus and ^ in CalcNeg, then brackets, R and numbers in
        ' CalcPrim. Because "_" is plain addition at the lowest level, "2_1/3" = 2 + 1/3.
        EW = W : EP = 1 : EMW = MW
        Calc = CalcAdd()
        ' Any character left unparsed, such as a stray ")", makes the whole expression fail.
        If EP <= Len(EW) Then Throw New Exception("式 " & W & " を計算できません。")
    End Function

    Private Function Peek() As String
        ' Past the end, Mid returns "", which matches no case, so every parsing loop stops at the
        ' end of EW.
        Return Mid(EW, EP, 1)
    End Function

    Private Function CalcAdd() As Double
        Dim X As Double = CalcMul()
        Do
            Select Case Peek()
                Case "+", "_" : EP += 1 : X += CalcMul()
                Case "-" : EP += 1 : X -= CalcMul()
                Case Else : Return X
            End Select
        Loop
    End Function

    Private Function CalcMul() As Double
        Dim X As Double = CalcNeg()
        Do
            Select Case Peek()
                Case "*" : EP += 1 : X *= CalcNeg()
                Case "/" : EP += 1 : X /= CalcNeg()
                ' A factor followed by R or "(" multiplies without a sign, and no character is
                ' consumed here. So "3R4" = 3 × 2 = 6 and "2(3)" = 6.
                Case "R", "(" : X *= CalcNeg()
                Case Else : Return X
            End Select
        Loop
    End Function

    Private Function CalcNeg() As Double
        Dim X As Double
        ' Minus applies after ^, so "-2^2" = -4. The exponent is read by CalcNeg again, so ^
        ' groups to the right: "2^3^2" = 2^9 = 512, and "2^-1" = 0.5.
        If Peek() = "-" Then EP += 1 : Return -CalcNeg()
        X = CalcPrim()
        If Peek() = "^" Then EP += 1 : X = X ^ CalcNeg()
        Return X
    End Function

    Private Function CalcPrim() As Double
        Dim X As Double
        Dim S As Integer = EP

        Select Case Peek()
            Case "("
                EP += 1
                X = CalcAdd()
                If Peek() <> ")" Then Throw New Exception("式 " & EW & " を計算できません。")
                EP += 1
                Return X
            Case "R"
                EP += 1
                ' R takes only a primary, so it binds tighter than ^: "R4^2" = (√4)^2 = 4. "R-4"
                ' fails because "-" cannot start a primary.
                Return Math.Sqrt(CalcPrim())
        End Select
        'CM=1 ならコンマは数の区切り (12,345)
        Do While Peek() <> "" AndAlso (InStr("0123456789.", Peek()) > 0 Or (Peek() = "," And EP > S And InStr(EMW, ",") > 0))
            EP += 1
        Loop
        ' A number with no digits at all, as in "2+" or an empty string, is an error.
        If EP = S Then Throw New Exception("式 " & EW & " を計算できません。")
        ' Val reads only the leading number, so "1.2.3" gives 1.2.
        Return Val(Replace(Mid(EW, S, EP - S), ",", ""))
    End Function

End Module
