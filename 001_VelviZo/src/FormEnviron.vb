' Lets the user edit three shared folder paths and the MR region number. Load copies the shared
' values into text boxes and keeps the starting ProbPath; OK writes the boxes back and, if
' ProbPath changed, reloads chapter names and refreshes FormSelectPro when it is loaded. Layout is
' restored on load and saved on close.
Option Strict Off
Option Explicit On
Friend Class FormEnviron
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Starting ProbPath, compared in btnOK_Click to decide whether chapter names must be reloaded.
	''' </summary>
	Dim ProbPath1 As String
	
	Private Sub FormEnviron_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		LoadForm(Me, Nothing)
		
		ProbPath1 = ProbPath
		
		txtBelvarenPath.Text = BelvarenPath
		txtProbPath.Text = ProbPath
		txtStudPath.Text = StudPath
		If MR < 0 Then
			txtRegion.Text = ""
		Else
			' Str puts a leading space before non-negative numbers, which Mid drops: 5 gives " 5"
			' then "5"; a negative MR shows as blank.
			txtRegion.Text = Mid(Str(MR), 2)
		End If
	End Sub
	
	Private Sub FormEnviron_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
		If eventArgs.KeyCode = System.Windows.Forms.Keys.F1 Then
			System.Windows.Forms.Help.ShowHelp(Me, HelpFile, System.Windows.Forms.HelpNavigator.Topic, "使用環境.htm")
		End If
	End Sub
	
	Private Sub FormEnviron_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		SaveForm(Me, Nothing)
	End Sub
	
	Private Sub btnBelvarenPath_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnBelvarenPath.Click
		Dim Path As String
		
		Path = txtBelvarenPath.Text
		' Path is copied back to the box only when OkF is set after GetFolder.
		GetFolder(Path)
		If OkF Then
			txtBelvarenPath.Text = Path
		End If
	End Sub
	
	Private Sub btnProbPath_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnProbPath.Click
		Dim Path As String
		
		Path = txtProbPath.Text
		GetFolder(Path)
		If OkF Then
			txtProbPath.Text = Path
		End If
	End Sub
	
	Private Sub btnStudPath_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnStudPath.Click
		Dim Path As String
		
		Path = txtStudPath.Text
		GetFolder(Path)
		If OkF Then
			txtStudPath.Text = Path
		End If
	End Sub
	
	Private Sub btnOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnOK.Click
		Dim SS As String
		
		BelvarenPath = txtBelvarenPath.Text
		ProbPath = txtProbPath.Text
		StudPath = txtStudPath.Text
		SS = txtRegion.Text
		If SS = "" Then
			MR = -1
		Else
			' Val reads the leading number, so "12abc" gives 12 and non-numeric text gives 0; a
			' blank box stays -1.
			MR = CInt(Val(SS))
		End If
		
		If ProbPath <> ProbPath1 Then
			LoadChapName()
			If FormSelectPro.LoadF Then
				FormSelectPro.DisplayChap()
				FormSelectPro.DisplaySec()
			End If
		End If
		
		Me.Close()
	End Sub
	
	Private Sub btnCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCancel.Click
		' Closing without copying leaves all shared values unchanged.
		Me.Close()
	End Sub
End Class
