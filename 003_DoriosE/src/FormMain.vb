' Runs the main window of the drill program. On load it sets the data folder, reads settings from
' DoriosE.dat and then the stored print settings, loads chapter and group data, and picks a
' student: through a number dialog, as group 1 student 1, or as a built-in trial user. It then
' either resumes the student's saved problem or makes a new one. The DropDownOpening handlers
' enable menu items from shared state (ExeF, M, NPro, AnsF, AnsN and the per-student hint,
' example, solution and pass counts against their limits), and each Click handler dispatches on
' the clicked item's Tag. SetBelvaren shows or hides the problem windows according to ExeF, and
' closing the window clears and saves the student's state, which the next start checks.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports System.Windows.Forms
Imports System.Drawing.Printing
Partial Friend Class FormMain
	Inherits System.Windows.Forms.Form
	Dim MenuProNo(10) As  _
System.Windows.Forms.ToolStripMenuItem

	Dim MenuEndPro(10) As  _
System.Windows.Forms.ToolStripMenuItem

	''' <summary>
	''' Slots 1 to 3 match Student.Sound values 1 to 3. Slot 4 is the no-sound item, which is stored
	''' as Sound 0 by MenuSound_Click and mapped back to slot 4 by MenuTool_DropDownOpening.
	''' </summary>
	Dim MenuSound(4) As  _
