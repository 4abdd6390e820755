' Shows ranked text lines in a scrollable window; lines with a rank above 0 start hidden and are
' unfolded by double-click. After ClearRank resets the arrays, DivideLine splits "$"-separated
' text into line records. ClearPicture, DisplayLine and SetPicture1 then draw the shown lines with
' the shared printing routines, record each line's box, and copy the used part of BitMapA into
' Bitmap1. The size of Bitmap1 drives the scroll-bar ranges that FormDisp_Resize sets.
' Picture1_Paint copies the part of Bitmap1 at the scroll offset into the picture box, one scroll
' unit being two pixels, while left-drag and arrow keys scroll and a right-click on a line can
' save a report.
Option Strict Off
Option Explicit On
Friend Class FormDisp
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Tells which window this is; it is compared with FPHS, FHlp and FPro to choose maximizing,
	''' background colour and close behaviour.
	''' </summary>
	Public FormNo As Integer
    ''' <summary>
    ''' True from Load until FormClosed; Resize and FormClosing do nothing while it is False.
    ''' </summary>
    Public LoadF As Boolean
	''' <summary>
	''' Pixels per scroll-bar unit, so a scroll value of 50 means an offset of 100 pixels into
	''' Bitmap1.
	''' </summary>
	Const ScrollX As Single = 2
	Const ScrollY As Single = 2
	''' <summary>
	''' Set by a left-button press and cleared on left-button release; while it is set, mouse moves
	''' scroll the view.
	''' </summary>
	Dim DragF As Boolean
	''' <summary>
	''' Last mouse position in Picture1 client coordinates: MouseDown sets it, drag moves update it,
	''' and DoubleClick reuses it because that event carries no coordinates.
	''' </summary>
	Dim SX As Integer
	Dim SY As Integer
	''' <summary>
	''' Pixels by which Bitmap1 is wider or taller than the visible client area, or 0 if it fits;
	''' drag and arrow scrolling are clamped to these.
	''' </summary>
	Dim OutWidth As Single
	Dim OutHeight As Single

    ''' <summary>
    ''' Line records use indexes 1 to LineN; index 0 is unused, and ClearRank zeroes every slot, so
    ''' the rank read past the last line is 0.
    ''' </summary>
    Const ML As Integer = 100
    Dim LineN As Integer
    Dim LineLevel(ML) As Integer
    Dim LineSpace(ML) As Integer
    ''' <summary>
    ''' Nesting depth from a ";N" prefix: rank 0 lines are shown at first, and a line whose next
    ''' line has a higher rank can be unfolded.
    ''' </summary>
    Dim LineRank(ML) As Integer
    Dim LineText(ML) As String
    ''' <summary>
    ''' Box of each shown line in Bitmap1 pixels, filled by DisplayLine and used for double-click
    ''' and right-click hit tests.
    ''' </summary>
    Dim LineTop(ML) As Integer
    Dim LineBottom(ML) As Integer
    Dim LineLeft(ML) As Integer
    Dim LineRight(ML) As Integer
    ''' <summary>
    ''' LineDF marks a line as shown; LineRF marks a line whose first unfolding has already cost
    ''' score.
    ''' </summary>
    Dim LineDF(ML) As Boolean
    Dim LineRF(ML) As Boolean

    ''' <summary>
    ''' Until SetPicture1 runs, this is the same bitmap as BelvarenSub.BitMapA. Graphics1 draws on that
    ''' shared bitmap.
    ''' </summary>
    Dim Bitmap1 As Bitmap = BelvarenSub.BitMapA
    Dim Graphics1 As Graphics = Graphics.FromImage(Bitmap1)

    '表示座標を初期化する。
    Sub ClearRank()
        ' LineLevel is not cleared here because DivideLine overwrites it for every line it stores.
        LineN = 0
        BelvarenSub.XSpace = 0
        Array.Clear(LineSpace, 0, LineSpace.Length)
        Array.Clear(LineRank, 0, LineRank.Length)
        Array.Clear(LineText, 0, LineText.Length)
        Array.Clear(LineTop, 0, LineTop.Length)
        Array.Clear(LineBottom, 0, LineBottom.Length)
        Array.Clear(LineLeft, 0, LineLeft.Length)
        Array.Clear(LineRight, 0, LineRight.Length)
        Array.Clear(LineDF, 0, LineDF.Length)
        Array.Clear(LineRF, 0, LineRF.Length)
    End Sub

    '行を分割して配列に入れる
    Sub DivideLine(ByVal W As String)
        Dim Wa As String
        Dim OverF As Boolean
        Dim P As Integer
        Dim IsNum As String

        OverF = False
        Do
            ' Each "$" starts a new line. Lines are appended to those already stored until
            ' ClearRank resets LineN. Lines past ML - 1 are dropped, as DisplayLine reads the
            ' rank of the line after each.
            P = InStr(W, "$")
            If P > 0 Then
                Wa = Microsoft.VisualBasic.Left(W, P - 1)
                W = Microsoft.VisualBasic.Mid(W, P + 1)
            Else
                Wa = W
                OverF = True
            End If
            If LineN = ML - 1 Then Exit Do
            LineN = LineN + 1
            ' ";N3 Title" gives rank 3 and text "Title", and ";N3Title" gives the same; if the
            ' third character is not 1 to 9, the whole prefix stays in the text and the rank stays
            ' as ClearRank left it.
            If Microsoft.VisualBasic.Left(Wa, 2) = ";N" Then
                IsNum = Microsoft.VisualBasic.Mid(Wa, 3, 1)
                If IsNum >= "1" And IsNum <= "9" Then
                    LineRank(LineN) = Val(IsNum)
                    IsNum = Mid(Wa, 4, 1)
                    If IsNum = " " Then
                        Wa = Microsoft.VisualBasic.Mid(Wa, 5)
                    Else
                        Wa = Microsoft.VisualBasic.Mid(Wa, 4)
                    End If
                End If
            End If
            LineLevel(LineN) = ProLevel
            ' Indent grows 32 pixels per rank, so rank 2 with an XSpace of 0 is indented 64
            ' pixels.
            LineSpace(LineN) = XSpace + 32 * LineRank(LineN)
            ' An empty segment, such as one after a trailing "$", is stored as a single space, so
            ' every stored line has some text.
            If Len(Wa) = 0 Then
                Wa = " "
            End If
            LineText(LineN) = Wa
            ' Only rank 0 lines are made visible; deeper lines keep False from ClearRank until a
            ' double-click shows them.
            If LineRank(LineN) = 0 Then
                LineDF(LineN) = True
            End If
        Loop Until OverF
    End Sub

    Sub DisplayLine()
        Dim PenF As Pen = New Pen(Color.Blue)
        Dim XP1 As Single
        Dim YP2 As Single
        Dim UsedX1 As Single


        ' Hidden lines are skipped entirely, so their box fields keep older values; the hit tests
        ' ignore them because they check LineDF first.
        InitExp()

        For I As Integer = 1 To LineN
            If LineDF(I) Then
                ProLevel = LineLevel(I)
                CheckPic()
                XB = LineSpace(I)
                ' XP1 and YP2 keep the line's start point. UsedX is reset to the line start before
                ' printing, so after printing it gives this line's own right edge, and then it is
                ' restored to the running maximum that SetPicture1 uses for the bitmap width.
                XP = MarginLeft + XB
                XP1 = XP
                YP2 = YP
                UsedX1 = UsedX
                UsedX = XP
                PrintExp(LineText(I))
                PrintDo(PrintDoc)

                '章節末の横線を引く。
                If LineRank(I) < LineRank(I + 1) Then
                    GraphicsA.DrawLine(PenF, XP1, UsedY - 2, UsedX, UsedY - 2)
                End If

                LineLeft(I) = XP1
                LineTop(I) = YP2
                LineRight(I) = UsedX
                LineBottom(I) = UsedY

                If UsedX < UsedX1 Then
                    UsedX = UsedX1
                End If
            End If
        Next
        PenF.Dispose()
    End Sub

    'ピクチャボックスをクリアーする
    Sub ClearPicture()
        Dim BackColor As Integer

        ' Resets the print position to the top-left margin and zeroes UsedX and UsedY, so that
        ' DisplayLine measures the extent afresh.
        If FormNo <> FHlp Then
            BackColor = &HFFFFFF
        Else
            BackColor = &HFFFF80 'ライトシアン
        End If
        SetBelvarenScreen(BackColor)

        '初期化
        XB = 0
        XP = MarginLeft + XB
        YP = MarginTop
        UsedX = 0
        UsedY = 0
    End Sub

    'スクロールバーの位置をリセットし、ドリスクリーンのサイズを変更する。
    Sub SetPicture()
        ' Starts the new content at its top-left corner; SetPicture1 alone keeps the current
        ' scroll position, as the double-click redraw needs.
        HScroll1.Value = 0
        VScroll1.Value = 0
        SetPicture1()
    End Sub

    'ドリスクリーンのサイズを変更する。
    Private Sub SetPicture1()
        Dim NW As Integer
        Dim NH As Integer

        'ドリスクリーンのサイズを変更する
        NW = UsedX + MarginRight
        ' Bitmap1 covers just the used area plus the right and end margins; the old Graphics1 is
        ' disposed before a new one is made on the new bitmap, and Resize then recomputes the
        ' scroll ranges for the new size.
        NH = UsedY + GetEndMargin()
        Bitmap1 = New Bitmap(NW, NH)

        Graphics1.Dispose()
        Graphics1 = Graphics.FromImage(Bitmap1)

        '表示内容をブラシコピー
        Graphics1.DrawImage(BitMapA, 0, 0)

        FormDisp_Resize(Me, New System.EventArgs())
    End Sub

    Private Sub FormDisp_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' The FPHS window is always maximized; other windows restore a saved placement under a key
        ' such as "frmDisplay3", with Mid removing the leading space that Str gives, as in " 3".
        If FormNo = FPHS Then
            Me.WindowState = FormWindowState.Maximized
        Else
            VBAll.LoadForm(Me, "frmDisplay" & Mid(Str(FormNo), 2))
        End If

        If FormNo = FHlp Then
            'ライトシアンに設定
            Picture1.BackColor = System.Drawing.ColorTranslator.FromOle(16777152)
        End If

        ' Set before the Resize call, because Resize exits while LoadF is False.
        LoadF = True

        FormDisp_Resize(eventSender, eventArgs)
    End Sub

    Private Sub FormDisp_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize
        Dim WW As Integer 'フォームの幅
        Dim WH As Integer 'フォームの高さ
        Dim SH As Integer
        Dim CW As Integer
        Dim CH As Integer
        Dim CWa As Integer
        Dim CHa As Integer

        If LoadF = False Then Exit Sub

        ' The picture box first leaves room for both scroll bars; a bar that is not needed is
        ' hidden and its space returned. The horizontal check runs first, with the width already
        ' reduced by the vertical bar.
        SH = HScroll1.Height
        WW = Me.ClientRectangle.Width - VScroll1.Width
        WH = Me.ClientRectangle.Height - SH
        Picture1.Width = WW
        Picture1.Height = WH

        CW = Picture1.ClientRectangle.Width
        CH = Picture1.ClientRectangle.Height

        OutWidth = Bitmap1.Width - CW
        If OutWidth <= 0 Then
            OutWidth = 0
            SH = 0
            WH = Me.ClientRectangle.Height
            Picture1.Height = WH
            CH = Picture1.ClientRectangle.Height
            HScroll1.Value = 0
            HScroll1.Visible = False
        End If

        OutHeight = Bitmap1.Height - CH
        If OutHeight <= 0 Then
            OutHeight = 0
            WW = Me.ClientRectangle.Width
            Picture1.Width = WW
            CW = Picture1.ClientRectangle.Width
            VScroll1.Value = 0
            VScroll1.Visible = False
        End If

        '水平スクロールバー設定
        If OutWidth > 0 Then
            HScroll1.Top = WH
            HScroll1.Width = WW

            ' The reachable value is Maximum - LargeChange + 1, which after the adjustment below
            ' equals OutWidth / 2. For example, with Bitmap1 1000 wide and CW 600: OutWidth is
            ' 400, CWa is 240, Maximum becomes 200 + 240 - 1 = 439, and the top value 200 gives an
            ' offset of 400 pixels.
            HScroll1.Maximum = OutWidth / 2 + HScroll1.LargeChange - 1

            HScroll1.SmallChange = CW / 40

            'HScroll1.LargeChangeはスクロールバーのノブの大きさも表している
            CWa = CW / 2 * 0.8
            HScroll1.Maximum = HScroll1.Maximum + CWa - HScroll1.LargeChange
            HScroll1.LargeChange = CWa

            HScroll1.Visible = True
        End If

        '垂直スクロールバー設定
        If OutHeight > 0 Then
            VScroll1.Left = WW
            VScroll1.Height = WH

            ' Same range scheme as the horizontal bar: the top reachable value times ScrollY
            ' equals OutHeight.
            VScroll1.Maximum = OutHeight / 2 + VScroll1.LargeChange - 1

            VScroll1.SmallChange = CH / 40

            CHa = CH / 2 * 0.8
            VScroll1.Maximum = VScroll1.Maximum + CHa - VScroll1.LargeChange
            VScroll1.LargeChange = CHa

            VScroll1.Visible = True
        End If
        Picture1.Refresh()
    End Sub

    Private Sub FormDisp_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If Not LoadF Then Exit Sub 'Mono は一度も表示されなかった子フォームにも FormClosing を送る
        ' FPHS returns before the placement is saved. For a user close, the close is cancelled;
        ' windows other than FPro and FHlp are hidden instead, and the placement is saved for
        ' every close reason that reaches the end.
        If FormNo = FPHS Then
            Exit Sub 'データ分析ウィンドウはフォームを閉じない
        End If
        If eventArgs.CloseReason = System.Windows.Forms.CloseReason.UserClosing Then
            eventArgs.Cancel = True
            If Not (FormNo = FPro Or FormNo = FHlp) Then 'ドリ表示ウィンドウ、対策則表示は隠さない。
                Me.WindowState = FormWindowState.Normal
                Me.Visible = False
            End If
        End If
        VBAll.SaveForm(Me, "frmDisplay" & Mid(Str(FormNo), 2))
    End Sub

    Private Sub FormDisp_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.TextChanged
        Me.FormBorderStyle = Me.FormBorderStyle 'Mono は MDI 子フォームの見出しを、Text が変わっても枠を設定し直すまで描き直さない
    End Sub

    Private Sub FormDisp_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Ends the window's live state, so later Resize and FormClosing events do nothing until
        ' Load runs again.
        LoadF = False
    End Sub

    Private Sub HScroll1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles HScroll1.ValueChanged
        Picture1.Refresh()
    End Sub

    Private Sub VScroll1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles VScroll1.ValueChanged
        Picture1.Refresh()
    End Sub

    Private Sub Picture1_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Picture1.DoubleClick
        Dim I As Integer
        Dim X1 As Integer
        Dim Y1 As Integer
        Dim LineRA As Integer
        Dim LineRB As Integer
        Dim J As Integer
        Dim LineRJ As Integer
        Dim K As Integer
        Dim LineRK As Integer

        ' Turns the last MouseDown position into Bitmap1 coordinates by adding the scroll offset.
        X1 = SX + HScroll1.Value * ScrollX
        Y1 = SY + VScroll1.Value * ScrollY


        '行番号を求める
        For I = 1 To LineN
            If LineDF(I) = True Then
                If LineTop(I) < Y1 And Y1 < LineBottom(I) Then
                    Exit For
                End If
            End If
        Next

        If I <= LineN Then
            If LineLeft(I) < X1 And X1 < LineRight(I) Then

                LineRA = LineRank(I)
                LineRB = LineRank(I + 1)
                If LineRA < LineRB Then

                    J = I + 1
                    If LineDF(J) = False Then
                        For J = I + 1 To LineN
                            LineRJ = LineRank(J)
                            If LineRJ <= LineRA Then
                                Exit For
                            End If
                            If LineRJ = LineRB Then
                                LineDF(J) = True 'この行から下を表示
                            End If
                        Next

                        ' Each line costs 10 score on its first unfolding only; later unfoldings
                        ' are free because LineRF stays set.
                        If LineRF(I) = False Then
                            LineRF(I) = True
                            Student(StudentNo).Score = Student(StudentNo).Score - 10
                            FormAnsIn.DispScore()
                        End If
                    Else
                        For K = J To LineN
                            LineRK = LineRank(K)
                            If LineRK <= LineRA Then
                                Exit For
                            End If
                            If LineRK >= LineRB Then
                                LineDF(K) = False 'この行から下が今まで表示の場合消す
                            End If
                        Next
                    End If

                    ' Redraws every shown line and resizes Bitmap1, calling SetPicture1 rather
                    ' than SetPicture so the scroll position is kept.
                    ClearPicture()
                    DisplayLine()
                    SetPicture1()
                End If
            End If
        End If
    End Sub

    Private Sub Picture1_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Picture1.MouseDown
        Dim X As Integer = eventArgs.X
        Dim Y As Integer = eventArgs.Y
        Dim I As Integer
        Dim X1 As Integer
        Dim Y1 As Integer
        Dim X2 As Integer
        Dim Y2 As Integer
        Dim X3 As Integer
        Dim X4 As Integer
        Dim Y3 As Integer
        Dim Y4 As Integer
        Dim S As String
        Dim Ans As Integer

        Select Case eventArgs.Button
            Case System.Windows.Forms.MouseButtons.Left
                DragF = True
                SX = X
                SY = Y
            Case System.Windows.Forms.MouseButtons.Right
                ' Uses the pressed position itself, not SX and SY, plus the scroll offset to
                ' hit-test a line the same way DoubleClick does.
                X1 = HScroll1.Value * ScrollX
                Y1 = VScroll1.Value * ScrollY
                X2 = X + X1
                Y2 = Y + Y1

                'マウスの位置は行内か否かを調べる
                For I = 1 To LineN
                    If LineDF(I) Then
                        Y3 = LineTop(I)
                        Y4 = LineBottom(I)
                        If Y3 < Y2 And Y2 < Y4 Then Exit For
                    End If
                Next
                If I <= LineN Then
                    X3 = LineLeft(I)
                    X4 = LineRight(I)
                    If X3 < X2 And X2 < X4 Then

                        '範囲を赤枠で囲む
                        Using PenF As Pen = New Pen(Color.Red)
                            Graphics1.DrawRectangle(PenF, X3, Y3 - 1, X4 - X3, Y4 - Y3)
                        End Using
                        Picture1.Refresh()


                        Ans = VBAll.MsgOKCancel("この部分が理解しにくいので報告します。")

                        '枠を消す
                        Using PenF2 As Pen = New Pen(Picture1.BackColor)
                            Graphics1.DrawRectangle(PenF2, X3, Y3 - 1, X4 - X3, Y4 - Y3)
                        End Using
                        Picture1.Refresh()

                        If Ans = vbOK Then
                            ' Builds the report: group, student ID and name, date and time, then
                            ' chapter, section, the question number when M is above 0, the form's
                            ' Tag or else its title, and the line number and text. Str(I) puts a
                            ' space before the number.
                            S = GName(GroupNo) & " ID:" & Student(StudentNo).Number & " " & Student(StudentNo).Name & " " & DateString & " " & TimeString & vbCrLf & "第" & Mid(Str(ChapNo), 2) & "章 " & Chapter(ChapNo).Name & "  第" & Mid(Str(SecNo), 2) & "節 " & SecName
                            If M > 0 Then
                                S = S & "  問" & Mid(Str(M), 2)
                            End If
                            If Len(Me.Tag) > 0 Then
                                S = S & "  " & CStr(Me.Tag)
                            Else
                                S = S & "  " & Me.Text
                            End If
                            S = S & Str(I) & "行" & vbCrLf & LineText(I) & vbCrLf
                            SaveReport(S)
                        End If
                    End If
                End If
        End Select
    End Sub

    Private Sub Picture1_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Picture1.MouseMove
        Dim X As Integer = eventArgs.X
        Dim Y As Integer = eventArgs.Y
        Dim A As Integer
        Dim B As Integer

        If DragF = True Then
            ' New offset = old offset + distance moved since the last event. For example, offset
            ' 100, SX 300, X 280 gives A = 120 and a value of 60; SX is then updated, so each move
            ' adds only its own distance.
            A = HScroll1.Value * ScrollX + SX - X
            If A < 0 Then
                A = 0
            Else
                If A > OutWidth Then
                    A = OutWidth
                End If
            End If
            ' An odd offset divided by ScrollX is rounded to even when stored as Integer, so 121
            ' gives 60.
            HScroll1.Value = A / ScrollX
            SX = X

            B = VScroll1.Value * ScrollY + SY - Y
            If B < 0 Then
                B = 0
            Else
                If B > OutHeight Then
                    B = OutHeight
                End If
            End If
            VScroll1.Value = B / ScrollY
            SY = Y
        End If
    End Sub

    Private Sub Picture1_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Picture1.MouseUp
        ' Divides by the value of MouseButtons.Left, so a left release gives 1; only that release
        ' ends a drag.
        Dim Button As Integer = eventArgs.Button \ &H100000

        If Button = 1 Then
            Picture1.Refresh()
            DragF = False
        End If
    End Sub

    Private Sub Picture1_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles Picture1.PreviewKeyDown
        Dim KeyCode As Integer = e.KeyCode
        ' Divides by the Shift modifier bit, so Shift, Control and Alt become 1, 2 and 4.
        Dim Shift As Integer = e.KeyData \ &H10000

        Select Case KeyCode
            ' Enter, Esc and the four arrow keys are marked as input keys so the picture box keeps
            ' them; Picture1_KeyDown acts only on the arrows.
            Case 13, 27, 37 To 40
                Picture1_KeyDown(KeyCode, Shift)
                e.IsInputKey = True 'キーを取り込む
        End Select
    End Sub

    Private Sub Picture1_KeyDown(ByRef KeyCode As Integer, ByRef Shift As Integer)
        Dim X As Integer
        Dim Y As Integer

        Select Case KeyCode
            Case 37 '左矢印
                ' Arrow keys move by SmallChange scroll units; with CW 600 that is 15 units, or 30
                ' pixels, clamped to the range that the drag code allows.
                X = HScroll1.Value - HScroll1.SmallChange
                If X < 0 Then
                    X = 0
                End If
                HScroll1.Value = X
            Case 39 '右矢印
                X = HScroll1.Value + HScroll1.SmallChange
                If X > OutWidth / ScrollX Then
                    X = OutWidth / ScrollX
                End If
                HScroll1.Value = X
            Case 38 '上矢印
                Y = VScroll1.Value - VScroll1.SmallChange
                If Y < 0 Then
                    Y = 0
                End If
                VScroll1.Value = Y
            Case 40 '下矢印
                Y = VScroll1.Value + VScroll1.SmallChange
                If Y > OutHeight / ScrollY Then
                    Y = OutHeight / ScrollY
                End If
                VScroll1.Value = Y
        End Select
    End Sub

    '表示 ドリスクリーンの内容をピクチャボックスの大きさに合わせて表示
    Private Sub Picture1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Picture1.Paint
        If Not Bitmap1 Is Nothing Then
            Dim X As Integer = HScroll1.Value * ScrollX
            Dim Y As Integer = VScroll1.Value * ScrollY
            ' The source rectangle starts at the scroll offset in Bitmap1 and is the size of the
            ' picture box, and it is copied 1:1 to the box's top-left corner.
            Dim rect As New Rectangle(X, Y, Picture1.Width, Picture1.Height)

            e.Graphics.DrawImage(Bitmap1, 0, 0, rect, GraphicsUnit.Pixel)
        End If
    End Sub
End Class
