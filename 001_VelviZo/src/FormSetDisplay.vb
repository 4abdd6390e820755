''' <summary>
''' Edits the screen settings. Load copies the current global values into the boxes and lists the
''' installed font families. OK writes every value back and sets OkF, while Cancel leaves the
''' globals and OkF unchanged, so the caller redraws only on OkF.
''' </summary>
Friend Class FormSetDisplay
    Inherits System.Windows.Forms.Form

    Public HelpNo As Integer    'F1のヘルプ 0 画面の設定、1 ドリオスの数式画面

    Private Sub FormSetDisplay_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' OkF is cleared first, so closing by any way other than OK reports no change.
        OkF = False
        txtWidth.Text = DisplayWidth
        txtHeight.Text = DisplayHeight
        txtTop.Text = DisplayMarginTop
        txtBottom.Text = DisplayMarginBottom
        txtLeft.Text = DisplayMarginLeft
        txtRight.Text = DisplayMarginRight
        For Each FF As FontFamily In FontFamily.Families
            cmbFont.Items.Add(FF.Name)
        Next
        cmbFont.Text = DisplayFontName
        txtSize.Text = DisplayFontSize
    End Sub

    Private Sub FormSetDisplay_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If eventArgs.KeyCode = Keys.F1 Then
            ' HelpNo chooses the help topic for the context that opened the form.
            Help.ShowHelp(Me, HelpFile, HelpNavigator.Topic, If(HelpNo = 0, "画面の設定.htm", "数式画面.htm"))
        End If
    End Sub

    Private Sub btnOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnOK.Click
        ' Val reads the leading number and gives 0 for text without one, so "12mm" becomes 12 and
        ' "abc" becomes 0.
        DisplayWidth = Val(txtWidth.Text)
        DisplayHeight = Val(txtHeight.Text)
        DisplayMarginTop = Val(txtTop.Text)
        DisplayMarginBottom = Val(txtBottom.Text)
        DisplayMarginLeft = Val(txtLeft.Text)
        DisplayMarginRight = Val(txtRight.Text)
        ' The font name is taken as typed, so it need not be one of the listed families.
        DisplayFontName = cmbFont.Text
        DisplayFontSize = Val(txtSize.Text)
        OkF = True
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
