Imports System.Windows.Forms
Imports System.IO

Module BelvarenE

    '--- 定数 ---
    Public Const AppName As String = "ドリオス"
    Public Const ProjectName As String = "DoriosE"
    Public Const ProductID As String = "0705-2615"	        'フィールドテスト版
    Public Const ProjectNo As Integer = 7		            '7:ドリオスE
    ''' <summary>
    ''' MForm is the upper bound of frmDisplay, so the slots run from 0 to 7 and FHelp uses the last
    ''' one.
    ''' </summary>
    Public Const MForm As Integer = 7
    Public Const FPrn As Integer = -1		'表示フォームのインデックス
    Public Const FPro As Integer = 1		' 〃
    Public Const FHnt As Integer = 2		' 〃
    Public Const FSol As Integer = 3		' 〃
    Public Const FHlp As Integer = 4		' 〃
    Public Const FPHS As Integer = 5		' 〃
    Public Const FExm As Integer = 6		' 〃
    Public Const FHelp As Integer = 7 ' 〃

    '--- 表示フォーム ---
	Public frmDisplay(MForm) As FormDisp

	'--- 実行条件 ---
    Public SecName As String        '節名
    Public SecGrade As String       '節の位置付け
    ''' <summary>
    ''' Indexes the per-problem arrays and Pro from 1 to NPro. NextProNo sets it to 0 when no
    ''' problem is still open.
    ''' </summary>
    Public M As Integer             '問題番号
    Public MP As Integer            '問題番号の前の番号
    ''' <summary>
    ''' ProProduce resets this count and RightAnsN to 0, and SavePro/LoadPro carry both between
    ''' sessions.
    ''' </summary>
    Public FirstRightAnsN As Integer    ' 初回に正解した数
	Public RightAnsN As Integer			' 正解数
    ''' <summary>
    ''' Each Display routine sets this to the frmDisplay slot it is about to fill.
    ''' </summary>
    Public FForm As Integer         '表示するフォームのインデックス
    Public DispCondF As Boolean     '実行条件表示フォーム表示済みフラグ
	''' <summary>
	''' MakeProblem clears this at its start, and only a successful ProProduce sets it. While it
	''' stays False, MakeProblem skips form arranging and the help window.
	''' </summary>
	Public ExeF As Boolean			'実行条件入力終了フラグ
    Public StartF As Boolean        '開始フラグ
    ''' <summary>
    ''' Set by ProProduce when BelvarenER.PrintF is on. MakeProblem prints once after SetBelvaren
    ''' and then clears it.
    ''' </summary>
    Public ProPrintF As Boolean     '問題印刷済みフラグ

    '--- サウンド ---
    Public Declare Ansi Function PlaySound Lib "winmm.dll" Alias "PlaySoundA" (ByVal pszSound As String, ByVal hmod As Integer, ByVal fdwSound As Integer) As Integer

	'--- ＰＨＳ ---
	Public AnsF(10) As Boolean  ' 正誤表
	''' <summary>
	''' Declared with bound 10, so indices 0 to 10 exist. Problems use 1 to NPro, and in ExmF slot 0
	''' marks that the example set has been generated.
	''' </summary>
	Public AnsN(10) As Integer  ' 誤答回数
	Public InpAns(10) As String ' 入力した答え
	Public StdAns(10) As String ' 模範解答
	Public HntF(10) As Boolean  ' ヒント閲覧済みフラグ
	Public SolF(10) As Boolean  ' 解答閲覧済みフラグ
	Public ExmF(10) As Boolean  ' 例題閲覧済みフラグ
	Public Ans(10) As String    ' 解答１～１０
	''' <summary>
	''' Bound 40 matches the Pro layout: for up to 10 problems, the highest slot used is I+30 = 40.
	''' </summary>
	Public Exm(40) As String    ' 例１～４０
	
	'--- 画面表示位置・大きさ ---
	'オブジェクトの位置・幅・高さ・倍率の自動調整
	Public Sub ArrangeForm()
		
		Dim x As Integer   '画面の幅
        Dim y As Integer   '画面の高さ
        Dim LWd As Integer  '問題解答窓の幅
        Dim RWd As Integer  '実行条件窓の幅
        Dim AHei As Integer '解答入力窓の高さ
        Dim BHei As Integer '上下２分割窓の高さ

		'--- 画面の幅と高さ ---
        x = FormMain.ClientRectangle.Width
        y = FormMain.ClientRectangle.Height

        '--- パラメータ ---
        LWd = Int(x * 0.75)
        RWd = Int(x * 0.25) - 10
        ' Adds the answer form's border and title height to the bottom of its ten-key group, so
        ' the whole key pad fits in the window.
        AHei = FormAnsIn.Height - FormAnsIn.ClientRectangle.Height + FormAnsIn.grpTenKey.Bottom + 10
        BHei = Int((y - AHei) / 2) - 15

        '--- ウィンドウの相対的な位置と大きさ ---
        frmDisplay(FHnt).Visible = False  'FormHint
        frmDisplay(FSol).Visible = False  'FormSolution
        frmDisplay(FExm).Visible = False  'FormDispExam
        FormDispInpAns.Close() 'FormDispInpAns

        'FormDispPro
        With frmDisplay(FPro)
            ' The problem window sits top-left and the help window sits just below it. Each is
            ' BHei tall, and together they fill the left three quarters of the screen.
            .WindowState = FormWindowState.Normal
            .Top = 0
            .Left = 0
            .Width = LWd
            .Height = BHei
        End With

        'FormDispHelp
        With frmDisplay(FHlp)
            .WindowState = FormWindowState.Normal
            .Top = BHei
            .Left = 0
            .Width = LWd
            .Height = BHei
        End With

        With FormDispCond
            ' The condition window is placed only once its LoadF is set. It then spans the right
            ' column to the full height of both left windows.
            If .LoadF Then
                .WindowState = FormWindowState.Normal
                .Top = 0
                .Left = LWd
                .Width = RWd
                .Height = BHei * 2
            End If
        End With

        With FormAnsIn
            .WindowState = FormWindowState.Normal
            ' The answer window goes under the two left windows and keeps its own FormWidth
            ' instead of LWd.
            .Top = BHei * 2
            .Left = 0
            .Width = .FormWidth
            .Height = AHei
        End With

        ' Focus goes back to the answer text box after rearranging.
        FormAnsIn.Text1.Select()

    End Sub

    '--- iニューＨ17.11 deI14.02.02 ---
    Public Function GetMdiClient(ByVal f As Form) As MdiClient
        ' Checks only f's direct child controls and returns the first MdiClient found, or Nothing
        ' if there is none.
        Dim c As Control
        For Each c In f.Controls
            If TypeOf c Is MdiClient Then Return CType(c, MdiClient)
        Next
        Return Nothing
    End Function

	'=== 問題を作成する ===
	Public Sub MakeProblem()
		' Assigning the array copies only its reference, so changes to R(I).PNo below change
		' BelvarenER.Student itself.
		Dim R As BelvarenER.StudentType() = BelvarenER.Student
		Dim I As Integer = BelvarenER.StudentNo
		Dim ChapNo As Integer
		Dim SecNo As Integer
		Dim LessonNo As Integer
		Dim CHx As Integer
		Dim ArrangeF As Boolean
        Dim HelpF As Boolean
		Dim CX As String
		Dim MsgNo As Integer
		Dim FinishForm As FormFinish

        ExeF = False
        ' Each pass handles the leading command letter of PNo. "A", "H", "L", "M" and "F" rewrite
        ' PNo and loop again. "C", "" and "E" leave the loop, and errors leave the whole routine.
        Do
            '--- 問題番号 ---
            Select Case Left(R(I).PNo, 1)
                Case "C"
                    CHx = 2
                    ChapNo = BelvarenER.GetProNo(R(I).PNo, CHx)
                    ' A chapter must be numbered 1 to 80 and have a registered name. Otherwise
                    ' ErrorProNo reports it and the routine returns without calling SetBelvaren.
                    If ChapNo < 1 Or ChapNo > 80 Then
                        ErrorProNo("章番号が範囲外です。")
                        Exit Sub
                    Else
                        If BelvarenSub.Chapter(ChapNo).Name = "" Then
                            ErrorProNo("章番号が未登録です。")
                            Exit Sub
                        End If
                        BelvarenSub.ChapNo = ChapNo
                        ' This checks the character at CHx once the chapter number has been read.
                        ' A non-digit there opens the chapter's section chooser, so no problem is
                        ' produced and ExeF stays False.
                        CX = Mid(R(I).PNo, CHx, 1)
                        If CX < "1" Or CX > "9" Then
                            FormSelectChapE.Show()
                        Else
                            '--- 節番号 ---
                            SecNo = BelvarenER.GetProNo(R(I).PNo, CHx)
                            If SecNo < 1 Or SecNo > 80 Then
                                ErrorProNo("節番号が範囲外です。")
                                Exit Sub
                            Else
                                ' Section names for the chapter are loaded first, so the
                                ' registration check below can see the section's name.
                                Call BelvarenSub.LoadSecName(BelvarenSub.ChapNo)
                                If BelvarenSub.Section(BelvarenSub.ChapNo, SecNo).Name = "" Then
                                    ErrorProNo("節番号が未登録です。")
                                    Exit Sub
                                End If
                                BelvarenSub.SecNo = SecNo
                                ProProduce()
                            End If
                        End If
                        Exit Do
                    End If
                Case "L"
                    CHx = 2
                    LessonNo = BelvarenER.GetProNo(R(I).PNo, CHx)
                    If LessonNo < 1 Or LessonNo > MLess Then
                        Call ErrorProNo("講座番号が範囲外です。")
                        Exit Sub
                    Else
                        BelvarenER.LoadLesson()
                        ' PNo becomes the lesson's code from LPNo joined to the tail of PNo
                        ' starting at CHx - 1. The loop then parses the new string.
                        R(I).PNo = BelvarenER.LPNo(LessonNo) & Mid(R(I).PNo, CHx - 1)
                    End If
                Case "M"
                    CHx = 2
                    MsgNo = BelvarenER.GetProNo(R(I).PNo, CHx)
                    If MsgNo < 1 Or MsgNo > MMess Then
                        Call ErrorProNo("メッセージ番号が範囲外です。")
                        Exit Sub
                    Else
                        ' PNo keeps only its tail from CHx, the message is shown, and the loop
                        ' goes on with what remains.
                        R(I).PNo = Mid(R(I).PNo, CHx)
                        Call DisplayMsg(MsgNo)
                    End If
                Case "F"
                    'Finish Form
                    R(I).PNo = Mid(R(I).PNo, 3)
                    Call SaveStudPNoE(StudentNo)

                    FinishForm = New FormFinish
                    FinishForm.ShowDialog()
                Case "A"
                    ArrangeF = True
                    ' The "A" and "H" codes only set a flag and drop two characters. The flags
                    ' take effect after the loop, and only if a problem set was produced.
                    R(I).PNo = Mid(R(I).PNo, 3)
                Case "H"
                    HelpF = True
                    R(I).PNo = Mid(R(I).PNo, 3)
                Case ""
                    ' An empty code means nothing is assigned, so the lesson chooser opens
                    ' instead.
                    FormSelectLessE.Show()
                    Exit Do
                Case "E"
                    ' "E" marks the end of all assigned problems. The lesson, problem and print
                    ' menu entries and their separators are hidden.
                    VBAll.MsgOkI("与えられた問題がすべて終了しました。" & vbCrLf & "お疲れ様でした。")
                    With FormMain
                        .mnuSelectLesson.Visible = False
                        .mnuSelectProblem.Visible = False
                        .mnuFileSepa1.Visible = False
                        .mnuPrintProblem.Visible = False
                        .mnuFileSepa2.Visible = False
                    End With
                    Exit Do
                Case Else
                    Call ErrorProNo("章の設定がありません。")
                    Exit Sub
            End Select
        Loop

        ' Reached by every path that leaves the loop through Exit Do. The error paths have already
        ' returned.
        FormMain.SetBelvaren()

        If ProPrintF Then
            FormSetPaper.PrintPro()
            ProPrintF = False
        End If

        If Not ExeF Then Exit Sub

        If ArrangeF Then ArrangeForm()

        ' StartF is set only around this call, so the help window opens with its introduction and
        ' the close-button caption.
        If HelpF Then
            StartF = True
            DisplayHelp()
            StartF = False
            frmDisplay(FHelp).Activate()
        End If

    End Sub

    Private Sub ErrorProNo(ByVal W As String)
        ' ErrorString carries the message into SaveError's report in Report.txt before the message
        ' box is shown.
        BelvarenSub.ErrorString = W
        Call SaveError()
        VBAll.MsgOkE(W)
    End Sub

    '============================================================================
	Public Sub ProProduce()

        '--- 問題の読込み ---
        BelvarenSub.LoadPat(BelvarenSub.ChapNo, BelvarenSub.SecNo)

        ' LoadPat runs first, then the section's name and grade are copied for SavePro and the
        ' result file.
        SecName = BelvarenSub.Section(BelvarenSub.ChapNo, BelvarenSub.SecNo).Name
        SecGrade = BelvarenSub.Section(BelvarenSub.ChapNo, BelvarenSub.SecNo).Grade

        '--- 問題文を作成する ---
        BelvarenEval.MakePro(BelvarenSub.Pro)

		' On success every per-problem flag, count and answer is cleared and M starts at 1. A new
		' set never inherits marks from the previous one.
		If Not BelvarenSub.PatErrorF Then

			Array.Clear(AnsF, 0, AnsF.Length)
			Array.Clear(AnsN, 0, AnsN.Length)
			Array.Clear(HntF, 0, HntF.Length)
			Array.Clear(ExmF, 0, ExmF.Length)
			Array.Clear(SolF, 0, SolF.Length)
			Array.Clear(InpAns, 0, InpAns.Length)
			Array.Clear(StdAns, 0, StdAns.Length)
			FirstRightAnsN = 0
			RightAnsN = 0
			M = 1
			Student(StudentNo).ProF = FPro

			'--- 問題文ファイル (PRO) の保存 ---
			Call SavePro()
			Call SaveStudPNoE(StudentNo)
			Call SaveResultPro()
			If BelvarenER.PrintF Then ProPrintF = True
            Call SaveEndFlag(StudentNo)
            ExeF = True
        Else
            ' On a pattern error the report is written and End then stops the whole application.
            Call SaveError()
            End
        End If

    End Sub

    '問題ファイルエラーレポート書き込み
    Public Sub SaveError()
        Dim W As String
        ' The report is a header line with the app name, then group, student ID, name, date and
        ' time, then the error text.
        W = "■『" & AppName & "』から" & "　" & vbCrLf & _
            GName(GroupNo) & " ID:" & Student(StudentNo).Number & " " & _
            Student(StudentNo).Name & " " & DateString & " " & TimeString & vbCrLf & _
            ErrorString & vbCrLf
        Call SaveReport(W)
    End Sub

    '=== 次の問題番号 ===
    Public Sub NextProNo()
		Dim I As Integer
		' Searches round-robin from the problem after M, wrapping from NPro back to 1. It stops at
		' the first problem that is not yet right and has fewer than MAns wrong tries. Example:
		' with NPro = 5, M = 4, problem 5 right and problem 1 untried, M becomes 1. After NPro
		' steps with no open problem, M = 0.
		For I = 1 To NPro
			M = M + 1
			If M > NPro Then M = 1
			If Not AnsF(M) And AnsN(M) < MAns Then Exit Sub
        Next
        M = 0
    End Sub

    '=== 問題文を表示する ===
    Public Sub DisplayPro()
		
		' Closes the side windows first. DisplayPro1 alone redraws the problem without closing
		' anything.
		frmDisplay(FHnt).Visible = False
		frmDisplay(FSol).Visible = False
		frmDisplay(FExm).Visible = False
		FormDispInpAns.Close()
		Call DisplayPro1()
		
	End Sub

	'--- 問題文 (M) を表示する ---
	Public Sub DisplayPro1()
		Dim SheetNoX As String

		FForm = FPro
		With frmDisplay(FForm)
			Call .ClearPicture()
			' A negative SheetNo means no sheet, so the caption has no bracketed sheet label.
			If Student(StudentNo).SheetNo < 0 Then
				SheetNoX = ""
			Else
				SheetNoX = "【" & FNSP(Student(StudentNo).SheetNo + 1) & "】"
			End If
			.Text = "問題" & SheetNoX
			.Tag = "問題"
			.ClearRank()
			' The title line is drawn only when Pro(0) is not empty. The problem line follows,
			' prefixed by FnProNo(M).
			If Len(Pro(0)) > 0 Then Call .DivideLine(Pro(0))
			Call .DivideLine(FnProNo(M) & " " & Pro(M))
			Call .DisplayLine
			Call .SetPicture
			.Show()
		End With

	End Sub

	'=== ヒントを表示する ===
	Public Sub DisplayHnt()
		
		FForm = FHnt
		With frmDisplay(FForm)
			Call .ClearPicture()
			.Text = "ヒント"
			.ClearRank()
			' The hint for problem M is stored at Pro(M+20).
			Call .DivideLine(Pro(M + 20))
			Call .DisplayLine
			Call .SetPicture
			.Show()
		End With
		
		' Only the first view of a hint costs anything: NHint goes up by one and 20 points are
		' taken off. A score of 1000 becomes 980, and later views leave it there.
		If Not HntF(M) Then
			HntF(M) = True
			Student(StudentNo).NHint = Student(StudentNo).NHint + 1
			Student(StudentNo).Score = Student(StudentNo).Score - 20
		End If
		FormAnsIn.DispNHint()
		FormAnsIn.DispScore()

	End Sub

	'=== 解答を表示する ===
	Public Sub DisplaySol()
		Dim SolX As String
		
		FForm = FSol
		
		With frmDisplay(FForm)
			Call .ClearPicture()
			.Text = "解答"
			' A ready answer in Pro(M+30) is shown as it is. Otherwise the answer from Pro(M+10)
			' first goes through MakeAnswer.
			If Pro(M + 30) > "" Then
				SolX = Pro(M + 30)
			Else
				SolX = Pro(M + 10)
                Call BelvarenEval.MakeAnswer(SolX)
			End If
			.ClearRank()
			Call .DivideLine(SolX)
			Call .DisplayLine()
			Call .SetPicture()
			.Show()
		End With

		' The first view of a solution costs 200 points and counts once in NSol, ten times the
		' hint penalty.
		If Not SolF(M) Then
			SolF(M) = True
			Student(StudentNo).NSol = Student(StudentNo).NSol + 1
			Student(StudentNo).Score = Student(StudentNo).Score - 200
		End If
		FormAnsIn.DispNSol()
		FormAnsIn.DispScore()

    End Sub

    '=== 入力例を表示する ===
    Public Sub DisplayHlp()

        FForm = FHlp
		
		With frmDisplay(FForm)
			Call .ClearPicture()
            .Text = "入力例"
            .ClearRank()
			' HP is the input example text that SavePro and LoadPro carry in the PRO file.
			Call .DivideLine(HP)
			Call .DisplayLine()
            Call .SetPicture()
            .Show()
		End With
	
	End Sub
	
	'--- 問題・ヒント・解答を表示する ---
	Public Sub DisplayPHS(ByRef M1 As Integer, ByRef M2 As Integer)
		' This local M hides the module's M, so looping over M1 to M2 leaves the current problem
		' number unchanged.
		Dim M As Integer
        Dim Hint As String      '一時的に解答を記憶する
        Dim StdAnsX As String

        FForm = FPHS

		With frmDisplay(FForm)
			Call .ClearPicture()
			.Text = "解答を確認したら、右の［×］ボタンをクリックしてください。"
			.Tag = "問題と解答"
			.ClearRank()
			'--- タイトル ---
            ProLevel = 1
            If Len(Pro(0)) > 0 Then Call .DivideLine(Pro(0))
            '--- 問題 ---
            For M = M1 To M2
                XSpace = 0
                ProLevel = 2
                Call .DivideLine(FnProNo(M) & " " & Pro(M))
                XSpace = 32
                ProLevel = 3
                Hint = Pro(M + 20)
                If Hint > "" Then Call .DivideLine("【ヒント】$" & Hint)
                '--- 解答 ---
                If Pro(M + 30) > "" Then
                    StdAnsX = Pro(M + 30)
                Else
                    StdAnsX = Pro(M + 10)
                    Call BelvarenEval.MakeAnswer(StdAnsX)
                End If
                Call .DivideLine("【解答】$" & StdAnsX)
            Next
            Call .DisplayLine()
            Call .SetPicture()
            ' The window is detached from its MDI parent, because Windows Forms refuses to show a
            ' form that has a parent as a modal dialog.
            .MdiParent = Nothing
            Call .ShowDialog()
        End With

	End Sub

    '=== 例題を表示する ===
    Public Sub DisplayExm()
		Dim tryno As Integer
		Dim StdAnsX As String
		
		'--- 例題の作成 ---
		If Not ExmF(0) Then
            Call BelvarenSub.LoadSecName(BelvarenSub.ChapNo)
            Call BelvarenSub.LoadPat(BelvarenSub.ChapNo, BelvarenSub.SecNo)
			tryno = 0
			While True
                BelvarenEval.MakePro(Exm)
                If Not BelvarenSub.PatErrorF Then
                    Call CheckExam()
                    If BelvarenSub.OkF Then Exit While
                End If
				tryno = tryno + 1
				If tryno > 2 Then
					Call VBAll.MsgOkE("例題を作成できません。")
					Exit Sub
				End If
			End While
			' The new example set is written to the PRO file at once, so a reload restores the
			' same examples.
			ExmF(0) = True
			'--- 問題文ファイル (PRO) の保存 ---
			Call SavePro()
			Call SaveStudPNoE(StudentNo)
		End If

		'--- 表示 ---
		FForm = FExm
		With frmDisplay(FForm)
			Call .ClearPicture()
			.Text = "例題"
			.ClearRank()
			' Uses the current M to pick the example that matches the problem being worked, with
			' the same indents as DisplayPHS.
			XSpace = 0
			ProLevel = 1
			If Len(Exm(0)) > 0 Then Call .DivideLine(Exm(0))
			ProLevel = 2
			Call .DivideLine(FnProNo(M) & " " & Exm(M))
			XSpace = 32
			ProLevel = 3
			StdAnsX = Exm(M + 20)
			If StdAnsX > "" Then Call .DivideLine("【ヒント】$" & StdAnsX)
			If Exm(M + 30) > "" Then
				StdAnsX = Exm(M + 30)
			Else
				StdAnsX = Exm(M + 10)
                Call BelvarenEval.MakeAnswer(StdAnsX)
			End If
			Call .DivideLine("【解答】$" & StdAnsX)
			Call .DisplayLine()
			Call .SetPicture()
			.Show()
		End With
		
		' The first view of problem M's example costs 100 points and counts once in NExam.
		If Not ExmF(M) Then
			ExmF(M) = True
			Student(StudentNo).NExam = Student(StudentNo).NExam + 1
			Student(StudentNo).Score = Student(StudentNo).Score - 100
		End If
		FormAnsIn.DispNExam()
		FormAnsIn.DispScore()
		
    End Sub
		
    '--- 例題のチェック ---
    Private Sub CheckExam()
		Dim I, J As Integer
		
		' An example set is rejected only when its title equals the problem title and some example
		' text equals any problem text. If the titles differ, it is accepted at once. Example:
		' with matching titles, NPro = 3 and Exm(2) = Pro(3), OkF becomes False.
		If Pro(0) = Exm(0) Then
			For I = 1 To NPro
				For J = 1 To NPro
					If Exm(I) = Pro(J) Then
                        BelvarenSub.OkF = False
						Exit Sub
					End If
				Next
			Next
        End If
        BelvarenSub.OkF = True
    End Sub

    '=== 使用方法を表示する ===
    Public Sub DisplayHelp()
		Dim LineX As String
		Dim InFile As String
		
		FForm = FHelp
		With frmDisplay(FForm)
			Call .ClearPicture()
            .Text = "使用方法"
			.ClearRank()
			' At start-up the usual caption is kept in Tag, the caption is replaced by the close
			' instruction, and two introduction lines come before the help text.
			If StartF Then
				.Tag = .Text
                .Text = "読み終えたら、右の［×］ボタンをクリックしてください。"
                Call .DivideLine("ここには、『" & AppName & "』の使用方法や入力方法が記載されています。")
				Call .DivideLine("このウィンドウは［ヘルプ］－［使用方法］で表示できます。")
			End If
			' HelpE.txt is read line by line from BelvarenPath. If reading fails, the reader is
			' closed and the window still shows whatever lines were gathered.
			Try
				InFile = Path.Combine(BelvarenPath, "HelpE.txt")
                Call srOpen(InFile)
				While Not (srEndOfStream())
                    LineX = srReadLine()
					Call .DivideLine(LineX)
				End While
                Call srClose()
            Catch
                Call srClose()
            End Try
            Call .DisplayLine()
            Call .SetPicture()
            .Show()
        End With

	End Sub

	'=== メッセージ表示 ===
	'--- 表示したら次の画面のメニューを表示する ---
	Public Sub DisplayMsg(ByRef MsgNo As Integer)
		Dim S1 As String
		Dim I As Integer
		
		Call LoadMess()
		S1 = Mess(MsgNo)
		I = 1
		Do
			' Replaces each "$" with a line break, searching again from the same position.
			' Example: "A$B$C" finds "$" at 2, becomes "A", break, "B$C", and the next search
			' finds the "$" at 5.
			I = InStr(I, S1, "$")
			If I = 0 Then Exit Do
			S1 = Left(S1, I - 1) & vbNewLine & Mid(S1, I + 1)
		Loop
		Call VBAll.MsgOkI(S1)

    End Sub
