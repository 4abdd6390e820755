Imports System.IO

''' <summary>
''' Keeps the shared settings, name tables and per-student records of a drill program, and moves
''' them between memory and text files through the sw and sr write/read helpers. Group names,
''' lessons and messages sit in arrays whose slot 0 is unused, with NGroup, NLess and NMess counting
''' the filled slots. Each Save writes a header value and then the entries, in the same order that
''' the matching Load reads them back. Per-group files go under the folder built by FnStudPath, so
''' GroupNo must be set before the condition, roster, per-student or result routines run. OkF
''' reports whether most of these routines succeeded, and three string helpers read and edit the
''' comma-separated item lists.
''' </summary>
Module BelvarenER
    '定数
    Public Const MGroup As Integer = 60
    Public Const MLess As Integer = 80
    Public Const MMess As Integer = 60
    Public Const MStud As Integer = 100

    Public GName() As String = New String(MGroup) {}    '0は不使用
    Public LName() As String = New String(MLess) {}     '0は不使用
    Public LPNo() As String = New String(MLess) {}      '0は不使用
    Public Mess() As String = New String(MMess) {}      '0は不使用

    '生徒関連
    Public StudPath As String           '生徒用フォルダのパス
    Public PassWord As String           'パスワード
    '出題条件
    Public MSol As Integer              '解答請求回数
    Public MHint As Integer             'ヒント請求回数
    Public NP As Integer                '合格解答回数
    Public RS As Integer                '合格正答率(％)
    Public MAns As Integer              '解答回数
    Public MExam As Integer             '例題請求回数
    Public MPass As Integer             '後回し請求回数
    '印刷など
    Public PrintF As Boolean            '問題の印刷
    Public LowF As Boolean              '低レベルの出題
    Public RepeatF As Boolean           '問の繰り返し
    Public FirstWord As String          '初回開始時実行文
    Public StartWord As String           '学習開始時実行文
    Public EndWord As String            '学習終了時実行文
    Public LastWord As String           '全問終了時実行文
    Public MR As Integer                '学習履歴領域（kバイト／生徒１人）
    Public HelloF As Boolean            '朝の挨拶
    Public StoppedF As Boolean          '不正防止
    Public SoundF As Boolean            '音を鳴らす
    '利用状況
    Public NMess As Integer             'メッセージ数
    Public NGroup As Integer            'グループ数
    Public NLess As Integer             '単元数
    Public NStud As Integer             '生徒数
    Public GroupNo As Integer           'グループNO
    Public StudentNo As Integer         '生徒NO
    '管理関連
    Public GroupLoadF As Boolean        'グループをロードした
    Public LessLoadF As Boolean         '単元をロードした
    Public MessLoadF As Boolean         'メッセージをロードした
    ''' <summary>
    ''' The fields are split across two files: Number and Name go to the group's Stud.nam, and the
    ''' remaining fields go to that student's own .PNo file.
    ''' </summary>
    Structure StudentType
        '生徒
        Dim Number As String            '管理番号
        Dim Name As String              '生徒名
        Dim PNo As String               '問題NO
        Dim ProF As Integer             '問題作成中の処理
        Dim NHint As Integer            'ヒント請求回数
        Dim NExam As Integer            '例題請求回数
        Dim NSol As Integer             '解答請求回数
        Dim NPass As Integer            '後回し請求回数
        Dim SheetNo As Integer          '紙面NO
        Dim Score As Integer            '得点
        Dim Sound As Integer            '音の状態
        Dim Start As Integer            'スタートの状態
        Dim SaveTime As String          '保存時刻
        Dim State As String             '状態
        Dim PassWord As String          'パスワード
    End Structure
    ''' <summary>
    ''' Slots 1 to NStud are filled by LoadStudName; LoadStudPNo and SaveStudPNo address a single
    ''' slot by its index.
    ''' </summary>
    Public Student(MStud) As StudentType    '0は不使用
    '印刷
    Public DisplayWidthE As Single
    Public DisplayHeightE As Single
    Public DisplayMarginLeftE As Single
    Public DisplayMarginTopE As Single
    Public DisplayMarginBottomE As Single
    Public DisplayMarginRightE As Single
    Public DisplayFontNameE As String
    Public DisplayFontSizeE As Single
    '印刷関連
    Public PaperKindE As String
    Public PaperLandE As Boolean
    Public PrinterMarginLeftE As Single
    Public PrinterMarginTopE As Single
    Public PrinterMarginBottomE As Single
    Public PrinterMarginRightE As Single
    Public PrinterFontNameE As String
    Public PrinterFontSizeE As Single
    '成績関連
    Public Const MSort As Integer = 3
    Public NSort As Integer
    Public SortItem(MSort) As Integer
    Public SortDownF(MSort) As Boolean
    Public ViewInterval As Integer


    ''' <summary>
    ''' Removes the first item after the leading token of W, which is kept as it is, and rewrites W
    ''' in place. W must contain a comma followed by a number.
    ''' </summary>
    Public Sub DeleteProNo(ByRef W As String) '生徒の項目を消す
        Dim Cn As Integer       '範囲の最後の節番号
        Dim Sn As Integer       '最初の節番号
        Dim K As String         '種別
        Dim Len As Integer
        Dim W1 As String
        Dim W2 As String
        Dim I As Integer

        ' W1 is the leading token and W2 is everything after the first comma; Sn is the number W2
        ' starts with.
        I = InStr(W, ",")
        W1 = Left(W, I - 1)
        W2 = Mid(W, I + 1)
        Sn = Val(W2)
        ' Str puts a leading space before a non-negative number, so Len is the digit count plus
        ' one, and Mid(W2, Len, 1) is the character just after the number.
        Len = Strings.Len(Str(Sn))
        If Mid(W2, Len, 1) = "-" Then
            Cn = Val(Mid(W2, Len + 1))
            ' A range loses its first value. For W = "C2,5-8,9", Cn = 8 and 6 < 8, so the range is
            ' rebuilt from FNSP(6) followed by "-8,9".
            If Sn + 1 < Cn Then
                W2 = FNSP(Sn + 1) + Mid(W2, Len)
            Else
                ' A two-value range shrinks to its last value: "C2,7-8,9" becomes "C2,8,9".
                W2 = Mid(W2, Len + 1)
            End If
            W = W1 + "," + W2
        Else
            ' Skips the number and the comma after it. For W = "C2,5,9", W2 becomes "9", so W
            ' becomes "C2,9".
            W2 = Mid(W2, Len + 1)
            K = Left(W2, 1)
            Select Case K
                ' If the next token is a letter item such as a new chapter marker, the old leading
                ' token is dropped with the removed item. If nothing is left, W becomes empty.
                Case "C", "L", "M", "F", "A", "H", "E"
                    W = W2
                Case Is > ""
                    W = W1 + "," + W2
                Case Else
                    W = ""
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Inserts the current BelvarenSub.SecNo at 1-based position P of A, adds separating commas,
    ''' and moves P past the inserted text.
    ''' </summary>
    Public Sub InsertProNo(ByRef A As String, ByRef P As Integer)
        '追加
        Dim J As Integer          '処理番号
        Dim Cp As Integer       '章番号保持
        Dim K As String         '種別
        Dim B As String         '付加情報

        Cp = 0
        ' Scans back from just before P for the nearest "C" marker to learn which chapter the
        ' insertion point belongs to; Cp stays 0 if there is none.
        For J = P - 1 To 1 Step -1
            K = Mid(A, J, 1)
            If K = "C" Then
                Cp = Val(Mid(A, J + 1))
                Exit For
            End If
        Next
        ' A "C<chapter>," prefix is added only when the insertion point is not already in chapter
        ' BelvarenSub.ChapNo.
        If Cp = BelvarenSub.ChapNo Then
            B = ""
        Else
            ' Mid(..., 2) strips the leading space that Str gives a non-negative number.
            B = "C" + Mid(Str(BelvarenSub.ChapNo), 2) + ","
        End If
        B = B + Mid(Str(BelvarenSub.SecNo), 2)
        ' Commas are added only where a neighbour is not already a comma. For A = "C1,3,5", P = 5,
        ' chapter 1 and section 4, B becomes "4," and A becomes "C1,3,4,5".
        If P > 1 Then
            If Mid(A, P - 1, 1) <> "," Then B = "," + B
        End If
        If P <= A.Length Then
            If Mid(A, P, 1) <> "," Then B = B + ","
        End If

        If P = 1 Then
            A = B + A
        Else
            A = Left(A, P - 1) + B + Mid(A, P)
        End If
        ' P then points at the text that followed the insertion (the "5" in the example, now at
        ' position 7), so repeated calls insert items in order.
        P = P + Strings.Len(B)
    End Sub

    ''' <summary>
    ''' Reads the run of digits that starts at P and returns it as an integer, or 0 if there are no
    ''' digits.
    ''' </summary>
    Public Function GetProNo(ByVal W As String, ByRef P As Integer) As Integer
        '文字列Wのカーソル付近の数字を取得する
        Dim A As String         'を返す
        Dim K As String

        A = ""
        ' P is advanced before each character is tested, so on return it points one past the first
        ' non-digit. For W = "12,34" and P = 1, the result is 12 and P is 4, just past the comma.
        While True
            K = Mid(W, P, 1)
            P = P + 1
            Select Case K
                Case "0" To "9"
                    A = A + K
                Case Else
                    Exit While
            End Select
        End While
        Return CType(Val(A), Integer)
    End Function

    ''' <summary>
    ''' Folder for the current GroupNo under StudPath; every per-group file below is located through
    ''' it.
    ''' </summary>
    Public Function FnStudPath() As String
        Return Path.Combine(StudPath, "Group" & FNSP(GroupNo))
    End Function

    ''' <summary>
    ''' These three names share the Stud stem for a student number and differ only by extension.
    ''' </summary>
    Public Function FNStudPro(ByVal A As Integer) As String
        Return "Stud" & FNSP(A) & ".Pro"
    End Function

    Public Function FNStudPNo(ByVal A As Integer) As String
        Return "Stud" & FNSP(A) & ".PNo"
    End Function

    Public Function FNStudResult(ByVal A As Integer) As String
        Return "Stud" & FNSP(A) & ".Rst"
    End Function

    ''' <summary>
    ''' Writes a header value followed by one group name per line. OkF is False after a failure.
    ''' </summary>
    Public Sub SaveGroup() '項目
        Dim FilePath As String
        Dim J As Integer
        FilePath = Path.Combine(BelvarenPath, "Group.dat")
        On Error GoTo Errs '保存エラー
