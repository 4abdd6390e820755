' Shows a grid of each student's learning status, one row per student and fifteen columns, and
' offers menus to set conditions, print, and open reports. On load the grid is built with column
' widths restored from saved settings, then SetData orders the StudP pointer array and writes the
' Student records into the rows in that order. Timer1 calls SetData again every ViewInterval
' seconds while LoadF is True. Closing saves the widths under the same keys that loading reads.
' MenuPrintDo prints one page of the selected rows from ActiveDGV each time it is called.
Option Strict Off
Option Explicit On

Friend Class FormView
    Inherits System.Windows.Forms.Form
    '学習状況リスト

    Public LoadF As Boolean     'フォームのロード状態

    Private JN As Integer         '項目数
    Private CaptionTop As String  'フォームのタイトル
    ''' <summary>
    ''' Entries 1 to NStud hold Student indexes in display order, so grid row I-1 shows
    ''' Student(StudP(I)); entry 0 is never used.
    ''' </summary>
    Private StudP(MStud) As Integer  '生徒リストポインター

    'フォームの表示
    Private Sub FormView_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' HW(0) is the row header width and HW(1) to HW(15) the column widths, all in characters;
        ' they are used only when no saved width exists.
        Dim HW(15) As Integer, title As String = "", T As String
        Dim I As Integer

        BelvarenSub.SetObject(DataGridView1.Font)      'フォント設定
        JN = 15                                                     '項目数
        HW(0) = 4 : HW(1) = 8 : HW(2) = 14 : HW(3) = 20
        HW(4) = 4 : HW(5) = 4 : HW(6) = 4 : HW(7) = 4 : HW(8) = 4 : HW(9) = 4
        HW(10) = 4 : HW(11) = 2 : HW(12) = 4 : HW(13) = 8 : HW(14) = 4 : HW(15) = 4

        CaptionTop = "学習状況"                                   'フォームのタイトルの設定
        title = "生徒番号,生徒名,問題,出題,ヒント,例題,解答,後回し,枚数,得点,音,学習,保存日時,状態,パスワード" '項目

        Text = CaptionTop & "　" & GName(GroupNo)

        'グリッドの設定
        VBAll.SetDGVStyle(DataGridView1)
        With DataGridView1
            Using G As Graphics = Me.CreateGraphics
                ' Subtracting the width of "A" from that of "AA" cancels the padding that
                ' MeasureString adds, leaving one character's advance in pixels.
                CharWidth = CInt(G.MeasureString("AA", DataGridView1.Font).Width - G.MeasureString("A", DataGridView1.Font).Width) 'フォントの設定
            End Using
            '行数の設定
            .RowCount = NStud
            '列数の設定
            .ColumnCount = JN
            '一番上左端のセルの設定
            .TopLeftHeaderCell.Value = "NO"
            'セルの幅を設定する
            .RowHeadersWidth = VBAll.GetKeyInt(Name, "ColWidth0", (HW(0) + 5) * CharWidth + 2)
            For I = 1 To JN
                T = VBAll.ReadStr(title) '1項目
                .Columns(I - 1).HeaderCell.Value = T
                .Columns(I - 1).SortMode = DataGridViewColumnSortMode.NotSortable
                ' Str(5) gives " 5" with a leading sign space, and Mid from position 2 drops it,
                ' so the key is "ColWidth5", the same key FormClosing writes.
                .Columns(I - 1).Width = VBAll.GetKeyInt(Name, "ColWidth" & Mid(Str(I), 2), VBAll.GetCellWidth(T, HW(I) + 1))
            Next
            '各行の左端の文字を指定する
            For I = 1 To NStud
                .Rows(I - 1).HeaderCell.Value = I.ToString
            Next
        End With

        Width = GetFormWidth(DataGridView1)        'フォームの幅の設定

        ' LoadF is set only after everything here, so the width changes above and any early timer
        ' ticks are ignored by their handlers.
        LoadForm(Me, Nothing)
        SetData()
        ' ViewInterval is in seconds, and the timer interval is in milliseconds.
        Timer1.Interval = ViewInterval * 1000

        LoadF = True
    End Sub

    Private Sub FormView_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Dim KeyCode As Integer = eventArgs.KeyCode

        If KeyCode = System.Windows.Forms.Keys.F1 Then
            System.Windows.Forms.Help.ShowHelp(Me, VBAll.HelpFile, System.Windows.Forms.HelpNavigator.Topic, "分析.htm#学習状況の表示")
        End If
    End Sub

    Private Sub FormView_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Dim I As Integer

        'フォームの保存
        VBAll.SaveForm(Me, Nothing)                                          '

        ' These keys mirror the ones read in FormView_Load, so the user's widths survive a
        ' restart.
        VBAll.SetKeyInt(Name, "ColWidth0", DataGridView1.RowHeadersWidth)  '列幅
        For I = 1 To JN                                             '列数
            VBAll.SetKeyInt(Name, "ColWidth" & Mid(Str(I), 2), DataGridView1.Columns(I - 1).Width) '列幅
        Next
    End Sub

    Private Sub FormView_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Clearing the flag stops timer refreshes and width spreading once the window has closed.
        LoadF = False
    End Sub
    Private Sub DataGridView1_MouseDown(ByVal sender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseDown
        Dim X As Integer = eventArgs.X, Y As Integer = eventArgs.Y

        '行の選択状態の初期化
        If X < DataGridView1.RowHeadersWidth Then
            DataGridView1.SelectionMode = DataGridViewSelectionMode.RowHeaderSelect
        ElseIf Y < DataGridView1.ColumnHeadersHeight Then
            DataGridView1.SelectionMode = DataGridViewSelectionMode.ColumnHeaderSelect
            If DataGridView1.GetCellCount(DataGridViewElementStates.Selected) = 0 Then
                ' The mode switch can leave nothing selected; reselecting the current cell keeps a
                ' selection for the width spreading and the menu.
                DataGridView1.CurrentCell.Selected = True
            End If
        End If

        Select Case (eventArgs.Button)
            Case System.Windows.Forms.MouseButtons.Right
                ' SetCellPos moves the current cell to the clicked point; if OkF is then False, no
                ' menu appears.
                VBAll.SetCellPos(DataGridView1, X, Y)
                If OkF = False Then Exit Sub
                ' Mono clears the selection after this handler, so the menu is shown afterwards
                ' with the selection put back.
                Dim Sel(DataGridView1.SelectedCells.Count - 1) As DataGridViewCell
                DataGridView1.SelectedCells.CopyTo(Sel, 0)
                BeginInvoke(Sub()
                                Activate()
                                DataGridView1.Select()
                                For Each C As DataGridViewCell In Sel : C.Selected = True : Next
                                ' X and Y are grid coordinates captured from the click, so the
                                ' menu opens where the user pressed.
                                ContextMenuStrip1.Show(DataGridView1, New Point(X, Y))
                            End Sub)
        End Select
    End Sub

    '列幅を全ての列に拡張する
    Private Sub DataGridView1_ColumnWidthChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles DataGridView1.ColumnWidthChanged
        Dim Width As Integer = e.Column.Width, I, Col, SCo, ECo As Integer

        ' Col is 1-based, matching the column range returned by GetSelectColumns.
        Col = e.Column.Index + 1
        If LoadF = False Then Exit Sub
        If DataGridView1.Columns(Col - 1).Selected = False Then Exit Sub
        VBAll.GetSelectColumns(DataGridView1, SCo, ECo)
        If Col < SCo Or ECo < Col Then Exit Sub
        ' The handler is detached while the other columns are set, otherwise each assignment would
        ' re-enter it. For example, with columns 3 to 5 selected and column 4 dragged to 80
        ' pixels, columns 3, 4 and 5 all become 80.
        RemoveHandler DataGridView1.ColumnWidthChanged, AddressOf Me.DataGridView1_ColumnWidthChanged

        For I = SCo To ECo
            DataGridView1.Columns(I - 1).Width = Width
        Next

        AddHandler DataGridView1.ColumnWidthChanged, AddressOf Me.DataGridView1_ColumnWidthChanged
    End Sub

    '学習状況の設定
    Private Sub pumSetCond_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles pumSetCond.Click
        Dim frmFormViewCond As New FormViewCond
        frmFormViewCond.ShowDialog()
        ' Data and interval are reapplied after the dialog closes, so settings it changed take
        ' effect at once.
        SetData()
        Timer1.Interval = ViewInterval * 1000
    End Sub

    '学習状況の印刷
    Private Sub pumPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles pumPrint.Click
        MenuNo = 3
        ' MenuPrintDo prints from ActiveDGV, so it must point at this grid before the paper dialog
        ' opens.
        ActiveDGV = DataGridView1
        Dim frm As New FormSetPaper
        frm.HelpNo = 0
        frm.ShowDialog()
    End Sub

    '学習履歴の表示
    Private Sub pumDisplayHistory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pumDisplayHistory.Click
        ' RowIndex is 0-based and StudP is 1-based; PP receives the Student index shown in that
        ' row, not the row number.
        PP = StudP(DataGridView1.CurrentCell.RowIndex + 1)
        Dim frm As New FormReport
        frm.MenuNo = 3
        frm.ShowDialog()
    End Sub

    'レポートの表示
    Private Sub pumDisplayReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pumDisplayReport.Click
        Dim frm As New FormReport

        frm.MenuNo = 1
        frm.ShowDialog()
    End Sub

    'タイマーが切れた時
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The designer's timer ticks from the start and goes on after ShowDialog's window is closed,
        ' so only a loaded window that is open refreshes.
        If LoadF Then SetData()
    End Sub

    '一覧の設定
    Private Sub SetData()
        Dim Str1 As String = "", Str2 As String = "", Val1, Val2, I, J, K, Sort As Integer, ValF As Boolean

        '生徒リストポインターの作成
        For I = 1 To NStud
            ' The pointers are reset to identity on each refresh, so sorting always starts from
            ' the stored student order.
            StudP(I) = I                   'ポインター
            If Student(I).Number > "" Then LoadStudPNo(I) '生徒情報の入力
        Next

        '生徒リストポインターの整列
        For I = 1 To NStud - 1
            ' Selection sort: K tracks the best candidate for position I. Sort items are compared
            ' in priority order 1 to NSort, and the first item on which the two students differ
            ' decides. Students equal on all items keep their earlier order, and with NSort at 0
            ' nothing moves.
            K = I
            For J = I + 1 To NStud
                For Sort = 1 To NSort
                    GetStudData(StudP(K), SortItem(Sort), Str1, Val1, ValF)
                    GetStudData(StudP(J), SortItem(Sort), Str2, Val2, ValF)
                    If ValF = False Then  '文字
                        If SortDownF(Sort) = False Then
                            If Str1 < Str2 Then
                                Exit For
                            ElseIf Str1 > Str2 Then
                                K = J : Exit For
                            End If
                        Else
                            If Str1 > Str2 Then
                                Exit For
                            ElseIf Str1 < Str2 Then
                                K = J : Exit For
                            End If
                        End If
                    Else
                        If SortDownF(Sort) = False Then
                            If Val1 < Val2 Then
                                Exit For
                            ElseIf Val1 > Val2 Then
                                K = J : Exit For
                            End If
                        Else
                            ' Descending example: if K's score is 50 and J's is 70, Val1 < Val2,
                            ' so J becomes the candidate and the higher score moves up.
                            If Val1 > Val2 Then
                                Exit For
                            ElseIf Val1 < Val2 Then
                                K = J : Exit For

                            End If
                        End If
                    End If
                Next
            Next
            Swap(StudP(I), StudP(K))
        Next

        '一覧に書き込む
        With DataGridView1
            ' Cells 0 to 14 follow the heading order in title and the item numbers 1 to 15 used by
            ' GetStudData.
            For I = 1 To NStud
                J = I - 1 : K = StudP(I)
                .Rows(J).Cells(0).Value = Student(K).Number
                .Rows(J).Cells(1).Value = Student(K).Name
                .Rows(J).Cells(2).Value = Student(K).PNo
                .Rows(J).Cells(3).Value = Student(K).ProF
                .Rows(J).Cells(4).Value = Student(K).NHint
                .Rows(J).Cells(5).Value = Student(K).NExam
                .Rows(J).Cells(6).Value = Student(K).NSol
                .Rows(J).Cells(7).Value = Student(K).NPass
                .Rows(J).Cells(8).Value = Student(K).SheetNo
                .Rows(J).Cells(9).Value = Student(K).Score
                .Rows(J).Cells(10).Value = Student(K).Sound
                .Rows(J).Cells(11).Value = Student(K).Start
                .Rows(J).Cells(12).Value = Student(K).SaveTime
                .Rows(J).Cells(13).Value = Student(K).State
                .Rows(J).Cells(14).Value = Student(K).PassWord
            Next
        End With
    End Sub

    'データの取得
    Private Sub GetStudData(ByVal I As Integer, ByVal J As Integer, ByRef W As String, ByRef V As Integer, ByRef ValF As Boolean)

        ' Items 4 to 12 are numeric and set only V; the others set only W. The unused output keeps
        ' the caller's previous value. An item outside 1 to 15 sets neither output and leaves ValF
        ' False.
        ValF = False
        Select Case J
            Case 1
                W = Student(I).Number
            Case 2
                W = Student(I).Name
            Case 3
                W = Student(I).PNo
            Case 4
                V = Student(I).ProF
                ValF = True
            Case 5
                V = Student(I).NHint
                ValF = True
            Case 6
                V = Student(I).NExam
                ValF = True
            Case 7
                V = Student(I).NSol
                ValF = True
            Case 8
                V = Student(I).NPass
                ValF = True
            Case 9
                V = Student(I).SheetNo
                ValF = True
            Case 10
                V = Student(I).Score
                ValF = True
            Case 11
                V = Student(I).Sound
                ValF = True
            Case 12
                V = Student(I).Start
                ValF = True
            Case 13
                W = Student(I).SaveTime
            Case 14
                W = Student(I).State
            Case 15
                W = Student(I).PassWord
        End Select
    End Sub

    Public Sub MenuPrintDo()
        ' X holds the start position of each printed column in characters; X(0) stays 0 for the
        ' row header.
        Dim SR, ER As Integer, XW As Single, X(15) As Integer, J, I, SJ, EJ, NC, PN, PI As Integer, PSTR As String   '印刷で使用する変数

        '印刷
        PSTR = "■" & Text                                           'タイトル
        VBAll.GetSelectRows(ActiveDGV, SR, ER)

        With ActiveDGV
            Using G As Graphics = Me.CreateGraphics
                XW = G.MeasureString("AA", ActiveDGV.Font).Width - G.MeasureString("A", ActiveDGV.Font).Width  '1文字の平均幅 					
            End Using
            NC = .Columns.Count            '列数

            'セル幅の設定
            X(1) = CInt(X(0) + .RowHeadersWidth / XW + 2)
            For J = 1 To NC - 1
                X(J + 1) = CInt(X(J) + .Columns(J - 1).Width / XW + 2)
            Next
            '印刷
            PN = PrintRowN - 2
            SJ = SR + (PageNo - 1) * PN
            EJ = SJ + PN - 1
            If EJ > ER Then EJ = ER

            J = 0
            PrintOut(0, J, PSTR) : J = J + 1
            PrintOut(X(0), J, .TopLeftHeaderCell.Value)
            For I = 1 To NC
                PrintOut(X(I), J, .Columns(I - 1).HeaderCell.Value)
            Next
            J = J + 1

            ' PI is a 1-based row number, hence Rows(PI - 1).
            For PI = SJ To EJ
                PrintOut(X(0), J, .Rows(PI - 1).HeaderCell.Value)
                For I = 1 To NC
                    PrintOut(X(I), J, .Rows(PI - 1).Cells(I - 1).Value)
                Next
                J = J + 1
            Next


        End With
        ' More pages are requested only while rows past EJ remain in the selection; in the example
        ' above, page 2 ends at row 20 and sets True.
        If EJ < ER Then
            PrinterObject.HasMorePages = True
        Else
            PrinterObject.HasMorePages = False
        End If
    End Sub


End Class