#Region " iバージョン16.12 deI14.02.02 "
    Public Function GetAnsStatus(ByRef M As Integer) As String
		' Returns a full-width space for an untried problem, "×" once it has been answered wrong,
		' and "○" once it is right.
		GetAnsStatus = ""
		If Not AnsF(M) Then
			If AnsN(M) = 0 Then
                '-- iニューＨ17.6 deI14.02.02 --
                GetAnsStatus = "　"
            Else
                GetAnsStatus = "×"
            End If
        Else
            If AnsF(M) Then
                GetAnsStatus = "○"
            End If
        End If

    End Function
#End Region
#Region " iバージョン16.3 deI14.02.02 "
    Public Sub SoundA(ByRef FileName As String)
        Dim PlayX As String
        ' SoundA depends only on HelloF. Sound also needs BelvarenER.SoundF and a non-zero Sound
        ' setting for the student, and it passes different flags to PlaySound.
        If Not HelloF Then Exit Sub
        PlayX = Path.Combine(BelvarenPath, FileName)
        Call PlaySound(PlayX, 0, &H20000)
    End Sub
    Public Sub Sound(ByRef FileName As String)
		Dim PlayX As String
		If Not BelvarenER.SoundF Then Exit Sub
		If Student(StudentNo).Sound = 0 Then Exit Sub
        PlayX = Path.Combine(BelvarenPath, FileName)
        Call PlaySound(PlayX, 0, &H20001)
    End Sub