1:      swOpen(FilePath, False)
2:      swWriteData("5.03")
        For J = 1 To NGroup
            swWriteLine(GName(J))
        Next J
        swClose()
        OkF = True
        Exit Sub
Errs:   ErrorSaveFile(FilePath)
        OkF = False
    End Sub

    ''' <summary>
    ''' On failure GroupLoadF stays False, so the next call tries again; names already read and
    ''' NGroup are kept until then.
    ''' </summary>
    Public Sub LoadGroup() '項目
        Dim FilePath As String
        Dim W As String

        FilePath = Path.Combine(BelvarenPath, "Group.dat")
        W = ""
        If GroupLoadF Then Exit Sub '一度だけ
        On Error GoTo Errs
        Array.Clear(GName, 0, GName.Length)
        NGroup = 0
        srOpen(FilePath)
        ' The header value is read into W and then ignored; every later line is a group name until
        ' the end of the stream.
        srReadData(W)
        Do Until srEndOfStream()
            NGroup = NGroup + 1
            srReadLine(GName(NGroup))
        Loop
        GroupLoadF = True
        srClose()
        Exit Sub
Errs:
        srClose()
    End Sub

    ''' <summary>
    ''' Each lesson takes two lines, its name and then its LPNo entry, and LoadLesson reads them
    ''' back as the same pairs.
    ''' </summary>
    Public Sub SaveLesson() '単元を保存する
        Dim FilePath As String
        Dim J As Integer

        FilePath = Path.Combine(BelvarenPath, "Supp.dat")
        On Error GoTo Errs
