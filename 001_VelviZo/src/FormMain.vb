''' <summary>
''' The main MDI window of the learning-management program. At load it reads per-user settings from
''' VelviZo.dat in LocalAppDataPath and shared settings from DoriosE.dat under BelvarenPath, may ask
''' for a password, creates one FormData editor for each index from 0 to PMess, and shows the group
''' editor. Each menu's DropDownOpening handler sets its items' Enabled states from the active MDI
''' child before the menu appears, and each Click handler branches on the integer in the clicked
''' item's Tag. Display and printer settings come in a plain set and an "E" set, and SwapRESet
''' passes each pair to Swap around two settings dialogs. On close, both data files and the window
''' layout are written back, and each Save routine writes fields in the order its Load routine reads
''' them.
''' </summary>
Friend Class FormMain

    ''' <summary>
    ''' While TextF is False, Ctrl+letter chords and Delete first run MenuEdit_DropDownOpening, so
    ''' the Edit items' Enabled flags match the current grid selection before the base class routes
    ''' the shortcut to a menu item.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean

        If TextF = False Then

            Select Case keyData
                ' Keys.Control is 131072 and Keys.A is 65, so this range is 131137 to 131162.
                ' Ctrl+Shift+A carries the Shift bit (65536), comes to 196673, and falls outside
                ' the range.
                Case (Keys.Control Or Keys.A) To (Keys.Control Or Keys.Z)
                    MenuEdit_DropDownOpening(New Object, New System.EventArgs)
                    Return MyBase.ProcessCmdKey(msg, keyData)
                Case Keys.Delete
                    MenuEdit_DropDownOpening(New Object, New System.EventArgs)
                    Return MyBase.ProcessCmdKey(msg, keyData)
                Case Else
                    Exit Select
            End Select

        End If

        ' Any other key, and every key while TextF is True, returns False, which reports the key
        ' as not handled.
        Return False

    End Function

    Private Sub FormMain_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        BelvarenNo = 2

        Call GetAppPath()
        GetID()
        Call SetMainCaption()
        Call SetUserMenu()

        ' Restores this window's saved layout; SaveForm writes it back in FormMain_FormClosed.
        Call LoadForm(Me, Nothing)

        Me.Show()

        Dim I As Integer
        'フォームのデータクラスを登録
        For I = 0 To PMess
            ' FormNo equals the slot index, and the menu handlers use it to tell which table is
            ' active (PGroup, PStud, PLess or PMess).
            FormDataA(I) = New FormData
            FormDataA(I).FormNo = I
        Next

        'Doriosファイルのデータ

        BelvarenExeF = True

        ' BelvarenExeF stays True from here through the data loads and the password prompt, and is
        ' reset just after.
        Call BelvarenEval.SetInit()

        ' LoadVelviZo must run first: it sets BelvarenPath, which LoadDoriosE uses to find its
        ' file, and the Display font that LoadDoriosE copies into the screen font.
        Call LoadVelviZo()
        Call LoadDoriosE()

        'パスワードの入力
        If PassWord > "" Then
            Dim Pass As New FormPassWordIn
            Pass.ShowDialog()
            ' The End statement stops the process at once, without raising FormClosed, so nothing
            ' is saved when the password is refused.
            If OkF = False Then End
        End If

        BelvarenExeF = False
        HelpFile = IO.Path.Combine(SysPath, "VelviZo.chm")

        ChapNo = 1
        SecNo = 1
        CheckChapNameF = True
        ' CheckChapNameF is True only for the length of this call.
        LoadChapName()
        CheckChapNameF = False

        StudentNo = 0
        FormDataA(PGroup).Show()

        ' GetSetting returns the stored string "True" or "False", or "True" when nothing is
        ' stored, and the string is converted implicitly to Boolean.
        mnuHelpStartVerUp.Checked = GetSetting(ProjectSubFolder, "VerUp", "StartVerUpF", True.ToString)
        StartVerUp()

    End Sub

    Private Sub FormMain_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' SaveVelviZo runs first because it also writes BelvarenPath to the registry, and
        ' SaveDoriosE writes its file into that same folder.
        Call SaveVelviZo()
        Call SaveDoriosE()
        Call SaveForm(Me, Nothing)

    End Sub

    ''' <summary>
    ''' Every item this handler manages starts disabled and is re-enabled only for an active
    ''' FormData: data printing for any FormData, lesson printing only for PLess, and the three
    ''' student file commands only for PStud. mnuEnd is never changed here.
    ''' </summary>
    Private Sub MenuFile_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuFile.DropDownOpening

        ' Called for its side effect too: when the active child is a FormData, GetForm makes it
        ' run GetText before any of its data is read.
        Dim FM As Form = GetForm()

        'メガメニュー不能
        mnuInitializeStudent.Enabled = False
        mnuLoadStudent.Enabled = False
        mnuSaveStudent.Enabled = False

        'fileメガメニュー不能
        mnuPrintData.Enabled = False
        mnuPrintLesson.Enabled = False

        'MDIの子フォームが存在しない場合、無視
        If Me.ActiveMdiChild IsNot Nothing Then

            'ドリオスのデータ編集画面の時
            If FM.Name = "FormData" Then

                'fileメガメニュー可能
                mnuPrintData.Enabled = True

                ' The Name check above is what makes this implicit narrowing from Form to FormData
                ' succeed.
                Dim FD As FormData = Me.ActiveMdiChild

                Dim FNo As Integer = FD.FormNo

                'ドリオスのデータ編集画面の時
                Select Case FNo
                    Case PLess
                        'データ編集画面のみ
                        mnuPrintLesson.Enabled = True

                    Case PStud

                        'メガメニュー可能
                        mnuInitializeStudent.Enabled = True
                        mnuLoadStudent.Enabled = True
                        mnuSaveStudent.Enabled = True

                End Select

            End If

        End If

    End Sub

    ''' <summary>
    ''' Either all thirteen Edit items are disabled, or, for a FormData, SetMenuEdit chooses each
    ''' one from that editor's undo ring, the grid selection and the clipboard.
    ''' </summary>
    Private Sub MenuEdit_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuEdit.DropDownOpening

        Dim FM As Form = GetForm()

        'MDIの子フォームが存在しない時
        If Me.ActiveMdiChild Is Nothing Then
            mnuUnDo.Enabled = False
            mnuReDo.Enabled = False
            mnuCut.Enabled = False
            mnuCopy.Enabled = False
            mnuPaste.Enabled = False
            mnuDuplicate.Enabled = False
            mnuNumbering.Enabled = False
            mnuDelete.Enabled = False
            mnuLineInsert.Enabled = False
            mnuLineDelete.Enabled = False
            mnuFind.Enabled = False
            mnuReplace.Enabled = False
            mnuClip.Enabled = False
        Else

            'ドリオスのデータ編集画面の時
            If FM.Name = "FormData" Then

                Dim FD As FormData = Me.ActiveMdiChild
                FD.GetText()
                ' SetMenuEdit reads the active child's DoMenu, DoIndex and grid, so GetText runs
                ' before it.
                Call SetMenuEdit()

            Else

                'ドリオスのデータ編集画面以外
                mnuUnDo.Enabled = False
                mnuReDo.Enabled = False
                mnuCut.Enabled = False
                mnuCopy.Enabled = False
                mnuPaste.Enabled = False
                mnuDuplicate.Enabled = False
                mnuNumbering.Enabled = False
                mnuDelete.Enabled = False
                mnuLineInsert.Enabled = False
                mnuLineDelete.Enabled = False
                mnuFind.Enabled = False
                mnuReplace.Enabled = False
                mnuClip.Enabled = False

            End If

        End If

    End Sub

    ''' <summary>
    ''' When the student editor has not been loaded (LoadF False), Group and Environment are
    ''' offered. Once it is loaded, Student is offered and Environment is locked. Condition is
    ''' enabled only when the group editor is active.
    ''' </summary>
    Private Sub MenuSet_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuSet.DropDownOpening

        Dim FM As Form = GetForm()

        mnuGroup.Enabled = False
        mnuStudent.Enabled = False
        mnuCondition.Enabled = False

        If FormDataA(PStud).LoadF = False Then
            mnuGroup.Enabled = True
            mnuEnvironment.Enabled = True
        Else
            mnuStudent.Enabled = True
            mnuEnvironment.Enabled = False
        End If

        'MDIの子フォームが存在しない場合、無視
        If FM Is Nothing Then Exit Sub

        'ドリオスのデータ編集画面の時
        If FM.Name = "FormData" Then

            Dim FD As FormData = Me.ActiveMdiChild
            With FD
                Select Case .FormNo
                    Case PGroup

                        .GetText()
                        .GetData()
                        ' RowIndex is zero-based and GroupNo one-based: a current cell in the
                        ' fifth row (index 4) gives GroupNo 5.
                        GroupNo = .DataGridView1.CurrentCell.RowIndex + 1
                        mnuGroup.Enabled = True
                        mnuStudent.Enabled = True
                        mnuCondition.Enabled = True

                End Select
            End With
        End If

    End Sub


    ''' <summary>
    ''' Report items are tied to the group editor and history items to the student editor;
    ''' everything starts disabled.
    ''' </summary>
    Private Sub MenuAnalyze_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuAnalyze.DropDownOpening

        Dim FM As Form = GetForm()

        mnuDisplayHistory.Enabled = False
        mnuDisplayReport.Enabled = False
        mnuDeleteHistory.Enabled = False
        mnuDeleteReport.Enabled = False
        mnuView.Enabled = False

        If FM IsNot Nothing Then

            'ドリオスのデータ編集画面の時
            If FM.Name = "FormData" Then


                Dim FD As FormData = Me.ActiveMdiChild

                Dim FNo As Integer = FD.FormNo

                'ドリオスのデータ編集画面の時
                Select Case FNo
                    Case PGroup
                        ' Setting GroupNo here means the report and view dialogs act on the group
                        ' row selected when the menu opened.
                        GroupNo = FormDataA(PGroup).DataGridView1.CurrentCell.RowIndex + 1
                        mnuDisplayReport.Enabled = True
                        mnuDeleteReport.Enabled = True
                        mnuView.Enabled = True
                    Case PStud
                        mnuDisplayHistory.Enabled = True
                        mnuDeleteHistory.Enabled = True
                End Select

            End If

        End If

    End Sub

    ''' <summary>
    ''' The Tool and Help menus call GetForm only so that the active editor runs GetText.
    ''' </summary>
    Private Sub MenuTool_DropDownOpening(ByVal sender As Object, ByVal e As EventArgs) Handles MenuTool.DropDownOpening

        GetForm()

    End Sub

    Private Sub MenuHelp_DropDownOpening(ByVal sender As Object, ByVal e As EventArgs) Handles MenuHelp.DropDownOpening

        GetForm()

    End Sub

    ''' <summary>
    ''' Returns the active MDI child, or this window when there is none. A FormData child runs
    ''' GetText first, so its grid text is up to date for the caller.
    ''' </summary>
    Private Function GetForm() As Form

        Dim FM As Form

        If Me.ActiveMdiChild Is Nothing Then
            FM = Me
        Else
            FM = Me.ActiveMdiChild
        End If

        Dim FormName = FM.Name

        If FormName = "FormData" Then
            Dim FD As FormData = Me.ActiveMdiChild
            FD.GetText()
        End If

        Return FM

    End Function

    ''' <summary>
    ''' The Tag of each menu item holds its command number. Tags 1, 3, 4, 6, 7 and 9 are handled and
    ''' any other does nothing. Exceptions go to SystemError.
    ''' </summary>
    Private Sub MenuFile_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuInitializeStudent.Click, mnuLoadStudent.Click, mnuSaveStudent.Click, mnuPrintData.Click, mnuPrintLesson.Click, mnuEnd.Click
        Try
            Dim Index As Integer = CType(eventSender, ToolStripMenuItem).Tag
            Dim i As Integer

            Select Case Index
                Case 1
                    Dim Msg As String = GName(GroupNo) & " の生徒データを初期化します。"
                    ' DefaultButton2 makes Cancel the default, so pressing Enter does not clear
                    ' the data.
                    i = MsgBox(Msg, MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.OkCancel, Nothing)

                    If i = MsgBoxResult.Ok Then

                        With FormDataA(PStud).DataGridView1
                            Dim JN As Integer = FormDataA(PStud).JN

                            ' For each student from 1 to MStud, three files are deleted, each in
                            ' its own Try so that a missing file does not stop the rest. Row i-1
                            ' is the zero-based row of student i.
                            For i = 1 To MStud
                                Try
                                    My.Computer.FileSystem.DeleteFile(IO.Path.Combine(FnStudPath(), FNStudResult(i)))
                                Catch ex As Exception
                                End Try
                                Try
                                    My.Computer.FileSystem.DeleteFile(IO.Path.Combine(FnStudPath(), FNStudPNo(i)))
                                Catch ex As Exception
                                End Try
                                Try
                                    My.Computer.FileSystem.DeleteFile(IO.Path.Combine(FnStudPath(), FNStudPro(i)))
                                Catch ex As Exception
                                End Try
                                ' Columns 3 to JN map to cell indexes 2 to JN-1, so the first two
                                ' columns are kept. For example, with JN = 5, cells 2, 3 and 4 are
                                ' blanked.
                                For j As Integer = 3 To JN
                                    If CStr(.Rows(i - 1).Cells(j - 1).Value) > "" Then
                                        .Rows(i - 1).Cells(j - 1).Value = ""
                                        ' A student is flagged only when a cell actually held
                                        ' text, so rows that were already empty are not marked as
                                        ' changed.
                                        ChangedStud(i) = True
                                    End If
                                Next j
                            Next i
                        End With

                        FormDataA(PStud).ChangeF = True

                    End If

                Case 3
                    LoadStud()
                    ' SetData copies the freshly loaded student arrays into the grid.
                    FormDataA(PStud).SetData()

                Case 4
                    ' GetData pulls the grid into the arrays first, and SaveStud(4) runs only when
                    ' WriteF is True afterwards.
                    FormDataA(PStud).GetData()
                    If FormDataA(PStud).WriteF = True Then
                        SaveStud(4)
                    End If

                Case 6
                    ' MenuNo tells MenuPrintDo what to print: 1 and 2 go to the active editor, 3
                    ' to the view window.
                    MenuNo = 1
                    Dim frmFormSetPaper = New FormSetPaper
                    frmFormSetPaper.HelpNo = 0
                    frmFormSetPaper.ShowDialog()

                Case 7
                    MenuNo = 2
                    Dim frmFormSetPaper As New FormSetPaper
                    frmFormSetPaper.HelpNo = 0
                    frmFormSetPaper.ShowDialog()

                Case 9
                    ' Closing raises FormClosed, which saves both data files and the layout.
                    Me.Close()

            End Select
        Catch ex As Exception
            SystemError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Branches on the MenuNo set by the last print or style command. The value 0, set by the
    ''' print-style item, matches no case.
    ''' </summary>
    Sub MenuPrintDo()

        Select Case MenuNo

            Case 1, 2
                Dim FD As FormData = Me.ActiveMdiChild
                FD.MenuPrintDo()

            Case 3
                ' Prints the view that owns ActiveDGV, found through the grid's containing form.
                CType(ActiveDGV.FindForm(), FormView).MenuPrintDo() '表示中の学習状況

        End Select

    End Sub

    ''' <summary>
    ''' Tag 1 is undo and tag 2 is redo; every other tag is passed as-is to EditDo, so tag numbers
    ''' must match EditDo's numbering.
    ''' </summary>
    Private Sub MenuEdit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuUnDo.Click, mnuReDo.Click, mnuCut.Click, mnuCopy.Click, mnuPaste.Click, mnuDuplicate.Click, mnuNumbering.Click, mnuDelete.Click, mnuLineInsert.Click, mnuLineDelete.Click, mnuFind.Click, mnuReplace.Click, mnuClip.Click
        Try
            Dim Index As Integer = CType(eventSender, ToolStripMenuItem).Tag
            If Me.ActiveMdiChild.Name = "FormData" Then
                Dim FD As FormData = Me.ActiveMdiChild
                With FD
                    Select Case Index
                        Case 1
                            .UnDo()
                        Case 2
                            .ReDo()
                        Case Else
                            .EditDo(Index)
                    End Select
                End With
            End If
        Catch ex As Exception
            SystemError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same tag-to-action mapping as MenuEdit_Click, so the pum items' Tags must stay
    ''' numbered like the mnu items.
    ''' </summary>
    Private Sub PopUpMenuEdit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles pumUndo.Click, pumRedo.Click, pumCut.Click, pumCopy.Click, pumPaste.Click, pumDuplicate.Click, pumNumbering.Click, pumDelete.Click, pumLineInsert.Click, pumLineDelete.Click, pumFind.Click, pumReplace.Click, pumClip.Click
        Try
            Dim Index As Integer = CType(eventSender, ToolStripMenuItem).Tag
            If Me.ActiveMdiChild.Name = "FormData" Then
                Dim FD As FormData = Me.ActiveMdiChild
                With FD
                    Select Case Index
                        Case 1
                            .UnDo()
                        Case 2
                            .ReDo()
                        Case Else
                            .EditDo(Index)
                    End Select
                End With
            End If
        Catch ex As Exception
            SystemError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Each table editor is opened after its row count N is set to its limit M: NGroup to MGroup,
    ''' NLess to MLess, NMess to MMess, NStud to MStud.
    ''' </summary>
    Private Sub MenuR_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuGroup.Click, mnuLesson.Click, mnuProNo.Click, mnuMessage.Click, mnuStudent.Click, mnuCondition.Click, mnuEnvironment.Click, mnuPassword.Click, mnuStyleDisplay.Click, mnuStylePrint.Click
        Try
            Dim Index As Integer = CType(eventSender, ToolStripMenuItem).Tag

            Select Case Index

                Case 1
                    NGroup = MGroup
                    FormEditShow(PGroup)

                Case 2
                    FormShow(My.Forms.FormSelectPro)
                    With My.Forms.FormSelectPro
                        ' Splitter positions come back from the stored settings after the form is
                        ' shown. The current distance, as a string, is the default, and the
                        ' returned string is converted implicitly to Integer.
                        .SplitContainer1.SplitterDistance = GetSetting(ProjectSubFolder, "FormSelectPro", "Splitter1", .SplitContainer1.SplitterDistance.ToString)
                        .SplitContainer2.SplitterDistance = GetSetting(ProjectSubFolder, "FormSelectPro", "Splitter2", .SplitContainer2.SplitterDistance.ToString)
                        .SplitContainer3.SplitterDistance = GetSetting(ProjectSubFolder, "FormSelectPro", "Splitter3", .SplitContainer3.SplitterDistance.ToString)
                    End With

                Case 3
                    NLess = MLess
                    FormEditShow(PLess)

                Case 4
                    NMess = MMess
                    FormEditShow(PMess)

                Case 6

                    ' Student and condition editing both need the selected group to have a name,
                    ' so an empty GName(GroupNo) stops here with a message.
                    If GName(GroupNo) = "" Then
                        MsgOkI("グループ名を入力してください。")
                        Exit Sub
                    End If

                    ' The group editor stays disabled while students are edited, so the row that
                    ' chose GroupNo cannot change underneath.
                    FormDataA(PGroup).Enabled = False


                    NStud = MStud

                    FormEditShow(PStud)

                Case 7

                    If GName(GroupNo) = "" Then
                        MsgOkI("グループ名を入力してください。")
                        Exit Sub
                    End If

                    Dim frmFormCond As New FormCond
                    frmFormCond.ShowDialog()

                Case 9

                    Dim frmFormEnviron As New FormEnviron
                    frmFormEnviron.ShowDialog()

                Case 10
                    StudentNo = 0
                    Dim frmFormPassWordSet As New FormPassWordSet
                    frmFormPassWordSet.ShowDialog()

                Case 12
                    ' SwapRESet is called once before and once after this dialog, passing each
                    ' plain display and printer field with its E counterpart to Swap.
                    Call SwapRESet()
                    Dim frmFormSetDisplay As New FormSetDisplay
                    frmFormSetDisplay.HelpNo = 1
                    frmFormSetDisplay.ShowDialog()
                    Call SwapRESet()

                Case 13
                    MenuNo = 0
                    Call SwapRESet()
                    Dim frmFormSetPaper As New FormSetPaper
                    frmFormSetPaper.HelpNo = 1
                    frmFormSetPaper.ShowDialog()
                    Call SwapRESet()

            End Select
        Catch ex As Exception
            SystemError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The sixteen pairs follow the order of the E fields in SaveDoriosE. Both callers bracket a
    ''' dialog with two calls.
    ''' </summary>
    Private Sub SwapRESet()

        Call Swap(DisplayWidthE, DisplayWidth)
        Call Swap(DisplayHeightE, DisplayHeight)
        Call Swap(DisplayMarginTopE, DisplayMarginTop)
        Call Swap(DisplayMarginBottomE, DisplayMarginBottom)
        Call Swap(DisplayMarginLeftE, DisplayMarginLeft)
        Call Swap(DisplayMarginRightE, DisplayMarginRight)
        Call Swap(DisplayFontNameE, DisplayFontName)
        Call Swap(DisplayFontSizeE, DisplayFontSize)
        Call Swap(PaperKindE, PaperKind)
        Call Swap(PaperLandE, PaperLand)
        Call Swap(PrinterMarginLeftE, PrinterMarginLeft)
        Call Swap(PrinterMarginTopE, PrinterMarginTop)
        Call Swap(PrinterMarginBottomE, PrinterMarginBottom)
        Call Swap(PrinterMarginRightE, PrinterMarginRight)
        Call Swap(PrinterFontNameE, PrinterFontName)
        Call Swap(PrinterFontSizeE, PrinterFontSize)

    End Sub


    ''' <summary>
    ''' Tags 1, 2, 4, 5, 7 and 8 are handled. History deletion works on a range of grid rows taken
    ''' as student numbers.
    ''' </summary>
    Private Sub MenuAnalyze_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuDisplayHistory.Click, mnuDisplayReport.Click, mnuDeleteHistory.Click, mnuDeleteReport.Click, mnuView.Click, mnuViewCond.Click

        Try
            Dim Index As Integer = CType(eventSender, ToolStripMenuItem).Tag
            Dim StartNo As Integer
            Dim EndNo As Integer
            Dim i As Integer

            Select Case Index

                Case 1
                    Dim frmFormReport = New FormReport
                    frmFormReport.MenuNo = 1
                    frmFormReport.ShowDialog()

                Case 2
                    If GName(GroupNo) > "" Then
                        i = MsgBox(GName(GroupNo) & "のレポートを削除しますか？", MsgBoxStyle.YesNo, Nothing)
                        If i = MsgBoxResult.Yes Then
                            Try
                                ' The group's Report.txt in the student folder is deleted; a
                                ' failure, such as a missing file, is ignored.
                                My.Computer.FileSystem.DeleteFile(IO.Path.Combine(FnStudPath(), "Report.txt"))
                            Catch ex As Exception
                            End Try
                        End If
                    End If

                Case 4
                    Dim frmFormReport = New FormReport
                    frmFormReport.MenuNo = 2
                    frmFormReport.ShowDialog()

                Case 5
                    Dim FD As FormData = Me.ActiveMdiChild
                    ' GetSelectRows fills StartNo and EndNo, which are then used directly as
                    ' student numbers for FNStudResult.
                    GetSelectRows(FD.DataGridView1, StartNo, EndNo)
                    ' Str puts a leading space before non-negative numbers, and Mid(...,2) removes
                    ' it: Str(12) is " 12", which becomes "12".
                    i = MsgBox(GName(GroupNo) & " NO." & _
                        Mid(Str(StartNo), 2) & "～" & _
                        Mid(Str(EndNo), 2) & "の学習履歴を削除しますか？", MsgBoxStyle.YesNo, Nothing)
                    If i = MsgBoxResult.Yes Then
                        Dim Cnt As Integer = 0
                        For i = StartNo To EndNo
                            Try
                                My.Computer.FileSystem.DeleteFile(IO.Path.Combine(FnStudPath(), FNStudResult(i)))
                                ' Cnt rises only when DeleteFile succeeds. If three rows are
                                ' selected and only one result file exists, the message reports 1
                                ' file.
                                Cnt += 1
                            Catch ex As Exception
                            End Try
                        Next

                        If Cnt = 0 Then
                            MsgOkE("削除できるファイルはありませんでした。")
                        Else
                            MsgOk(Mid(Str(Cnt), 2) & "個のファイルを削除しました。")
                        End If

                    End If


                Case 7
                    If GName(GroupNo) > "" Then
                        ' LoadStudName refreshes NStud, and the view opens only when the group has
                        ' at least one student.
                        LoadStudName()
                        If NStud > 0 Then
                            Dim frmFormView = New FormView
                            frmFormView.ShowDialog()
                        Else
                            MsgOkE(GName(GroupNo) & "には、生徒名が登録されていません。")
                        End If
                    End If

                Case 8
                    Dim frmFormViewCond = New FormViewCond
                    frmFormViewCond.ShowDialog()

            End Select
        Catch ex As Exception
            SystemError(ex)
        End Try
    End Sub

    ''' <summary>
    ''' After the dialog is accepted, the chosen display font becomes the screen font and is applied
    ''' again to every loaded editor grid and to the problem selector.
    ''' </summary>
    Private Sub mnuScreen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuScreen.Click

        Try

            Dim frmFormSetDisplay = New FormSetDisplay()
            frmFormSetDisplay.Text = "画面の設定"

            frmFormSetDisplay.HelpNo = 0

            frmFormSetDisplay.ShowDialog()

            ' When OkF is False, the current fonts and grids are left as they are.
            If OkF = False Then Exit Sub

            ScreenFontName = DisplayFontName
            ScreenFontSize = DisplayFontSize

            Dim I As Integer
            ' Editors that have not been loaded (LoadF False) are skipped; their grids pick up the
            ' font when they are created.
            For I = 1 To NFormData
                If FormDataA(I).LoadF Then
                    Call SetDGVFont(FormDataA(I).DataGridView1)
                End If
            Next I

            If My.Forms.FormSelectPro.LoadF Then
                With My.Forms.FormSelectPro
                    Call SetObject(.Font)
                    If DisplayProF Then
                        My.Forms.FormSelectPro.DisplayPro1()
                    End If
                End With
            End If

        Catch ex As Exception
            SystemError(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Runs the external editor in SysPath and blocks until it exits, then reloads chapter names so
    ''' that changes made there appear here.
    ''' </summary>
    Private Sub MenuToolPro_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MenuToolPro.Click

        If UsableA = False Then
            Call MsgOkI("体験版のため編集できません。")
            Exit Sub
        End If

        Try

            Dim Sendfile = IO.Path.Combine(SysPath, "DoriosG.exe")
            Dim Proc As System.Diagnostics.Process
            Proc = System.Diagnostics.Process.Start(Sendfile)

            'プロセス終了待ち
            Proc.WaitForExit()

            ' Array.Clear resets every element to its default, so LoadChapName starts from empty
            ' chapter and section data.
            Array.Clear(Chapter, 0, Chapter.Length)
            Array.Clear(Section, 0, Section.Length)
            Array.Clear(CF, 0, CF.Length)
            Array.Clear(SF, 0, SF.Length)

            Call LoadChapName()

        Catch ex As Exception
            SystemError(ex)
        End Try

    End Sub

    Private Sub mnuHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelp.Click
        Try
            ' HelpFile is set to the .chm in SysPath during FormMain_Load.
            Windows.Forms.Help.ShowHelp(Me, HelpFile, HelpNavigator.Topic)
        Catch ex As Exception
            SystemError(ex)
        End Try
    End Sub

    Private Sub mnuHomePage_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHomePage.Click
        Try
            ' Type.GetType returns Nothing unless the Mono runtime type exists, so the first
            ' branch is the .NET Framework path.
            If Type.GetType("Mono.Runtime") Is Nothing Then
                Call System.Diagnostics.Process.Start("http://www.zalvolix.example/")
            Else 'Mono の ShellExecute は xdg-open を見つけても起動しない
                Call System.Diagnostics.Process.Start("xdg-open", "http://www.zalvolix.example/")
            End If
        Catch ex As Exception
            SystemError(ex)
        End Try
    End Sub

    Private Sub mnuHelpVersion_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpVersion.Click
        Try
            DisplayVersion()
        Catch ex As Exception
            SystemError(ex)
        End Try
    End Sub

    Private Sub mnuHelpVerUp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuHelpVerUp.Click
        Try
            VerUp(False)
        Catch ex As Exception
            SystemError(ex)
        End Try
    End Sub

    Private Sub mnuHelpStartVerUp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuHelpStartVerUp.Click
        Try

            ' Flips the check mark and stores it as "True" or "False"; FormMain_Load reads it back
            ' to decide whether StartVerUp checks at startup.
            If mnuHelpStartVerUp.Checked Then
                mnuHelpStartVerUp.Checked = False
            Else
                mnuHelpStartVerUp.Checked = True
            End If
            SaveSetting(ProjectSubFolder, "VerUp", "StartVerUpF", mnuHelpStartVerUp.Checked.ToString)

        Catch ex As Exception
            SystemError(ex)
        End Try
    End Sub

    Private Sub mnuHelpResist_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpResist.Click
        Try
            ' The caption and Help items are refreshed after registration, and SetUserID runs only
            ' if RightUserF is now True.
            InputProduct()
            Call SetMainCaption()
            Call SetUserMenu()
            If RightUserF Then
                Call SetUserID()
            End If
        Catch ex As Exception
            SystemError(ex)
        End Try
    End Sub

    Private Sub mnuHelpRemove_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpRemove.Click
        Try
            ' This mirrors registration: DeleteUserID runs only if RightUserF has become False.
            InputRemoveNo()
            Call SetMainCaption()
            Call SetUserMenu()
            If RightUserF = False Then
                Call DeleteUserID()
            End If
        Catch ex As Exception
            SystemError(ex)
        End Try
    End Sub

    Private Sub SetMainCaption()
        Me.Text = "ドリオス（学習管理）【" & UserName & "様】"
    End Sub

    ''' <summary>
    ''' With ServerF set, all five update and registration items are hidden. Otherwise exactly one
    ''' of Register and Remove is visible, chosen by RightUserF.
    ''' </summary>
    Private Sub SetUserMenu()

        If ServerF Then
            mnuHelpVerUp.Visible = False
            mnuHelpStartVerUp.Visible = False
            mnuHelpSepa2.Visible = False
            mnuHelpResist.Visible = False
            mnuHelpRemove.Visible = False
        Else
            mnuHelpResist.Visible = Not RightUserF
            mnuHelpRemove.Visible = RightUserF
        End If
    End Sub

    ''' <summary>
    ''' DoMenu works as a ring of undo slots indexed 0 to DoMax. A positive value at DoIndex enables
    ''' undo, and a negative value in the next slot enables redo.
    ''' </summary>
    Sub SetMenuEdit()
        With CType(Me.ActiveMdiChild, FormData)

            Dim TextIndex As Integer = .DoMenu(.DoIndex)

            '逆取消可能
            If TextIndex > 0 Then
                mnuUnDo.Enabled = True
            Else
                mnuUnDo.Enabled = False
            End If

            '取消可能
            TextIndex = .DoIndex + 1
            ' Wraps past the end of the ring: with DoMax = 20 and DoIndex = 20, slot 0 is checked.
            If TextIndex > DoMax Then TextIndex = 0
            TextIndex = .DoMenu(TextIndex)
            If TextIndex < 0 Then
                mnuReDo.Enabled = True
            Else
                mnuReDo.Enabled = False
            End If

            '切り取り、コピー、削除可能
            mnuCut.Enabled = True
            mnuCopy.Enabled = True

            mnuPaste.Enabled = False
            mnuDuplicate.Enabled = False
            mnuNumbering.Enabled = False
            mnuDelete.Enabled = True
            mnuLineInsert.Enabled = False
            mnuLineDelete.Enabled = False
            mnuFind.Enabled = False
            mnuReplace.Enabled = False

            Dim StartRowNo, StartColumnNo, EndRowNo, EndColumnNo As Integer

            ' GetSelectCells returns the bounds of the current selection; the checks below depend
            ' on them.
            GetSelectCells(.DataGridView1, StartRowNo, StartColumnNo, EndRowNo, EndColumnNo)

            If Len(My.Computer.Clipboard.GetText) > 0 Then
                mnuPaste.Enabled = True
            End If
            ' Duplicate needs a selection that spans more than one row, for example rows 2 to 5.
            If StartRowNo < EndRowNo Then
                mnuDuplicate.Enabled = True
            End If
            ' Numbering is offered only in the student editor, and only for a multi-row selection
            ' confined to column 1.
            If .FormNo = PStud Then
                If StartRowNo < EndRowNo And _
                    StartColumnNo = 1 And EndColumnNo = 1 Then
                    mnuNumbering.Enabled = True
                End If
            End If

            If CheckSelectRow(.DataGridView1) Then
                mnuLineInsert.Enabled = True
                mnuLineDelete.Enabled = True
            End If

            ' Find and Replace work on a single column, so a selection spanning columns disables
            ' them.
            If StartColumnNo = EndColumnNo Then
                mnuFind.Enabled = True
                mnuReplace.Enabled = True
            End If

            mnuClip.Enabled = True

        End With

    End Sub

    ''' <summary>
    ''' Applies the same rules as SetMenuEdit to the pop-up pum items; any rule changed in one
    ''' should be changed in the other.
    ''' </summary>
    Sub SetPopUpMenuEdit()
        With CType(Me.ActiveMdiChild, FormData)

            Dim TextIndex As Integer = .DoMenu(.DoIndex)

            '逆取消可能
            If TextIndex > 0 Then
                pumUndo.Enabled = True
            Else
                pumUndo.Enabled = False
            End If

            '取消可能
            TextIndex = .DoIndex + 1
            If TextIndex > DoMax Then TextIndex = 0
            TextIndex = .DoMenu(TextIndex)
            If TextIndex < 0 Then
                pumRedo.Enabled = True
            Else
                pumRedo.Enabled = False
            End If

            '切り取り、コピー、削除可能
            pumCut.Enabled = True
            pumCopy.Enabled = True

            pumPaste.Enabled = False
            pumDuplicate.Enabled = False
            pumNumbering.Enabled = False
            pumDelete.Enabled = True
            pumLineInsert.Enabled = False
            pumLineDelete.Enabled = False
            pumFind.Enabled = False
            pumReplace.Enabled = False

            Dim StartRowNo, StartColumnNo, EndRowNo, EndColumnNo As Integer

            GetSelectCells(.DataGridView1, StartRowNo, StartColumnNo, EndRowNo, EndColumnNo)

            If Len(My.Computer.Clipboard.GetText) > 0 Then
                pumPaste.Enabled = True
            End If
            If StartRowNo < EndRowNo Then
                pumDuplicate.Enabled = True
            End If
            If .FormNo = PStud Then
                If StartRowNo < EndRowNo And _
                    StartColumnNo = 1 And EndColumnNo = 1 Then
                    pumNumbering.Enabled = True
                End If
            End If

            If CheckSelectRow(.DataGridView1) Then
                pumLineInsert.Enabled = True
                pumLineDelete.Enabled = True
            End If

            If StartColumnNo = EndColumnNo Then
                pumFind.Enabled = True
                pumReplace.Enabled = True
            End If

            pumClip.Enabled = True

        End With

    End Sub

    '------------------------------------------------------------------------------------------

    Private Sub SaveVelviZo()

        ' The per-user file. Its field order must match the reads in LoadVelviZo.
        Dim CurFile As String = IO.Path.Combine(LocalAppDataPath, "VelviZo.dat")

        ' When ProgramFolderF is True, the data folder path is also kept in the registry, and
        ' LoadVelviZo reads it from there.
        If ProgramFolderF Then
            SaveSetting("ZalvoLix", RegPathBelvaren, "BelvarenPath", BelvarenPath)
        End If

        Try
            swOpen(CurFile, False)

            'バージョン5.03

            swWriteData("5.03")                         'バージョン
            swWriteData(BelvarenPath)                       'ドリオスファイルのパス

            swWriteData(DisplayWidth)                   '表示設定"A"
            swWriteData(DisplayHeight)                  '表示設定"B"
            swWriteData(DisplayMarginTop)               '表示設定"上"
            swWriteData(DisplayMarginBottom)            '表示設定"下"
            swWriteData(DisplayMarginLeft)              '表示設定"左"
            swWriteData(DisplayMarginRight)             '表示設定"右"
            swWriteData(DisplayFontName)                '表示設定"Font"
            swWriteData(DisplayFontSize)                '表示設定"Size"
            swWriteData(PaperKind)                      'プリンタ設定"用紙"
            swWriteData(PaperLand)                      'プリンタ設定"横"
            swWriteData(PrinterMarginTop)               'プリンタ設定"上"
            swWriteData(PrinterMarginBottom)            'プリンタ設定"下"
            swWriteData(PrinterMarginLeft)              'プリンタ設定"左"
            swWriteData(PrinterMarginRight)             'プリンタ設定"右"
            swWriteData(PrinterFontName)                'プリンタ設定"Font"
            swWriteData(PrinterFontSize)                'プリンタ設定"Size"

            '履歴用のソート順の件数

            swWriteData(NSort)

            '履歴用のソート順
            Dim I As Integer
            For I = 1 To NSort
                swWriteData(SortItem(I))
                swWriteData(SortDownF(I))
            Next

            '閲覧の進度刻み
            swWriteData(ViewInterval)

            swClose()
            ' OkF reports the outcome, and any failure is shown through ErrorSaveFile.
            OkF = True

        Catch
            ErrorSaveFile(CurFile)
            OkF = False
        End Try

    End Sub


    ''' <summary>
    ''' Every field gets a default before the file is read, so a missing file keeps all the
    ''' defaults. A file that ends early keeps the values read so far, and the defaults cover the
    ''' rest.
    ''' </summary>
    Private Sub LoadVelviZo()

        Dim CurFile As String = IO.Path.Combine(LocalAppDataPath, "VelviZo.dat")
        Dim RWStr As String = ""
        Dim RWStr2 As String
        Dim I As Integer

        If ProgramFolderF Then
            GetRegPath()
            ' The registry value wins when ProgramFolderF is True, with LocalAppDataPath as the
            ' fallback. Otherwise the path starts as SysPath and the file may replace it.
            BelvarenPath = GetSetting("ZalvoLix", RegPathBelvaren, "BelvarenPath", LocalAppDataPath)
        Else
            BelvarenPath = SysPath
        End If

        DisplayWidth = 200
        DisplayHeight = 800
        DisplayMarginTop = 1
        DisplayMarginBottom = 5
        DisplayMarginLeft = 1
        DisplayMarginRight = 5
        DisplayFontName = "ＭＳ ゴシック"
        DisplayFontSize = 11

        PaperKind = "B4"
        PaperLand = False
        PrinterMarginTop = 10
        PrinterMarginBottom = 10
        PrinterMarginLeft = 10
        PrinterMarginRight = 10
        PrinterFontName = "ＭＳ 明朝"
        PrinterFontSize = 11

        NSort = 2
        SortItem(1) = 9
        SortItem(2) = 10
        SortDownF(1) = True
        SortDownF(2) = True

        ViewInterval = 10

        Try

            srOpen(CurFile)

            srReadData(RWStr)
            ' This is a string comparison: "5.03" and anything that sorts after it carry a path
            ' field, while a file stamped "5.02" has none, and reading moves straight on to the
            ' display values.
            If RWStr >= "5.03" Then

                RWStr2 = ""
                srReadData(RWStr2)
                ' The path is always read to keep the reader in step, but it is used only when
                ' ProgramFolderF is False.
                If ProgramFolderF = False Then
                    BelvarenPath = RWStr2
                End If

            End If
            srReadData(DisplayWidth)
            srReadData(DisplayHeight)
            srReadData(DisplayMarginTop)
            srReadData(DisplayMarginBottom)
            srReadData(DisplayMarginLeft)
            srReadData(DisplayMarginRight)
            srReadData(DisplayFontName)
            srReadData(DisplayFontSize)

            srReadData(PaperKind)
            srReadData(PaperLand)
            srReadData(PrinterMarginTop)
            srReadData(PrinterMarginBottom)
            srReadData(PrinterMarginLeft)
            srReadData(PrinterMarginRight)
            srReadData(PrinterFontName)
            srReadData(PrinterFontSize)

            '履歴用のソート順の件数
            srReadData(NSort)

            '履歴用のソート順
            For I = 1 To NSort
                srReadData(SortItem(I))
                srReadData(SortDownF(I))
            Next

            '閲覧の進度刻み
            srReadData(ViewInterval)

            srClose()

        Catch
            ' Any read error closes the reader, leaving the defaults and whatever was read before
            ' the error.
            srClose()
        End Try

    End Sub

    ''' <summary>
    ''' The shared file in BelvarenPath: folder paths, password, MR, screen font and the E settings,
    ''' in the order LoadDoriosE reads them.
    ''' </summary>
    Private Sub SaveDoriosE()

        Dim CurFile As String = IO.Path.Combine(BelvarenPath, "DoriosE.dat")

        Try

            swOpen(CurFile, False)

            swWriteData("5.03")                             'バージョン
            swWriteData(ProbPath)                           '問題の保存パス
            swWriteData(StudPath)                           '生徒の保存パス
            swWriteData(PassWord)                           'パスワード
            swWriteData(MR)                                 '学習履歴領域

            swWriteData(ScreenFontName)                         '画面のFont名
            swWriteData(ScreenFontSize)                         '画面のFontサイズ

            swWriteData(DisplayWidthE)                   '表示設定"A"
            swWriteData(DisplayHeightE)                  '表示設定"B"
            swWriteData(DisplayMarginTopE)               '表示設定"上"
            swWriteData(DisplayMarginBottomE)            '表示設定"下"
            swWriteData(DisplayMarginLeftE)              '表示設定"左"
            swWriteData(DisplayMarginRightE)             '表示設定"右"
            swWriteData(DisplayFontNameE)                '表示設定"Font"
            swWriteData(DisplayFontSizeE)                '表示設定"Size"
            swWriteData(PaperKindE)                      'プリンタ設定"用紙"
            swWriteData(PaperLandE)                      'プリンタ設定"横"
            swWriteData(PrinterMarginTopE)               'プリンタ設定"上"
            swWriteData(PrinterMarginBottomE)            'プリンタ設定"下"
            swWriteData(PrinterMarginLeftE)              'プリンタ設定"左"
            swWriteData(PrinterMarginRightE)             'プリンタ設定"右"
            swWriteData(PrinterFontNameE)                'プリンタ設定"Font"
            swWriteData(PrinterFontSizeE)                'プリンタ設定"Size"


            swClose()
            OkF = True

        Catch
            ErrorSaveFile(CurFile)
            OkF = False
        End Try

    End Sub

    Private Sub LoadDoriosE()

        Dim CurFile As String = IO.Path.Combine(BelvarenPath, "DoriosE.dat")
        Dim RWStr As String = ""

        Try

            ' Defaults first, so a missing file gives Problem and Student folders under
            ' BelvarenPath, no password and MR = 100.
            ProbPath = IO.Path.Combine(BelvarenPath, "Problem")
            StudPath = IO.Path.Combine(BelvarenPath, "Student")
            PassWord = ""
            MR = 100

            DisplayWidthE = 200
            DisplayHeightE = 800
            DisplayMarginTopE = 1
            DisplayMarginBottomE = 5
            DisplayMarginLeftE = 1
            DisplayMarginRightE = 5
            DisplayFontNameE = "ＭＳ ゴシック"
            DisplayFontSizeE = 11

            PaperKindE = "B4"
            PaperLandE = False
            PrinterMarginTopE = 10
            PrinterMarginBottomE = 10
            PrinterMarginLeftE = 10
            PrinterMarginRightE = 10
            PrinterFontNameE = "ＭＳ 明朝"
            PrinterFontSizeE = 11

            srOpen(CurFile)

            ' The version string is read only to advance past it and is not checked.
            srReadData(RWStr)
            srReadData(ProbPath)
            srReadData(StudPath)
            srReadData(PassWord)
            srReadData(MR)
            srReadData(ScreenFontName)
            srReadData(ScreenFontSize)

            srReadData(DisplayWidthE)
            srReadData(DisplayHeightE)
            srReadData(DisplayMarginTopE)
            srReadData(DisplayMarginBottomE)
            srReadData(DisplayMarginLeftE)
            srReadData(DisplayMarginRightE)
            srReadData(DisplayFontNameE)
            srReadData(DisplayFontSizeE)

            srReadData(PaperKindE)
            srReadData(PaperLandE)
            srReadData(PrinterMarginTopE)
            srReadData(PrinterMarginBottomE)
            srReadData(PrinterMarginLeftE)
            srReadData(PrinterMarginRightE)
            srReadData(PrinterFontNameE)
            srReadData(PrinterFontSizeE)

        Catch
        Finally
            ' Finally always runs, so the reader is closed even when srOpen fails. The screen font
            ' is then set from the display font loaded by LoadVelviZo, replacing whatever values
            ' the file held for it.
            srClose()

            ScreenFontName = DisplayFontName
            ScreenFontSize = DisplayFontSize

        End Try

    End Sub

End Class