#End Region

    '=== 問題文ファイル (PRO) の保存 ===
    '   ~\Student\A1\大真空\A1.PRO
    '	~\Student\B2\小真空\B2.PRO
    Public Sub SavePro()
        Dim I As Integer
        Dim OutFile As String
        ' The file name comes from FNStudPro for the current student, inside FnStudPath. The
        ' folder is created first if it is missing.
        OutFile = Path.Combine(FnStudPath, FNStudPro(StudentNo))
        '--- フォルダー (A1) がなかったら作成する ---
        If Not My.Computer.FileSystem.DirectoryExists(FnStudPath) Then
            My.Computer.FileSystem.CreateDirectory(FnStudPath)
        End If
        Try
            '--- 問題セット設定ファイルの保存 ---
            Call swOpen(OutFile, False)
            Call swWriteData("5.03")    'Ver4.92以降のみ
            Call swWriteData(ChapNo) '章
            Call swWriteData(SecNo) '節
            Call swWriteLine(SecName) '節名
            Call swWriteLine(SecGrade) '節の位置付け
            Call swWriteData(NPro) '問題数
            Call swWriteData(M) '現在の問題数
            Call swWriteData(FirstRightAnsN) '現在のスコア
            Call swWriteData(RightAnsN) '正解数
            Call swWriteData(ExmF(0)) '例題作成フラグ
            Call swWriteLine(Pro(0)) '問題文タイトル
            ' For each problem come its flags, wrong-try count, typed and model answers, then its
            ' four text slots at I, I+10, I+20 and I+30.
            For I = 1 To NPro
                '--- データ ---
                Call swWriteData(HntF(I)) 'ヒント閲覧済みフラグ
                Call swWriteData(ExmF(I)) '例題閲覧済みフラグ
                Call swWriteData(SolF(I)) '解答閲覧済みフラグ
                Call swWriteData(AnsF(I)) '正誤フラグ
                Call swWriteData(AnsN(I)) '誤答回数
                Call swWriteLine(InpAns(I)) '入力された答え
                Call swWriteLine(StdAns(I)) '模範解答
                '--- 問題文 ---
                Call swWriteLine(Pro(I)) '第I問
                Call swWriteLine(Pro(I + 10)) '解答I
                Call swWriteLine(Pro(I + 20)) 'ヒントI
                Call swWriteLine(Pro(I + 30)) '別解I
            Next
            Call swWriteData(NX) '項目名の数
            For I = 1 To NX
                Call swWriteLine(E1(I)) '項目名
                Call swWriteLine(E2(I)) '書式
            Next
            Call swWriteData(NA) '含むべき文字列の数
            For I = 1 To NA
                Call swWriteLine(CA(I)) '含むべき文字列
            Next
            Call swWriteData(NB) '含んではいけない文字列の数
            For I = 1 To NB
                Call swWriteLine(CB(I))
            Next
            Call swWriteData(NK) 'ファンクションキーの数
            For I = 1 To NK
                Call swWriteLine(FK(I)) 'ファンクションキーの文字
            Next
            ' Function-key slots above NK are blanked in memory after writing. The file holds only
            ' NK of them.
            For I = NK + 1 To 10
                FK(I) = ""
            Next
            Call swWriteData(CM) '1: コンマは演算子
            Call swWriteData(DP) '数値検査の方法
            Call swWriteData(AA) '解答指定の方法
            Call swWriteData(LW) '不合格のとき戻る節
            Call swWriteLine(HP) '入力例
            '--- 例題文 ---
            If ExmF(0) Then
                Call swWriteLine(Exm(0)) '例題
                For I = 1 To NPro
                    Call swWriteLine(Exm(I)) '第I問
                    Call swWriteLine(Exm(I + 10)) '解答
                    Call swWriteLine(Exm(I + 20)) 'ヒントI
                    Call swWriteLine(Exm(I + 30)) '別解
                Next
            End If
            Call swClose()
            ' OkF reports success to the caller. ErrorSaveFile handles reporting when opening or
            ' writing fails.
            OkF = True
        Catch
            Call ErrorSaveFile(OutFile)
            OkF = False
        End Try
    End Sub

    '=== 問題文ファイル (PRO) の読込み ===
    '   ~\Student\A1\大真空\A1.PRO
    '	~\Student\B2\小真空\B2.PRO
    Public Sub LoadPro()
		Dim I As Integer
		Dim EndFlag As Integer
		Dim InFile As String
		Dim Ver As String = ""
		
		InFile = Path.Combine(FnStudPath, FNStudPro(StudentNo))
		
		Try
			Call srOpen(InFile)
			'--- 戦略ファイル ---
			Call srReadData(Ver)
			Call srReadData(ChapNo)
			Call srReadData(SecNo)
			Call srReadLine(SecName)
			Call srReadLine(SecGrade)
			Call srReadData(NPro)
			Call srReadData(M)
			Call srReadData(FirstRightAnsN)
			Call srReadData(RightAnsN)
			Call srReadData(ExmF(0))
			' The function form of srReadLine returns the line, while the Call form fills its
			' argument. Both read one line in file order.
			Pro(0) = srReadLine()
			For I = 1 To NPro
				Call srReadData(HntF(I))
				Call srReadData(ExmF(I))
				Call srReadData(SolF(I))
				Call srReadData(AnsF(I))
				Call srReadData(AnsN(I))
				InpAns(I) = srReadLine()
				StdAns(I) = srReadLine()
				Pro(I) = srReadLine()
				Pro(I + 10) = srReadLine()
				Pro(I + 20) = srReadLine()
                Pro(I + 30) = srReadLine()
            Next
			Call srReadData(NX)
			For I = 1 To NX
                Call srReadLine(E1(I))
                Call srReadLine(E2(I))
            Next
			Call srReadData(NA)
			For I = 1 To NA
				Call srReadLine(CA(I))
			Next
			Call srReadData(NB)
			For I = 1 To NB
				Call srReadLine(CB(I))
			Next
			Call srReadData(NK)
			For I = 1 To NK
				Call srReadLine(FK(I))
			Next
			For I = NK + 1 To 10
				FK(I) = ""
			Next
			Call srReadData(CM)
			Call srReadData(DP)
			Call srReadData(AA)
			Call srReadData(LW)
			HP = srReadLine()
			If ExmF(0) Then
				Exm(0) = srReadLine()
				For I = 1 To NPro
					Exm(I) = srReadLine()
					Exm(I + 10) = srReadLine()
					Exm(I + 20) = srReadLine()
                    Exm(I + 30) = srReadLine()
                Next
            End If
            ' When StoppedF is set, each value after the saved data counts as a stop. Every
            ' problem gains one wrong try and 1000 points are taken off. Two such values add 2 to
            ' each AnsN and cost 2000 points.
            If StoppedF Then
                While Not (srEndOfStream())
                    Call srReadData(EndFlag)
                    For I = 1 To NPro
                        AnsN(I) = AnsN(I) + 1
                    Next
                    Student(StudentNo).Score = Student(StudentNo).Score - 1000
                End While
            End If

            Call srClose()
            OkF = True
        Catch
            Call srClose()
            Call ErrorLoadFile(InFile)
            OkF = False
        End Try

	End Sub
	
    '=== 保存時刻をセットして問題番号を保存 ===
    Public Sub SaveStudPNoE(ByVal I As Integer)

        ' Stamps the save time before SaveStudPNo stores the progress code.
        Student(I).SaveTime = DateString & " " & TimeString
        Call SaveStudPNo(I)  'Auto-PNo
    End Sub

    '=== 問題文ファイル (RES) の作成 ===
    Private Sub SaveResultPro()
        Dim N As Integer
        Dim FileInfoX As FileInfo
		Dim RFile As String

        ' An MR of 0 turns the result file off. A negative MR opens it but skips the size check.
        If MR = 0 Then Exit Sub

        RFile = Path.Combine(FnStudPath, FNStudResult(StudentNo))
		
		Try
            While (True)
                Call swOpen(RFile, True)

                If MR <= 0 Then Exit While

                FileInfoX = New FileInfo(RFile)
                ' MR is the size limit in thousands of bytes. With MR = 50, a 60000-byte file
                ' gives 60 > 50, so the file is closed, cut to its later half and reopened. This
                ' repeats until the file fits, or until a cut leaves the same length.
                If FileInfoX.Length / 1000 <= MR Then Exit While

                Call swClose()
                Call RefreshResultFile(RFile)
                ' If cutting did not shorten the file, it is reopened and the loop stops, so the
                ' same cut is not tried forever.
                If New FileInfo(RFile).Length = FileInfoX.Length Then Call swOpen(RFile, True) : Exit While

            End While

            ' Writes a kind 0 record: a section and time line, the problem count, the title, then
            ' two lines per problem. RefreshResultFile walks this same shape.
            Call swWriteData(0)
            Call swWriteLine(SecName & " " & DateString & " " & TimeString)
            Call swWriteData(NPro)
            Call swWriteLine(Pro(0))
            For N = 1 To NPro
                Call swWriteLine(FnProNo(N) & " " & Pro(N))
                Call swWriteLine(Pro(N + 10))
            Next

            Call swClose()

        Catch
            Call swClose()
        End Try

    End Sub

    '=== 結果ファイルを後半だけに縮める ===
    Private Sub RefreshResultFile(ByVal F As String)
        Dim S1 As String = ""
        ' The temporary file has the same name with its last three characters replaced by "$$$".
        Dim F2 As String = Left(F, Len(F) - 3) & "$$$"
        Dim M1 As Integer
        Dim J As Integer
        Dim LineNo As Integer = 0
        Dim N As Integer
        Dim FileKind As Integer
        Dim K As Integer
        Dim D As Integer
        Dim T As Boolean

        '--- データ数M1を数える ---
        Call srOpen(F)
        While Not (srEndOfStream())
            S1 = srReadLine()
            LineNo = LineNo + 1
        End While
        Call srClose()

        '--- 半分の行数 ---
        M1 = LineNo / 2

        LineNo = 0
        Call srOpen(F)
        While Not (srEndOfStream())
            ' The second pass walks the records by kind, counting lines, to find where the file
            ' passes its halfway point.
            Call srReadData(FileKind)
            LineNo = LineNo + 1
            Select Case FileKind
                Case 0
                    Call srReadLine(S1)
                    Call srReadData(N)
                    LineNo = LineNo + 1
                    S1 = srReadLine()
                    LineNo = LineNo + 1
                    For J = 1 To N
                        S1 = srReadLine()
                        LineNo = LineNo + 1
                        S1 = srReadLine()
                        LineNo = LineNo + 1
                    Next
                Case 1
                    ' A kind 1 record is a count followed by that many lines, each holding three
                    ' values and a string.
                    Call srReadData(N) '段数
                    LineNo = LineNo + 1
                    For J = 1 To N
                        Call srReadData(K) 'Data 1
                        Call srReadData(D) 'Data 3
                        Call srReadData(T) 'Data 4
                        Call srReadLine(S1) 'Data 2
                        LineNo = LineNo + 1
                    Next
                ' Records before the first kind 2 record past the halfway line are dropped.
                ' Everything after its marker is copied to the temporary file, which then replaces
                ' the original. With no such record the file is kept as it is.
                Case 2
                    If LineNo > M1 Then
                        Call swOpen(F2, False)
                        While Not (srEndOfStream())
                            S1 = srReadLine()
                            Call swWriteLine(S1)
                        End While
                        Call swClose()
                        Exit While
                    End If
            End Select
        End While
        Call srClose()
        ' If no kind 2 marker lay past halfway, no temporary file was made and the original stays
        ' as it is.
        If Not File.Exists(F2) Then Exit Sub
        My.Computer.FileSystem.DeleteFile(F)
        My.Computer.FileSystem.RenameFile(F2, Path.GetFileName(F))
    End Sub

    '=== 終了フラグの書き込み ===
    Public Sub SaveEndFlag(ByRef N As Integer)
		Dim OutFile As String
		
        ' Writes only when StoppedF is set, adding a 1 after the data in the student's PRO file.
        ' LoadPro counts each such value as a stop.
        If StoppedF Then
            OutFile = Path.Combine(FnStudPath, FNStudPro(N))
            Call swOpen(OutFile, True)
            Call swWriteData(1)
            Call swClose()
        End If

    End Sub

    '=== レポート書き込み ===
    Public Sub SaveReport(ByRef A As String)
		Dim FileX As String
        ' Reports are added to Report.txt in the student folder. A failure is shown in a message
        ' box titled with the file path.
        FileX = Path.Combine(FnStudPath, "Report.txt")
        Try
            Call swOpen(FileX, True)
            Call swWriteLine(A)
            Call swClose()
        Catch
            Call swClose()
            MsgBox(ErrorToString, MsgBoxStyle.OkOnly, FileX)
        End Try

    End Sub

End Module