1:      swOpen(FilePath, False)
2:      swWriteData("5.03")
        For J = 1 To NLess
            swWriteLine(LName(J))
            swWriteLine(LPNo(J))
        Next J
        swClose()
        OkF = True
        Exit Sub

Errs:   ErrorSaveFile(FilePath)
        OkF = False
    End Sub

    Public Sub LoadLesson() '単元をロード
        Dim FilePath As String
        Dim W As String

        FilePath = Path.Combine(BelvarenPath, "Supp.dat")
        W = ""
        If LessLoadF Then Exit Sub
        On Error GoTo Errs
        Array.Clear(LName, 0, LName.Length)
        Array.Clear(LPNo, 0, LPNo.Length)
        NLess = 0
        srOpen(FilePath)
        srReadData(W)
        Do Until srEndOfStream()
            NLess = NLess + 1
            srReadLine(LName(NLess))
            srReadLine(LPNo(NLess))
        Loop
        LessLoadF = True
        srClose()
        Exit Sub
Errs:
        srClose()
    End Sub

    Public Sub SaveMess() 'メッセージを保存
        Dim FilePath As String
        Dim J As Integer

        FilePath = Path.Combine(BelvarenPath, "Message.dat")
        On Error GoTo Errs
1:      swOpen(FilePath, False)
2:      swWriteData("5.03")
        For J = 1 To NMess
            swWriteLine(Mess(J))
        Next J
        swClose()
        OkF = True
        Exit Sub

