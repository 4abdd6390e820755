' In VelviZo's namespace, so the shared BelvarenSub's members are in scope as in the programs.
Namespace VelviZo
Public Class ScreenTests
    Private Sub Settings()
        DisplayWidth = 60 : DisplayHeight = 30 : DisplayMarginTop = 1 : DisplayMarginBottom = 5
        DisplayMarginLeft = 1 : DisplayMarginRight = 5 : DisplayFontName = "ＭＳ ゴシック" : DisplayFontSize = 11
        PaperKind = "A4" : PaperLand = False : PrinterFontName = "ＭＳ 明朝" : PrinterFontSize = 11
        PrinterMarginTop = 10 : PrinterMarginBottom = 10 : PrinterMarginLeft = 10 : PrinterMarginRight = 10
    End Sub

    <Fact>
    Public Sub LinesWrapAtTheWidthByLevelAndGrowTheSurface()
        Settings()
        ' As FormSelectPro.ClearPicture and DisplayPro1 do it.
        SetBelvarenScreen(&HFFFFFF)
        XB = 0 : XP = MarginLeft + XB : YP = MarginTop : UsedX = 0 : UsedY = 0
        Dim H = New System.Drawing.Font(DisplayFontName, DisplayFontSize).GetHeight(GraphicsA), Right = BitMapA.Width - MarginRight
        InitExp() : ProLevel = 1 : StartExp("分数") : PrintDo(PrintDoc)
        Assert.Equal(MarginTop + H, UsedY, 1)                       ' the first line has no gap
        Dim Y = UsedY
        ProLevel = 2 : StartExp("(1) " & StrDup(40, "あ")) : PrintDo(PrintDoc)
        Assert.True(UsedX <= Right And UsedX > Right - 2 * H)      ' wrapped at the width
        Dim Lines = (UsedY - Y - H / 2) / H                         ' a problem starts half a line down
        Assert.True(Lines >= 2 And Math.Abs(Lines - Math.Round(Lines)) < 0.01)
        ' A hint at XSpace 32 takes one line, no gap, and nothing is drawn left of its indent.
        Y = UsedY : XSpace = 32 : ProLevel = 3 : StartExp("【ヒント】") : PrintDo(PrintDoc) : XSpace = 0
        Assert.Equal(Y + H, UsedY, 1)
        Dim Ink = 0
        For X = 0 To MarginLeft + 31
            For YY = CInt(Y) To CInt(UsedY) - 1
                If BitMapA.GetPixel(X, YY).R < 128 Then Ink += 1
            Next
        Next
        Assert.Equal(0, Ink)
        ' Past the 30 mm surface CheckPic makes room, so nothing drawn is cut off.
        For I = 1 To 10 : StartExp("行" & I) : Next
        PrintDo(PrintDoc)
        Assert.True(BitMapA.Height >= UsedY + GetEndMargin())
    End Sub

    <Fact>
    Public Sub TextPrintGoesOnToTheNextPage()
        Settings()
        Dim B As New System.Drawing.Bitmap(10, 10)
        PrinterObject = New System.Drawing.Printing.PrintPageEventArgs(System.Drawing.Graphics.FromImage(B), Nothing, Nothing, Nothing)
        PrinterObject.Graphics.PageUnit = System.Drawing.GraphicsUnit.Point
        ' As DoriosE's MenuPrintDo, called once a page: the lines a page holds, then one more.
        SetBelvarenPaper()
        Dim H = New System.Drawing.Font(PrinterFontName, PrinterFontSize).GetHeight(PrinterObject.Graphics)
        Dim PerPage As Integer = Int((PrintDoc.DefaultPageSettings.PaperSize.Height * 0.72 - MarginTop - GetEndMargin()) / H)
        For Each T In {({PerPage, 1, 0}), ({PerPage + 1, 1, 1}), ({PerPage + 1, 2, 0})}
            PageNo = T(1) : SetBelvarenPaper() : YP = MarginTop : ProLevel = 3
            For I = 1 To T(0) : StartExp("(" & I & ") 1/2 + 1/3") : Next
            PrintDo(PrintDoc)
            Assert.Equal(T(2) = 1, PrinterObject.HasMorePages)
        Next
    End Sub

    <Fact>
    Public Sub LongGridPrintSplitsIntoPages()
        Settings()
        Dim F As New FormView, G = F.DataGridView1                 ' the 学習状況 window's own grid
        G.AllowUserToAddRows = False
        G.ColumnCount = 3
        Dim Pages = Function(Rows As Integer)
                        ' 学習状況の印刷 as pumPrint_Click and FormSetPaper's print button do it.
                        G.RowCount = Rows : G.SelectAll()
                        MenuNo = 3 : ActiveDGV = G
                        Dim PC As New System.Drawing.Printing.PreviewPrintController
                        PrintDoc.PrintController = PC
                        Call New FormSetPaper().PrintPro()
                        Return PC.GetPreviewPageInfo().Length
                    End Function
        Assert.Equal(1, Pages(1))
        Dim PerPage = PrintRowN - 2                                 ' title and header lines
        Assert.Equal(1, Pages(PerPage))
        Assert.Equal(2, Pages(PerPage + 1))
        Assert.Equal(3, Pages(2 * PerPage + 1))
        F.Close()
    End Sub
End Class
End Namespace

Namespace DoriosE
Public Class PrintStyleTests
    ' ツール > 印刷スタイルの設定: キャンセル keeps what was there and stores nothing; OK stores the
    ' style, and the next start reads it back.
    <Fact>
    Public Sub PrintStyleAcceptedWithOKIsKeptAcrossARestart()
        Dim NP = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        Dim Main As New FormMain
        Dim Choose = Sub(OK As Boolean)
                         Dim T As New Timer With {.Interval = 50}
                         AddHandler T.Tick, Sub()
                                                For Each F In Application.OpenForms.OfType(Of FormSetPaper)().ToList()
                                                    T.Stop()
                                                    F.cmbPaper.Text = "A5" : F.chkLand.Checked = True : F.txtTop.Text = "12" : F.txtLeft.Text = "18"
                                                    F.cmbFont.Text = "ＭＳ ゴシック" : F.txtSize.Text = "13"
                                                    If OK Then F.btnOK.PerformClick() Else F.btnCancel.PerformClick()
                                                Next
                                            End Sub
                         T.Start()
                         GetType(FormMain).GetMethod("MenuTool_Click", NP).Invoke(Main, {Main.mnuSetPrint, EventArgs.Empty})
                         T.Dispose()
                     End Sub
        Dim Kept = Function() {PaperKind, CStr(PaperLand), CStr(PrinterMarginTop), CStr(PrinterMarginLeft), PrinterFontName, CStr(PrinterFontSize)}
        Dim Reset = Sub()
                        PaperKind = "B4" : PaperLand = False : PrinterMarginTop = 10 : PrinterMarginLeft = 10 : PrinterFontName = "ＭＳ 明朝" : PrinterFontSize = 11
                    End Sub
        Reset()
        Choose(False)
        Assert.Equal({"B4", "False", "10", "10", "ＭＳ 明朝", "11"}, Kept())
        Assert.Equal("", GetSetting(ProjectSubFolder, "PrintCond", "Kind"))
        Choose(True)
        Reset()
        GetType(FormMain).GetMethod("LoadPrintCond", NP).Invoke(Main, Nothing)
        DeleteSetting(ProjectSubFolder, "PrintCond")
        Assert.Equal({"A5", "True", "12", "18", "ＭＳ ゴシック", "13"}, Kept())
    End Sub
End Class
End Namespace
