''' <summary>
''' Edits the print settings and can start printing. Load copies the globals into the controls. OK
''' and Print both save them through SetPaper, and only Print then calls PrintPro. Cancel leaves
''' everything as it was.
''' </summary>
Friend Class FormSetPaper
    Inherits System.Windows.Forms.Form

    Public HelpNo As Integer    'F1のヘルプ 0 印刷、1 ドリオスの印刷スタイル

    Private Sub FormSetPaper_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        cmbPaper.Text = PaperKind
        chkLand.Checked = PaperLand
        txtTop.Text = PrinterMarginTop
        txtBottom.Text = PrinterMarginBottom
        txtLeft.Text = PrinterMarginLeft
        txtRight.Text = PrinterMarginRight
        ' Lists the installed font families, but a name typed into the box is used as typed.
        For Each FF As FontFamily In FontFamily.Families
            cmbFont.Items.Add(FF.Name)
        Next
        cmbFont.Text = PrinterFontName
        txtSize.Text = PrinterFontSize
        ' MenuNo 0 はスタイルの設定だけで印刷しない
        btnPrint.Enabled = MenuNo <> 0
    End Sub

    Private Sub FormSetPaper_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If eventArgs.KeyCode = Keys.F1 Then
            Help.ShowHelp(Me, HelpFile, HelpNavigator.Topic, If(HelpNo = 0, "印刷.htm", "印刷スタイル.htm"))
        End If
    End Sub

    ''' <summary>
    ''' Copies the controls to the globals that SetBelvarenPaper reads. Val gives 0 for non-numeric
    ''' margins and sizes.
    ''' </summary>
    Private Sub SetPaper()
        PaperKind = cmbPaper.Text
        PaperLand = chkLand.Checked
        PrinterMarginTop = Val(txtTop.Text)
        PrinterMarginBottom = Val(txtBottom.Text)
        PrinterMarginLeft = Val(txtLeft.Text)
        PrinterMarginRight = Val(txtRight.Text)
        PrinterFontName = cmbFont.Text
        PrinterFontSize = Val(txtSize.Text)
    End Sub

    Private Sub btnOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnOK.Click
        SetPaper()
        Me.Close()
    End Sub

    Private Sub btnPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnPrint.Click
        SetPaper()
        ' The form closes before printing, so each page's drawing runs after the dialog is gone.
        Me.Close()
        PrintPro()
    End Sub

    Private Sub btnCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    '印刷する。1ページごとにFormMain.MenuPrintDoが呼ばれる
    Public Sub PrintPro()
        ' PageNo must start at 1 because each PrintPage draws only page PageNo and then advances
        ' it.
        PageNo = 1
        ' Sets the paper size before PrintDoc.Print uses its page settings. PrintPage applies the
        ' margins and font again on each page.
        SetBelvarenPaper()
        PrintDoc.Print()
    End Sub
End Class