Errs:   ErrorSaveFile(FilePath)
        OkF = False
    End Sub

    ''' <summary>
    ''' One message per line after the header; NMess counts the lines read.
    ''' </summary>
    Public Sub LoadMess() 'メッセージをロード
        Dim FilePath As String
        Dim W As String

        FilePath = Path.Combine(BelvarenPath, "Message.dat")
        W = ""
        If MessLoadF Then Exit Sub
        On Error GoTo Errs
        Array.Clear(Mess, 0, Mess.Length)
        NMess = 0
        srOpen(FilePath)
        srReadData(W)
        Do Until srEndOfStream()
            NMess = NMess + 1
            Mess(NMess) = srReadLine()
        Loop
        MessLoadF = True
        srClose()
        Exit Sub
Errs:
        srClose()
    End Sub

    ''' <summary>
    ''' Creates the group folder if needed. The fields are written in exactly the order LoadCondData
    ''' reads them, so both routines must change together.
    ''' </summary>
    Public Sub SaveCondData()
        Dim FilePath As String
        FilePath = Path.Combine(FnStudPath(), "Cond.dat")
        If My.Computer.FileSystem.DirectoryExists(FnStudPath()) = False Then My.Computer.FileSystem.CreateDirectory(FnStudPath())
        On Error GoTo Err
1:      swOpen(FilePath, False)
2:      swWriteData("5.03")
        swWriteData(RS)
        swWriteData(NP)
        swWriteData(MAns)
        swWriteData(MHint)
        swWriteData(MExam)
        swWriteData(MSol)
        swWriteData(MPass)
        swWriteData(RepeatF)
        swWriteData(PrintF)
        swWriteData(LowF)
        swWriteData(HelloF)
        swWriteData(SoundF)
        swWriteData(StoppedF)
        swWriteLine(StartWord)
        swWriteLine(EndWord)
        swWriteLine(FirstWord)
        swWriteLine(LastWord)
        swClose()
        OkF = True
        Exit Sub
Err:
        swClose()
        ErrorSaveFile(FilePath)
        OkF = False
    End Sub

    Public Sub LoadCondData() 'クラス選択時常に
        Dim FilePath As String
        Dim W As String

        FilePath = Path.Combine(FnStudPath(), "Cond.dat")
        W = ""
        RS = 0
        NP = 3
        MAns = 999
        MHint = -1
        MExam = -1
        MSol = -1
        MPass = -1
        RepeatF = True
        PrintF = False
        LowF = False
        HelloF = True
        SoundF = True
        StoppedF = False
        StartWord = ""
        EndWord = ""
        FirstWord = "A,H"
        LastWord = "F,E"
        ' Labels 1 and 2 mark the open and the header read, so that Erl can tell which stage
        ' failed.
        On Error GoTo Err
1:      srOpen(FilePath)
2:      srReadData(W)
        srReadData(RS)
        srReadData(NP)
        srReadData(MAns)
        srReadData(MHint)
        srReadData(MExam)
        srReadData(MSol)
        srReadData(MPass)
        srReadData(RepeatF)
        srReadData(PrintF)
        srReadData(LowF)
        srReadData(HelloF)
        srReadData(SoundF)
        srReadData(StoppedF)
        srReadLine(StartWord)
        srReadLine(EndWord)
        srReadLine(FirstWord)
        srReadLine(LastWord)
        srClose()
        OkF = True
        Exit Sub
Err:
        ' Erl gives the most recent numbered label reached, so any failure after the open, not
        ' only the header read, falls into Case 2. A failed open (Case 1) counts as success with
        ' the defaults; a later failure keeps any values already read.
        Select Case Erl()
            Case 1
                srClose()
                OkF = True
            Case 2
                srClose()
                ErrorLoadFile(FilePath)
                OkF = False
        End Select
    End Sub

    ''' <summary>
    ''' Creates the group folder if needed and writes two lines per student, the management number
    ''' and then the name.
    ''' </summary>
    Public Sub SaveStudName() '生徒名簿の保存
        Dim FilePath As String
        Dim J As Integer
        FilePath = Path.Combine(FnStudPath(), "Stud.nam")
        If My.Computer.FileSystem.DirectoryExists(FnStudPath()) = False Then My.Computer.FileSystem.CreateDirectory(FnStudPath())
        On Error GoTo Errs '保存エラー
1:      swOpen(FilePath, False)
2:      swWriteData("5.03")
        For J = 1 To NStud
            With Student(J)
                swWriteLine(.Number)
                swWriteLine(.Name)
            End With
        Next J
        swClose()
        OkF = True
        Exit Sub
Errs:   ErrorSaveFile(FilePath)
        OkF = False
    End Sub

    Public Sub LoadStudName() '生徒名簿のロード
        Dim FilePath As String
        Dim W As String

        FilePath = Path.Combine(FnStudPath(), "Stud.nam")
        W = ""
        On Error GoTo Errs
        ' Clears every Student field, not just Number and Name, so the per-student data must be
        ' loaded with LoadStudPNo after this call.
        Array.Clear(Student, 0, Student.Length)
        NStud = 0
1:      srOpen(FilePath)
2:      srReadData(W)
        Do Until srEndOfStream()
            NStud = NStud + 1
            With Student(NStud)
                srReadLine(.Number)
                srReadLine(.Name)
            End With
        Loop
        srClose()
        OkF = True
        Exit Sub
Errs:
        srClose()
        ErrorLoadFile(FilePath)
        OkF = False
    End Sub

    ''' <summary>
    ''' The field order here must match LoadStudPNo. PNo and PassWord are written as whole lines;
    ''' the other fields go through swWriteData.
    ''' </summary>
    Public Sub SaveStudPNo(ByVal I As Integer) '生徒ごとの項目を保存
        Dim FilePath As String
        FilePath = Path.Combine(FnStudPath(), FNStudPNo(I))
        If My.Computer.FileSystem.DirectoryExists(FnStudPath()) = False Then My.Computer.FileSystem.CreateDirectory(FnStudPath())
        On Error GoTo Errs
1:      swOpen(FilePath, False)
2:      swWriteData("5.03")
        With Student(I)
            swWriteLine(.PNo)
            swWriteData(.ProF)
            swWriteData(.NHint)
            swWriteData(.NExam)
            swWriteData(.NSol)
            swWriteData(.NPass)
            swWriteData(.SheetNo)
            swWriteData(.Score)
            swWriteData(.Sound)
            swWriteData(.Start)
            swWriteData(.SaveTime)
            swWriteData(.State)
            swWriteLine(.PassWord)
        End With
        swClose()
        OkF = True
        Exit Sub
Errs:
        ErrorSaveFile(FilePath)
        OkF = False
    End Sub

    Public Sub LoadStudPNo(ByVal I As Integer) '生徒ごとの問題をロード
        Dim FilePath As String
        Dim W As String

        FilePath = Path.Combine(FnStudPath(), FNStudPNo(I))
        W = ""
        ' Only the string fields are reset before reading; the numeric fields keep whatever
        ' Student(I) already held if the file is missing or short.
        With Student(I)
            .PNo = ""
            .SaveTime = ""
            .State = ""
            .PassWord = ""
        End With
        On Error GoTo Errs
1:      srOpen(FilePath)
2:      srReadData(W)
        With Student(I)
            srReadLine(.PNo)
            srReadData(.ProF)
            srReadData(.NHint)
            srReadData(.NExam)
            srReadData(.NSol)
            srReadData(.NPass)
            srReadData(.SheetNo)
            srReadData(.Score)
            srReadData(.Sound)
            srReadData(.Start)
            srReadData(.SaveTime)
            srReadData(.State)
            srReadLine(.PassWord)
        End With
        srClose()
        OkF = True
        Exit Sub
Errs:
        srClose()
        ErrorLoadFile(FilePath)
        OkF = False
    End Sub

    ''' <summary>
    ''' Builds a text report from the student's result file, a stream of records, each starting with
    ''' a type code Y. The text for the quiz in progress is collected in Line(0..Col) and added to
    ''' Result when the quiz ends.
    ''' </summary>
    Public Function LoadResult(N As Integer) As String
        '結果の表示
        Dim A As String     '作業用の文字列
        Dim AllF As Boolean
        Dim B As String
        Dim Col As Integer
        Dim FilePath As String
        Dim I As Integer
        Dim K As Integer
        Dim Line(10) As String
        Dim Result As String
        Dim R As String
        ' This local RS hides the module's pass-rate RS; here it is only the number of entries in
        ' a type-1 record.
        Dim RS As Integer
        Dim V As Boolean
        Dim X As Integer
        Dim Y As Integer

        A = ""
        FilePath = Path.Combine(FnStudPath(), FNStudResult(N))
        Result = ""
        On Error GoTo Err
