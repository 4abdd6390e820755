' A search-and-replace dialog for a data grid that belongs to another form. On load it copies the
' shared search and replace words into its text boxes. It shows the replace controls only when
' ReplaceF is set, and it reads the grid's current selection. Each button first calls GetData,
' which writes the words back to the shared globals and sets the row and column bounds. The button
' then sets a ReplaceP code of 1, 2 or 3 and passes the cursor and bounds to ReplaceDo. Whether a
' match was found comes back through the shared FoundF flag.
Option Strict Off
Option Explicit On
Friend Class FormReplace
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Index into FormDataA that selects the grid this dialog searches.
    ''' </summary>
    Public FormNo As Integer ''フォーム番号
    ''' <summary>
    ''' Set when either word is edited, and cleared by GetData.
    ''' </summary>
    Dim ChangeF As Boolean
    Dim I As Integer
    Dim I1 As Integer
    Dim I2 As Integer
    Dim J As Integer
    Dim J1 As Integer
    Dim J2 As Integer


    Private Sub FormReplace_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        LoadForm(Me, Nothing)
        SetObject(txtSearchWord.Font)
        SetObject(txtReplaceWord.Font)

        txtSearchWord.Text = FWord
        txtReplaceWord.Text = RWord

        If ReplaceF = True Then
            lblReplaceWord.Visible = True
            txtReplaceWord.Visible = True
            btnReplace.Visible = True
            btnAllReplace.Visible = True
        End If

        GetSelectCells(FormDataA(FormNo).DataGridView1, I1, J1, I2, J2)
        ' When the selection spans a single row, searching only the selection is not offered.
        If I1 = I2 Then
            optSelect.Enabled = False
            optCurrent.Checked = True
        Else
            optSelect.Enabled = True
            optSelect.Checked = True
        End If

        I = I1
        J = J1
        FoundF = False
        ChangeF = False
    End Sub
    Private Sub FormReplace_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If eventArgs.KeyCode = System.Windows.Forms.Keys.F1 Then
            System.Windows.Forms.Help.ShowHelp(Me, HelpFile, System.Windows.Forms.HelpNavigator.Topic, "補足.htm#検索設定")
        End If

    End Sub
    Private Sub FormReplace_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        SaveForm(Me, Nothing)
    End Sub
    Private Sub Text1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSearchWord.TextChanged, txtReplaceWord.TextChanged
        ' An edit disables Replace until Next runs again. This keeps a replace from acting on a
        ' match found with the old words.
        btnReplace.Enabled = False
        ChangeF = True
    End Sub
    Private Sub btnNext_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnNext.Click
        GetData()
        ReplaceP = 1
        ReplaceDo(I, I1, I2, J, J1, J2)

        ' Replace is enabled only when the last search reported a match through FoundF.
        If FoundF = True Then
            btnReplace.Enabled = True
        Else
            btnReplace.Enabled = False
        End If
    End Sub
    Private Sub btnReplace_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnReplace.Click
        GetData()
        ReplaceP = 2
        ReplaceDo(I, I1, I2, J, J1, J2)
        If FoundF = True Then
            btnReplace.Enabled = True
        Else
            btnReplace.Enabled = False
        End If
    End Sub
    Private Sub btnAllReplace_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnAllReplace.Click
        GetData()
        ' FoundF is cleared before ReplaceP 3 is set.
        FoundF = False
        ReplaceP = 3
        ReplaceDo(I, I1, I2, J, J1, J2)
    End Sub
    Private Sub btnCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
    Private Sub GetData()
        FWord = txtSearchWord.Text
        RWord = txtReplaceWord.Text
        If optCurrent.Checked = True Then
            ' DataGridView indices start at 0, but these bounds start at 1, so a current cell in
            ' row 4 gives I1 = 5. The range then runs down to the MMax of that grid, within a
            ' single column.
            I1 = FormDataA(FormNo).DataGridView1.CurrentCell.RowIndex + 1
            I2 = FormDataA(FormNo).MMax
            J1 = FormDataA(FormNo).DataGridView1.CurrentCell.ColumnIndex + 1
            J2 = J1
            ' In current-cell mode, FoundF is cleared only if the words were edited.
            If ChangeF = True Then
                FoundF = False

            End If
        ElseIf optTop.Checked = True Then
            I1 = 1
            I2 = FormDataA(FormNo).MMax
            J1 = FormDataA(FormNo).DataGridView1.CurrentCell.ColumnIndex + 1
            J2 = J1
            FoundF = False
        Else
            FoundF = False
        End If
        ' After the first use, later searches always run from the current cell, and the option to
        ' search only the selection is disabled.
        optCurrent.Checked = True
        optSelect.Enabled = False
        ChangeF = False

    End Sub
End Class
