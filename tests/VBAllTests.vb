''' <summary>
''' Checks that the VelviZo and DoriosE copies of the shared modules agree and behave as the
''' programs rely on. Student records and settings saved through one module are loaded through the
''' other from a temp folder unique to each test instance. A data file written in two sessions, the
''' second appending, is read back value by value. The grid tests drive the block-text and selection
''' helpers on a shown DataGridView built by Grid, passing coordinates one-based and row first.
''' </summary>
Public Class VBAllTests
    Private ReadOnly Root As String = Path.Combine(Path.GetTempPath(), "VBAllTests" & Guid.NewGuid().ToString("N"))

    <Fact>
    Public Sub RecordsWrittenByVelviZoAreReadByDoriosE()
        ' Both modules point at the same folder and group, so the loads below read exactly what
        ' the saves wrote.
        VelviZo.BelvarenER.StudPath = Root : VelviZo.BelvarenER.GroupNo = 1
        DoriosE.BelvarenER.StudPath = Root : DoriosE.BelvarenER.GroupNo = 1
        With VelviZo.BelvarenER.Student(1)
            ' Commas, doubled quotes and a negative score check that field separators and quoting
            ' survive the round trip.
            .PNo = "C5,13,A,H" : .Score = -1000 : .SaveTime = "13-05-01 10:00:00" : .State = "学習中, ""再""" : .PassWord = "パス,ワード"
        End With
        VelviZo.BelvarenER.SaveStudPNo(1)
        VelviZo.BelvarenER.RepeatF = False : VelviZo.BelvarenER.SoundF = True : VelviZo.BelvarenER.NP = 7 : VelviZo.BelvarenER.StartWord = "おはよう,諸君"
        VelviZo.BelvarenER.SaveCondData()
        DoriosE.BelvarenER.LoadStudPNo(1)
        DoriosE.BelvarenER.LoadCondData()
        With DoriosE.BelvarenER.Student(1)
            Assert.Equal({"C5,13,A,H", "-1000", "13-05-01 10:00:00", "学習中, ""再""", "パス,ワード"}, {.PNo, CStr(.Score), .SaveTime, .State, .PassWord})
        End With
        ' EndWord is never set before saving, so it is expected back empty.
        Assert.Equal({"False", "True", "7", "おはよう,諸君", ""}, {CStr(DoriosE.BelvarenER.RepeatF), CStr(DoriosE.BelvarenER.SoundF), CStr(DoriosE.BelvarenER.NP), DoriosE.BelvarenER.StartWord, DoriosE.BelvarenER.EndWord})

        ' A Single, and a record appended later as the result files are, then the end of the file.
        Dim F = Path.Combine(Root, "t.dat"), S As Single, B As Boolean, T As String = "", K As Integer
        VelviZo.VBAll.swOpen(F, False) : VelviZo.VBAll.swWriteData(2.5!) : VelviZo.VBAll.swClose()
        ' Opening with True appends, so the Boolean follows the Single already in the file; the
        ' line read back with srReadLine keeps its comma.
        VelviZo.VBAll.swOpen(F, True) : VelviZo.VBAll.swWriteData(True) : VelviZo.VBAll.swWriteLine("答え,1") : VelviZo.VBAll.swWriteData(2) : VelviZo.VBAll.swClose()
        DoriosE.VBAll.srOpen(F)
        DoriosE.VBAll.srReadData(S) : DoriosE.VBAll.srReadData(B) : DoriosE.VBAll.srReadLine(T) : DoriosE.VBAll.srReadData(K)
        Assert.Equal({"2.5", "True", "答え,1", "2"}, {S.ToString(Globalization.CultureInfo.InvariantCulture), CStr(B), T, CStr(K)})
        Assert.True(DoriosE.VBAll.srEndOfStream())
        ' The second srClose makes the test fail if closing an already closed reader throws.
        DoriosE.VBAll.srClose() : DoriosE.VBAll.srClose()
    End Sub

    Private Function Grid(ByVal Rows As Integer, ByVal Cols As Integer) As DataGridView
        Dim F As New Form, G As New DataGridView With {.Dock = DockStyle.Fill, .AllowUserToAddRows = False}
        ' Showing the form gives the grid a handle, which selection and the current cell need to
        ' behave as on screen.
        F.Controls.Add(G) : F.Show()
        G.ColumnCount = Cols : G.RowCount = Rows
        Return G
    End Function

    <Fact>
    Public Sub BlockTextAndPasteRepetition()
        Dim G = Grid(6, 3)
        ' The block is rows 1-2 by columns 1-2, so the third field x lies outside it and is
        ' dropped.
        VelviZo.VBAll.SetBlockData(G, 1, 1, 2, 2, "a" & vbTab & "b" & vbCrLf & "c" & vbTab & "d" & vbTab & "x" & vbCrLf)
        Dim Clip = VelviZo.VBAll.GetBlockData(G, 1, 1, 2, 2)
        Assert.Equal("a" & vbTab & "b" & vbCrLf & "c" & vbTab & "d" & vbCrLf, Clip)
        ' Paste of 2 rows over 5 selected rows as FormData builds it: three copies, the sixth row is dropped.
        VelviZo.VBAll.SetBlockData(G, 2, 2, 6, 3, Clip & Clip & Clip)
        ' Row 2 column 1 still holds c from the first paste; the other rows' column 1 is empty, so
        ' each of their lines starts with a tab.
        Assert.Equal("c" & vbTab & "a" & vbTab & "b" & vbCrLf & vbTab & "c" & vbTab & "d" & vbCrLf & vbTab & "a" & vbTab & "b" & vbCrLf &
                     vbTab & "c" & vbTab & "d" & vbCrLf & vbTab & "a" & vbTab & "b" & vbCrLf, VelviZo.VBAll.GetBlockData(G, 2, 1, 6, 3))
        ' Numbering gives rows without a final CrLf.
        VelviZo.VBAll.SetBlockData(G, 4, 1, 6, 1, "5" & vbCrLf & "6" & vbCrLf & "7")
        ' GetBlockData ends every row with CrLf, the last included, even though the pasted text
        ' lacked one.
        Assert.Equal("5" & vbCrLf & "6" & vbCrLf & "7" & vbCrLf, VelviZo.VBAll.GetBlockData(G, 4, 1, 6, 1))
        G.FindForm().Dispose()
    End Sub

    <Fact>
    Public Sub SelectionHelpersAreOneBasedAndSeeWholeRows()
        Dim G = Grid(5, 3), X1, Y1, X2, Y2 As Integer
        VelviZo.VBAll.SetSelectCells(G, 2, 2, 4, 3)
        VelviZo.VBAll.GetSelectCells(G, X1, Y1, X2, Y2)
        Assert.Equal({2, 2, 4, 3}, {X1, Y1, X2, Y2})
        VelviZo.VBAll.GetSelectRows(G, X1, X2) : VelviZo.VBAll.GetSelectColumns(G, Y1, Y2)
        Assert.Equal({2, 4, 2, 3}, {X1, X2, Y1, Y2})
        ' Only two of the three columns are selected, so no row counts as whole.
        Assert.False(VelviZo.VBAll.CheckSelectRow(G))
        VelviZo.VBAll.SetSelectCells(G, 3, 1, 4, 3)
        Assert.True(VelviZo.VBAll.CheckSelectRow(G))
        ' With nothing selected, GetSelectCells falls back to the current cell, and zero-based row
        ' 4, column 1 comes back as 5, 2.
        G.ClearSelection() : G.CurrentCell = G.Rows(4).Cells(1) : G.ClearSelection()
        VelviZo.VBAll.GetSelectCells(G, X1, Y1, X2, Y2)
        Assert.Equal({5, 2, 5, 2}, {X1, Y1, X2, Y2})
        G.FindForm().Dispose()
    End Sub
End Class
