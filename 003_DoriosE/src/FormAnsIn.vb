' An MDI child form where a student types an answer to the current problem, confirms it in a
' dialog, and has it judged against the accepted answers. A wrong answer first gets diagnostic
' messages (comma count, required and forbidden fragments); only after they pass is it penalised.
' Every judged answer goes through CheckAnswerEnd, which updates the attempt counts and the status
' grid and buffers a result record. It then repeats the problem, moves to the next one, or closes
' the section with pass or fail scoring. SaveResult flushes buffered records when the buffer
' fills, when a section ends, or on close while ProF is 1.
Imports System.Windows.Forms
Imports System.Drawing
Friend Class FormAnsIn
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Set in Load to the right edge of the function-key row plus the ten-key group width and a
	''' 15-pixel margin.
	''' </summary>
	Public FormWidth As Integer
	'フォームの全体の幅
	Private btnFnKey(12) As System.Windows.Forms.Button
	'ファンクションキーのボタン
	Private ChrWidth As Integer
	Private ChrHeight As Integer
	''' <summary>
	''' Sets the capacity of the result buffer. It is also the multiplier for percentages and the
	''' bonus or penalty for passing or failing a section.
	''' </summary>
	Const ResultMax As Integer = 100
	''' <summary>
	''' Parallel buffers indexed by MP; slot 0 is never filled, because MP is incremented before
	''' each store.
	''' </summary>
	Private ResultProNo(ResultMax) As Integer
	Private ResultAnsN(ResultMax) As Integer
	Private ResultAnsF(ResultMax) As Boolean
	Private ResultStudAns(ResultMax) As String

	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		InitializeComponent()
		' Attaching to the main form here makes every instance an MDI child of it.
		Me.MdiParent = My.Forms.FormMain
		My.Forms.FormMain.Show()
	End Sub

	Private Sub FormAnsIn_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim I As Integer
		Dim X As Integer
		Dim Y As Integer
		Call LoadForm(Me)
        With DataGridView1
            .RowTemplate.Height = .Font.Height + 6
            .EditMode = DataGridViewEditMode.EditProgrammatically
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.WrapMode = DataGridViewTriState.False
            .DefaultCellStyle.BackColor = Me.BackColor
        End With
        Using G As Graphics = CreateGraphics()
            ' Subtracting the width of one character from that of two cancels the padding
            ' MeasureString adds. This leaves the per-character advance that DispState uses for
            ' column widths.
            ChrWidth = G.MeasureString("AA", Font).Width - G.MeasureString("A", Font).Width
        End Using
		ChrHeight = Font.Height * 1.2
		X = Button1.Left : Y = Button1.Top
		' Twelve buttons are placed from Button1's spot, each Button1's width plus 5 apart, with
		' 10 more after every fourth. Their captions come later from FK in DispState.
		For I = 1 To 12
			btnFnKey(I) = New System.Windows.Forms.Button
			btnFnKey(I).Tag = I
			btnFnKey(I).Size = Button1.Size
			btnFnKey(I).Location = New System.Drawing.Point(X, Y)
			Me.Controls.Add(btnFnKey(I))
			AddHandler btnFnKey(I).Click, New System.EventHandler(AddressOf btnFnKey_Click)
			X = X + Button1.Width + 5
			If I Mod 4 = 0 Then X = X + 10
		Next 
		' X now sits past the last button and its extra gap. FormWidth adds room for the ten-key
		' group to its right.
		FormWidth = X + grpTenKey.Width + 15
		grpMark.ForeColor = Me.ForeColor
		grpMark.BackColor = Me.BackColor
		grpTenKey.ForeColor = Me.ForeColor
		grpTenKey.BackColor = Me.BackColor
		' Lines up the value labels on the right edge of lblNPassTop.
		X = lblNPassTop.Right
		lblScore.Left = X
		lblNHint.Left = X
		lblNExam.Left = X
		lblNSol.Left = X
		lblNPass.Left = X
	End Sub
	
	Private Sub FormAnsIn_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Keeps the ten-key group at the bottom right and the mark group just to its left. Text1
        ' is stretched to the ten-key group's right edge.
        grpTenKey.Top = Me.ClientRectangle.Height - grpTenKey.Height - 10
        grpTenKey.Left = Me.ClientRectangle.Width - grpTenKey.Width - 10
        grpMark.Top = Me.ClientRectangle.Height - grpMark.Height - 10
        grpMark.Left = grpTenKey.Left - grpMark.Width - 15
        Text1.Width = grpTenKey.Right - Text1.Left
    End Sub

    Private Sub FormAnsIn_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
        If ExeF Then
            Text1.Enabled = True
        Else
            Text1.Enabled = False
        End If
    End Sub
	
	'Mono: FormClosed の前に MDI 親から外され、既定のフォントに合わせて縮められるので、ここで残す
	Private Sub FormAnsIn_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Call SaveForm(Me)
	End Sub

	Private Sub FormAnsIn_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' CheckAnswerEnd clears ProF when a section finishes, so a finished section is not saved
        ' again here.
        If Student(StudentNo).ProF = 1 Then
            SavePro()
            SaveResult(1)
        End If
	End Sub
	
	Private Sub FormAnsIn_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
		Dim I As Integer
		Dim J As String
        Dim wS As String

        Select Case eventArgs.KeyCode
            Case System.Windows.Forms.Keys.Enter '改行
                Call CheckAnswer()
            Case System.Windows.Forms.Keys.F1 To System.Windows.Forms.Keys.F10 'ファンクションキー
                ' Inserts without replacing the selection. Example: text "ab", caret 1, key text
                ' "x" gives "axb" with the caret at 2.
                wS = Text1.Text
                I = Text1.SelectionStart
                J = FK(eventArgs.KeyCode - 111) 'KeyCode-112+1で1から
                Text1.Text = Strings.Left(wS, I) & J & Mid(wS, I + 1)
                Text1.SelectionStart = I + Len(J)
        End Select
	End Sub
	
	Private Sub FormAnsIn_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
		Dim KeyAscii As Integer = Asc(eventArgs.KeyChar)
		' Marking Enter handled keeps the character from going further; Enter is already acted on
		' in KeyDown.
		If KeyAscii = 13 Then
			KeyAscii = 0
			eventArgs.Handled = True
		End If
	End Sub
	
	Private Sub btnFnKey_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		Dim Btn As System.Windows.Forms.Button = CType(eventSender, System.Windows.Forms.Button)
		Dim I As Integer
		' The caret is recomputed from the position saved before Paste, which replaces any
		' selection with the caption.
		I = Text1.SelectionStart
		Text1.Paste(Btn.Text)
		Text1.Focus()
		Text1.SelectionStart = I + Len(Btn.Text)
	End Sub
	
	Private Sub btnKey_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnKeyEqual.Click, btnKeyPlus.Click, btnKeyMinus.Click, btnKeySlash.Click, btnKeyComma.Click, btnKey9.Click, btnKey8.Click, btnKey7.Click, btnKey6.Click, btnKey5.Click, btnKey4.Click, btnKey3.Click, btnKey2.Click, btnKey1.Click, btnKey0.Click, btnKeyRoot.Click, btnKeyDelete.Click, btnKeyBackSpace.Click, btnKeyOk.Click
		Dim Btn As System.Windows.Forms.Button = CType(eventSender, System.Windows.Forms.Button)
        Dim wS As String
        Dim I As Integer
		wS = Btn.Tag
		' A button whose Tag starts with a brace sends that Tag as SendKeys key text. Focus goes
		' to Text1 first so the keys land there; any other button inserts its caption.
		If Strings.Left(wS, 1) = "{" Then
			Text1.Focus()
			System.Windows.Forms.SendKeys.Send(wS)
		Else
			I = Text1.SelectionStart
			Text1.Paste(Btn.Text)
			Text1.Focus()
			Text1.SelectionStart = I + Len(Btn.Text)
		End If
		
	End Sub
	
	Private Sub CheckAnswer()
        Dim comN1 As Integer
        Dim comN As Integer
        Dim N2 As Integer
        Dim C1 As String
        Dim C2 As String
		Dim N As Integer
        Dim wStr As String

        Dim WP As String
		Dim pN As Integer
        Dim S2 As String
        Dim N1 As Integer
        Text1.Focus()

		WP = Text1.Text
		N = Len(WP)
        ' Accepts answers of 1 to 80 characters.
        If N = 0 Then
            Call MsgOkE("答えが入力されていません。")
        ElseIf N > 80 Then
            Call MsgOkE("答えの文字数が多すぎます。")
        Else
            ' Text before "$" lists the accepted answers separated by ";", and text after it is
            ' appended to the input for the confirmation dialog. Example: "3;1+2$cm" gives C1
            ' "3;1+2", C2 "cm", and the dialog shows input & "$cm".
            S2 = Pro(M + 10)
            pN = InStr(S2, "$")
            If pN = 0 Then
                C1 = S2
                C2 = ""
            Else
                C1 = Strings.Left(S2, pN - 1)
                C2 = Mid(S2, pN + 1)
            End If
            If C2 = "" Then
                S2 = WP
            Else
                S2 = WP & "$" & C2
            End If
		
            Call MakeAnswer(S2)

            '再度確認
            Dim FormSureAns1 As New FormSureAns()
            FormSureAns1.WP = S2
            FormSureAns1.ShowDialog()
            ' OkF is read after the dialog closes; when False nothing is recorded or scored.
            If OkF = False Then
                Exit Sub
            End If
		
            ' The raw input is kept here; the comma and fragment diagnostics below work on this
            ' unnormalised text.
            InpAns(M) = WP '学生の解答を保存
            ' Narrowing runs before DelSpace so that full-width spaces become ASCII spaces and are
            ' removed too.
            WP = StrConv(WP, VbStrConv.Narrow)
            Call Change1(WP)
            Call DelSpace(WP)
            Call DelPa(WP, 0)
            Call Change2(WP) '全角文字の変換
            Call AnaAns(WP)
		
            S2 = C1
            S2 = StrConv(S2, VbStrConv.Narrow)
            Call DelSpace(S2)
            N2 = 0
            ' Splits C1 at each ";" into Ans(0) to Ans(N2). Example: "3;1+2" gives Ans(0) "3",
            ' Ans(1) "1+2", N2 = 1.
            Do
                pN = InStr(S2, ";")
                If pN = 0 Then Exit Do
                Ans(N2) = Mid(S2, 1, pN - 1)
                S2 = Mid(S2, pN + 1)
                N2 = N2 + 1
            Loop 
            Ans(N2) = S2
            For N1 = 0 To N2
                S2 = Ans(N1)
                AnaAns(S2)
                ' An answer is correct when the normalised input equals any normalised accepted
                ' answer as a string.
                If WP = S2 Then
                    '正解での処理
                    If AnsN(M) = 0 Then FirstRightAnsN += 1
                    AnsF(M) = True
                    RightAnsN += 1
                    Student(StudentNo).Score += 10
                    Call DispScore()
				
                    ' Str puts a leading space before a non-negative number, and Mid strips it;
                    ' Sound 2 plays "Good2.wav".
                    wStr = "Good" & Mid(Str(Student(StudentNo).Sound), 2) & ".wav"
                    Call Sound(wStr)
                    Call CheckAnswerEnd(1)
                    Exit Sub
                End If
            Next N1
            '不正解での処理
            '数の判定
            comN1 = GetCommaN(InpAns(M))
            comN = GetCommaN(Ans(0))
            If CM = 0 Then
                If comN1 < comN Then
                    Call MsgOkE(", がたりません。")
                    Exit Sub
                ElseIf comN1 > comN Then
                    Call MsgOkE(", が多すぎます。")
                    Exit Sub
                End If
            End If
            '含むべき文字が入っているか
            S2 = InpAns(M)
            ' Each required fragment removes one occurrence, so a fragment listed twice must
            ' appear twice. Forbidden fragments are then searched in what remains.
            For N1 = 1 To NA
                pN = InStr(S2, CA(N1))
                If pN > 0 Then
                    S2 = Strings.Left(S2, pN - 1) & Mid(S2, pN + Len(CA(N1)))
                Else
                    Call MsgOkE(CA(N1) & " がたりません。")
                    Exit Sub
                End If
            Next N1
            '含んではいけない文字が入っていないか
            For N1 = 1 To NB
                If InStr(S2, CB(N1)) > 0 Then
                    Call MsgOkE(CB(N1) & " は間違いです。")
                    Exit Sub
                End If
            Next N1

            ' A penalty is reached only when every diagnostic above has passed.
            Student(StudentNo).Score -= 10
            Call DispScore()

            wStr = "Bad" & Mid(Str(Student(StudentNo).Sound), 2) & ".wav"
            Call Sound(wStr)

            Call CheckAnswerEnd(2)
        End If
	End Sub
	
	Private Sub CheckAnswerEnd(ByVal JudgeP As Integer)
		Dim MesStr1 As String
		Dim RS1 As Integer
		Dim N As Integer
		Dim ResultW As Boolean
        Dim mR1 As Integer

        ' StdAns gathers a tab-separated history of entries shaped "attempt[status]：input".
        AnsN(M) += 1
        If AnsN(M) = 1 Then
            StdAns(M) = ""
        Else
            StdAns(M) = StdAns(M) & vbTab
        End If
        StdAns(M) = StdAns(M) & Mid(Str(AnsN(M)), 2) & "[" & GetAnsStatus(M) & "]：" & InpAns(M)
        Call DispAnsStatus(M)
        ' Example: 3 right of 4 problems gives 100 * 3 / 4 = 75.
        DataGridView1.Rows(1).Cells(NPro + 1).Value = FNUN(ResultMax * RightAnsN / NPro, 3) + "(%)"
		
		'成績書に保存
		MP += 1
        ' A full buffer is flushed at once, and SaveResult resets MP to 0.
        ResultProNo(MP) = M 'サブルーチン化 0915
        ResultAnsN(MP) = AnsN(M)
        ResultAnsF(MP) = AnsF(M)
        ResultStudAns(MP) = InpAns(M)

        If MP = ResultMax Then
            Call SaveResult(1)
        End If

        ' A correct answer (1) always moves on. A wrong one (2) with RepeatF set repeats the
        ' problem while attempts are below MAns. Once MAns is reached it moves on with a notice.
        ResultW = False
        If JudgeP = 2 Then
            If AnsN(M) < MAns Then
                If RepeatF Then
                    Call DispInp()
                    Exit Sub
                End If
            Else
                If RepeatF Then ResultW = True
            End If
        End If
		
		'間違いが有った時内容表示
		Call NextProNo()
		' NextProNo leaves M at 0 when no problem remains, which ends the section.
		If M > 0 Then '間違いが残っている
			If ResultW Then Call MsgOkI("次の問いに移ります。")
			Call DispPro()
		Else
			' The assignment converts to Integer with rounding: 2 first-try rights of 3 gives
			' 66.67, stored as 67.
			RS1 = ResultMax * FirstRightAnsN / NPro
            mR1 = 0
            ' Flags a problem still unsolved after NP attempts, or solved only after more than NP.
            ' The loop reuses the shared M, which is reset to 0 below.
            For M = 1 To NPro
                If AnsF(M) = False Then
                    If AnsN(M) >= NP Then
                        mR1 = 1
                        Exit For
                    End If
                Else
                    If AnsN(M) > NP Then
                        mR1 = 1
                        Exit For
                    End If
                End If
            Next M
            ' The first-try rate check takes precedence; N is 3 on a pass and 4 on a fail.
            If RS1 < RS Then
                MesStr1 = "あなたの１回目の正答率は" & Str(RS1) & "％で" & Str(RS) & "％に達しませんでした。"
                N = 4
            ElseIf mR1 = 1 Then
                MesStr1 = "あなたは" & Str(NP) & "回で全問を正解できませんでした。"
                N = 4
            Else
                MesStr1 = "このセクションは合格です。"
                N = 3
            End If
            With Student(StudentNo)
                If N = 3 Then
                    '得点設定
                    .Score += ResultMax
                    Call DispScore()

                    'next C, 5, 1, 2, 1を削除
                    If InStr(.PNo, ",") > 0 Then
                        Call DeleteProNo(.PNo)
                        ' An emptied problem list falls back to LastWord.
                        If .PNo = "" Then .PNo = LastWord
                    End If

                    If .SheetNo >= 0 Then
                        .SheetNo += 1
                    End If
                Else
                    .Score -= ResultMax
                    Call DispScore()
                    ' On failure with LowF set and LW positive, a chapter entry built from ChapNo
                    ' and LW is put at the front of PNo.
                    If LowF And LW > 0 And InStr(.PNo, ",") > 0 Then
                        .PNo = "C" & FNSP(ChapNo) & "," & FNSP(LW) & "," & .PNo
                    End If
                End If
                '終了
                .ProF = 0
            End With

            ' Mode 2 appends a section-end marker after the buffered records.
            Call SaveResult(2)
            Call MsgOkI(MesStr1)
            M = 0
            Call DisplayPHS(1, NPro)
            Call MakeProblem()
        End If
    End Sub
	
	Private Sub DelSpace(ByRef WP As String)
		Dim N As Integer
		
		' The search restarts at the same position after each DelCha, so runs of consecutive
		' spaces are all examined.
		N = 1
		Do 
			N = InStr(N, WP, " ")
			If N = 0 Then Exit Sub
			Call DelCha(WP, N)
		Loop 
	End Sub
	
	Public Sub DispPro()
		Call DisplayPro()
		Call DispInp()
	End Sub
	
	Public Sub DispInp()
        ' The caption shows the problem label and the upcoming attempt number, AnsN + 1. Text1 is
        ' refilled with the last input.
        Me.Text = frmDisplay(FPro).Text & " " & FnProNo(M) & "　" & (AnsN(M) + 1).ToString & " 回目の解答です。"
        Me.FormBorderStyle = Me.FormBorderStyle 'Mono は MDI 子フォームの見出しを、Text が変わっても枠を設定し直すまで描き直さない
        Text1.Text = InpAns(M)
    End Sub
	
	Public Sub DispState()
		Dim I As Integer
		Dim J As Integer
		For I = 1 To 12
			btnFnKey(I).Text = FK(I)
			ToolTip1.SetToolTip(btnFnKey(I), FK(I))
		Next
		' Three rows (headings, status, attempt count) by NPro + 2 columns: a title column, one
		' per problem, then the rate.
		With DataGridView1
			.SelectionMode = DataGridViewSelectionMode.RowHeaderSelect
			'---行数と列数
			.RowCount = 3
			.ColumnCount = 2 + NPro
			.RowHeadersVisible = False
			.ColumnHeadersVisible = False
			'---問のタイトル行幅を設定
			.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
			.Columns(0).Width = 11 * ChrWidth
			'---各問の幅を設定
			For J = 1 To NPro
				.Columns(J).SortMode = DataGridViewColumnSortMode.NotSortable
				.Columns(J).Width = 6 * ChrWidth
				Me.DataGridView1.Item(J, 1).Style.ForeColor = Color.Red
			Next 
			'---得点率
            .Columns(NPro + 1).Width = 8 * ChrWidth
            '---.rows,columnsプロパティーへの設定完了後
            '---Width,Heightプロパティーを設定
            .Width = (19 + 6 * NPro) * ChrWidth + 1
			.Height = 3 * .Rows(0).Height + 1
            Me.DataGridView1.Item(NPro + 1, 1).Style.ForeColor = Color.Red

            '--Fixed Cellに値を設定
            .Rows(0).Cells(0).Value = "問"
			For J = 1 To NPro
				.Rows(0).Cells(J).Value = "(" & Mid(Str(J), 2) & ")"
			Next 
			.Rows(0).Cells(NPro + 1).Value = "正答率"
			.Rows(1).Cells(0).Value = "正誤判定"
            .Rows(2).Cells(0).Value = "入力回数"
            For J = 1 To NPro
                DispAnsStatus(J)
            Next J
            .Rows(1).Cells(NPro + 1).Value = FNUN(ResultMax * RightAnsN / NPro, 3) + "(%)"
            ' Clearing the current cell leaves no cell highlighted.
            .CurrentCell = Nothing
        End With
        Call DispScore()
        Call DispNHint()
        Call DispNExam()
        Call DispNSol()
        Call DispNPass()
    End Sub
	
	''' <summary>
	''' This parameter hides the shared M, so DispState can refresh each column. A zero attempt
	''' count shows as blank.
	''' </summary>
	Private Sub DispAnsStatus(ByRef M As Integer)
		Dim wS As String
        DataGridView1.Rows(1).Cells(M).Value = GetAnsStatus(M)
        If AnsN(M) = 0 Then
            wS = ""
        Else
            wS = AnsN(M).ToString
        End If
        DataGridView1.Rows(2).Cells(M).Value = wS
    End Sub

	Public Sub DispScore()
        lblScore.Text = Student(StudentNo).Score.ToString
    End Sub
	
	Public Sub DispNHint()
		lblNHint.Text = Student(StudentNo).NHint.ToString
    End Sub
	
	Public Sub DispNExam()
		lblNExam.Text = Student(StudentNo).NExam.ToString
    End Sub
	
	Public Sub DispNSol()
		lblNSol.Text = Student(StudentNo).NSol.ToString
    End Sub
	
	Public Sub DispNPass()
		lblNPass.Text = Student(StudentNo).NPass.ToString
    End Sub
	
	Private Sub AnaAns(ByRef WP As String)
        Dim PW As String
        Dim MW As String
        Dim EN As Integer
        Dim N4 As Integer

        ' Only when AA is 1 is the text processed; a comma joins the allowed operator characters
        ' when CM is 1.
        If AA = 1 Then
            Call Change1(WP)
            MW = "R^_/+-()*"
            If CM = 1 Then MW &= ","
            EN = 3 '実数型
            PW = ""
            N4 = 9
            Call EvalOpe(EN, WP, MW, PW, N4)
        End If
    End Sub
	
	Private Function GetCommaN(ByRef W As String) As Integer
		Dim P As Integer
		Dim N As Integer
		P = 1
		N = 0
        Do
            ' Starts the next search one past the last match, so every comma is counted; an empty
            ' string returns 0.
            P = InStr(P, W, ",")
            If P = 0 Then Exit Do
            N = N + 1 : P = P + 1
        Loop
        GetCommaN = N
    End Function
    '--------------------------------------------------------------------
	Private Sub SaveResult(ByRef QW As Integer)
		Dim N As Integer
		Dim FileN As String
		FileN = System.IO.Path.Combine(FnStudPath(), FNStudResult(StudentNo))
		' Nothing is written when MR is 0, and the buffer is emptied all the same.
		If MR = 0 Then MP = 0 : Exit Sub
		Try
			Call swOpen(FileN, True)
			' Records are written as 1, the count, then for each record the problem number,
			' attempts and correct flag, and the input on its own line.
			If MP > 0 Then
				Call swWriteData(1)
				Call swWriteData(MP)
				For N = 1 To MP
					Call swWriteData(ResultProNo(N))
					Call swWriteData(ResultAnsN(N))
					Call swWriteData(ResultAnsF(N))
					Call swWriteLine(ResultStudAns(N))
                Next N
            End If
            If QW = 2 Then Call swWriteData(2)
            Call swClose()
        Catch
            Call swClose()
            Call ErrorSaveFile(FileN)
        End Try
        ' The buffer is emptied after both the write path and the error path.
        MP = 0
    End Sub

End Class
