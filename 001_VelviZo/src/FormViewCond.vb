' Dialog that edits the sort conditions and the view interval on working copies of the shared
' values SortItem, SortDownF, NSort and ViewInterval. Load copies those values into the fields
' ending in 1. The list buttons and radio handlers change only these copies, and DisplaySort
' redraws List2 and the radio buttons from them after each change. OK writes the copies back and
' sets OkF to True, while Cancel or any other close leaves the shared values untouched and OkF
' False.
Option Strict Off
Option Explicit On

Friend Class FormViewCond
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Indexed by sort slot from 1, with index 0 unused; Load puts the three designer buttons in
	''' slots 1 to 3.
	''' </summary>
	Dim optSortUp(MSort) As System.Windows.Forms.RadioButton
	Dim optSortDown(MSort) As System.Windows.Forms.RadioButton
	''' <summary>
	''' Working copies: slots 1 to NSort1 are in use, each holding a StudItem index and a descending
	''' flag.
	''' </summary>
	Dim NSort1 As Integer
	Dim SortItem1(MSort) As Integer
	Dim SortDownF1(MSort) As Boolean
	Dim ViewInterval1 As Integer
	
	Private Sub FormViewCond_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim i, NItem As Integer
		NItem = StudItem.GetUpperBound(0)
		VBAll.LoadForm(Me, Nothing)
		
		optSortUp(1) = optSortUp1
		optSortUp(2) = optSortUp2
		optSortUp(3) = optSortUp3
		optSortDown(1) = optSortDown1
		optSortDown(2) = optSortDown2
		optSortDown(3) = optSortDown3
		
		List1.Items.Clear()
		For i = 1 To NItem
			List1.Items.Add(StudItem(i))
		Next i
		For i = 1 To NSort
			SortItem1(i) = SortItem(i)
			SortDownF1(i) = SortDownF(i)
		Next i
		NSort1 = NSort
		ViewInterval1 = ViewInterval
		DisplaySort()
		List1.SelectedIndex = 0
		List2.SelectedIndex = 0
		TextBox1.Text = CStr(ViewInterval1)
	End Sub
	
	Private Sub FormViewCond_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		VBAll.SaveForm(Me, Nothing)
		OkF = False
	End Sub
	
	Private Sub List1_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles List1.DoubleClick
		btnInsert_Click(btnInsert, New System.EventArgs())
	End Sub
	
	Private Sub List2_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles List2.DoubleClick
		btnDelete_Click(btnDelete, New System.EventArgs())
	End Sub
	
	Private Sub optSortUp_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optSortUp1.CheckedChanged, optSortUp2.CheckedChanged, optSortUp3.CheckedChanged
		Dim Index As Integer
		
		With CType(eventSender, System.Windows.Forms.RadioButton)
			If .Checked Then
				' Tag must hold the slot number this button controls, since it indexes SortDownF1.
				Index = CInt(.Tag)
				
				SortDownF1(Index) = False
			End If
		End With
	End Sub
	
	Private Sub optSortDown_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optSortDown1.CheckedChanged, optSortDown2.CheckedChanged, optSortDown3.CheckedChanged
		Dim Index As Integer
		
		With CType(eventSender, System.Windows.Forms.RadioButton)
			If .Checked Then
				Index = CInt(.Tag)
				
				SortDownF1(Index) = True
			End If
		End With
	End Sub
	
	Private Sub btnInsert_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnInsert.Click
		Dim SortItem0, NextSortItem As Integer
		Dim i As Integer
		
		' List1 shows StudItem(1) onward, so its index plus one is the StudItem index; List2 row
		' plus one is the slot to insert at.
		SortItem0 = List1.SelectedIndex + 1
		NextSortItem = List2.SelectedIndex + 1
		' Moves slots from 2 down to the target one place later, e.g. target 1 copies slot 2 to 3,
		' then 1 to 2; the old slot 3 is lost, so a full list drops its last condition and keeps
		' its count.
		For i = 2 To NextSortItem Step -1
			SortItem1(i + 1) = SortItem1(i)
			SortDownF1(i + 1) = SortDownF1(i)
		Next i
		If NSort1 < MSort Then NSort1 = NSort1 + 1
		SortItem1(NextSortItem) = SortItem0
		SortDownF1(NextSortItem) = False
		DisplaySort()
		If NextSortItem < MSort Then
			List2.SelectedIndex = NextSortItem
		Else
			List2.SelectedIndex = NextSortItem - 1
		End If
	End Sub
	
	Private Sub btnDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnDelete.Click
		Dim NextSortItem As Integer
		Dim i As Integer
		
		NextSortItem = List2.SelectedIndex + 1
		' Pulls later slots up over the deleted one, e.g. deleting slot 1 copies 2 to 1 and 3 to
		' 2; for a target above 2 the loop does not run.
		For i = NextSortItem To 2
			SortItem1(i) = SortItem1(i + 1)
			SortDownF1(i) = SortDownF1(i + 1)
		Next i
		' Deleting on the trailing blank row leaves the count unchanged.
		If NextSortItem <= NSort1 Then NSort1 = NSort1 - 1
		DisplaySort()
		List2.SelectedIndex = NextSortItem - 1
	End Sub
	
	Private Sub btnOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnOK.Click
		Dim i As Integer
		
		Me.ActiveControl = btnOK
		For i = 1 To NSort1
			SortItem(i) = SortItem1(i)
			SortDownF(i) = SortDownF1(i)
		Next i
		NSort = NSort1
		ViewInterval = ViewInterval1
		Me.Close()
		' Close raises FormClosing, which sets OkF to False, so True must be set after Close
		' returns.
		OkF = True
	End Sub
	
	Private Sub Text1_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TextBox1.Leave
		Dim Text As String
		Dim NewValue As Integer
		
		Text = TextBox1.Text
		' Empty, zero or non-numeric text becomes 1. Val reads leading digits, so "12s" gives 12,
		' and an exponent such as "9e9" is capped at 999, as MaxLength 3 caps plain digits.
		If Text > "" Then
			NewValue = CInt(Math.Min(Val(Text), 999))
		Else
			NewValue = -1
		End If
		If NewValue < 1 Then
			ViewInterval1 = 1
			TextBox1.Text = "1"
		Else
			ViewInterval1 = NewValue
		End If
	End Sub
	
	Private Sub btnCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCancel.Click
		Me.Close()
	End Sub
	
	Private Sub DisplaySort()
		Dim i As Integer
		
		List2.Items.Clear()
		For i = 1 To NSort1
			List2.Items.Add(StudItem(SortItem1(i)))
			' Checking a button fires its CheckedChanged handler, which writes the same flag back
			' into SortDownF1.
			If Not SortDownF1(i) Then
				optSortUp(i).Checked = True
			Else
				optSortDown(i).Checked = True
			End If
		Next i
		' The blank last row gives Insert a place to append after the existing conditions.
		If NSort1 < MSort Then
			List2.Items.Add("")
		End If
	End Sub
End Class