1:      srOpen(FilePath)
2:      While Not srEndOfStream()
            srReadData(Y)
            Select Case Y
                ' Type 0 starts a quiz: Line(0) gets the question text and an optional message,
                ' and Line(1..Col) each get an item line followed by its answer line. Col can be
                ' at most 10, the bound of Line.
                Case 0
                    Array.Clear(Line, 0, Line.Length)
                    srReadLine(R) '問題の表示
                    Line(0) = R + vbNewLine
                    srReadData(Col)
                    R = srReadLine() 'メッセージ
                    If Len(R) > 0 Then
                        Line(0) += R + vbNewLine
                    End If
                    For K = 1 To Col '答え
                        R = srReadLine()
                        Line(K) = R + vbNewLine
                        R = srReadLine()
                        Line(K) += "        Answer:" + R + vbNewLine
                    Next K
                    AllF = True '全体が印刷された
                ' Type 1 adds RS entries; each is appended to Line(I) as the right-aligned X, an
                ' [O] or [X] mark for V, and the clue text.
                Case 1
                    srReadData(RS)
                    For K = 1 To RS '解の表示
                        srReadData(I)
                        srReadData(X)
                        srReadData(V)
                        B = srReadLine() '手がかりの列
                        ' Right(..., 11) pads X to eleven characters; X = 25 becomes nine spaces
                        ' followed by 25.
                        A = Strings.Right("          " + Str(X), 11)
                        If V Then
                            A += "[O]:"
                        Else
                            A += "[X]:"
                        End If
                        Line(I) += A + B + vbNewLine
                    Next
                    AllF = True '全体が印刷された
                ' Type 2 ends the quiz: Line(0..Col) goes into Result with a blank line after it,
                ' and AllF is cleared so that block is not added a second time.
                Case 2 '小テストの終わり
                    For K = 0 To Col
                        Result += Line(K)
                    Next
                    Result += vbNewLine '一日分の終わり
                    AllF = False
            End Select
        End While
        ' A quiz with no type-2 record yet is still added at the end, unless BelvarenExeF is set.
        If Not BelvarenExeF And AllF Then
            For K = 0 To Col
                Result += Line(K) '最後の１日を印刷する
            Next
        End If
        srClose()
        LoadResult = Result
        OkF = True
        Exit Function

