''' <summary>
''' Shows one of four record sets, chosen by FormNo (PGroup, PLess, PMess or PStud) before the form
''' loads, as an editable grid inside FormMain. Load fills the grid from the shared arrays through
''' SetData. Typing or double-clicking opens the floating box Text1 over a cell, and GetText writes
''' the box back into the cell. Every grid change is pushed onto a circular undo buffer by SetDo and
''' replayed by UnDo and ReDo. GetData copies the grid back into the arrays and sets WriteF, which
''' makes FormClosing save them. MenuPrintData and MenuPrintSupp each render one page per call,
''' driven by PageNo and HasMorePages.
''' </summary>
Friend Class FormData
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' FormNo picks the record set. MMax and JN are the grid's row and column counts set in Load,
    ''' and every 1-based row and column loop below is bounded by them. NE is the record count
    ''' written by SetData and GetData.
    ''' </summary>
    Public NE, FormNo, MMax, JN As Integer
    ''' <summary>
    ''' ChangeF means the grid differs from the arrays. WriteF means the arrays were updated from
    ''' the grid and still need saving. LoadF is True only between the end of Load and FormClosed.
    ''' </summary>
    Public ChangeF, LoadF, WriteF As Boolean
    ''' <summary>
    ''' DoMenu is a ring of DoMax+1 slots, and DoIndex points at the last recorded edit. A positive
    ''' entry is an operation code that can be undone, a negative one has been undone and can be
    ''' redone, and 0 marks the end of the redo chain.
    ''' </summary>
    Public DoIndex As Integer
    Public DoMenu(DoMax) As Integer
    ''' <summary>
    ''' Start and end row (I) and column (J) of each recorded edit, all 1-based, in the same slot as
    ''' DoMenu.
    ''' </summary>
    Dim DoIS(DoMax), DoIE(DoMax), DoJS(DoMax), DoJE(DoMax) As Integer
    ''' <summary>
    ''' DoA holds the cell text before the edit and DoB the text after it, in the block format that
    ''' GetBlockData produces.
    ''' </summary>
    Dim DoA(DoMax), DoB(DoMax) As String
    ''' <summary>
    ''' Scroll position at the time of each edit, so GetDo can bring the edited area back into view.
    ''' </summary>
    Dim DoTopRow(DoMax), DoLeftCol(DoMax) As Integer
    ''' <summary>
    ''' 1-based row (IP) and column (JP) of the cell under Text1; GetText writes the box back there
    ''' even if the current cell has moved since.
    ''' </summary>
    Dim JP, IP As Integer
    ''' <summary>
    ''' Used both as the window caption and as the help topic name.
    ''' </summary>
    Dim CaptionTop As String

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' FormMain here is the default form instance, so every data window opens inside that
        ' single MDI parent.
        MdiParent = FormMain
        FormMain.Show()
    End Sub

#Region "Form関連"

    Private Sub FormData_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Str puts a leading space before non-negative numbers, and Mid(...,2) removes it; for
        ' example FormNo 3 gives the key "FormDataA3". The same key is rebuilt in FormClosing, so
        ' saved layouts stay per record set.
        Dim Name1 As String = "FormDataA" & Mid(Str(FormNo), 2)
        Dim ColWidth(15) As Integer, WorkC As String = "", Workc2 As String
        SetObject(DataGridView1.Font)
        SetObject(Text1.Font)
        ' Each case loads its arrays, fixes the grid size and gives default column widths in
        ' characters, with index 0 for the row header. WorkC is the comma-separated list of column
        ' headers, with one entry per column up to JN.
        Select Case FormNo
            Case PGroup
                LoadGroup()

                MMax = MGroup : JN = 1

                ColWidth(0) = 4
                ColWidth(1) = 14

                CaptionTop = "グループ"
                WorkC = "グループ名"
            Case PLess
                LoadLesson()
                MMax = MLess : JN = 2
                ColWidth(0) = 4
                ColWidth(1) = 14
                ColWidth(2) = 60

                CaptionTop = "講座"
                WorkC = "講座名,問題"

            Case PMess
                LoadMess()
                MMax = MMess : JN = 1
                ColWidth(0) = 4
                ColWidth(1) = 100

                CaptionTop = "メッセージ"
                WorkC = "メッセージ"

            Case PStud
                LoadStud()
                MMax = MStud : JN = 15
                ColWidth(0) = 4
                ColWidth(1) = 8
                ColWidth(2) = 14
                ColWidth(3) = 20
                ColWidth(4) = 4
                ColWidth(5) = 4
                ColWidth(6) = 4
                ColWidth(7) = 4
                ColWidth(8) = 4
                ColWidth(9) = 4
                ColWidth(10) = 4
                ColWidth(11) = 2
                ColWidth(12) = 4
                ColWidth(13) = 8
                ColWidth(14) = 4
                ColWidth(15) = 4


                CaptionTop = "生徒データ"
                WorkC = "生徒番号,生徒名,問題,出題,ヒント,例題,解答,後回し,枚数,得点,音,学習,保存日時,状態,パスワード"

        End Select
        Text = CaptionTop
        SetDGVStyle(DataGridView1)

        With DataGridView1
            Using G As Graphics = CreateGraphics()
                ' The width of one character is the difference between two measurements, which
                ' cancels the fixed padding MeasureString adds to any string; for example 20 for
                ' "AA" and 12 for "A" gives 8.
                CharWidth = CInt(G.MeasureString("AA", .Font).Width - G.MeasureString("A", .Font).Width)
            End Using
            .RowCount = MMax
            .ColumnCount = JN
            .TopLeftHeaderCell.Value = "NO"
            ' The default header width is (ColWidth(0)+5) character widths plus 2 pixels; with 4
            ' and a character width of 8 that is 74. The "ColWidth0" key is the one FormClosing
            ' writes with SetKeyInt.
            .RowHeadersWidth = GetKeyInt(Name1, "ColWidth0", (ColWidth(0) + 5) * CharWidth + 2)
            For J As Integer = 1 To JN
                ' ReadStr is called once per column on the header list, and each result becomes
                ' the header text and the basis for that column's default width.
                Workc2 = ReadStr(WorkC)
                .Columns(J - 1).HeaderCell.Value = Workc2
                .Columns(J - 1).SortMode = DataGridViewColumnSortMode.NotSortable
                .Columns(J - 1).Width = GetKeyInt(Name1, "ColWidth" + Mid(Str(J), 2), GetCellWidth(Workc2, ColWidth(J) + 1))
            Next J
        End With
        ' The form width follows the grid's total column width, and LoadForm then applies any
        ' layout stored under the same key that SaveForm writes on closing.
        Width = GetFormWidth(DataGridView1)
        LoadForm(Me, Name1)
        SetData()
        ' Set last, so that ColumnWidthChanged ignores the width changes made during Load and
        ' FormClosing knows the form was really shown.
        LoadF = True
    End Sub

    Private Sub FormData_Deactivate(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Deactivate
        ' Commits any open edit box and copies the grid into the arrays, so that other windows
        ' working on the same arrays see the current values.
        GetText()
        GetData()
    End Sub

#End Region
#Region "ユーザー操作による処理"

    Private Sub FormData_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        With eventArgs
            ' The help topic file is named after the caption, so each record set opens its own
            ' page.
            If .KeyCode = Keys.F1 Then Help.ShowHelp(Me, HelpFile, HelpNavigator.Topic, CaptionTop & ".htm")
        End With
    End Sub

    Private Sub FormData_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If Not LoadF Then Exit Sub 'Mono は一度も表示されなかった子フォームにも FormClosing を送る
        With eventArgs
            Dim Name1 As String = "FormDataA" & Mid(Str(FormNo), 2)
            ' The pending edit must be committed before GetData, or the text still in Text1 would
            ' not reach the arrays and would not be saved.
            GetText()
            GetData()
            If WriteF Then
                Select Case FormNo
                    Case PGroup
                        SaveGroup()
                    Case PLess
                        SaveLesson()
                    Case PMess
                        SaveMess()
                    Case PStud
                        ' If CancelF is set after saving students, closing is stopped and ChangeF
                        ' is raised again, so the next GetData copies the grid once more.
                        SaveStud(3)
                        If CancelF Then ChangeF = True : .Cancel = True : Exit Sub
                End Select
                ' WriteF stays True when OkF is False, so the save is tried again the next time
                ' the form closes.
                If OkF Then WriteF = False
            End If
            ' Layout and column widths are stored under the same key that Load reads, one entry
            ' per column plus "ColWidth0" for the row header.
            SaveForm(Me, Name1)
            SetKeyInt(Name1, "ColWidth0", DataGridView1.RowHeadersWidth)
            For J As Integer = 1 To JN
                SetKeyInt(Name1, "ColWidth" + Mid(Str(J), 2), DataGridView1.Columns(J - 1).Width)
            Next
            If FormNo = PStud Then
                ' Closing the student window re-enables and activates FormDataA(PGroup).
                FormDataA(PGroup).Enabled = True : FormDataA(PGroup).Activate()
            End If
        End With
    End Sub

    Private Sub FormData_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Lets a later close or load treat the form as not shown until Load runs again.
        LoadF = False
    End Sub

    Private Sub DataGridView1_Enter(sender As Object, e As EventArgs) Handles DataGridView1.Enter

        ' Together with Leave below, the selection is highlighted only while the grid has focus.
        DataGridView1.CurrentCell.Selected = True

    End Sub

    Private Sub DataGridView1_Leave(sender As Object, e As EventArgs) Handles DataGridView1.Leave

        DataGridView1.ClearSelection()

    End Sub

    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        With e
            ' Double-clicks on the row or column headers give index -1 and do not open the edit
            ' box.
            If (.ColumnIndex >= 0) And (.RowIndex >= 0) Then
                Dim A As String

                A = CStr(DataGridView1.CurrentCell.Value)

                ' The edit box opens with the cell's current text, all selected, so typing
                ' replaces it.
                SetText(A)

            End If
        End With

    End Sub

    Private Sub DataGridView1_Click(sender As Object, e As EventArgs) Handles DataGridView1.Click

        ' Any click commits the open edit box before the selection moves.
        GetText()

    End Sub

    Private Sub DataGridView1_MouseDown(sender As Object, eventArgs As MouseEventArgs) Handles DataGridView1.MouseDown
        With eventArgs
            Dim X As Integer, Y As Integer
            X = .X : Y = .Y

            ' Clicks in the row header area switch to row selection, and clicks in the column
            ' header strip switch to column selection. The selection mode therefore follows where
            ' the user last clicked a header.
            If X < DataGridView1.RowHeadersWidth Then
                If DataGridView1.SelectionMode = DataGridViewSelectionMode.ColumnHeaderSelect Then DataGridView1.ClearSelection() 'Mono は切り替え後も列の選択を残す
                DataGridView1.SelectionMode = DataGridViewSelectionMode.RowHeaderSelect
            Else
                If Y < DataGridView1.ColumnHeadersHeight Then
                    DataGridView1.SelectionMode = DataGridViewSelectionMode.ColumnHeaderSelect
                    ' Makes sure at least the current cell stays selected after switching to
                    ' column mode.
                    If DataGridView1.GetCellCount(DataGridViewElementStates.Selected) = 0 Then DataGridView1.CurrentCell.Selected = True
                End If
            End If

            Select Case .Button
                Case MouseButtons.Left
                    GetText()
                    ' A Ctrl+left click starts from an empty selection.
                    If Control.ModifierKeys = Keys.Control Then DataGridView1.ClearSelection()
                Case MouseButtons.Right
                    GetText()
                    ' A right click first moves the current cell to the clicked point; if
                    ' SetCellPos reports failure through OkF, no menu is shown.
                    SetCellPos(DataGridView1, X, Y)
                    If OkF = False Then Exit Sub
                    ' Mono clears the selection in Activate (Leave) and again after this handler,
                    ' so the menu is shown afterwards with the selection put back.
                    Dim Sel(DataGridView1.SelectedCells.Count - 1) As DataGridViewCell
                    ' Takes a copy of the selected cells, because the selection itself is cleared
                    ' before the deferred code runs.
                    DataGridView1.SelectedCells.CopyTo(Sel, 0)
                    BeginInvoke(Sub()
                                    Activate()
                                    DataGridView1.Select()
                                    For Each C As DataGridViewCell In Sel : C.Selected = True : Next
                                    ' The edit menu entries are prepared for this form, and the
                                    ' menu opens at the click point.
                                    FormMain.SetPopUpMenuEdit()
                                    FormMain.ContextMenuStrip1.Show(DataGridView1, New Point(X, Y))
                                End Sub)
            End Select

        End With
    End Sub

    Private Sub DataGridView1_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridView1.KeyDown

        Select Case e.KeyCode
            Case Keys.Enter
                ' Enter opens the edit box on the current cell; suppressing the key keeps the grid
                ' from moving to the next row.
                SetText(CStr(DataGridView1.CurrentCell.Value))
                e.SuppressKeyPress = True
            Case Keys.Escape
                ' Escape closes the window, which runs FormClosing and so commits and saves the
                ' data.
                Close()
        End Select

    End Sub
    Private Sub DataGridView1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles DataGridView1.KeyPress

        Dim A As Integer
        A = Asc(e.KeyChar)

        ' Only printable characters (code above 31) start an edit; control keys such as Backspace
        ' or Tab are left to the grid.
        If A > 31 Then
            SetText(CStr(Chr(A)))
            ' SetText selects the whole text, so putting the caret at position 1 removes the
            ' selection and places the caret after the typed character. Typing "k" leaves "k" with
            ' the caret after it, ready for the next keystroke.
            Text1.SelectionStart = 1
        End If

    End Sub

    Private Sub DataGridView1_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DataGridView1.Scroll
        ' The edit box sits at fixed coordinates over the cell's display rectangle, so it is
        ' committed and hidden before scrolling leaves it over the wrong cell.
        GetText()
        DataGridView1.Focus()
    End Sub


    Private Sub DataGridView1_ColumnWidthChanged(sender As Object, e As DataGridViewColumnEventArgs) Handles DataGridView1.ColumnWidthChanged
        ' Col is 1-based, as are C1 and C2 from GetSelectColumns.
        Dim Width As Integer = e.Column.Width,
            C1 As Integer, C2 As Integer, Col As Integer = e.Column.Index + 1
        If LoadF Then
            If DataGridView1.Columns(Col - 1).Selected Then
                GetSelectColumns(DataGridView1, C1, C2)
                ' When the resized column belongs to the selected column range, every column in
                ' that range takes the same width; with columns 3 to 5 selected, dragging column 4
                ' to 120 sets 3 and 5 to 120 too.
                If (Col >= C1) And (Col <= C2) Then
                    ' The handler is detached while it sets the widths, since each assignment
                    ' raises this event again and would repeat the loop.
                    RemoveHandler DataGridView1.ColumnWidthChanged, AddressOf DataGridView1_ColumnWidthChanged
                    For K As Integer = C1 To C2
                        DataGridView1.Columns(K - 1).Width = Width
                    Next K
                    AddHandler DataGridView1.ColumnWidthChanged, AddressOf DataGridView1_ColumnWidthChanged
                End If
            End If
        End If
    End Sub

    Private Sub Text1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Text1.KeyDown
        With eventArgs
            Select Case .KeyCode
                Case Keys.Enter
                    ' Enter commits the box; suppressing the key stops the TextBox from beeping or
                    ' inserting a line break.
                    GetText()
                    .SuppressKeyPress = True
                Case Keys.Escape
                    Text1.Visible = False
                    DataGridView1.Focus()
                    ' Escape discards the typed text: clearing TextF makes a later GetText do
                    ' nothing, so the cell keeps its old value.
                    TextF = False
                    .SuppressKeyPress = True
            End Select
        End With
    End Sub

    Private Sub SetText(ByVal A As String)
        ' The cell position is stored 1-based, because GetText writes back to this cell rather
        ' than to whatever cell is current then.
        IP = DataGridView1.CurrentCell.RowIndex + 1 : JP = DataGridView1.CurrentCell.ColumnIndex + 1
        With DataGridView1.GetCellDisplayRectangle(JP - 1, IP - 1, False)
            ' The cell rectangle is relative to the grid, so the grid's own offset is added to
            ' place the box exactly over the cell.
            Text1.SetBounds(DataGridView1.Left + .Left, DataGridView1.Top + .Top, .Width, .Height)
        End With
        With Text1
            .Text = A : .SelectionStart = 0 : .SelectionLength = Len(A) : .Visible = True : .Focus()
        End With
        ' TextF is the flag that GetText, the Escape handler and the other handlers check to see
        ' whether an edit is open.
        TextF = True
    End Sub

    Public Sub GetText()
        If Not TextF Then Exit Sub
        Dim B As String = Text1.Text,
            A As String = CStr(DataGridView1.Rows(IP - 1).Cells(JP - 1).Value)

        ' An undo entry of type 1 (one cell, old and new text) is recorded only when the text
        ' really changed, so opening and closing the box without edits leaves no history.
        If A <> B Then
            DataGridView1.Rows(IP - 1).Cells(JP - 1).Value = B
            SetDo(1, IP, JP, IP, JP, A, B)
        End If
        Text1.Visible = False
        TextF = False
    End Sub

    '水平/垂直/下挿入/右挿入/上につめる/左につめる/
    Public Sub EditDo(Index As Integer)
        Dim A As String, B As String,
            X1 As Integer, Y1 As Integer, X2 As Integer, Y2 As Integer,
            N1 As Integer, J As Integer, Rn As Integer, Cn As Integer
        GetSelectCells(DataGridView1, X1, Y1, X2, Y2)
        Rn = X2 - X1 + 1 : Cn = Y2 - Y1 + 1

        Select Case Index
            ' Copies the block to the clipboard and then blanks it, recorded as undo code 2.
            Case 4
                ClipT = GetBlockData(DataGridView1, X1, Y1, X2, Y2)
                SetClipData()
                FillData(DataGridView1, X1, Y1, X2, Y2, "")
                SetDo(2, X1, Y1, X2, Y2, ClipT, "")
            ' Copy only, so no undo entry is recorded.
            Case 5
                ClipT = GetBlockData(DataGridView1, X1, Y1, X2, Y2)
                SetClipData()
            Case 6
                GetClipData()
                ' With a single cell selected, the paste area grows to the clipboard's size and is
                ' cut off at the grid edge. For example, a 3-row clip pasted at row 79 of 80 gives
                ' X2 = 80.
                If (X1 = X2) And (Y1 = Y2) Then
                    X2 = X1 + ClipRN - 1 : Y2 = Y1 + ClipCN - 1
                    If X2 > MMax Then X2 = MMax
                    If Y2 > JN Then Y2 = JN
                    SetSelectCells(DataGridView1, X1, Y1, X2, Y2)
                    A = GetBlockData(DataGridView1, X1, Y1, X2, Y2)
                    SetBlockData(DataGridView1, X1, Y1, X2, Y2, ClipT)
                    B = GetBlockData(DataGridView1, X1, Y1, X2, Y2)
                Else
                    ' With a larger selection, the clip text is repeated so that it covers at
                    ' least Rn rows. For example, Rn 7 and ClipRN 3 give N1 = 2 extra copies, so
                    ' nine rows of text are supplied.
                    B = ClipT : N1 = (Rn - 1) \ ClipRN
                    For J = 1 To N1
                        B = B & ClipT
                    Next J
                    A = GetBlockData(DataGridView1, X1, Y1, X2, Y2)
                    SetBlockData(DataGridView1, X1, Y1, X2, Y2, B)
                End If
                SetDo(3, X1, Y1, X2, Y2, A, B)
            Case 7
                ' Fill down: the selection's first row (X1, columns Y1 to Y2) is read once and
                ' repeated Rn times over the whole block, recorded as undo code 4.
                A = GetBlockData(DataGridView1, X1, Y1, X1, Y2) : B = ""
                For J = 1 To Rn
                    B = B & A
                Next J
                A = GetBlockData(DataGridView1, X1, Y1, X2, Y2)
                SetBlockData(DataGridView1, X1, Y1, X2, Y2, B)
                SetDo(4, X1, Y1, X2, Y2, A, B)
            Case 8
                ' Numbering down: the first cell's numeric value is increased by 1 for each later
                ' row and joined with line breaks. "5" over three rows gives 5, 6, 7. Text that
                ' Val cannot read starts from 0.
                B = CStr(DataGridView1.Rows(X1 - 1).Cells(Y1 - 1).Value) : N1 = Val(B)
                For J = 2 To Rn
                    N1 = N1 + 1 : B = B & vbCrLf & Mid(Str(N1), 2)
                Next J
                A = GetBlockData(DataGridView1, X1, Y1, X2, Y2)
                SetBlockData(DataGridView1, X1, Y1, X2, Y2, B)
                SetDo(5, X1, Y1, X2, Y2, A, B)
            Case 9
                ' Blanks the block, recorded as undo code 6, which ReDo repeats by filling with
                ' empty text again.
                A = GetBlockData(DataGridView1, X1, Y1, X2, Y2)
                FillData(DataGridView1, X1, Y1, X2, Y2, "")
                SetDo(6, X1, Y1, X2, Y2, A, "")
            Case 11
                ' Rows are inserted only if the last Rn rows of the grid are empty, because InsRow
                ' pushes the bottom rows off the grid. The undo entry needs no text, since undoing
                ' only deletes the rows again.
                If CheckSpace(Rn) Then
                    InsRow(X1, X2)
                    SetDo(9, X1, Y1, X2, Y2, "", "")
                End If
            Case 12
                ' The deleted block is kept as the old text of undo code 10, so UnDo can reinsert
                ' the rows and refill them.
                A = GetBlockData(DataGridView1, X1, Y1, X2, Y2)
                DelRow(X1, X2)
                ' After deletion the old selection no longer matches the data, so the current cell
                ' goes to the first column of the first deleted row.
                DataGridView1.CurrentCell = DataGridView1.Rows(X1 - 1).Cells(0)
                DataGridView1.ClearSelection()
                SetDo(10, X1, Y1, X2, Y2, A, "")
            Case 14
                Dim FormRep As FormReplace
                ' ReplaceF tells the shared dialog whether to search only (14) or to replace (15).
                ' The dialog is modal and works on the record set given by FormNo.
                ReplaceF = False
                FormRep = New FormReplace
                FormRep.FormNo = FormNo
                FormRep.Text = "検索－" & FormMain.ActiveMdiChild.Text
                FormRep.ShowDialog()
            Case 15
                Dim FormRep As FormReplace
                ReplaceF = True
                FormRep = New FormReplace
                FormRep.FormNo = FormNo
                FormRep.Text = "置換－" & FormMain.ActiveMdiChild.Text
                FormRep.ShowDialog()
            Case 17
                ' Copies the whole table, up to its last non-empty row, as tab-separated text: a
                ' header line first, then one line per row starting with the row number.
                Rn = GetDataN()
                ClipT = CStr(DataGridView1.TopLeftHeaderCell.Value)
                For J = 1 To JN
                    ClipT = ClipT & vbTab & CStr(DataGridView1.Columns(J - 1).HeaderCell.Value)
                Next
                ClipT = ClipT & vbCrLf
                For N1 = 1 To Rn
                    ClipT = ClipT & CStr(DataGridView1.Rows(N1 - 1).HeaderCell.Value)
                    For J = 1 To JN
                        ClipT = ClipT & vbTab & CStr(DataGridView1.Rows(N1 - 1).Cells(J - 1).Value)
                    Next
                    ClipT = ClipT & vbCrLf
                Next
                SetClipData()
        End Select
    End Sub

    Public Sub UnDo()
        Dim A As String = "", B As String = "", Pr As Integer, I1 As Integer, J1 As Integer, I2 As Integer, J2 As Integer,
            N1 As Integer, N2 As Integer, AM As String = "", BM As String = ""
        ' Pr is the code of the current entry. A value of 0 or less means there is no entry or it
        ' is already undone, so nothing happens.
        GetDo(Pr, I1, J1, I2, J2, AM, BM)
        If Pr <= 0 Then Exit Sub
        ' Code 12 carries a row count and its own per-row positions, so the generic block
        ' selection does not apply to it.
        If Pr <> 12 Then
            SetSelectCells(DataGridView1, I1, J1, I2, J2) : ChangeF = True
        End If
        Select Case Pr
            ' Codes 1 to 6 and 11 are undone in the same way, by writing back the block's old
            ' text.
            Case 1
                SetBlockData(DataGridView1, I1, J1, I2, J2, AM)
            Case 2
                SetBlockData(DataGridView1, I1, J1, I2, J2, AM)
            Case 3
                SetBlockData(DataGridView1, I1, J1, I2, J2, AM)
            Case 4
                SetBlockData(DataGridView1, I1, J1, I2, J2, AM)
            Case 5
                SetBlockData(DataGridView1, I1, J1, I2, J2, AM)
            Case 6
                SetBlockData(DataGridView1, I1, J1, I2, J2, AM)
            Case 9
                ' Undoing an insert deletes the same rows. Undoing a delete reinserts blank rows
                ' and then fills in the saved text.
                DelRow(I1, I2)
            Case 10
                InsRow(I1, I2)
                SetBlockData(DataGridView1, I1, J1, I2, J2, AM)
            Case 11
                SetBlockData(DataGridView1, I1, J1, I2, J2, AM)
            Case 12
                ' For code 12, I1 is the number of packed rows, and it is saved in N2 because
                ' DoReadPara overwrites I1 on each pass. Each pass takes the next row, column
                ' range and old text from AM and the new text from BM.
                N2 = I1 : For N1 = 1 To N2
                    DoReadPara(AM, BM, I1, J1, J2, A, B)
                    DataGridView1.CurrentCell = DataGridView1.Rows(I1 - 1).Cells(J1 - 1)
                    SetSelectCells(DataGridView1, I1, J1, I1, J2)
                    SetBlockData(DataGridView1, I1, J1, I1, J2, A) : ChangeF = True
                    SetChangedStud(1, I1, J1, I1, J2)
                Next N1
        End Select
        ' The entry is negated to mark it undone, and the index moves back one slot, wrapping from
        ' 0 to DoMax.
        DoMenu(DoIndex) = -DoMenu(DoIndex)
        DoIndex = DoIndex - 1
        If DoIndex < 0 Then DoIndex = DoMax
    End Sub

    Public Sub ReDo()
        Dim A As String = "", B As String = "", Pr As Integer, I1 As Integer, J1 As Integer, I2 As Integer, J2 As Integer,
            N1 As Integer, N2 As Integer, AM As String = "", BM As String = "", DoP As Integer
        ' Redo looks at the slot after the current one, wrapping after DoMax. Only a negative,
        ' undone entry continues; the 0 that SetDo writes after each new edit stops the chain.
        DoP = DoIndex + 1 : If DoP > DoMax Then DoP = 0
        If DoMenu(DoP) >= 0 Then Exit Sub
        ' The sign is restored before GetDo, so Pr arrives as the positive code.
        DoIndex = DoP : DoMenu(DoIndex) = -DoMenu(DoIndex)
        GetDo(Pr, I1, J1, I2, J2, AM, BM)
        If Pr <> 12 Then
            SetSelectCells(DataGridView1, I1, J1, I2, J2) : ChangeF = True
        End If
        Select Case Pr
            Case 1
                SetBlockData(DataGridView1, I1, J1, I2, J2, BM)
            Case 2
                ' Codes 2 and 6 stored empty text as the new value, so redoing them simply blanks
                ' the block again.
                FillData(DataGridView1, I1, J1, I2, J2, "")
            Case 3
                SetBlockData(DataGridView1, I1, J1, I2, J2, BM)
            Case 4
                SetBlockData(DataGridView1, I1, J1, I2, J2, BM)
            Case 5
                SetBlockData(DataGridView1, I1, J1, I2, J2, BM)
            Case 6
                FillData(DataGridView1, I1, J1, I2, J2, "")
            Case 9
                ' Redoing an insert inserts blank rows again. Redoing a delete removes the rows
                ' and resets the current cell, as EditDo does.
                InsRow(I1, I2)
            Case 10
                DelRow(I1, I2)
                DataGridView1.CurrentCell = DataGridView1.Rows(I1 - 1).Cells(0)
                DataGridView1.ClearSelection()
            Case 11
                SetBlockData(DataGridView1, I1, J1, I2, J2, BM)
            Case 12
                N2 = I1 : For N1 = 1 To N2
                    DoReadPara(AM, BM, I1, J1, J2, A, B)
                    DataGridView1.CurrentCell = DataGridView1.Rows(I1 - 1).Cells(J1 - 1)
                    SetSelectCells(DataGridView1, I1, J1, I1, J2)
                    ' Same unpacking as in UnDo, but each row gets its new text from BM.
                    SetBlockData(DataGridView1, I1, J1, I1, J2, B) : ChangeF = True
                    SetChangedStud(1, I1, J1, I1, J2)
                Next N1
        End Select
    End Sub

    ''' <summary>
    ''' Only the student grid is tracked. Rows I1 to I2 are marked in ChangedStud when the edited
    ''' range reaches past column 2; an edit of row 4, column 3 marks student 4, while an edit of
    ''' column 2 alone marks nothing. P is not used.
    ''' </summary>
    Public Sub SetChangedStud(ByRef P As Integer, ByRef I1 As Integer, ByRef J1 As Integer, ByRef I2 As Integer, ByRef J2 As Integer)
        If (FormNo = PStud) Then
            If (J2 > 2) Then
                For I As Integer = I1 To I2
                    ChangedStud(I) = True
                Next I
            End If
        End If
    End Sub

    Private Function CheckSpace(ByRef L As Integer) As Integer
        ' Checks the last L rows of the grid; with MMax 80 and L 3 that is rows 78 to 80.
        Dim K As Integer = MMax - L + 1

        For I As Integer = K To MMax
            For J As Integer = 1 To JN
                ' Exit Function leaves the default return value 0, which the caller's If reads as
                ' False. Reaching the end returns 1, read as True.
                If CStr(DataGridView1.Rows(I - 1).Cells(J - 1).Value) > "" Then Exit Function
            Next J
        Next I

        Return 1
    End Function

    ''' <summary>
    ''' Deletes rows RowA to RowB (1-based) by moving every later row up by the block size and
    ''' blanking the freed rows at the bottom, so the grid keeps a fixed row count.
    ''' </summary>
    Public Sub DelRow(ByVal RowA As Integer, ByVal RowB As Integer)
        Dim Cnt, Ir, Jc As Integer
        Cnt = RowB - RowA + 1
        With DataGridView1
            Dim sRm, sR, eR As Integer, sC, eC As Integer
            sRm = RowA - 1
            sR = .RowCount - Cnt - 1
            eR = .RowCount - 1
            sC = 0
            eC = .ColumnCount - 1
            ' With 10 rows and rows 3 to 4 deleted, Cnt is 2 and sR is 7, so indexes 2 to 7 take
            ' the values of 4 to 9, and indexes 8 and 9 are blanked.
            For Ir = sRm To sR
                For Jc = sC To eC
                    .Rows(Ir).Cells(Jc).Value = .Rows(Ir + Cnt).Cells(Jc).Value
                Next
            Next
            For Ir = sR + 1 To eR
                For Jc = sC To eC
                    .Rows(Ir).Cells(Jc).Value = ""
                Next
            Next
        End With

    End Sub

    Public Sub InsRow(ByVal RowA As Integer, ByVal RowB As Integer)
        Dim Cnt, Ir, Jc As Integer
        Cnt = RowB - RowA + 1
        With DataGridView1
            Dim sRm As Integer, sR As Integer, eR As Integer, sC As Integer, eC As Integer
            sRm = RowA - 1
            sR = .RowCount - Cnt - 1
            eR = .RowCount - 1
            sC = 0
            eC = .ColumnCount - 1
            ' Copies run from the bottom up, so each row is read before the row below it is
            ' overwritten. With 10 rows and rows 3 to 4 inserted, indexes 7 down to 2 move to 9
            ' down to 4, and the old last two rows are lost.
            For Ir = sR To sRm Step -1
                For Jc = sC To eC
                    .Rows(Ir + Cnt).Cells(Jc).Value = .Rows(Ir).Cells(Jc).Value
                Next
            Next
            ' The inserted range is then blanked; the loop uses 1-based rows, hence Ir - 1.
            For Ir = RowA To RowB
                For Jc = sC To eC
                    .Rows(Ir - 1).Cells(Jc).Value = ""
                Next
            Next
        End With
    End Sub

    Public Sub SetDo(ByRef P As Integer, ByRef I1 As Integer, ByRef J1 As Integer,
        ByRef I2 As Integer, ByRef J2 As Integer, ByRef A As String, ByRef B As String)
        ' Advances the ring index, wrapping after DoMax, so the oldest entry is overwritten once
        ' DoMax+1 edits are stored.
        DoIndex = DoIndex + 1 : If DoIndex > DoMax Then DoIndex = 0
        DoMenu(DoIndex) = P
        DoIS(DoIndex) = I1 : DoJS(DoIndex) = J1 : DoIE(DoIndex) = I2 : DoJE(DoIndex) = J2
        DoA(DoIndex) = A : DoB(DoIndex) = B
        Dim DoN As Integer = DoIndex + 1 : If DoN > DoMax Then DoN = 0
        ' Writing 0 into the next slot cuts off any undone entries, so ReDo cannot replay edits
        ' made before this new one.
        DoMenu(DoN) = 0 : DoTopRow(DoIndex) = DataGridView1.FirstDisplayedScrollingRowIndex : DoLeftCol(DoIndex) = DataGridView1.FirstDisplayedScrollingColumnIndex
        ' Every recorded edit marks the grid as changed, so the next GetData copies it back to the
        ' arrays.
        ChangeF = True
        SetChangedStud(P, I1, J1, I2, J2)
    End Sub

    Private Sub GetDo(ByRef P As Integer, ByRef I1 As Integer, ByRef J1 As Integer,
        ByRef I2 As Integer, ByRef J2 As Integer, ByRef A As String, ByRef B As String)
        P = DoMenu(DoIndex) : I1 = DoIS(DoIndex) : J1 = DoJS(DoIndex) : I2 = DoIE(DoIndex) : J2 = DoJE(DoIndex)
        A = DoA(DoIndex) : B = DoB(DoIndex)
        ' An empty slot (code 0) returns before restoring the scroll position, which its stored
        ' values would not hold.
        If P = 0 Then Exit Sub
        DataGridView1.FirstDisplayedScrollingRowIndex = DoTopRow(DoIndex) : DataGridView1.FirstDisplayedScrollingColumnIndex = DoLeftCol(DoIndex)
        ' Undone and redone student rows are marked as changed the same way as fresh edits.
        SetChangedStud(P, I1, J1, I2, J2)
    End Sub

    Public Sub ResetDo()
        ' Zeroing every DoMenu slot leaves UnDo and ReDo nothing to find.
        DoIndex = 0
        Array.Clear(DoMenu, 0, DoMenu.Length) : Array.Clear(DoIS, 0, DoIS.Length) : Array.Clear(DoIE, 0, DoIE.Length)
        Array.Clear(DoJS, 0, DoJS.Length) : Array.Clear(DoJE, 0, DoJE.Length) : Array.Clear(DoA, 0, DoA.Length) : Array.Clear(DoB, 0, DoB.Length)
    End Sub

    Private Sub DoReadPara(ByRef A As String, ByRef B As String, ByRef I As Integer, ByRef J1 As Integer,
        ByRef J2 As Integer, ByRef DA As String, ByRef DB As String)
        ' Reads one packed row from the front of A (row, first column, last column, each ending
        ' with a comma, then text up to a carriage return) and the matching text from the front of
        ' B. For example, A = "7,3,5,abc" gives I 7, J1 3, J2 5 and DA "abc".
        I = DoReadVal(A) : J1 = DoReadVal(A) : J2 = DoReadVal(A) : DA = DoReadStr(A) : DB = DoReadStr(B)
    End Sub

    Public Function DoReadVal(ByRef A As String) As Integer
        Dim J As Integer, B1 As String

        ' Removes everything up to and including the first comma from A and returns its value.
        ' "12,3,x" returns 12 and leaves "3,x". Without a comma the whole rest is used and A
        ' becomes empty.
        J = InStr(A, ",") : If J = 0 Then B1 = A : A = "" Else B1 = Strings.Left(A, J - 1) : A = Mid(A, J + 1)
        Return CInt(Val(B1))
    End Function

    Public Function DoReadStr(ByRef A As String) As String
        Dim J As Integer

        ' Works like DoReadVal but splits at a carriage return and returns the text unconverted.
        J = InStr(A, vbCr) : If J = 0 Then DoReadStr = A : A = "" Else DoReadStr = Strings.Left(A, J - 1) : A = Mid(A, J + 1)
        Return DoReadStr
    End Function

    ''' <summary>
    ''' Fills the grid from the 1-based arrays of the current record set, numbers all row headers
    ''' and blanks every row after the last record. Rows left over from earlier contents, such as
    ''' another group's students, are cleared this way.
    ''' </summary>
    Public Sub SetData()
        Select Case FormNo
            Case PGroup
                NE = NGroup : SetNo()
                For J As Integer = 1 To NGroup
                    DataGridView1.Rows(J - 1).Cells(0).Value = GName(J)
                Next J
            Case PLess
                NE = NLess : SetNo()
                For J As Integer = 1 To NLess
                    DataGridView1.Rows(J - 1).Cells(0).Value = LName(J)
                    DataGridView1.Rows(J - 1).Cells(1).Value = LPNo(J)
                Next J
            Case PMess
                NE = NMess : SetNo()
                For J As Integer = 1 To NMess
                    DataGridView1.Rows(J - 1).Cells(0).Value = Mess(J)
                Next J
            Case PStud
                ' The student title adds the current group's name after a full-width space.
                Text = CaptionTop & "　" & GName(GroupNo)
                NE = NStud : SetNo()
                With DataGridView1
                    For I As Integer = 1 To NStud
                        .Rows(I - 1).Cells(0).Value = Student(I).Number
                        .Rows(I - 1).Cells(1).Value = Student(I).Name
                        .Rows(I - 1).Cells(2).Value = Student(I).PNo
                        .Rows(I - 1).Cells(3).Value = Student(I).ProF.ToString
                        .Rows(I - 1).Cells(4).Value = Student(I).NHint.ToString
                        .Rows(I - 1).Cells(5).Value = Student(I).NExam.ToString
                        .Rows(I - 1).Cells(6).Value = Student(I).NSol.ToString
                        .Rows(I - 1).Cells(7).Value = Student(I).NPass.ToString
                        .Rows(I - 1).Cells(8).Value = Student(I).SheetNo.ToString
                        .Rows(I - 1).Cells(9).Value = Student(I).Score.ToString
                        .Rows(I - 1).Cells(10).Value = Student(I).Sound.ToString
                        .Rows(I - 1).Cells(11).Value = Student(I).Start.ToString
                        .Rows(I - 1).Cells(12).Value = Student(I).SaveTime
                        .Rows(I - 1).Cells(13).Value = Student(I).State
                        .Rows(I - 1).Cells(14).Value = Student(I).PassWord
                    Next I
                End With
        End Select

        For I As Integer = NE + 1 To MMax
            For J As Integer = 1 To JN
                DataGridView1.Rows(I - 1).Cells(J - 1).Value = ""
            Next J
        Next I
        ' The view is reset to the first cell, and both flags are cleared because the grid now
        ' matches the arrays.
        DataGridView1.FirstDisplayedScrollingRowIndex = 0 : DataGridView1.CurrentCell = DataGridView1.Rows(0).Cells(0)
        ChangeF = False : WriteF = False
    End Sub

    Private Sub SetNo()
        With DataGridView1
            For J As Integer = 1 To MMax
                .Rows(J - 1).HeaderCell.Value = J.ToString
            Next J
        End With
    End Sub


    Public Sub GetData()
        ' Nothing is copied unless the grid changed since the last copy, so WriteF is raised only
        ' by real edits.
        If Not ChangeF Then Exit Sub
        Dim I As Integer
        ' The record count becomes the last non-empty row. Blank rows at the end are dropped, but
        ' blank rows between records remain as empty records.
        NE = GetDataN()
        Select Case FormNo
            Case PGroup
                NGroup = NE
                With DataGridView1
                    For J As Integer = 1 To NGroup
                        GName(J) = CStr(.Rows(J - 1).Cells(0).Value)
                    Next J
                End With
            Case PLess
                NLess = NE
                With DataGridView1
                    For J As Integer = 1 To NLess
                        LName(J) = CStr(.Rows(J - 1).Cells(0).Value)
                        LPNo(J) = CStr(.Rows(J - 1).Cells(1).Value)
                    Next J
                End With
            Case PMess
                NMess = NE
                With DataGridView1
                    For J As Integer = 1 To NMess
                        Mess(J) = CStr(.Rows(J - 1).Cells(0).Value)
                    Next J
                End With
            Case PStud
                NStud = NE
                With DataGridView1
                    For J As Integer = 1 To NStud
                        Student(J).Number = CStr(.Rows(J - 1).Cells(0).Value)
                        Student(J).Name = CStr(.Rows(J - 1).Cells(1).Value)
                        Student(J).PNo = CStr(.Rows(J - 1).Cells(2).Value)
                        ' Numeric columns are read with Val, so "3x" gives 3 and "abc" gives 0,
                        ' and negatives are raised to 0. SheetNo and Score are the only numeric
                        ' fields not clamped.
                        I = Val(.Rows(J - 1).Cells(3).Value) : If I < 0 Then I = 0
                        Student(J).ProF = I
                        I = Val(.Rows(J - 1).Cells(4).Value) : If I < 0 Then I = 0
                        Student(J).NHint = I
                        I = Val(.Rows(J - 1).Cells(5).Value) : If I < 0 Then I = 0
                        Student(J).NExam = I
                        I = Val(.Rows(J - 1).Cells(6).Value) : If I < 0 Then I = 0
                        Student(J).NSol = I
                        I = Val(.Rows(J - 1).Cells(7).Value) : If I < 0 Then I = 0
                        Student(J).NPass = I
                        Student(J).SheetNo = Val(.Rows(J - 1).Cells(8).Value)
                        Student(J).Score = Val(.Rows(J - 1).Cells(9).Value)
                        I = Val(.Rows(J - 1).Cells(10).Value) : If I < 0 Then I = 0
                        Student(J).Sound = I
                        I = Val(.Rows(J - 1).Cells(11).Value) : If I < 0 Then I = 0
                        Student(J).Start = I
                        Student(J).SaveTime = CStr(.Rows(J - 1).Cells(12).Value)
                        Student(J).State = CStr(.Rows(J - 1).Cells(13).Value)
                        Student(J).PassWord = CStr(.Rows(J - 1).Cells(14).Value)
                    Next J
                End With
        End Select

        ' WriteF makes FormClosing save the arrays, and clearing ChangeF stops a second copy until
        ' the next edit.
        WriteF = True : ChangeF = False
    End Sub

    Private Function GetDataN() As Integer
        ' Scans from the bottom for the last row with any non-empty cell; if rows 1 to 5 and row 9
        ' hold data, the result is 9. An empty grid gives 0.
        For I As Integer = MMax To 1 Step -1
            For J As Integer = 1 To JN
                If CStr(DataGridView1.Rows(I - 1).Cells(J - 1).Value) > "" Then Return I
            Next J
        Next I
        Return 0
    End Function

#End Region
#Region "紙関係"

    Public Sub MenuPrintDo()
        ' MenuNo chooses between printing the grid itself (1) and the listing of the course lines
        ' (2).
        Select Case MenuNo
            Case 1
                MenuPrintData()
            Case 2
                MenuPrintSupp()
        End Select
    End Sub

    ''' <summary>
    ''' Prints one page of the selected rows for the current PageNo, with a title line, a header
    ''' line and then the rows. It sets HasMorePages while selected rows remain, so the print loop
    ''' calls it again for the next page.
    ''' </summary>
    Public Sub MenuPrintData()
        Dim X1 As Integer, X2 As Integer, M1 As String, J As Integer, J1 As Integer, J2 As Integer,
            Ri As Integer, PRc As Integer
        Dim PC(15) As Integer
        M1 = "■" & Text
        GetSelectRows(DataGridView1, X1, X2)
        With DataGridView1
            ' PC holds each column's start position in characters: the previous start plus the
            ' previous width in characters plus a gap of 2. PC(0) stays 0, and a header width of
            ' 74 with a character width of 8 puts column 1 at 11.
            PC(1) = PC(0) + .RowHeadersWidth / CharWidth + 2
            For J = 1 To JN - 1
                PC(J + 1) = PC(J) + .Columns(J - 1).Width / CharWidth + 2
            Next J
            ' Two lines per page go to the title and the header, so PrintRowN 52 leaves 50 rows.
            ' Page 3 of a selection of rows 1 to 120 then covers rows 101 to 120.
            PRc = PrintRowN - 2
            J1 = X1 + (PageNo - 1) * PRc : J2 = J1 + PRc - 1 : If J2 > X2 Then J2 = X2
            Ri = 0
            PrintOut(0, Ri, M1) : Ri += 1
            PrintOut(PC(0), Ri, CStr(.TopLeftHeaderCell.Value))
            For J = 1 To JN
                PrintOut(PC(J), Ri, CStr(.Columns(J - 1).HeaderCell.Value))
            Next J
            Ri += 1
            For J = J1 To J2
                PrintOut(PC(0), Ri, CStr(.Rows(J - 1).HeaderCell.Value))
                For I As Integer = 1 To JN
                    PrintOut(PC(I), Ri, CStr(.Rows(J - 1).Cells(I - 1).Value))
                Next I
                Ri += 1
            Next J
        End With
        If J2 < X2 Then PrinterObject.HasMorePages = True Else PrinterObject.HasMorePages = False
    End Sub

    Public Sub MenuPrintSupp()
        Dim J As Integer, N As Integer, KK As Integer, K1 As Integer, K2 As Integer, PRc As Integer, Ri As Integer,
            LN As Integer, SN As Integer, IX As Integer, A As String, M1 As String = "",
            Workc As String, BP As String
        ' Static so the lines captured on page 1 remain for later pages. The text comes from
        ' FormDataA(PLess), for the rows selected in this grid. Up to 80 rows fit, which matches the
        ' course grid's MMax.
        Static SupP(MLess, 1) As String, SX1 As Integer, SX2 As Integer
        If PageNo = 1 Then
            With BelvarenR.FormDataA(PLess).DataGridView1
                GetSelectRows(DataGridView1, SX1, SX2)
                For J = SX1 To SX2
                    SupP(J, 0) = CStr(.Rows(J - 1).Cells(0).Value) : SupP(J, 1) = CStr(.Rows(J - 1).Cells(1).Value)
                Next J
            End With
        End If

        ' Each page holds PrintColN+8 divided by 50 blocks side by side, each 50 positions wide;
        ' PrintColN 142 gives 3. Here the first PrintOut argument is that horizontal offset and IX
        ' is the line.
        PRc = (PrintColN + 8) \ 50
        K1 = SX1 + (PageNo - 1) * PRc : K2 = K1 + PRc - 1 : If K2 > SX2 Then K2 = SX2
        Ri = 0
        For KK = K1 To K2
            If SupP(KK, 1) > "" Then
                ' One block prints the row's first column as a heading, then the second column's
                ' text split into numbered lines.
                IX = 0 : PrintOut(Ri, IX, " ■" & SupP(KK, 0)) : Workc = SupP(KK, 1) : IX += 1
                N = 1
                Do
                    ' The first character of the remaining text picks how the next item is
                    ' printed, and each branch cuts off the part it has used.
                    BP = Strings.Left(Workc, 1)
                    Select Case BP
                        Case "C"
                            ' J starts just after the letter, and after GetProNo the text is cut
                            ' from position J. Numbers outside 1 to 80 and names that are not
                            ' registered print a marked note instead of a title.
                            J = 2 : LN = GetProNo(Workc, J)
                            If (LN < 1) Or (LN > 80) Then
                                M1 = "★章番号" & Str(LN) & " は範囲外" : Workc = Mid(Workc, J)
                            Else
                                If Chapter(LN).Name = "" Then
                                    M1 = "★章番号" & Str(LN) & " は未登録" : Workc = Mid(Workc, J)
                                Else
                                    ' A section number is read only when the next character is a
                                    ' digit 1 to 9.
                                    A = Mid(Workc, J, 1)
                                    If (A < "1") Or (A > "9") Then
                                        M1 = "★節番号なし" : Workc = Mid(Workc, J)
                                    Else
                                        LoadSecName(LN)
                                        SN = GetProNo(Workc, J)
                                        If (SN < 1) Or (SN > 80) Then
                                            M1 = "★節番号" & Str(SN) & " は範囲外" : DeleteProNo(Workc)
                                        Else
                                            If Section(LN, SN).Name = "" Then
                                                M1 = "★節番号" & Str(SN) & " は未登録" : DeleteProNo(Workc)
                                            Else
                                                ' A registered section prints as the two chapter and
                                                ' section numbers followed by the section title,
                                                ' with the first three characters of the FNListSec
                                                ' result left out.
                                                M1 = "[" & FNUN(LN, 2) & "." & FNUN(SN, 2) & "]" &
                                                        Mid(FNListSec(SN, Section(LN, SN)), 4) : DeleteProNo(Workc)
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        Case "L"
                            J = 2 : LN = GetProNo(Workc, J)
                            If (LN < 1) Or (LN > 80) Then M1 = "★講座番号" & Str(LN) & " は範囲外" Else _
                                            M1 = "★講座番号" & Str(LN)
                            Workc = Mid(Workc, J)
                        Case "M"
                            J = 2 : LN = GetProNo(Workc, J)
                            If (LN < 1) Or (LN > 80) Then M1 = "★メッセージ番号" & Str(LN) & " は範囲外" Else _
                                            M1 = "★メッセージ番号" & Str(LN)
                            Workc = Mid(Workc, J)
                        Case "F"
                            ' These single-letter items drop the letter and the character after
                            ' it.
                            M1 = "★終了証書" : Workc = Mid(Workc, 3)
                        Case "A"
                            M1 = "★表示調整" : Workc = Mid(Workc, 3)
                        Case "H"
                            M1 = "★使用方法" : Workc = Mid(Workc, 3)
                        Case "E"
                            M1 = "★完全終了" : Workc = Mid(Workc, 3)
                        Case Else
                            ' Any other item is printed as plain text up to the next comma,
                            ' semicolon or the end of the text.
                            J = 1 : M1 = ""
                            Do
                                A = Mid(Workc, J, 1) : J += 1
                                Select Case A
                                    Case ",", ";", ""
                                        Exit Do
                                    Case Else
                                        M1 = M1 & A
                                End Select
                            Loop
                            Workc = Mid(Workc, J)
                    End Select
                    PrintOut(Ri, IX, FNUN(N, 2) & "." & M1) : IX += 1 : N += 1
                Loop Until Workc = ""
                ' The next row's block moves 50 positions to the right, and the row keeps the
                ' remaining text, which is empty once the loop ends.
                Ri += 50 : SupP(KK, 1) = Workc
            End If
        Next KK
        ' More pages are requested while selected course rows remain after this page's last block.
        If K2 < SX2 Then PrinterObject.HasMorePages = True Else PrinterObject.HasMorePages = False
    End Sub

#End Region

End Class
