''' <summary>
''' Holds the program's shared constants and state and the routines that work on them: form slots
''' indexed by PGroup to PMess, student item captions, per-student change flags and find/replace
''' settings. FormEditShow creates a slot's FormData on demand and brings it to the front. ReplaceDo
''' walks a cell range of the active child form's grid and either stops on the next match, keeping
''' its place through FoundF and its ByRef cursor, or replaces every match. SaveStud and LoadStud
''' use ChangedStud to decide which students are written back.
''' </summary>
Module BelvarenR
    Public Const AppName As String = "ドリオス（学習管理）"
    Public Const ProjectName As String = "VelviZo"
    Public Const ProductID As String = "0605-5470"
    Public Const ProjectNo As Integer = 6
    Public Const NFormData As Integer = 4

    Public Const PGroup As Integer = 1, PLess As Integer = 2, PStud As Integer = 3, PMess As Integer = 4
    ''' <summary>
    ''' Sized PMess, so the slot constants 1 to 4 index it directly.
    ''' </summary>
    Public FormDataA(PMess) As FormData

    Public Const DoMax As Integer = 10

    Public Const DispScaleW As Single = 0.7!, DispScaleH As Single = 0.5!

    ''' <summary>
    ''' Index 0 is blank so that captions line up with 1-based item numbers.
    ''' </summary>
    Public StudItem() As String = {"", "生徒番号", "生徒名", "問題", "出題", "ヒント", "例題", _
      "解答", "後回し", "枚数", "得点", "音", "学習", "保存日時", "状態", "パスワード"}
    ''' <summary>
    ''' One flag per student slot 1 to MStud; LoadStud clears them all and SaveStud clears each one
    ''' it saves.
    ''' </summary>
    Public ChangedStud(MStud) As Boolean

    ''' <summary>
    ''' ReplaceP 2 replaces the match found by the previous call before searching on, and 3 replaces
    ''' every match in the range; any other value only finds.
    ''' </summary>
    Public FWord As String, RWord As String, ReplaceP As Integer
    Public ReplaceF As Boolean, FoundF As Boolean

    Public DisplayProF As Boolean, SelectProNo As String

    Public Sub FormEditShow(ByRef P As Integer)
        ' A slot whose LoadF is False gets a fresh form that is told its slot number.
        If Not FormDataA(P).LoadF Then
            FormDataA(P) = New FormData
            FormDataA(P).FormNo = P
        End If
        FormShow(FormDataA(P))
    End Sub
    Public Sub FormShow(ByRef Form1 As FormData)
        With Form1
            If .WindowState = FormWindowState.Minimized Then
                .WindowState = FormWindowState.Normal
            End If
            .Show()
            .Activate()
        End With
    End Sub
    Public Sub FormShow(ByRef Form1 As FormSelectPro)
        With Form1
            If .WindowState = FormWindowState.Minimized Then
                .WindowState = FormWindowState.Normal
            End If
            .Show()
            .Activate()
        End With
    End Sub

    Public Sub ReplaceDo(ByRef I As Integer, ByRef I1 As Integer, ByRef I2 As Integer, _
            ByRef J As Integer, ByRef J1 As Integer, ByRef J2 As Integer)

        Dim FormData1 As FormData
        Dim A As String, B As String, C As String, D As String
        Dim DGV As DataGridView
        Dim N1 As Integer, N3 As Integer, ItemN As Integer
        Dim NRep As Integer

        FormData1 = FormMain.ActiveMdiChild
        DGV = FormData1.DataGridView1
        B = "" : C = "" : D = ""
        NRep = 0

        With DGV
            ' After a stop on a match, the search resumes at column J1 of the following row.
            If FoundF Then
                If ReplaceP = 2 Then
                    A = .Rows(I - 1).Cells(J - 1).Value
                    ReplaceA(A, B)
                    .Rows(I - 1).Cells(J - 1).Value = B
                    FormData1.SetDo(11, I, J, I, J, A, B)
                End If
                I = I + 1 : FoundF = False
            Else
                I = I1
            End If
            J = J1
            Do While I <= I2
                Do
                    A = .Rows(I - 1).Cells(J - 1).Value
                    If InStr(A, FWord) > 0 Then
                        If ReplaceP = 3 Then
                            A = .Rows(I - 1).Cells(J - 1).Value
                            ReplaceA(A, B)
                            .Rows(I - 1).Cells(J - 1).Value = B
                            ' C gathers one "row,col,col,old text" line per replacement and D the
                            ' matching new text, both handed to SetDo in a single call.
                            C += FnSet(I) + FnSet(J) + FnSet(J) + A + vbCr
                            D += B + vbCr
                            NRep += 1
                            FormData1.SetChangedStud(1, _
                                    I, J, I, J)
                        Else
                            ' The grid scrolls only when the match lies outside the 15 rows after
                            ' the first displayed one, and the match then sits five rows down; a
                            ' match on row 40 makes row 35 the first row shown.
                            N1 = .FirstDisplayedScrollingRowIndex + 1
                            ItemN = 15
                            N3 = N1 + ItemN - 1
                            If I < N1 Or I > N3 Then
                                N1 = I - 5
                                If N1 < 1 Then N1 = 1
                                .FirstDisplayedScrollingRowIndex = N1 - 1
                            End If
                            .ClearSelection()
                            .CurrentCell = .Rows(I - 1).Cells(J - 1)
                            .CurrentCell.Selected = True
                            FoundF = True
                            ' Leaving with FoundF True lets the next call carry on from this cell.
                            Exit Sub
                        End If
                    End If
                    J += 1
                    If J > J2 Then Exit Do
                Loop
                I += 1 : J = J1
                If I > I2 Then Exit Do
            Loop
        End With

        If ReplaceP = 3 Then
            If NRep > 0 Then
                FormData1.SetDo(12, NRep, 0, 0, 0, C, D)
                ' Mid drops the leading space that Str puts before a positive number.
                MsgOkI(Mid(Str(NRep), 2) + "個のデータを置換しました。")
            Else
                MsgOkI("検索データが見つかりませんでした。")
            End If
        Else
            MsgOkI("検索が終了しました。")
        End If
        My.Application.OpenForms("FormReplace").Close() '表示中の検索・置換
    End Sub
    Private Sub ReplaceA(ByRef A As String, ByRef B As String)
        Dim LFWord As Integer, LRWord As Integer, I As Integer

        ' Each search restarts after the inserted text, so an RWord that contains FWord is not
        ' replaced again: FWord "a" and RWord "aa" turn "ab" into "aab" and stop.
        B = A : LFWord = Len(FWord) : LRWord = Len(RWord) : I = 1
        While 1
            I = InStr(I, B, FWord)
            If I = 0 Then Exit While
            B = Left(B, I - 1) + RWord + Mid(B, I + LFWord)
            I += LRWord
        End While
    End Sub
    Private Function FnSet(ByRef A As Integer) As String
        ' Turns 12 into "12,".
        Return Mid(Str(A), 2) + ","
    End Function

    '   生徒情報操作

    Public Sub SaveStud(ByVal btnStyle As Integer)
        '            MsgBox Style 列挙型　複数選択（Integerにキャスト）
        Dim I As Integer, N As Integer, K As MsgBoxResult

        SaveStudName()
        N = 0
        For I = 1 To NStud
            ' Only changed students with a non-empty number are counted and saved.
            If ChangedStud(I) And Student(I).Number > "" Then N += 1
        Next I
        ' CancelF is set only by a Cancel answer; No leaves the change flags set.
        CancelF = False
        If N > 0 Then
            K = MsgBox("修正のあった" + Str(N) + " 人の生徒データを保存しますか？", _
                btnStyle)
            Select Case K
                Case MsgBoxResult.Yes
                    For I = 1 To NStud
                        If ChangedStud(I) And Student(I).Number > "" Then
                            SaveStudPNo(I)
                            ChangedStud(I) = False
                        End If
                    Next I
                Case MsgBoxResult.Cancel : CancelF = True
            End Select
        End If
    End Sub
    Public Sub LoadStud()
        Dim I As Integer

        LoadStudName()
        For I = 1 To MStud
            If Student(I).Number > "" Then LoadStudPNo(I)
        Next I
        Array.Clear(ChangedStud, 0, ChangedStud.Length)
    End Sub
End Module
