Imports ClasMirevik

Public Class ClasDataGridTests
    ''' <summary>A shown grid over 学号, 姓名 and 成绩 (Double), three rows.</summary>
    Private Shared Function ShowGrid() As ClasDataGrid
        Dim table As New DataTable
        table.Columns.Add("学号")
        table.Columns.Add("姓名")
        table.Columns.Add("成绩", GetType(Double))
        ' The 学号 column holds text, and "007" has leading zeros that the numbering test expects to
        ' be kept.
        table.Rows.Add("007", "甲", 80)
        table.Rows.Add("x", "乙", 70)
        table.Rows.Add("y", "丙", 60)
        Dim grid As New ClasDataGrid With {.Dock = DockStyle.Fill, .AllowUserToAddRows = False}
        Dim form As New Form
        form.Controls.Add(grid)
        form.Show()
        grid.DataSource = table
        Application.DoEvents()
        Return grid
    End Function

    <Fact>
    Sub PasteOfCopiedCellsFillsTheRowsFromTheCurrentCell()
        RunSta(Sub()
                   Dim grid = ShowGrid()
                   ' The indexer takes the column first, then the row. This empties 成绩 in row 1
                   ' before it is copied.
                   grid(2, 1).Value = DBNull.Value
                   grid.ClearSelection()
                   ' A 2x2 block of 姓名 and 成绩 in rows 1 and 2 is selected.
                   grid(1, 1).Selected = True
                   grid(2, 1).Selected = True
                   grid(1, 2).Selected = True
                   grid(2, 2).Selected = True
                   grid.dgvCopy(grid)
                   ' Pasting starts at 姓名 in row 0, so the block overwrites rows 0 and 1.
                   grid.CurrentCell = grid(1, 0)
                   Dim messages = AnswerMessageBoxes()
                   grid.dgvPaste(grid)
                   ' Row 0's 成绩 stays 80 because the copied cell was empty, and no message is
                   ' shown for it. Row 1 gets row 2's values, 丙 and 60.
                   Assert.Equal({"乙", "80", "丙", "60"}, {grid(1, 0).Value, grid(2, 0).Value.ToString, grid(1, 1).Value, grid(2, 1).Value.ToString})
                   Assert.Empty(messages)
               End Sub)
    End Sub

    <Fact>
    Sub PasteOfTextThatIsNoNumberShowsTheErrorAndGoesOnWithTheNextLine()
        RunSta(Sub()
                   Dim grid = ShowGrid()
                   grid.CurrentCell = grid(2, 0)
                   ' Two lines go into 成绩 from row 0 downward.
                   Clipboard.SetText("优" & vbCrLf & "95")
                   Dim messages = AnswerMessageBoxes()
                   grid.dgvPaste(grid)
                   ' "优" is not a number: it gives the one message and leaves row 0 at 80, while
                   ' "95" still lands in row 1 in place of 70.
                   Assert.Single(messages)
                   Assert.Equal({80.0, 95.0}, {grid(2, 0).Value, grid(2, 1).Value})
               End Sub)
    End Sub

    <Fact>
    Sub CopyPutsTheSelectionOnTheClipboard()
        RunSta(Sub()
                   Dim grid = ShowGrid()
                   grid.ClearSelection()
                   grid(0, 0).Selected = True
                   grid(1, 0).Selected = True
                   grid.dgvCopy(grid)
                   ' Cells in a row are separated by a tab, and TrimEnd drops the line break after
                   ' the row.
                   Assert.Equal("007" & vbTab & "甲", Clipboard.GetText().TrimEnd())
               End Sub)
    End Sub

    <Fact>
    Sub DelClearsTheSelectedCells()
        RunSta(Sub()
                   Dim grid = ShowGrid()
                   grid.ClearSelection()
                   grid(1, 1).Selected = True
                   grid(2, 1).Selected = True
                   grid.dgvDel(grid)
                   ' Only the selected cells are cleared, and 学号 in the same row keeps "x".
                   Assert.Equal({DBNull.Value, DBNull.Value, "x"}, {grid(1, 1).Value, grid(2, 1).Value, grid(0, 1).Value})
               End Sub)
    End Sub

    <Fact>
    Sub SetDataNumbersTheRowsBelowOnlyFromTheFirstColumn()
        RunSta(Sub()
                   Dim grid = ShowGrid()
                   grid.CurrentCell = grid(1, 0)
                   grid.dgvSetData(grid)
                   ' With the current cell outside the first column, nothing is numbered and row 1
                   ' keeps "x".
                   Assert.Equal("x", grid(0, 1).Value)
                   grid.CurrentCell = grid(0, 0)
                   grid.dgvSetData(grid)
                   ' From 007, the rows below become 008 and 009, keeping the three-digit width
                   ' and replacing x and y.
                   Assert.Equal({"007", "008", "009"}, {grid(0, 0).Value, grid(0, 1).Value, grid(0, 2).Value})
               End Sub)
    End Sub
End Class
