' Lets the user pick a chapter and then a section from two 80-row lists, and either renders that
' section's entries into an off-screen bitmap or inserts a number into the text box at the caret.
' Choosing a chapter refills the section list. Choosing a section goes through LoadPat, MakePro
' and DisplayPro1, and SetPicture then crops the shared drawing bitmap BitMapA into Bitmap1. The
' resize handler sizes the scroll bars from Bitmap1, and Paint, dragging and the arrow keys all
' read and move the same scroll values. ChapNo, SecNo, SelectProNo, DisplayProF and the drawing
' extents are shared state kept outside this form.
Option Strict Off
Option Explicit On
Friend Class FormSelectPro
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' True from the end of Load until FormClosed; it stops FormClosing from saving settings and
	''' DisplayProNo from editing the text box while the form is not live.
	''' </summary>
	Public LoadF As Boolean
	''' <summary>
	''' Pixels per scroll-bar unit: a scroll value of 100 shows the bitmap from pixel 200.
	''' </summary>
	Const ScrollX As Single = 2
	Const ScrollY As Single = 2
	''' <summary>
	''' Left-button drag state: DragF marks a drag in progress, and SX/SY hold the last pointer
	''' position in Picture1 coordinates.
	''' </summary>
	Dim DragF As Boolean
	Dim SX, SY As Single
	''' <summary>
	''' How far the bitmap exceeds the picture's client area in pixels, or 0 when it fits; these are
	''' the upper limits for drag and key scrolling.
	''' </summary>
	Dim OutWidth, OutHeight As Single
	''' <summary>
	''' Starts out drawing on the shared BitMapA; SetPicture replaces both fields with a cropped
	''' copy.
	''' </summary>
	Dim Bitmap1 As Bitmap = BitMapA
	Dim Graphics1 As Graphics = Graphics.FromImage(Bitmap1)
	Private Sub FormSelectPro_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        SetObject(Me.Font) 'フォントを替えるとフォームが拡大されるので、置き場所はその後で読む
        LoadForm(Me, Nothing)
        ListChap.ItemHeight = Font.Height : ListSec.ItemHeight = Font.Height 'Mono は設計時の 12 のままで行が重なる
        ' Redraws the last rendered section before the lists are filled, once DisplayProF has been
        ' set by an earlier DisplayPro.
        If DisplayProF Then DisplayPro1()
        Text1.Text = SelectProNo
        DisplayChap()
        DisplaySec()
        ' ChapNo and SecNo are 1-based, while the list indexes are 0-based.
        ListChap.SelectedIndex = ChapNo - 1
        ListSec.SelectedIndex = SecNo - 1
        LoadF = True
    End Sub
	Private Sub FormSelectPro_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		If Not LoadF Then Exit Sub 'Mono は一度も表示されなかった子フォームにも FormClosing を送る
		SelectProNo = Text1.Text
		SaveForm(Me, Nothing)
		SaveSetting(ProjectSubFolder, Name, "Splitter1", CStr(SplitContainer1.SplitterDistance))
		SaveSetting(ProjectSubFolder, Name, "Splitter2", CStr(SplitContainer2.SplitterDistance))
		SaveSetting(ProjectSubFolder, Name, "Splitter3", CStr(SplitContainer3.SplitterDistance))
	End Sub
	Private Sub FormSelectPro_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		LoadF = False
	End Sub
	Private Sub ListChap_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles ListChap.KeyDown
		Dim KeyCode As System.Windows.Forms.Keys = eventArgs.KeyCode
		Select Case KeyCode
		Case System.Windows.Forms.Keys.Return
			' Commits the highlighted chapter and moves focus to the section list, the same as a
			' left click.
			ChapNo = ListChap.SelectedIndex + 1
			DisplaySec()
			ListSec.Select()
		Case System.Windows.Forms.Keys.Escape
			Me.Close()
		End Select
	End Sub
	Private Sub ListChap_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles ListChap.MouseUp
		Dim Button As System.Windows.Forms.MouseButtons = eventArgs.Button
		If Button = System.Windows.Forms.MouseButtons.Left Then
			ChapNo = ListChap.SelectedIndex + 1
			DisplaySec()
			ListSec.Select()
		End If
	End Sub
	Public Sub DisplayChap()
		Dim I As Integer
		ListChap.Items.Clear()
		For I = 1 To 80
			ListChap.Items.Add(FNListChap(I, Chapter(I)))
		Next 
	End Sub
	Private Sub ListSec_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ListSec.SelectedIndexChanged
		' SecNo follows the highlight immediately, so DisplayPro and DisplayProNo act on whatever
		' row is currently selected.
		SecNo = ListSec.SelectedIndex + 1
	End Sub
	Private Sub ListSec_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ListSec.DoubleClick
		DisplayProNo()
	End Sub
	Private Sub ListSec_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles ListSec.KeyDown
		Dim KeyCode As System.Windows.Forms.Keys = eventArgs.KeyCode
		If KeyCode = System.Windows.Forms.Keys.Return Then
			If eventArgs.Shift Then
				DisplayProNo()
			Else
				DisplayPro()
			End If
		End If
	End Sub
	Private Sub ListSec_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles ListSec.MouseUp
		' Keys.Shift is &H10000, so integer-dividing the modifier flags by it gives a nonzero
		' quotient, which converts to True, when Shift is among the held modifiers.
		Dim Shift As Boolean = System.Windows.Forms.Control.ModifierKeys \ &H10000
		If eventArgs.Button = System.Windows.Forms.MouseButtons.Left Then
			If Shift Then
				DisplayProNo()
			Else
				DisplayPro()
			End If
		End If
	End Sub
	Private Sub DisplayPro()
		' A section with an empty name has nothing to load, so the previous picture stays as it
		' is.
		If Section(ChapNo, SecNo).Name = "" Then Exit Sub
		LoadPat(ChapNo, SecNo)
		MakePro(Pro)
		DisplayPro1()
		DisplayProF = True
	End Sub
	Public Sub DisplayPro1()
		Dim I As Integer
		ClearPicture()
		' Str puts a leading space before non-negative numbers, so Mid(...,2) drops it: Str(3) is
		' " 3" and this yields "3".
		LabelPro.Text = "▼第" & Mid(Str(ChapNo), 2) & "章  " & Chapter(ChapNo).Name & "  第" & Mid(Str(SecNo), 2) & "節  " & Section(ChapNo, SecNo).Name
		' Unless UsableB is set, only sections 1 to 5 render; any other section prints a notice
		' instead.
		If UsableB Or SecNo < 6 Then
			ProLevel = 1
			InitExp()
			' A non-empty Pro(0) is printed at level 1 as a heading, and Pro(1) to Pro(NPro) are
			' printed at level 2, each prefixed by its number from FnProNo.
			If Len(Pro(0)) > 0 Then StartExp(Pro(0))
			For I = 1 To NPro
				ProLevel = 2
				StartExp(FnProNo(I) & " " & Pro(I))
			Next 
			PrintDo(PrintDoc)
		Else
			InitExp()
			PrintExp("体験版に付き、第６節以降は表示できません。")
			PrintDo(PrintDoc)
		End If
		SetPicture()
	End Sub
	Private Sub DisplayProNo()
		If LoadF = False Then Exit Sub
		Dim S As String
		Dim P As Integer
		If Section(ChapNo, SecNo).Name = "" Then Exit Sub
		With Text1
			S = .Text
			' SelectionStart is 0-based, so it is turned into the 1-based position the string
			' routine uses and turned back when the caret is restored.
			P = .SelectionStart + 1
			InsertProNo(S, P)
			.Text = S
			.SelectionStart = P - 1
		End With
	End Sub
	Public Sub DisplaySec()
		Dim I As Integer
		LabelSec.Text = "▼第" & Mid(Str(ChapNo), 2) & "章  " & Chapter(ChapNo).Name
		LoadSecName(ChapNo)
		ListSec.Items.Clear()
		For I = 1 To 80
			ListSec.Items.Add(FNListSec(I, Section(ChapNo, I)))
		Next 
		' Reselects the current section after the refill, which fires SelectedIndexChanged and
		' reassigns SecNo from the list.
		ListSec.SelectedIndex = SecNo - 1
	End Sub
	Private Sub SplitContainer3_Panel1_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles SplitContainer3.SplitterMoved, SplitContainer3.SizeChanged
		Dim WidthView As Single = SplitContainer3.Panel1.ClientRectangle.Width - Picture1.Left
		Dim HeightView As Single = SplitContainer3.Panel1.ClientRectangle.Height - Picture1.Top
		Dim S As Integer
		Dim ClientHeight, ClientWidth, PictureHeight As Single
		' The picture is first sized as if both scroll bars were shown. Each bar that is not
		' needed then hands its space back, and the height test runs after the width test so that
		' any reclaimed height counts.
		Dim PictureWidth As Single = WidthView - VScroll1.Width
		PictureHeight = HeightView - HScroll1.Height
		Picture1.Width = PictureWidth
		Picture1.Height = PictureHeight
		ClientWidth = Picture1.ClientRectangle.Width
		ClientHeight = Picture1.ClientRectangle.Height
		OutWidth = Bitmap1.Width - ClientWidth
		If OutWidth <= 0 Then
			OutWidth = 0
			PictureHeight = HeightView
			Picture1.Height = PictureHeight
			ClientHeight = Picture1.ClientRectangle.Height
			HScroll1.Value = 0
			HScroll1.Visible = False
		End If
		OutHeight = Bitmap1.Height - ClientHeight
		If OutHeight <= 0 Then
			OutHeight = 0
			PictureWidth = WidthView
			Picture1.Width = PictureWidth
			ClientWidth = Picture1.ClientRectangle.Width
			VScroll1.Value = 0
			VScroll1.Visible = False
		End If
		If OutWidth > 0 Then
			HScroll1.Top = Picture1.Top + PictureHeight
			HScroll1.Width = PictureWidth
			' The maximum is measured in 2-pixel units. After the LargeChange swap the highest
			' reachable value is OutWidth/2. For example, with a 1000-pixel bitmap and a 600-pixel
			' client, OutWidth is 400, the top value is 200 (a 400-pixel offset), LargeChange is
			' 240 units (80% of the view) and SmallChange is 15 units.
			HScroll1.Maximum = OutWidth / 2 + HScroll1.LargeChange - 1
			HScroll1.SmallChange = ClientWidth / 40
			S = ClientWidth / 2 * 0.8
			HScroll1.Maximum = HScroll1.Maximum + S - HScroll1.LargeChange
			HScroll1.LargeChange = S
			HScroll1.Visible = True
		End If
		If OutHeight > 0 Then
			VScroll1.Left = Picture1.Left + PictureWidth
			VScroll1.Height = PictureHeight
			VScroll1.Maximum = OutHeight / 2 + VScroll1.LargeChange - 1
			VScroll1.SmallChange = ClientHeight / 40
			S = ClientHeight / 2 * 0.8
			VScroll1.Maximum = VScroll1.Maximum + S - VScroll1.LargeChange
			VScroll1.LargeChange = S
			VScroll1.Visible = True
		End If
        Picture1.Refresh()
    End Sub
	Private Sub HScroll1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HScroll1.ValueChanged
        Picture1.Refresh()
    End Sub
	Private Sub VScroll1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VScroll1.ValueChanged
        Picture1.Refresh()
    End Sub
    Private Sub Picture1_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Picture1.MouseDown
        Dim Button As System.Windows.Forms.MouseButtons = eventArgs.Button
        Select Case Button
        Case System.Windows.Forms.MouseButtons.Left
            DragF = True
            SX = eventArgs.X
            SY = eventArgs.Y
        End Select
    End Sub
    Private Sub Picture1_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Picture1.MouseMove
        Dim X As Integer = eventArgs.X
        Dim S As Integer
        Dim Y As Integer = eventArgs.Y
        Dim SV As Integer
        If DragF Then
            ' Adds the pointer movement to the current pixel offset, so dragging left scrolls
            ' right and the content follows the pointer; the result is clamped to 0..OutWidth
            ' before it is converted back to units.
            S = HScroll1.Value * ScrollX + SX - X
            If S < 0 Then
                S = 0
            ElseIf S > OutWidth Then
                S = OutWidth
            End If
            HScroll1.Value = S / ScrollX
            ' Updating the anchor on every move makes each step relative to the last event rather
            ' than to where the drag began.
            SX = X
            SV = VScroll1.Value * ScrollY + SY - Y
            If SV < 0 Then
                SV = 0
            ElseIf SV > OutHeight Then
                SV = OutHeight
            End If
            VScroll1.Value = SV / ScrollY
            SY = Y
        End If
    End Sub
    Private Sub Picture1_MouseUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Picture1.MouseUp
        Dim Button As System.Windows.Forms.MouseButtons = eventArgs.Button
        Select Case Button
        Case System.Windows.Forms.MouseButtons.Left
            DragF = False
        End Select
    End Sub

    Private Sub Picture1_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles Picture1.PreviewKeyDown
        Dim Sn As Integer
        Select Case e.KeyCode
        Case Keys.Up
            ' Clamping keeps the value inside the reachable range, because assigning a value
            ' beyond the scroll bar's limits would throw.
            Sn = VScroll1.Value - VScroll1.SmallChange
            If Sn < 0 Then Sn = 0
            VScroll1.Value = Sn
            ' Marking the key as input keeps the arrow keys from moving focus between controls and
            ' lets them scroll instead.
            e.IsInputKey = True
        Case Keys.Down
            Sn = VScroll1.Value + VScroll1.SmallChange
            If Sn > OutHeight / ScrollY Then Sn = OutHeight / ScrollY
            VScroll1.Value = Sn
            e.IsInputKey = True
        Case Keys.Left
            Sn = HScroll1.Value - HScroll1.SmallChange
            If Sn < 0 Then Sn = 0
            HScroll1.Value = Sn
            e.IsInputKey = True
        Case Keys.Right
            Sn = HScroll1.Value + HScroll1.SmallChange
            If Sn > OutWidth / ScrollX Then Sn = OutWidth / ScrollX
            HScroll1.Value = Sn
            e.IsInputKey = True
        Case Keys.Escape, Keys.Enter
            e.IsInputKey = True
        End Select
    End Sub

	Private Sub Picture1_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles Picture1.Paint
		' These locals hide the drag fields and turn the scroll values into a pixel offset, so
		' only the visible slice of the bitmap is copied to the control's origin.
		Dim SX As Integer = HScroll1.Value * ScrollX
		Dim SY As Integer = VScroll1.Value * ScrollY
        Dim SR As New Rectangle(SX, SY, Picture1.Width, Picture1.Height)
        If Bitmap1 IsNot Nothing Then e.Graphics.DrawImage(Bitmap1, 0, 0, SR, GraphicsUnit.Pixel)
    End Sub
	Public Sub ClearPicture()
		' Resets the shared drawing state: the pen goes back to the top-left margins and the used
		' extents go to zero, so SetPicture can size the output from what is drawn next.
		SetBelvarenScreen(&HFFFFFF)
		XB = 0
		XP = MarginLeft + XB
		YP = MarginTop
		UsedX = 0
		UsedY = 0
    End Sub
    Public Sub SetPicture()
        Dim SX, SY As Integer
        ' The new bitmap covers only the drawn area plus the right and end margins, and DrawImage
        ' copies that top-left region of BitMapA into it.
        SX = UsedX + MarginRight
        SY = UsedY + GetEndMargin()
        ' The old Graphics is released before Bitmap1 changes, and Graphics1 is then rebuilt on
        ' the new bitmap.
        Graphics1.Dispose()
        Bitmap1 = New Bitmap(SX, SY)
        Graphics1 = Graphics.FromImage(Bitmap1)
        Graphics1.DrawImage(BitMapA, 0, 0)
        ' Recomputes the scroll ranges for the new bitmap size and repaints.
        SplitContainer3_Panel1_Resize(Me, New EventArgs())
    End Sub
End Class