Err:
        srClose()
        ErrorLoadFile(FilePath)
        LoadResult = Result
        OkF = False
    End Function

    ''' <summary>
    ''' Writes three lines (a fixed marker, UserName and ProductNo); GetUserID reads them back in
    ''' the same order.
    ''' </summary>
    Public Sub SetUserID()
        Dim FilePath As String
        FilePath = Path.Combine(BelvarenPath, "DoriosE.ini")
        FileStreamA = New FileStream(FilePath, FileMode.Create, FileAccess.Write)
        PutLine("ドリオス")
        PutLine(UserName)
        PutLine(ProductNo)
        FileStreamA.Close()
    End Sub

    ''' <summary>
    ''' If the file cannot be read, W stays empty and the unregistered branch runs.
    ''' </summary>
    Public Sub GetUserID() 'ドリオス前者登録の5.0版以前の者
        Dim FilePath As String = Path.Combine(BelvarenPath, "DoriosE.ini")
        Dim W As String = ""
        Try
            FileStreamA = New FileStream(FilePath, FileMode.Open, FileAccess.Read)
            W = GetLine()
            UserName = GetLine() 'ユーザーID，ユーザー登録の有無
            ProductNo = GetLine()
            FileStreamA.Close()
        Catch
            If FileStreamA IsNot Nothing Then FileStreamA.Close()
        End Try
        If W = "ドリオス" Then
            RightUserF = True
            UsableA = True
            ' The 19th character of ProductNo decides SchoolF; "2" sets it.
            If Mid(ProductNo, 19, 1) = "2" Then
                SchoolF = True
            Else
                SchoolF = False
            End If
        Else
            ' Every flag is cleared and UserName gets a fixed placeholder before the message is
            ' shown.
            RightUserF = False
            UsableA = False
            SchoolF = False
            UserName = "体験版ユーザー"
            If UsableA Then
                MsgOkI("使用期限は " + LimitDate + " です。" & vbNewLine &
                       "それまでは無料で全機能を使用できます。" & vbNewLine &
                       "製品の登録をお待ちしております。")
            Else
                MsgOkI("本製品は体験版に付き、問題の指定はできません。" & vbNewLine &
                       "また、起動の度に問題は最初からとなります。" & vbNewLine &
                       "この後、製品版はドリオスIDの入力になりますが省略します。")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets UsableA to True only when the downloaded file has the expected marker and its limit is
    ''' not earlier than today; any failure leaves UsableA unchanged.
    ''' </summary>
    Private Sub TrialLD() '期限を確かめる
        Dim FilePath As String
        Dim W As String = ""
        FilePath = Path.Combine(BelvarenPath, "TrialLD.ini")
        Try
            ' The download runs with no UI, a one-second timeout, and overwriting of any existing
            ' file.
            My.Computer.Network.DownloadFile("http://www.vendor.example/VerUp/Dorios5/TrialLD.ini",
                                             FilePath, "", "", False, 1000, True)
            Try
                FileStreamA = New FileStream(FilePath, FileMode.Open, FileAccess.Read)
                W = GetLine()
                LimitDate = GetLine() 'ユーザーID，ユーザー登録の有無
                FileStreamA.Close()
                If W = "Dorios001" Then
                    Dim NowDateTime As Date = Now
                    ' The first ten characters of Now.ToString are compared with LimitDate as
                    ' text, so both must use one fixed-width, year-first layout for the order to
                    ' follow dates.
                    If Mid(NowDateTime.ToString, 1, 10) <= LimitDate Then
                        UsableA = True
                    End If
                End If
            Catch
                If FileStreamA IsNot Nothing Then FileStreamA.Close()
            End Try
            ' The downloaded copy is deleted once it has been read.
            My.Computer.FileSystem.DeleteFile(FilePath)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Writes a marker and a limit in the two-line layout that TrialLD reads.
    ''' </summary>
    Private Sub SaveTrialLD()
        Dim FilePath As String
        FilePath = Path.Combine(BelvarenPath, "TrialLD.ini")
        FileStreamA = New FileStream(FilePath, FileMode.Create, FileAccess.Write)
        PutLine("Dorios001")
        PutLine("2013/07/31")
        FileStreamA.Close()
    End Sub

    ''' <summary>
    ''' Removes the registration file so that GetUserID takes the unregistered path; a failed delete
    ''' is ignored.
    ''' </summary>
    Public Sub DeleteUserID()
        Dim FilePath As String
        FilePath = Path.Combine(BelvarenPath, "DoriosE.ini")
        Try
            My.Computer.FileSystem.DeleteFile(FilePath)
        Catch
        End Try
    End Sub
End Module
