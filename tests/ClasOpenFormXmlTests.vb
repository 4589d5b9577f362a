Imports ClasMirevik
Imports ClosedXML.Excel

Public Class ClasOpenFormXmlTests
    ''' <summary>A title row above the header row, three data rows, one with an empty first cell.</summary>
    Private Shared Function WriteWorkbook() As String
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString & ".xlsx")
        Using book As New XLWorkbook
            Dim sheet = book.Worksheets.Add("成绩表")
            ' A title row sits above the header, so the header is on row 2 and row 1 must not be
            ' read as headers.
            sheet.Cell(1, 1).Value = "期末成绩"
            ' 班级 is not among the requested fields, so it maps only when the user chooses it.
            Dim header() As String = {"学号", "姓名", "成绩", "考试次数", "考试日期", "班级"}
            For i As Integer = 0 To header.Length - 1
                sheet.Cell(2, i + 1).Value = header(i)
            Next
            sheet.Cell(3, 1).Value = "A01" : sheet.Cell(3, 2).Value = "张三" : sheet.Cell(3, 3).Value = 92.5 : sheet.Cell(3, 4).Value = 2 : sheet.Cell(3, 5).Value = New Date(2024, 6, 30) : sheet.Cell(3, 6).Value = "一班"
            ' Row 4 has an empty first cell, and the import skips it: two rows come back, not
            ' three.
            sheet.Cell(4, 2).Value = "空行"
            ' A03 has no 成绩 and no 考试次数, and both come back as zero.
            sheet.Cell(5, 1).Value = "A03" : sheet.Cell(5, 2).Value = "李四" : sheet.Cell(5, 5).Value = New Date(2024, 7, 1) : sheet.Cell(5, 6).Value = "二班"
            book.SaveAs(file)
        End Using
        Return file
    End Function

    <Fact>
    Sub ImportMatchesTheHeaderAndReadsTypedRows()
        RunSta(Sub()
                   ' 备注 has no header of that name in the sheet.
                   Dim dialog As New ClasOpenFormXml With {.gfFileName = WriteWorkbook(), .gArrayColList = {"学号", "姓名", "成绩", "考试次数", "考试日期", "备注"}}
                   dialog.Show()
                   Assert.Equal({"成绩表"}, dialog.combSheet.Items.Cast(Of String))
                   ' The second column of the list shows the sheet header matched to each field,
                   ' or 不导入 where none matched.
                   Assert.Equal({"学号", "姓名", "成绩", "考试次数", "考试日期", "不导入"},
                                dialog.LViewExcel.Items.Cast(Of ListViewItem).Select(Function(item) item.SubItems(1).Text))
                   ' The user maps 备注 to the 班级 column with the combo box in the list.
                   dialog.LViewExcel.Items(5).Selected = True
                   ' Selecting an item shows a ComboBox inside the ListView for choosing that
                   ' field's column.
                   Dim combo = dialog.LViewExcel.Controls.OfType(Of ComboBox).Single
                   Assert.True(combo.Visible)
                   ' Choosing 班级 in the combo writes it into the item at once.
                   combo.SelectedItem = "班级"
                   Assert.Equal("班级", dialog.LViewExcel.Items(5).SubItems(1).Text)

                   Dim messages = AnswerMessageBoxes()
                   dialog.OK_Button.PerformClick()
                   Assert.Equal({"完成数据读取"}, messages)
                   Assert.Equal(DialogResult.OK, dialog.DialogResult)
                   Dim table As DataTable = dialog.GetDataTable()
                   ' Each column's type follows the sheet's values: text as String, 92.5 as
                   ' Double, 2 as Int32 and the date as DateTime.
                   Assert.Equal({GetType(String), GetType(String), GetType(Double), GetType(Int32), GetType(DateTime), GetType(String)},
                                table.Columns.Cast(Of DataColumn).Select(Function(c) c.DataType))
                   Assert.Equal(2, table.Rows.Count)
                   Assert.Equal({"A01", "张三", 92.5, 2, New Date(2024, 6, 30), "一班"}, table.Rows(0).ItemArray)
                   ' Empty numeric cells become 0.0 and 0 rather than DBNull.
                   Assert.Equal({"A03", "李四", 0.0, 0, New Date(2024, 7, 1), "二班"}, table.Rows(1).ItemArray)
               End Sub)
    End Sub

    <Fact>
    Sub EachFieldIsReadFromItsOwnHeaderColumn()
        RunSta(Sub()
                   ' An earlier header that starts with 姓名, a blank header cell, a header with a
                   ' leading space, and an empty date cell.
                   Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString & ".xlsx")
                   Using book As New XLWorkbook
                       Dim sheet = book.Worksheets.Add("成绩表")
                       ' 姓名拼音 starts with 姓名 but must not match it, column 3 has no header and its
                       ' values 1 and 2 must be ignored, and " 成绩" must match despite the leading
                       ' space.
                       sheet.Cell(1, 1).Value = "姓名拼音" : sheet.Cell(1, 2).Value = "姓名" : sheet.Cell(1, 4).Value = " 成绩" : sheet.Cell(1, 5).Value = "考试日期"
                       sheet.Cell(2, 1).Value = "Zhang" : sheet.Cell(2, 2).Value = "张三" : sheet.Cell(2, 3).Value = 1 : sheet.Cell(2, 4).Value = 92.5
                       sheet.Cell(3, 1).Value = "Li" : sheet.Cell(3, 2).Value = "李四" : sheet.Cell(3, 3).Value = 2 : sheet.Cell(3, 4).Value = 88 : sheet.Cell(3, 5).Value = New Date(2024, 7, 1)
                       book.SaveAs(file)
                   End Using
                   Dim dialog As New ClasOpenFormXml With {.gfFileName = file, .gArrayColList = {"姓名", "成绩", "考试日期"}}
                   dialog.Show()
                   Dim messages = AnswerMessageBoxes()
                   dialog.OK_Button.PerformClick()
                   Assert.Equal({"完成数据读取"}, messages)
                   Dim table As DataTable = dialog.GetDataTable()
                   ' An empty date cell gives DBNull, unlike the empty numbers above, which gave
                   ' 0.
                   Assert.Equal({"张三", 92.5, DBNull.Value}, table.Rows(0).ItemArray)
                   ' The sheet's 88 comes back as 88.0, a Double like the column's other value.
                   Assert.Equal({"李四", 88.0, New Date(2024, 7, 1)}, table.Rows(1).ItemArray)
               End Sub)
    End Sub

    <Fact>
    Sub CancelClosesTheDialog()
        RunSta(Sub()
                   ' Cancel alone is tested, so one field is enough.
                   Dim dialog As New ClasOpenFormXml With {.gfFileName = WriteWorkbook(), .gArrayColList = {"学号"}}
                   dialog.Show()
                   dialog.Cancel_Button.PerformClick()
                   Assert.Equal(DialogResult.Cancel, dialog.DialogResult)
                   ' Cancel both sets the result and disposes the dialog.
                   Assert.True(dialog.IsDisposed)
               End Sub)
    End Sub
End Class
