Partial Module BelvarenSub
    '数式画面と印刷 (長さの設定はmm、フォントサイズはポイント)
    Public DisplayWidth As Single               '画面の幅
    Public DisplayHeight As Single              '画面の高さ
    Public DisplayMarginTop As Single
    Public DisplayMarginBottom As Single
    Public DisplayMarginLeft As Single
    Public DisplayMarginRight As Single
    Public DisplayFontName As String            '数式画面のフォント
    Public DisplayFontSize As Single
    Public ScreenFontName As String             'コントロールのフォント
    Public ScreenFontSize As Single
    Public PaperKind As String = "B4"           '用紙 ("B4","A4"など)
    Public PaperLand As Boolean                 '横置き
    Public PrinterMarginTop As Single
    Public PrinterMarginBottom As Single
    Public PrinterMarginLeft As Single
    Public PrinterMarginRight As Single
    Public PrinterFontName As String
    Public PrinterFontSize As Single

    '描画面 (画面はピクセル、用紙はポイント)
    Public BitMapA As Bitmap = New Bitmap(100, 100)
    Public GraphicsA As Graphics = Graphics.FromImage(BitMapA)
    ''' <summary>
    ''' In pixels on screen and in points on paper, matching the active surface.
    ''' </summary>
    Public XP, YP As Single                     '描画位置
    Public XB As Single                         '行頭の字下げ
    Public XSpace As Single                     '段落の字下げ
    Public UsedX, UsedY As Single               '描いた範囲の右端と下端
    Public ProLevel As Integer                  '1 見出し、2 問題、3 ヒント・解答
    Public MarginLeft, MarginTop, MarginRight As Single
    Dim MarginBottom, AreaRight, AreaBottom As Single
    Dim FontA As Font
    Dim GM As Graphics                          '文字の大きさを測る
    Dim BackA As Color
    Dim PaperF As Boolean                       '用紙に描く
    Dim FirstF As Boolean                       '最初の段落
    ''' <summary>
    ''' One queued paragraph: its start X, its level, its text, and whether it is a plain heading.
    ''' </summary>
    Structure ExpType
        Dim X As Single
        Dim Level As Integer
        Dim Text As String
        Dim Plain As Boolean
    End Structure
    ''' <summary>
    ''' Paragraphs wait here from StartExp and PrintExp until PrintDo draws and clears them.
    ''' </summary>
    Dim ExpList As New List(Of ExpType)

    '印刷
    Public WithEvents PrintDoc As New System.Drawing.Printing.PrintDocument
    Public PrinterObject As System.Drawing.Printing.PrintPageEventArgs
    Public PageNo As Integer                    '印刷中のページ (1から)
    Public PrintRowN As Integer                 '1ページの行数
    Public PrintColN As Integer                 '1ページの桁数 (半角)

    '数式画面を色Cで消し、表示設定を使う
    Public Sub SetBelvarenScreen(ByVal C As Integer)
        ' K converts millimetres to pixels. At 96 dpi it is about 3.78, so a width of 100 mm
        ' becomes 378 pixels.
        Dim K As Single = GraphicsA.DpiX / 25.4
        Dim W As Integer = DisplayWidth * K
        Dim H As Integer = DisplayHeight * K
        If BitMapA.Width <> W Or BitMapA.Height <> H Then
            BitMapA = New Bitmap(W, H)
            GraphicsA = Graphics.FromImage(BitMapA)
        End If
        ' C is an OLE color value, converted with ColorTranslator.FromOle.
        BackA = ColorTranslator.FromOle(C)
        GraphicsA.Clear(BackA)
        ' AreaBottom is not set for the screen, because the screen grows through CheckPic instead
        ' of breaking pages.
        PaperF = False
        MarginLeft = DisplayMarginLeft * K
        MarginTop = DisplayMarginTop * K
        MarginRight = DisplayMarginRight * K
        MarginBottom = DisplayMarginBottom * K
        AreaRight = W - MarginRight
        FontA = New Font(DisplayFontName, DisplayFontSize)
        GM = GraphicsA
        InitExp()
    End Sub

    '印刷の用紙と余白を設定する
    Public Sub SetBelvarenPaper()
        ' K = 72 / 25.4 converts millimetres to points, about 2.835 points per millimetre.
        Dim K As Single = 72 / 25.4
        Dim W, H As Integer
        With PrintDoc.DefaultPageSettings
            For Each P As System.Drawing.Printing.PaperSize In PrintDoc.PrinterSettings.PaperSizes
                ' Matches the setting by name or by name plus " (JIS)", and the last match wins.
                ' Landscape builds a new size with width and height swapped. If nothing matches,
                ' the previous PaperSize is kept.
                If P.PaperName = PaperKind Or P.PaperName = PaperKind & " (JIS)" Then .PaperSize = If(PaperLand, New System.Drawing.Printing.PaperSize(P.PaperName, P.Height, P.Width), P)
            Next
            '横置きは縦横を入れ替えた用紙にする (MonoではLandscapeだと2ページ目から縦に切られる)
            W = .PaperSize.Width : H = .PaperSize.Height
        End With
        ' GM measures on the bitmap with PageUnit set to Point, so text widths use the same unit
        ' as the printer page.
        GM = Graphics.FromImage(BitMapA)
        GM.PageUnit = GraphicsUnit.Point
        PaperF = True
        MarginLeft = PrinterMarginLeft * K
        MarginTop = PrinterMarginTop * K
        MarginRight = PrinterMarginRight * K
        MarginBottom = PrinterMarginBottom * K
        ' PaperSize is in hundredths of an inch, and 0.72 turns that into points. A4 at 827 × 1169
        ' becomes about 595 × 842 points.
        AreaRight = W * 0.72 - MarginRight
        AreaBottom = H * 0.72 - MarginBottom
        FontA = New Font(PrinterFontName, PrinterFontSize)
        InitExp()
    End Sub

    Public Sub SetFontScale(ByVal FontName As String, ByVal FontSize As Single)
        FontA = New Font(FontName, FontSize)
    End Sub

    'コントロールのフォントを画面のフォントにする
    Public Sub SetObject(ByRef F As Font)
        F = New Font(ScreenFontName, ScreenFontSize)
    End Sub

    Public Function GetEndMargin() As Single
        Return MarginBottom
    End Function

    '文章を始める
    Public Sub InitExp()
        ExpList.Clear()
        FirstF = True
    End Sub

    'ProLevelの段落を始める。"&"で始まれば飾りのない見出し
    Public Sub StartExp(ByVal S As String)
        ' Each paragraph resets XB to XSpace. Callers set ProLevel and XSpace before calling
        ' StartExp.
        XB = XSpace
        XP = MarginLeft + XB
        AddExp(S, True)
    End Sub

    'XPから文字列を加える
    Public Sub PrintExp(ByVal S As String)
        AddExp(S, False)
    End Sub

    Private Sub AddExp(ByVal S As String, ByVal NewF As Boolean)
        Dim E As ExpType
        ' Continued text joins the last queued paragraph. With nothing queued, it starts a new one
        ' at XP.
        If Not NewF And ExpList.Count > 0 Then
            E = ExpList(ExpList.Count - 1)
            E.Text = E.Text & S
            ExpList(ExpList.Count - 1) = E
            Exit Sub
        End If
        E.X = XP
        E.Level = ProLevel
        ' A leading "&" is dropped from the text and marks the paragraph so a level-1 heading is
        ' not drawn bold.
        E.Plain = Left(S, 1) = "&"
        E.Text = If(E.Plain, Mid(S, 2), S)
        ExpList.Add(E)
    End Sub

    '画面の下が足りなければ広げる
    Public Sub CheckPic()
        If PaperF Then Exit Sub
        ' On screen, the height doubles when less than two lines remain below YP. The old image is
        ' copied to the top and the new part is filled with the background color.
        If YP + FontA.GetHeight(GM) * 2 > BitMapA.Height Then
            Dim B As New Bitmap(BitMapA.Width, BitMapA.Height * 2)
            GraphicsA = Graphics.FromImage(B)
            GraphicsA.Clear(BackA)
            GraphicsA.DrawImageUnscaled(BitMapA, 0, 0)
            BitMapA = B
        End If
    End Sub

    '加えた文章を幅で折り返して描き、YPを下げる。用紙ではPageNoのページの分だけを描く
    Public Sub PrintDo(ByVal PD As System.Drawing.Printing.PrintDocument)
        Dim G As Graphics
        ' GenericTypographic measures without extra padding, so measured widths match the drawn
        ' line.
        Dim SF As StringFormat = StringFormat.GenericTypographic
        Dim F As Font, H As Single, N As Integer, P As Integer, S As String, L As String
        Dim Pg As Integer = 1
        If PaperF Then G = PrinterObject.Graphics Else G = GraphicsA
        For Each E As ExpType In ExpList
            F = FontA
            If E.Level = 1 And Not E.Plain Then F = New Font(FontA, FontStyle.Bold)
            H = F.GetHeight(GM)
            ' Headings and problems get half a line of space above them, except the first
            ' paragraph after InitExp.
            If (E.Level = 1 Or E.Level = 2) And Not FirstF Then YP = YP + H / 2
            FirstF = False
            S = E.Text
            Do
                '収まる文字数。半角の語の途中では切らない
                N = 1
                ' N grows while the first N + 1 characters fit within AreaRight - E.X. At least
                ' one character is always taken, so the loop always advances even in a very narrow
                ' area.
                Do While N < Len(S) AndAlso GM.MeasureString(Left(S, N + 1), F, New PointF(0, 0), SF).Width <= AreaRight - E.X
                    N = N + 1
                Loop
                P = N
                ' Moves the break back to just after a space, or next to a character above code
                ' 255. Example: "abc def" with N = 5 steps back to the space and splits into "abc
                ' " and "def". With no such point, P reaches 0 and N is kept.
                Do While N < Len(S) AndAlso P > 0 AndAlso Not (Mid(S, P, 1) = " " Or AscW(Mid(S, P, 1)) > 255 Or AscW(Mid(S, P + 1, 1)) > 255)
                    P = P - 1
                Loop
                If P > 0 Then N = P
                L = Left(S, N) : S = Mid(S, N + 1)
                If PaperF Then
                    ' When a line would pass AreaBottom and is not already at the top, layout
                    ' moves to the next page. Every PrintPage call lays out all pages but draws
                    ' only the lines of page PageNo.
                    If YP + H > AreaBottom And YP > MarginTop Then Pg = Pg + 1 : YP = MarginTop
                Else
                    CheckPic()
                    G = GraphicsA
                End If
                If Not PaperF Or Pg = PageNo Then G.DrawString(L, F, Brushes.Black, E.X, YP, SF)
                ' UsedX keeps the widest line drawn, and UsedY keeps the bottom of the last
                ' paragraph.
                UsedX = Math.Max(UsedX, E.X + GM.MeasureString(L, F, New PointF(0, 0), SF).Width)
                YP = YP + H
            Loop While S <> ""
            UsedY = YP
        Next
        ExpList.Clear()
        ' More pages are requested while the layout reached a page beyond PageNo.
        If PaperF Then PrinterObject.HasMorePages = Pg > PageNo
    End Sub

    '印刷の1ページ: 行数と桁数を決め、FormMain.MenuPrintDoに描かせる
    Private Sub PrintDoc_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDoc.PrintPage
        ' PrinterObject must be set before MenuPrintDo, because PrintDo and PrintOut draw through
        ' it. SetBelvarenPaper runs again on every page to restore the margins, the font and point
        ' units.
        PrinterObject = e
        e.Graphics.PageUnit = GraphicsUnit.Point
        SetBelvarenPaper()
        ' Rows are the usable height divided by the line height. Columns assume a half-width
        ' character is half the point size: a 10.5-point font gives 5.25 points per column, so 500
        ' points of width give 95 columns.
        PrintRowN = Int((AreaBottom - MarginTop) / FontA.GetHeight(GM))
        PrintColN = Int((AreaRight - MarginLeft) / (FontA.SizeInPoints / 2))
        FormMain.MenuPrintDo()
        ' PrintPro starts PageNo at 1, and it advances only after the page has been drawn.
        PageNo = PageNo + 1
    End Sub

    '用紙の左上からC桁(半角)、R行目に文字列を印刷する
    Public Sub PrintOut(ByVal C As Integer, ByVal R As Integer, ByVal S As String)
        ' C and R count from 0 at the top-left margin corner.
        PrinterObject.Graphics.DrawString(S, FontA, Brushes.Black, MarginLeft + C * FontA.SizeInPoints / 2, MarginTop + R * FontA.GetHeight(GM), StringFormat.GenericTypographic)
    End Sub
End Module
