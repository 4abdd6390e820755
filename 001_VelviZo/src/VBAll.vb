''' <summary>
''' Shared helpers for both programs: message boxes titled with AppName, one shared writer and
''' reader for comma-separated UTF-8 record files, byte-level line access on FileStreamA, window
''' bounds kept through SaveSetting under ProjectSubFolder, start-up paths, number formatting, and
''' DataGridView block operations. The selection and block helpers use 1-based row X and column Y,
''' so the rectangle from GetSelectCells can be passed straight to GetBlockData, SetBlockData,
''' FillData and SetSelectCells. Copy and paste pass through ClipT, ClipRN and ClipCN: GetClipData
''' fills them from the clipboard and SetClipData writes ClipT back.
''' </summary>
Module VBAll
    'VelviZo と DoriosE が共用するメッセージ、記録ファイル、ウィンドウ設定、グリッド、プログラムのパス

    'プログラム
    Public SysPath As String                'プログラムのフォルダー
    Public LocalAppDataPath As String       'ユーザーごとのデータフォルダー
    Public ProgramFolderF As Boolean        'Program Files から起動した
    Public RegPathBelvaren As String        'SetFiles が BelvarenPath を保存するセクション
    Public ProjectSubFolder As String = "ZalvoLix\" & ProjectName 'SaveSetting のアプリ名
    Public HelpFile As String
    Public BelvarenNo As Integer            '2 VelviZo, 3 DoriosE
    Public ServerF As Boolean
    Public BelvarenExeF As Boolean          '起動処理中
    Public MenuNo As Integer
    Public PP As Integer                    '生徒NO
    Public ActiveDGV As DataGridView
    Public TextF As Boolean                 'セルを編集中
    Public CharWidth As Integer             '1文字の幅

    '記録ファイル
    Public FileStreamA As IO.FileStream
    ''' <summary>
    ''' All callers share a single writer and a single reader, so only one file is written and one
    ''' read at a time, and each swOpen is paired with swClose before the next file is opened.
    ''' </summary>
    Private SW As IO.StreamWriter
    Private SR As IO.StreamReader

    'クリップボード
    Public ClipT As String                  'セルはタブ区切り、行は CrLf で終わる
    Public ClipRN As Integer                '行数
    Public ClipCN As Integer                '列数

#Region "メッセージ"
    Public Sub MsgOk(ByVal A As String)
        MsgBox(A, MsgBoxStyle.OkOnly, AppName)
    End Sub

    Public Sub MsgOkI(ByVal A As String)
        MsgBox(A, MsgBoxStyle.Information, AppName)
    End Sub

    Public Sub MsgOkE(ByVal A As String)
        MsgBox(A, MsgBoxStyle.Critical, AppName)
    End Sub

    Public Function MsgOKCancel(ByVal A As String) As Integer '1 OK, 2 キャンセル
        Return MsgBox(A, MsgBoxStyle.OkCancel Or MsgBoxStyle.Question, AppName)
    End Function

    Public Sub SystemError(ByVal ex As Exception)
        MsgOkE("予期しないエラーが発生しました。" & vbCrLf & ex.Message)
    End Sub

    Public Sub ErrorSaveFile(ByVal FilePath As String)
        MsgOkE(FilePath & vbCrLf & "に保存できませんでした。")
    End Sub

    Public Sub ErrorLoadFile(ByVal FilePath As String)
        MsgOkE(FilePath & vbCrLf & "を読み込めませんでした。")
    End Sub
#End Region

#Region "記録ファイル"
    ' UTF-8。swWriteData は値とコンマを書き(文字列は "" で囲み、中の " は "" にする)、
    ' swWriteLine は行末までの文字列と CrLf を書く。srReadData はコンマか行末まで、srReadLine は行末までを読む。
    Public Sub swOpen(ByVal FilePath As String, ByVal Append As Boolean)
        SW = New IO.StreamWriter(FilePath, Append, New System.Text.UTF8Encoding(False))
    End Sub

    Public Sub swWriteData(ByVal V As Object)
        If TypeOf V Is String Then
            ' Every value is followed by a comma, the last one on a line included, and srReadField
            ' stops at that comma. Example: the string a"b is written as "a""b",.
            SW.Write("""" & Replace(V, """", """""") & """,")
        Else
            ' The invariant culture writes 1.5 with a period in any locale so Val can read it
            ' back, and True is written as True, which srReadData(Boolean) compares against.
            SW.Write(Convert.ToString(V, Globalization.CultureInfo.InvariantCulture) & ",")
        End If
    End Sub

    Public Sub swWriteLine(ByVal A As String)
        SW.Write(A & vbCrLf)
    End Sub

    Public Sub swClose()
        If SW IsNot Nothing Then SW.Close()
        SW = Nothing
    End Sub

    Public Sub srOpen(ByVal FilePath As String)
        SR = New IO.StreamReader(FilePath, System.Text.Encoding.UTF8)
    End Sub

    ''' <summary>
    ''' A leading double quote (34) starts quoted mode, in which commas and line breaks are kept and
    ''' a doubled quote gives one quote. Outside quotes the field ends at a comma (44), at LF (10),
    ''' or at CR (13) with a following LF consumed, and the terminator is not returned. Example:
    ''' "a""b",5 returns a"b and leaves the reader at 5.
    ''' </summary>
    Private Function srReadField() As String
        Dim A As New System.Text.StringBuilder, C As Integer, Q As Boolean
        Q = (SR.Peek() = 34) : If Q Then SR.Read()
        Do
            C = SR.Read()
            If C = -1 Then Exit Do
            If Q Then
                If C = 34 Then
                    ' In this single-line If the Else covers both Q = False and Continue Do, so
                    ' only a lone closing quote is skipped, while a doubled quote falls through
                    ' and appends one quote.
                    If SR.Peek() = 34 Then SR.Read() Else Q = False : Continue Do
                End If
            ElseIf C = 44 Or C = 10 Then
                Exit Do
            ElseIf C = 13 Then
                If SR.Peek() = 10 Then SR.Read()
                Exit Do
            End If
            A.Append(ChrW(C))
        Loop
        Return A.ToString
    End Function

    Public Sub srReadData(ByRef V As String)
        V = srReadField()
    End Sub

    Public Sub srReadData(ByRef V As Integer)
        ' Val gives 0 for an empty or non-numeric field, and CInt rounds halves to even: "2.5"
        ' gives 2 and "3.5" gives 4.
        V = CInt(Val(srReadField()))
    End Sub

    Public Sub srReadData(ByRef V As Single)
        V = CSng(Val(srReadField()))
    End Sub

    Public Sub srReadData(ByRef V As Boolean)
        ' Only the exact text True gives True; an empty field or any other text gives False.
        V = (srReadField() = "True")
    End Sub

    Public Sub srReadLine(ByRef A As String)
        A = SR.ReadLine()
    End Sub

    Public Function srReadLine() As String
        Return SR.ReadLine()
    End Function

    Public Function srEndOfStream() As Boolean
        Return SR.EndOfStream
    End Function

    Public Sub srClose()
        If SR IsNot Nothing Then SR.Close()
        SR = Nothing
    End Sub

    Public Sub PutLine(ByVal A As String) 'FileStreamA に1行
        Dim B() As Byte = System.Text.Encoding.UTF8.GetBytes(A & vbCrLf)
        FileStreamA.Write(B, 0, B.Length)
    End Sub

    Public Function GetLine() As String 'FileStreamA から1行
        ' Reads byte by byte up to LF, drops every CR, then decodes the line; no byte of a UTF-8
        ' multi-byte character is 10, so no character is cut. At end of stream an empty string
        ' looks the same as a blank line.
        Dim B As New IO.MemoryStream, C As Integer
        Do
            C = FileStreamA.ReadByte()
            If C = -1 Or C = 10 Then Exit Do
            If C <> 13 Then B.WriteByte(CByte(C))
        Loop
        Return System.Text.Encoding.UTF8.GetString(B.ToArray())
    End Function
#End Region

#Region "ウィンドウの設定"
    Public Sub LoadForm(ByVal F As Form, Optional ByVal Name As String = Nothing)
        ' In Visual Basic, Nothing compares equal to an empty string, so an omitted Name and an
        ' empty Name both fall back to the form's Name.
        If Name = "" Then Name = F.Name
        With F
            .SetBounds(GetKeyInt(Name, "Left", .Left), GetKeyInt(Name, "Top", .Top), GetKeyInt(Name, "Width", .Width), GetKeyInt(Name, "Height", .Height))
        End With
    End Sub

    Public Sub SaveForm(ByVal F As Form, Optional ByVal Name As String = Nothing)
        If Name = "" Then Name = F.Name
        With F
            If .WindowState <> FormWindowState.Normal Then Exit Sub '最小化・最大化の位置は残さない
            SetKeyInt(Name, "Left", .Left) : SetKeyInt(Name, "Top", .Top)
            SetKeyInt(Name, "Width", .Width) : SetKeyInt(Name, "Height", .Height)
        End With
    End Sub

    Public Function GetKeyInt(ByVal Section As String, ByVal Key As String, ByVal DefaultValue As Integer) As Integer
        Return CInt(GetSetting(ProjectSubFolder, Section, Key, DefaultValue.ToString))
    End Function

    Public Sub SetKeyInt(ByVal Section As String, ByVal Key As String, ByVal Value As Integer)
        SaveSetting(ProjectSubFolder, Section, Key, Value.ToString)
    End Sub
#End Region

#Region "プログラム"
    Public Sub GetAppPath()
        Dim PF As String = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles)
        SysPath = My.Application.Info.DirectoryPath
        LocalAppDataPath = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "ZalvoLix", ProjectName)
        IO.Directory.CreateDirectory(LocalAppDataPath)
        ' Without the PF > "" test an empty Program Files path would match every folder, because
        ' any string starts with an empty one.
        ProgramFolderF = PF > "" AndAlso SysPath.StartsWith(PF, StringComparison.OrdinalIgnoreCase)
    End Sub

    Public Sub GetRegPath() 'SetFiles は SaveSetting("ZalvoLix", "Dorios5", "BelvarenPath", …) に保存する
        RegPathBelvaren = "Dorios5"
    End Sub
#End Region

#Region "書式"
    Public Function FNSP(ByVal N As Object) As String 'Str の先頭の空白を除く
        ' Str puts a space before a non-negative number, so Str(5) is " 5" and FNSP(5) is "5".
        Return Trim(Str(N))
    End Function

    Public Function FNUN(ByVal N As Double, ByVal W As Integer) As String '整数に丸めて幅 W に右詰め
        ' The format "0" rounds half away from zero, so FNUN(2.5, 4) gives "   3".
        Return Format(N, "0").PadLeft(W)
    End Function

    Public Sub Swap(Of T)(ByRef A As T, ByRef B As T)
        Dim C As T = A : A = B : B = C
    End Sub

    Public Function ReadStr(ByRef A As String) As String '最初のコンマまでを取り出し、A から除く
        ' Example: A = "12,ab,c" returns "12" and leaves A = "ab,c".
        Dim J As Integer = InStr(A, ",")
        If J = 0 Then ReadStr = A : A = "" Else ReadStr = Left(A, J - 1) : A = Mid(A, J + 1)
    End Function
#End Region

#Region "グリッド"
    ' 位置はすべて1から。X が行、Y が列。
    Public Sub SetDGVStyle(ByVal DGV As DataGridView)
        With DGV
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToResizeRows = False
            .EditMode = DataGridViewEditMode.EditProgrammatically '編集は重ねたテキストボックスで
            .ReadOnly = True 'Mono は Ctrl+英数字でも自前の編集を始め、閉じる時に古い値を書き戻すため
        End With
        SetDGVFont(DGV)
    End Sub

    Public Sub SetDGVFont(ByVal DGV As DataGridView)
        DGV.Font = New Font(ScreenFontName, ScreenFontSize)
        'Mono は Font を既にあるセルスタイルに伝えない
        DGV.DefaultCellStyle.Font = DGV.Font : DGV.RowHeadersDefaultCellStyle.Font = DGV.Font
        ' RowTemplate only affects rows added later, so the loop resizes the rows already present.
        DGV.RowTemplate.Height = DGV.Font.Height + 6
        For Each R As DataGridViewRow In DGV.Rows
            R.Height = DGV.RowTemplate.Height
        Next
    End Sub

    Public Function GetCellWidth(ByVal A As String, ByVal N As Integer) As Integer '見出し A と N 文字の広い方
        Dim L As Integer = 0
        For Each C As Char In A
            ' Characters above code 255 count as two columns. Example: the heading 得点 counts 4, so
            ' with N = 3 the width is 4 * CharWidth + 2.
            If AscW(C) > 255 Then L += 2 Else L += 1
        Next
        If L < N Then L = N
        Return L * CharWidth + 2
    End Function

    Public Function GetFormWidth(ByVal DGV As DataGridView) As Integer 'グリッド全体が入るフォームの幅
        Dim F As Form = DGV.FindForm()
        Dim W As Integer = DGV.RowHeadersWidth + SystemInformation.VerticalScrollBarWidth + 2
        For Each C As DataGridViewColumn In DGV.Columns
            W += C.Width
        Next
        ' F.Width minus ClientSize.Width adds the border and title size, giving the outer width of
        ' the form.
        Return W + F.Width - F.ClientSize.Width
    End Function

    Public Sub GetSelectCells(ByVal DGV As DataGridView, ByRef X1 As Integer, ByRef Y1 As Integer, ByRef X2 As Integer, ByRef Y2 As Integer)
        '選択範囲を囲む長方形。選択がなければ現在のセル
        If DGV.SelectedCells.Count = 0 Then
            X1 = DGV.CurrentCell.RowIndex + 1 : Y1 = DGV.CurrentCell.ColumnIndex + 1 : X2 = X1 : Y2 = Y1
            Exit Sub
        End If
        ' Starting from the opposite corners lets the first selected cell narrow them. Example:
        ' cells at row index 0, column 2 and row index 3, column 1 give X1 = 1, X2 = 4, Y1 = 2, Y2
        ' = 3.
        X1 = DGV.RowCount : Y1 = DGV.ColumnCount : X2 = 1 : Y2 = 1
        For Each C As DataGridViewCell In DGV.SelectedCells
            X1 = Math.Min(X1, C.RowIndex + 1) : X2 = Math.Max(X2, C.RowIndex + 1)
            Y1 = Math.Min(Y1, C.ColumnIndex + 1) : Y2 = Math.Max(Y2, C.ColumnIndex + 1)
        Next
    End Sub

    Public Sub SetSelectCells(ByVal DGV As DataGridView, ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer)
        DGV.ClearSelection()
        For I As Integer = X1 To X2
            For J As Integer = Y1 To Y2
                DGV.Rows(I - 1).Cells(J - 1).Selected = True
            Next J
        Next I
    End Sub

    Public Sub GetSelectRows(ByVal DGV As DataGridView, ByRef X1 As Integer, ByRef X2 As Integer)
        Dim Y1, Y2 As Integer
        GetSelectCells(DGV, X1, Y1, X2, Y2)
    End Sub

    Public Sub GetSelectColumns(ByVal DGV As DataGridView, ByRef Y1 As Integer, ByRef Y2 As Integer)
        Dim X1, X2 As Integer
        GetSelectCells(DGV, X1, Y1, X2, Y2)
    End Sub

    Public Function CheckSelectRow(ByVal DGV As DataGridView) As Boolean '行全体が選択されている
        Dim X1, Y1, X2, Y2 As Integer
        GetSelectCells(DGV, X1, Y1, X2, Y2)
        ' Rows 2 to 3 of a 5-column grid count as whole rows only when 10 cells are selected.
        Return DGV.SelectedCells.Count = (X2 - X1 + 1) * DGV.ColumnCount
    End Function

    Public Sub SetCellPos(ByVal DGV As DataGridView, ByVal X As Integer, ByVal Y As Integer)
        '座標 X, Y のセルを現在のセルにする。選択範囲内なら選択を残す。セルがなければ OkF = False
        Dim H As DataGridView.HitTestInfo = DGV.HitTest(X, Y)
        OkF = (H.RowIndex >= 0 And H.ColumnIndex >= 0)
        If OkF Then
            If Not DGV.Rows(H.RowIndex).Cells(H.ColumnIndex).Selected Then DGV.CurrentCell = DGV.Rows(H.RowIndex).Cells(H.ColumnIndex)
        End If
    End Sub

    Public Function GetBlockData(ByVal DGV As DataGridView, ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer) As String
        '各セルの後にタブ、行の最後は CrLf
        Dim A As New System.Text.StringBuilder
        For I As Integer = X1 To X2
            For J As Integer = Y1 To Y2
                ' A tab goes before every cell except the first, so a 2 by 2 block of a, b, c, d
                ' gives a Tab b CrLf c Tab d CrLf.
                If J > Y1 Then A.Append(vbTab)
                A.Append(CStr(DGV.Rows(I - 1).Cells(J - 1).Value))
            Next J
            A.Append(vbCrLf)
        Next I
        Return A.ToString
    End Function

    Public Sub SetBlockData(ByVal DGV As DataGridView, ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer, ByVal A As String)
        '範囲の各行に A の各行を入れる。範囲を超える行・セルは捨て、足りない所はそのまま
        Dim L() As String = Split(A, vbCrLf), C() As String
        ' UBound is one less than the item count, so the loop stops at whichever is shorter, the
        ' range or the data. Example: 1 Tab 2 Tab 3 pasted into columns 2 to 3 sets 1 and 2 and
        ' drops 3.
        For I As Integer = X1 To Math.Min(X2, X1 + UBound(L))
            C = Split(L(I - X1), vbTab)
            For J As Integer = Y1 To Math.Min(Y2, Y1 + UBound(C))
                DGV.Rows(I - 1).Cells(J - 1).Value = C(J - Y1)
            Next J
        Next I
    End Sub

    Public Sub FillData(ByVal DGV As DataGridView, ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer, ByVal A As String)
        For I As Integer = X1 To X2
            For J As Integer = Y1 To Y2
                DGV.Rows(I - 1).Cells(J - 1).Value = A
            Next J
        Next I
    End Sub

    Public Sub GetClipData() 'クリップボードの文字列を ClipT に。行末を CrLf にそろえ、ClipRN 行 ClipCN 列を数える
        ' CrLf becomes Lf and then every Lf becomes CrLf, so both kinds of line ending come out as
        ' CrLf.
        ClipT = Replace(Replace(Clipboard.GetText(), vbCrLf, vbLf), vbLf, vbCrLf)
        If Right(ClipT, 2) <> vbCrLf Then ClipT &= vbCrLf
        Dim L() As String = Split(ClipT, vbCrLf)
        ' The final CrLf leaves an empty last element, so UBound(L) is the line count. Example: a
        ' Tab b Lf c gives ClipRN 2 and ClipCN 2, and an empty clipboard gives 1 and 1.
        ClipRN = UBound(L) : ClipCN = 1
        For I As Integer = 0 To ClipRN - 1
            ClipCN = Math.Max(ClipCN, UBound(Split(L(I), vbTab)) + 1)
        Next I
    End Sub

    Public Sub SetClipData()
        Clipboard.SetText(ClipT)
    End Sub
#End Region

End Module