System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Startup order matters: BelvarenPath must be set before LoadDoriosE reads DoriosE.dat from it,
    ''' and the group and chapter data must load before a student is chosen. Any failure here ends
    ''' the process through SystemError.
    ''' </summary>
    Private Sub FormMain_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Try

            BelvarenNo = 3
            GetAppPath()
            ' SysPath is read only after GetAppPath has run; the same folder also gives HelpFile
            ' further down.
            BelvarenPath = SysPath
            GetUserID()
            Me.Text = "ドリオス"

            ' Restores the saved window layout; SaveForm in FormClosed writes it back.
            LoadForm(Me, Nothing)
            ' Mono maximizes only through a window manager, after Load: ArrangeForm needs the full area now.
            If Me.WindowState = FormWindowState.Maximized Then Me.Bounds = Screen.PrimaryScreen.WorkingArea

            ' The window is shown inside Load, so it is already visible before the modal
            ' FormInputNo dialog and the display forms appear.
            Me.Show()


            Dim I As Integer
            ' Creates display forms 0 to MForm. The constructor flag is False only for index FPHS,
            ' and FormNo records each form's own slot in frmDisplay.
            For I = 0 To MForm
                frmDisplay(I) = New FormDisp(I <> FPHS)
                frmDisplay(I).FormNo = I

            Next I

            ' The menu items are collected into the arrays so the handlers and SetBelvaren can
            ' reach them by number instead of by name.
            MenuProNo(1) = Me.mnuProNo1

            MenuProNo(2) = Me.mnuProNo2

            MenuProNo(3) = Me.mnuProNo3

            MenuProNo(4) = Me.mnuProNo4

            MenuProNo(5) = Me.mnuProNo5

            MenuProNo(6) = Me.mnuProNo6

            MenuProNo(7) = Me.mnuProNo7

            MenuProNo(8) = Me.mnuProNo8

            MenuProNo(9) = Me.mnuProNo9

            MenuProNo(10) = Me.mnuProNo10

            MenuEndPro(1) = Me.mnuEndPro1

            MenuEndPro(2) = Me.mnuEndPro2

            MenuEndPro(3) = Me.mnuEndPro3

            MenuEndPro(4) = Me.mnuEndPro4

            MenuEndPro(5) = Me.mnuEndPro5

            MenuEndPro(6) = Me.mnuEndPro6

            MenuEndPro(7) = Me.mnuEndPro7

            MenuEndPro(8) = Me.mnuEndPro8

            MenuEndPro(9) = Me.mnuEndPro9

            MenuEndPro(10) = Me.mnuEndPro10

            MenuSound(1) = Me.mnuSoundDorichan

            MenuSound(2) = Me.mnuSoundElectric

            MenuSound(3) = Me.mnuSoundUser

            MenuSound(4) = Me.mnuSoundNon

            BelvarenExeF = True

            SetInit()

            ' LoadDoriosE must run first, because LoadPrintCond uses the values it leaves as the
            ' defaults for keys that were never saved.
            LoadDoriosE()
            LoadPrintCond()

            HelpFile = Path.Combine(SysPath, "DoriosE.chm")

            ' Chapter 1 must be set before LoadChapName. On failure End stops the process at once,
            ' so FormClosing and its save never run.
            ChapNo = 1
            LoadChapName()
            If OkF = False Then
                End
            End If

            LoadGroup()
            If OkF = False Then
                End
            End If
            ' No student is chosen yet; every branch below sets StudentNo before
            ' Student(StudentNo) is used as a real record.
            StudentNo = 0

            ' No problem is running yet. DispCondF starts True so that the first SetBelvaren with
            ' a running problem also opens the condition window.
            ExeF = False
            DispCondF = True
            If UsableA = True Then

                ' In school mode the student is picked in FormInputNo. Otherwise group 1, student
                ' 1 is loaded together with its conditions, names and problem list.
                If SchoolF = True Then

                    Dim Dlg As FormInputNo
                    Dlg = New FormInputNo
                    Dlg.ShowDialog()

                Else
                    GroupNo = 1
                    StudentNo = 1
                    LoadCondData()
                    LoadStudName()
                    LoadStudPNo(StudentNo)

                End If

                ' State is set to 学習中 below and cleared only in FormClosing. Finding it still set
                ' means the previous run ended without going through the closing handler, so this
                ' is reported and logged.
                If Student(StudentNo).State = "学習中" Then
                    ErrorString = "前回のドリオスが正常終了していません。" & vbCrLf _
                                & "ドリオスを終了するときは、必ず画面右上の［×］ボタンをクリックしてください。"
                    MsgOkE(ErrorString)
                    SaveError()
                End If

            Else
                ' The trial user is built in memory with a fixed number, name and problem list. It
                ' starts with no saved problem (ProF 0) and first-launch count 0, so FirstWord is
                ' prepended below.
                GroupNo = 1
                StudentNo = 1
                LoadCondData()
                Student(StudentNo).Number = "101"
                Student(StudentNo).Name = "体験ユーザー"
                Student(StudentNo).PNo = "C5,13,C6,6,C10,2,3,23,C11,2,C6,8,C10,6,23,C11,41"
                Student(StudentNo).ProF = 0
                Student(StudentNo).Sound = 1
                Student(StudentNo).Start = 0
                StartWord = ""
                EndWord = ""
                FirstWord = "A,H"
                LastWord = "F,E"

            End If

            ' StartWord can select a startup message, for example "M2" shows message 2; see
            ' DisplayMsg1.
            Dim W As String
            W = StartWord
            If Len(W) > 0 Then DisplayMsg1(W)

            SoundA("Hello.wav")

            Me.Text = UserName & " " & GName(GroupNo) & " ID:" & Student(StudentNo).Number _
                    & " " & Student(StudentNo).Name

            ' FirstWord is prepended to the problem list only on a student's first launch (Start =
            ' 0). For example, FirstWord "A,H" and PNo "C5,13" give "A,H,C5,13", and an empty PNo
            ' gives just "A,H". Start is raised on every launch, so later launches skip this.
            Dim I2 As Integer
            I2 = Student(StudentNo).Start
            If I2 = 0 Then
                If Len(FirstWord) > 0 Then
                    If Len(Student(StudentNo).PNo) > 0 Then
                        Student(StudentNo).PNo = FirstWord & "," & Student(StudentNo).PNo
                    Else
                        Student(StudentNo).PNo = FirstWord
                    End If
                End If
            End If
            Student(StudentNo).Start = I2 + 1
            ' Marks the session as active; FormClosing clears the mark and saves it.
            Student(StudentNo).State = "学習中"


            ' ProF > 0 means a problem was saved unfinished. If LoadPro fails, ProF is reset and
            ' no problem runs; if it succeeds, the end flags are saved and ExeF turns on. Both
            ' outcomes save the list and refresh the windows.
            If Student(StudentNo).ProF > 0 Then

                LoadPro()
                If OkF = False Then
                    Student(StudentNo).ProF = 0
                    ExeF = False

                Else
                    SaveEndFlag(StudentNo)
                    ExeF = True

                End If
                SaveStudPNoE(StudentNo)
                SetBelvaren()

            Else
                ' MakeProblem chooses the next problem. The list is saved here only if ProF is
                ' still 0 after it returns.
                MakeProblem()
                If Student(StudentNo).ProF = 0 Then
                    SaveStudPNoE(StudentNo)

                End If

            End If

        Catch ex As Exception

            ' Any error during startup is reported and then ends the process, since the form is
            ' only partly set up.
            SystemError(ex)
            End

        End Try


    End Sub

    Private Sub FormMain_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing


        ' Only a close started by the user asks for confirmation; other close reasons skip the
        ' question and save at once.
        If eventArgs.CloseReason = CloseReason.UserClosing Then
            Dim Ans As Integer
            Ans = MsgOKCancel("ドリオスを終了します。")
            ' キャンセル keeps the window open, and the state is not cleared.
            If Ans = vbCancel Then
                eventArgs.Cancel = True
                Exit Sub

            End If

        End If

        ' Clearing State before saving is what lets the next start know this session ended
        ' normally.
        Student(StudentNo).State = ""
        SaveStudPNoE(StudentNo)

        SoundA("Goodbye.wav")

    End Sub

    Private Sub FormMain_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' The layout is saved after closing; EndWord can then pick a parting message the same way
        ' StartWord does at startup.
        SaveForm(Me, Nothing)

        Dim W As String
        W = EndWord
        If Len(W) > 0 Then DisplayMsg1(W)


    End Sub

    Private Sub MenuFile_DropDownOpening(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuFile.DropDownOpening

        ' While a problem runs, lesson and problem selection are locked and only printing is
        ' offered. With no problem running, selection depends on UsableA and printing is off.
        If ExeF = True Then
            Me.mnuSelectLesson.Enabled = False
            Me.mnuSelectProblem.Enabled = False
            Me.mnuPrintProblem.Enabled = True
        Else
            If UsableA = True Then
                Me.mnuSelectLesson.Enabled = True
                Me.mnuSelectProblem.Enabled = True
            Else
                Me.mnuSelectLesson.Enabled = False
                Me.mnuSelectProblem.Enabled = False
            End If
            Me.mnuPrintProblem.Enabled = False
        End If

    End Sub

    Private Sub MenuDisp_DropDownOpening(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuView.DropDownOpening
        Dim I As Integer
        ' With no problem running, every problem-related view item is disabled.
        If ExeF = False Then
            Me.mnuProblem.Enabled = False
            Me.mnuHelp.Enabled = False
            Me.mnuInput.Enabled = False
            Me.mnuCond.Enabled = False
            Me.mnuArrange.Enabled = False
            Me.mnuHint.Enabled = False
            Me.mnuExample.Enabled = False
            Me.mnuSolution.Enabled = False
            Me.mnuProName.Enabled = False
            Me.mnuStudentAnswer.Enabled = False
            Me.mnuEndPro.Enabled = False

        Else
            Me.mnuProblem.Enabled = True
            Me.mnuHelp.Enabled = True
            Me.mnuInput.Enabled = True
            Me.mnuCond.Enabled = True
            Me.mnuArrange.Enabled = True
            ' Hint is offered if it was already used on problem M, if the limit MHint is negative
            ' (no limit), or if the student's count is below the limit, and in every case only
            ' when Pro(M+20) is not empty. For example, MHint 3 and NHint 2 enable it, while NHint
            ' 3 with HntF(M) False disables it. Example and solution follow the same rule without
            ' the Pro check.
            If (HntF(M) = True Or MHint < 0 Or Student(StudentNo).NHint < MHint) _
                And Pro(M + 20) <> "" Then
                Me.mnuHint.Enabled = True
            Else
                Me.mnuHint.Enabled = False
            End If
            If ExmF(M) = True Or MExam < 0 Or Student(StudentNo).NExam < MExam _
                Then
                Me.mnuExample.Enabled = True
            Else
                Me.mnuExample.Enabled = False
            End If

            If SolF(M) = True Or MSol < 0 Or Student(StudentNo).NSol < MSol Then
                Me.mnuSolution.Enabled = True
            Else
                Me.mnuSolution.Enabled = False
            End If

            Me.mnuProName.Enabled = True

            ' A problem's end item stays disabled while the problem is still open, meaning not
            ' answered correctly and with fewer than MAns tries. With MAns 3, AnsN 2 keeps it
            ' disabled and AnsN 3 enables it.
            For I = 1 To NPro
                If AnsF(I) = False And AnsN(I) < MAns Then
                    MenuEndPro(I).Enabled = False
                Else
                    MenuEndPro(I).Enabled = True
                End If
            Next I

        End If


    End Sub

    Private Sub MenuChange_DropDownOpening(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles MenuChange.DropDownOpening

        Dim I As Integer

        ' Back is enabled if any earlier problem is still open, using the same open test as above.
        ' Next, further down, looks at the later problems in the same way.
        I = M
        Me.mnuChangeBack.Enabled = False
        Do While I > 1
            I = I - 1
            If AnsF(I) = False And AnsN(I) < MAns Then
                Me.mnuChangeBack.Enabled = True
                Exit Do
            End If
        Loop

        I = M
        Me.mnuChangeNext.Enabled = False
        Do While I < NPro
            I = I + 1
            If AnsF(I) = False And AnsN(I) < MAns Then
                Me.mnuChangeNext.Enabled = True
                Exit Do
            End If
        Loop

        ' Direct jumps are offered only to open problems other than the current problem M.
        For I = 1 To NPro
            MenuProNo(I).Enabled = False
            If AnsF(I) = False And AnsN(I) < MAns Then
                If I <> M Then
                    MenuProNo(I).Enabled = True
                End If
            End If
        Next I


        ' Passing follows the same limit rule as hints: a negative MPass means no limit.
        If MPass < 0 Or Student(StudentNo).NPass < MPass Then
            Me.mnuChangePass.Enabled = True
        Else
            Me.mnuChangePass.Enabled = False
        End If

    End Sub

    Private Sub MenuTool_DropDownOpening(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuTool.DropDownOpening
        Dim I As Integer

        ' Clears every check first so that only the student's current choice stays checked.
        For I = 1 To 4
            MenuSound(I).Checked = False
        Next I

        If Student(StudentNo).Sound > 0 Then
            MenuSound(Student(StudentNo).Sound).Checked = True
        Else

            MenuSound(4).Checked = True
        End If

    End Sub
    Private Sub MenuFile_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuPrintProblem.Click, mnuSelectProblem.Click, mnuSelectLesson.Click, mnuEnd.Click
        Try

            ' The Tag set on each menu item picks the action; a Tag with no matching case does
            ' nothing.
            Dim Index As Integer = CType(eventSender, ToolStripMenuItem).Tag

            Select Case Index
                Case 1
                    ' Only one of the lesson and chapter selection windows is open at a time; the
                    ' other one is closed before this one is shown.
                    FormSelectChapE.Close()
                    FormSelectLessE.Show()
                    FormSelectLessE.Activate()
                Case 2
                    FormSelectLessE.Close()

                    FormSelectChapE.Show()
                    FormSelectChapE.Activate()
                Case 4
                    ' MenuNo = 1 opens the paper dialog for printing problems; the Tools menu
                    ' opens the same dialog with MenuNo = 0.
                    MenuNo = 1
                    Dim Dlg As FormSetPaper
                    Dlg = New FormSetPaper
                    Dlg.ShowDialog()
                Case 6
                    ' Close runs FormClosing first. If the user cancels there, the form is not
                    ' disposed and End is skipped.
                    Me.Close()
                    If Me.IsDisposed Then End
            End Select

        Catch ex As Exception

            SystemError(ex)

        End Try

    End Sub

    Private Sub MenuDisp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuReport.Click, mnuStudentAnswer.Click, mnuInput.Click, mnuProName.Click, mnuSolution.Click, mnuProblem.Click, mnuHint.Click, mnuHelp.Click, mnuExample.Click, mnuCond.Click, mnuArrange.Click, mnuEndPro.Click
        Try

            Dim Index As Integer = CType(eventSender, ToolStripMenuItem).Tag

            Select Case Index
                Case 1
                    DisplayPro()

                    frmDisplay(FPro).Activate()

                Case 2
                    DisplayHlp()

                    frmDisplay(FHlp).Activate()
                Case 3
                    FormAnsIn.Show()
                    FormAnsIn.Activate()
                Case 4
                    FormDispCond.Show()
                    FormDispCond.Activate()
                    ' Remembered so SetBelvaren reopens the condition window when the next problem
                    ' starts.
                    DispCondF = True

                Case 5
                    ArrangeForm()

                Case 7
                    DisplayHnt()

                    frmDisplay(FHnt).SendToBack() 'Mono: 使用方法と同じく、後ろへ回してから上げる
                    frmDisplay(FHnt).Activate()
                Case 8
                    DisplayExm()
                    ' frmDisplay(FExm) is activated only if ExmF(0) is set after DisplayExm.
                    If ExmF(0) Then
                        frmDisplay(FExm).SendToBack()
                        frmDisplay(FExm).Activate()
                    End If
                Case 9
                    DisplaySol()

                    frmDisplay(FSol).SendToBack()
                    frmDisplay(FSol).Activate()
                Case 11

                    ' Str gives positive numbers a leading space, which Mid(..., 2) removes:
                    ' Str(3) is " 3", so the text reads 第3章.
                    MsgOkI("第" & VB.Mid(Str(ChapNo), 2) & "章" & "  " & Chapter(ChapNo).Name _
                         & vbCrLf & "第" & VB.Mid(Str(SecNo), 2) & "節" & "  " & SecName _
                         & vbCrLf & "ランク " & SecGrade & "  問" & VB.Mid(Str(M), 2))


                Case 12

                    Dim Dlg As FormDispInpAns
                    Dlg = New FormDispInpAns
                    Dlg.ShowDialog()

                Case 14
                    Dim Dlg As FormResult
                    Dlg = New FormResult
                    Dlg.ShowDialog()

            End Select

        Catch ex As Exception

            SystemError(ex)

        End Try

    End Sub
    Private Sub MenuEndPro_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuEndPro4.Click, mnuEndPro3.Click, mnuEndPro2.Click, mnuEndPro10.Click, mnuEndPro1.Click, mnuEndPro9.Click, mnuEndPro8.Click, mnuEndPro7.Click, mnuEndPro6.Click, mnuEndPro5.Click
        Try


            Dim I As Integer
            I = CType(eventSender, ToolStripMenuItem).Tag
            ' The same problem number is passed as both arguments of DisplayPHS.
            DisplayPHS(I, I)

        Catch ex As Exception

            SystemError(ex)

        End Try

    End Sub

    Private Sub MenuChange_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuChangeNext.Click, mnuChangePass.Click, mnuChangeBack.Click, mnuChangeAnyone.Click
        Try

            Dim J As Integer
            Dim I As Integer = CType(eventSender, ToolStripMenuItem).Tag
            Dim AsS As String
            Dim FirstS As String
            Dim ScS As String
            Dim N As Integer

            ' Back and Next search outward from the current problem for the nearest open one, make
            ' it current and redisplay it. If no open problem is found, nothing changes.
            J = M
            Select Case I
                Case 1
                    Do While J > 1
                        J = J - 1
                        If AnsF(J) = False And AnsN(J) < MAns Then
                            M = J
                            FormAnsIn.DispPro()

                            Exit Sub
                        End If

                    Loop
                Case 2
                    Do While J < NPro
                        J = J + 1
                        If AnsF(J) = False And AnsN(J) < MAns Then
                            M = J
                            FormAnsIn.DispPro()

                            Exit Sub
                        End If

                    Loop
                Case 5
                    ' The list is split at its first ";" into FirstS, the text before it, and ScS,
                    ' the rest including the ";". For example, "12,5;C3" gives "12,5" and ";C3".
                    AsS = Student(StudentNo).PNo
                    N = InStr(AsS, ";")

                    If N > 0 Then
                        FirstS = VB.Left(AsS, N - 1)
                        ScS = Mid(AsS, N)
                    Else
                        FirstS = AsS
                        ScS = ""
                    End If

                    ' N points just past the first comma. Passing is refused when FirstS has no
                    ' further comma and no "-" after that point. For example, "12,5" gives N = 4
                    ' and is refused. With no comma at all, N is 1 and the whole text is searched.
                    N = InStr(FirstS, ",") + 1

                    If InStr(N, FirstS, ",") = 0 Then
                        If InStr(N, FirstS, "-") = 0 Then

                            MsgOkI("この問題は後回しにできません。")
                            Exit Sub
                        End If
                    End If

                    N = MsgOKCancel("この問題を後回しにします。" & vbCrLf _
                          & "次回は、現在正解している小問の有無に関わらず新しい問題が出題されます。")
                    ' N is reused for the dialog answer.
                    If N = vbOK Then

                        '		問題 M の問番号を消去；
                        DeleteProNo(FirstS)

                        '		先頭から空いているところに問題番号を挿入； 
                        N = Len(FirstS) + 1
                        InsertProNo(FirstS, N)

                        ' The rebuilt list is saved on the student. ProF 0 makes the next start
                        ' choose a new problem, and each pass adds 1 to NPass and takes 100 from
                        ' Score before the display is refreshed and a new problem is made.
                        AsS = FirstS + ScS
                        Student(StudentNo).PNo = AsS
                        Student(StudentNo).ProF = 0
                        Student(StudentNo).NPass = Student(StudentNo).NPass + 1
                        Student(StudentNo).Score = Student(StudentNo).Score - 100

                        FormAnsIn.DispNPass()
                        FormAnsIn.DispScore()

                        MakeProblem()

                    End If


            End Select

        Catch ex As Exception

            SystemError(ex)

        End Try

    End Sub

    Private Sub MenuProNo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuProNo4.Click, mnuProNo3.Click, mnuProNo2.Click, mnuProNo10.Click, mnuProNo1.Click, mnuProNo9.Click, mnuProNo8.Click, mnuProNo7.Click, mnuProNo6.Click, mnuProNo5.Click
        Try

            Dim I As Integer = CType(eventSender, ToolStripMenuItem).Tag

            ' M becomes the clicked problem number; the menu offers only open problems other than
            ' the current one.
            M = I

            FormAnsIn.DispPro()

        Catch ex As Exception

            SystemError(ex)

        End Try

    End Sub

    Private Sub MenuTool_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSound.Click, mnuSetPrint.Click, mnuSetDisplay.Click, mnuPassword.Click
        Try

            Dim I As Integer = CType(eventSender, ToolStripMenuItem).Tag

            Select Case I
                Case 1
                Case 2
                    Dim Dlg As FormPassWordSet
                    Dlg = New FormPassWordSet
                    Dlg.ShowDialog()

                Case 4
                    Dim Dlg As FormSetDisplay
                    Dlg = New FormSetDisplay
                    Dlg.ShowDialog()

                    ' OkF True means the display dialog was accepted. The screen font then takes
                    ' the new display font, and each display window that is loaded is redrawn. The
                    ' condition window's text box gets a font adjusted by SetObject.
                    If OkF = True Then
                        ScreenFontName = DisplayFontName
                        ScreenFontSize = DisplayFontSize
                        If frmDisplay(FPro).LoadF = True Then
                            DisplayPro1()
                        End If
                        If frmDisplay(FHnt).LoadF = True Then
                            DisplayHnt()
                        End If
                        If frmDisplay(FSol).LoadF = True Then
                            DisplaySol()
                        End If
                        If frmDisplay(FHlp).LoadF = True Then
                            DisplayHlp()
                        End If
                        If frmDisplay(FExm).LoadF = True Then
                            DisplayExm()
                        End If

                        If FormDispCond.LoadF = True Then
                            With FormDispCond.TextBox1
                                Dim F As System.Drawing.Font
                                F = .Font
                                SetObject(F)
                                .Font = F
                            End With
                        End If

                    End If
                Case 5
                    ' MenuNo = 0 marks the paper dialog as opened for print settings rather than
                    ' for printing problems.
                    MenuNo = 0
                    Dim Dlg As FormSetPaper
                    Dlg = New FormSetPaper
                    ' A style accepted with OK is kept for this student; キャンセル keeps nothing.
                    AddHandler Dlg.btnOK.Click, AddressOf SavePrintCond
                    Dlg.ShowDialog()

            End Select

        Catch ex As Exception

            SystemError(ex)

        End Try

    End Sub

    Private Sub MenuSound_Click(ByVal eventSender As System.Object _
                        , ByVal eventArgs As System.EventArgs) _
                        Handles mnuSoundNon.Click, mnuSoundUser.Click, mnuSoundElectric.Click, mnuSoundDorichan.Click
        Try

            Dim I As Integer = CType(eventSender, ToolStripMenuItem).Tag
            ' The no-sound item has Tag 4 and is stored as 0, which MenuTool_DropDownOpening maps
            ' back to slot 4.
            If I = 4 Then I = 0
            Student(StudentNo).Sound = I

        Catch ex As Exception

            SystemError(ex)

        End Try

    End Sub


    Private Sub MenuHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHowTo.Click, mnuVersion.Click, mnuQuestion.Click, mnuHomePage.Click
        Try


            Dim I As Integer = CType(eventSender, ToolStripMenuItem).Tag

            Select Case I
                Case 1
                    DisplayHelp()

                    frmDisplay(FHelp).SendToBack() 'Mono: 隠した MDI 子は再表示で前に出ず Activate も上げないので、後ろへ回してから上げる
                    frmDisplay(FHelp).Activate()
                Case 2
                    Dim Dlg As FormQuestion
                    Dlg = New FormQuestion
                    Dlg.ShowDialog()
                Case 3
                    ' Type.GetType("Mono.Runtime") returns Nothing except on Mono, so only Mono
                    ' runs xdg-open explicitly.
                    If Type.GetType("Mono.Runtime") Is Nothing Then
                        System.Diagnostics.Process.Start("http://www.drill-maker.example/")
                    Else 'Mono の ShellExecute は xdg-open を見つけても起動しない
                        System.Diagnostics.Process.Start("xdg-open", "http://www.drill-maker.example/")
                    End If
                Case 5
                    MsgBox("ドリオス Ver " & My.Application.Info.Version.ToString & " です。" _
                        & vbCrLf, , "ドリオス")
            End Select

        Catch ex As Exception

            SystemError(ex)

        End Try

    End Sub
    ''' <summary>
    ''' Finds the first "M" in W and reads the number after it with Val, which stops at the first
    ''' character that is not a digit. For example, "M12,3" gives 12. The message is shown only when
    ''' the number is between 1 and MMess, and W is left unchanged.
    ''' </summary>
    Private Sub DisplayMsg1(ByRef W As String)
        Dim I As Integer
        Dim J As Integer
        I = InStr(W, "M")
        If I > 0 Then
            J = Val(Mid(W, I + 1))
            If 1 <= J And J <= MMess Then
                DisplayMsg(J)
            End If
        End If
    End Sub
    ''' <summary>
    ''' With a problem running, all four menus are enabled and problem items 1 to NPro are shown
    ''' while the rest up to 10 are hidden. Then the problem, help, optional condition and answer
    ''' windows are opened. Without a problem, the Change menu is disabled and the problem windows
    ''' are hidden or closed.
    ''' </summary>
    Public Sub SetBelvaren()

        Dim I As Integer

        If ExeF = True Then

            Me.MenuFile.Enabled = True
            Me.MenuView.Enabled = True
            Me.MenuChange.Enabled = True
            Me.MenuTool.Enabled = True

            For I = 1 To NPro
                Me.MenuEndPro(I).Visible = True
                Me.MenuProNo(I).Visible = True
            Next I

            For I = NPro + 1 To 10
                Me.MenuEndPro(I).Visible = False
                Me.MenuProNo(I).Visible = False
            Next I
            DisplayPro()
            DisplayHlp()
            If DispCondF = True Then
                FormDispCond.Show()
            End If
            FormAnsIn.Show()
            FormAnsIn.DispState()
            FormAnsIn.DispInp()

        Else
            Me.MenuFile.Enabled = True
            Me.MenuView.Enabled = True
            Me.MenuChange.Enabled = False
            Me.MenuTool.Enabled = True

            ' The usage help window frmDisplay(FHelp) is left open when no problem is running.
            frmDisplay(FPro).Visible = False
            frmDisplay(FHnt).Visible = False
            frmDisplay(FSol).Visible = False
            frmDisplay(FHlp).Visible = False
            frmDisplay(FExm).Visible = False

            FormAnsIn.Close()
            FormDispInpAns.Close()
            FormDispCond.Close()
        End If

    End Sub
    ''' <summary>
    ''' Disables the four menus and the how-to item, and every open form except OpenForms(0).
    ''' OnBelvaren undoes exactly this set.
    ''' </summary>
    Public Sub OffBelvaren()

        Me.MenuFile.Enabled = False
        Me.MenuView.Enabled = False
        Me.MenuChange.Enabled = False
        Me.MenuTool.Enabled = False
        Me.mnuHowTo.Enabled = False
        Dim I As Integer
        ' The loop stops at index 1 and skips OpenForms(0), so this form, opened first, keeps
        ' running and can re-enable the others. OnBelvaren follows the same rule.
        For I = My.Application.OpenForms.Count - 1 To 1 Step -1
            My.Application.OpenForms.Item(I).Enabled = False
        Next I


    End Sub
    Public Sub OnBelvaren()

        Me.MenuFile.Enabled = True
        Me.MenuView.Enabled = True
        Me.MenuChange.Enabled = True
        Me.MenuTool.Enabled = True
        Me.mnuHowTo.Enabled = True
        Dim I As Integer
        For I = My.Application.OpenForms.Count - 1 To 1 Step -1
            My.Application.OpenForms.Item(I).Enabled = True
        Next I


    End Sub
    Public Sub MenuPrintDo()


        ' Switches output to the print target, applies the paper setting and the printer font
        ' scale, and starts at the top-left margin before building the lines.
        FForm = FPrn

        SetBelvarenPaper()

        SetFontScale(PrinterFontName, PrinterFontSize)


        XB = 0
        XP = MarginLeft + XB
        YP = MarginTop

        ProLevel = 1


        ' Header lines come first: student number and name, then the sheet label FNSP(SheetNo + 1)
        ' when SheetNo is not negative, then the grade and section name.
        StartExp("&NO." & Student(StudentNo).Number & " " & Student(StudentNo).Name)
        Dim Ks As String
        If Student(StudentNo).SheetNo < 0 Then
            Ks = ""
        Else
            Ks = "【" & FNSP(Student(StudentNo).SheetNo + 1) & "】"
        End If
        StartExp("&" & Ks & SecGrade & "［" & SecName & "］")

        Dim I As Integer
        ' Pro(0) is printed only when it is not empty; each problem 1 to NPro follows at level 2,
        ' led by its number from FnProNo.
        If Len(Pro(0)) > 0 Then
            StartExp(Pro(0))
        End If

        For I = 1 To NPro
            ProLevel = 2
            StartExp(FnProNo(I) & " " & Pro(I))
        Next I

        PrintDo(PrintDoc)

    End Sub

    Public Sub LoadDoriosE()

        ' Every value gets a default first. If the file is missing or ends early, the empty Catch
        ' keeps whatever was read before the failure and leaves the rest at their defaults.
        Dim FileName As String
        Dim W As String
        FileName = Path.Combine(BelvarenPath, "DoriosE.dat")
        W = ""

        Try

            ProbPath = Path.Combine(BelvarenPath, "Problem")
            StudPath = Path.Combine(BelvarenPath, "Student")
            PassWord = ""
            MR = 100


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

            srOpen(FileName)

            ' The first field is read into W and not used; the order of the reads below must match
            ' the field order of the file.
            srReadData(W)

            srReadData(ProbPath)
            srReadData(StudPath)
            srReadData(PassWord)
            srReadData(MR)

            srReadData(ScreenFontName)
            srReadData(ScreenFontSize)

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

        Catch

        Finally
            ' Finally runs even after a failure and sets the screen font to the display font, so
            ' it ends equal to it whatever was read for it.
            srClose()
            ScreenFontName = DisplayFontName
            ScreenFontSize = DisplayFontSize

        End Try


    End Sub
    ''' <summary>
    ''' Writes the eight print values under the PrintCond section; LoadPrintCond reads them back
    ''' under the same keys. It takes no parameters but is still attached to btnOK.Click through
    ''' AddHandler, which Visual Basic allows for a handler without parameters.
    ''' </summary>
    Private Sub SavePrintCond()

        Dim Section As String

        Section = "PrintCond"

        SaveSetting(ProjectSubFolder, Section, "Kind", PaperKind)
        SaveSetting(ProjectSubFolder, Section, "Land", PaperLand)
        SaveSetting(ProjectSubFolder, Section, "Top", PrinterMarginTop)
        SaveSetting(ProjectSubFolder, Section, "Bottom", PrinterMarginBottom)
        SaveSetting(ProjectSubFolder, Section, "Left", PrinterMarginLeft)
        SaveSetting(ProjectSubFolder, Section, "Right", PrinterMarginRight)
        SaveSetting(ProjectSubFolder, Section, "FontName", PrinterFontName)
        SaveSetting(ProjectSubFolder, Section, "FontSize", PrinterFontSize)

    End Sub

    Private Sub LoadPrintCond()

        Dim Section As String

        Section = "PrintCond"

        ' Stored values are strings and are converted on assignment. A missing key keeps the
        ' value LoadDoriosE read from DoriosE.dat.
        PaperKind = GetSetting(ProjectSubFolder, Section, "Kind", PaperKind)
        PaperLand = GetSetting(ProjectSubFolder, Section, "Land", PaperLand)
        PrinterMarginTop = GetSetting(ProjectSubFolder, Section, "Top", PrinterMarginTop)
        PrinterMarginBottom = GetSetting(ProjectSubFolder, Section, "Bottom", PrinterMarginBottom)
        PrinterMarginLeft = GetSetting(ProjectSubFolder, Section, "Left", PrinterMarginLeft)
        PrinterMarginRight = GetSetting(ProjectSubFolder, Section, "Right", PrinterMarginRight)
        PrinterFontName = GetSetting(ProjectSubFolder, Section, "FontName", PrinterFontName)
        PrinterFontSize = GetSetting(ProjectSubFolder, Section, "FontSize", PrinterFontSize)

    End Sub

End Class
