' Loads a workbook from gfFileName with ClosedXML and lets the user map each name in gArrayColList
' to a header column of a chosen worksheet. It then copies that sheet's data rows into a typed
' DataTable, which GetDataTable returns. Load builds the ListView rows and table columns; picking
' a sheet finds its title row, fills the floating combo box with its headers and matches equal
' names automatically. Selecting a list row moves the combo box over that row's mapping cell, and
' picking an entry writes it back. OK reads every row below the title row, using mListColId to
' turn each mapping into a sheet column.
Imports ClosedXML.Excel
Public Class ClasOpenFormXml

  ''' <summary>
  ''' Path of the workbook opened in Load; it must be set before the form is shown.
  ''' </summary>
  Public gfFileName As String
  ''' <summary>
  ''' Target column names; each becomes one ListView row and one DataTable column, in the same
  ''' order.
  ''' </summary>
  Public gArrayColList() As String

  ''' <summary>
  ''' One drop-down shared by every ListView row. Its items are the title row's non-empty headers in
  ''' column order, followed by "不导入".
  ''' </summary>
  Private mContComboBox As New ComboBox
  ''' <summary>
  ''' 1-based number of the header row on the current sheet; data is read from the row after it.
  ''' </summary>
  Private mIntTitleId As Integer
  ''' <summary>
  ''' Header texts, split back out of a comma-joined string; used only for automatic matching.
  ''' </summary>
  Private mArrayCombolist() As String
  ' The sheet column of each mContComboBox item, at the item's index.
  Private mListColId As New List(Of Integer)
  ''' <summary>
  ''' Columns are added in Load and rows only in OK_Button_Click.
  ''' </summary>
  Private mdt As New DataTable
  Private ExlBook As XLWorkbook
  Private ExlSheet As IXLWorksheet

  ''' <summary>
  ''' Returns the same table instance, so after Cancel it has columns but no rows.
  ''' </summary>
  Public Function GetDataTable() As DataTable
    Return mdt
  End Function


  Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click


    Try
      Dim intId As Integer
      Dim intLastRow As Integer
      Dim intFirstRow As Integer
      Dim row As DataRow

      ' Example: with the title in row 3 and the last used row at 50, rows 4 to 50 are read, and
      ' the progress bar spans the same range.
      intFirstRow = mIntTitleId + 1
      intLastRow = ExlSheet.LastRowUsed.RowNumber
      ConMessage.ProgMin = intFirstRow
      ConMessage.ProgMax = intLastRow

      ConMessage.Visible = True
      For intId = intFirstRow To intLastRow
        ' A row whose first-column cell is empty is skipped, so no DataRow is added for it.
        If Not String.IsNullOrEmpty(ExlSheet.Cell(intId, 1).Value) Then '当序号不为空时
          '写入数据行
          row = mdt.Rows.Add()
          ' Each ListView row pairs a DataTable column (item text) with its chosen header
          ' (sub-item 1).
          For reId = 0 To LViewExcel.Items.Count - 1
            If LViewExcel.Items.Item(reId).SubItems(1).Text <> "" Then
              If LViewExcel.Items.Item(reId).SubItems(1).Text <> "不导入" Then
                Dim CellID As Integer
                ' CellID is the 1-based sheet column of the header that exactly matches the mapping.
                CellID = mListColId(mContComboBox.FindStringExact(LViewExcel.Items.Item(reId).SubItems(1).Text)) '找到对应的文件DataGridView的列
                If Not String.IsNullOrEmpty(ExlSheet.Cell(intId, CellID).Value) Then
                  ' The DataRow converts the value to the column's type; a value it cannot convert
                  ' throws into the Catch, and rows added before that stay in mdt.
                  row(LViewExcel.Items.Item(reId).Text) = ExlSheet.Cell(intId, CellID).Value '赋值
                Else
                  ' Empty cells become 0 for Int32 and Double columns and DBNull for DateTime
                  ' columns, so the typed column accepts them. Strings get "".
                  If mdt.Columns(LViewExcel.Items.Item(reId).Text).DataType.Name = "Int32" OrElse mdt.Columns(LViewExcel.Items.Item(reId).Text).DataType.Name = "Double" Then
                    row(LViewExcel.Items.Item(reId).Text) = 0
                  ElseIf mdt.Columns(LViewExcel.Items.Item(reId).Text).DataType.Name = "DateTime" Then
                    row(LViewExcel.Items.Item(reId).Text) = DBNull.Value
                  Else
                    row(LViewExcel.Items.Item(reId).Text) = ""
                  End If
                End If
              End If
            End If
          Next
          ' Lets the progress display repaint during a long loop.
          Application.DoEvents()
          ConMessage.ProgValue = intId
        End If
      Next

      ConMessage.Visible = False
      MessageBox.Show("完成数据读取", "提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
      ' An OK result tells the caller that mdt now holds the imported rows.
      Me.DialogResult = Windows.Forms.DialogResult.OK
      Me.Close()
    Catch ex As Exception
      ExlSheet = Nothing
      ExlBook = Nothing
      MessageBox.Show(ex.Message, "错误", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    Finally
      ' Runs on both the success and the error path, so the progress display is always hidden.
      ConMessage.Visible = False
    End Try

  End Sub


  Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
    Me.DialogResult = Windows.Forms.DialogResult.Cancel
    Me.Close()


  End Sub

  '取消ComboBox
  Private Sub ClasOpenFormExcel_Click(sender As Object, e As System.EventArgs) Handles MyBase.Click
    ' Clicking the form outside the list closes the in-place editor.
    Me.mContComboBox.Visible = False

  End Sub


  Private Sub ClasOpenFormExcel_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
    ' Releases the workbook opened in Load.
    If ExlBook IsNot Nothing Then ExlBook.Dispose()
  End Sub

  Private Sub ClasOpenFormExcel_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    '初始化DATATABLE
    '清空LViewExcel，并向表头写入数据
    '根据标题来格式化表格 内容 形式
    Try
      ' A missing or unreadable file throws here and is reported by the Catch.
      ExlBook = New XLWorkbook(gfFileName)
      If ExlBook Is Nothing Then
        MessageBox.Show("请安装电子表格软件", "提示", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Return
      End If
      ' Types come from the names: exactly "成绩" gives Double, containing "次数" gives Int32,
      ' containing "日期" or "时间" gives DateTime, and anything else gives String.
      For id As Integer = 0 To gArrayColList.Length - 1
        LViewExcel.Items.Add(gArrayColList(id))
        ' The second sub-item holds the mapping; it stays empty until a sheet is selected.
        LViewExcel.Items.Item(id).SubItems.Add("")

        '分配标题内容的形式
        If gArrayColList(id) = "成绩" Then
          mdt.Columns.Add(gArrayColList(id), Type.GetType("System.Double"))
        ElseIf gArrayColList(id).IndexOf("次数") <> -1 Then
          mdt.Columns.Add(gArrayColList(id), Type.GetType("System.Int32"))
        ElseIf gArrayColList(id).IndexOf("日期") <> -1 Or gArrayColList(id).IndexOf("时间") <> -1 Then
          mdt.Columns.Add(gArrayColList(id), Type.GetType("System.DateTime"))
        Else
          mdt.Columns.Add(gArrayColList(id), Type.GetType("System.String"))
        End If
      Next
      '添加文件的sheet
      For Each xSheet As IXLWorksheet In ExlBook.Worksheets
        combSheet.Items.Add(xSheet.Name)
      Next

      ' Hosting the combo inside the ListView puts its Location in the same coordinates as
      ' sub-item Bounds. Sizing it from row 0 requires gArrayColList to be non-empty.
      LViewExcel.Controls.Add(mContComboBox)
      mContComboBox.DropDownStyle = ComboBoxStyle.DropDownList
      mContComboBox.Size = New Size(LViewExcel.Items.Item(0).SubItems(1).Bounds.Width, LViewExcel.Items.Item(0).Bounds.Height)
      mContComboBox.Visible = False
      mContComboBox.Font = combSheet.Font

      If combSheet.Items.Count <> 0 Then
        ' Setting SelectedIndex raises combSheet_SelectedIndexChanged, which loads the first
        ' sheet's headers and automatic mappings.
        combSheet.SelectedIndex = 0
      End If

      ' Attached after the first sheet load, so only later selections write into the list.
      AddHandler mContComboBox.SelectedIndexChanged, AddressOf CombCol_SelectedIndexChanged

    Catch ex As Exception
      ConMessage.Visible = False
      ExlBook = Nothing
      MessageBox.Show(ex.Message, "错误", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Try

  End Sub

  '点击listviewitem时，下拉列表为可见，且用组合下拉菜单项的值填充ListViewItem组合框项,改变值所导入的列
  Private Sub CombCol_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
    If LViewExcel.SelectedItems.Count > 0 Then
      LViewExcel.SelectedItems(0).SubItems(1).Text = mContComboBox.Text
    End If

  End Sub

  '选择工作页后，把组合下拉菜单增加选择列，并按照单元格显示
  Private Sub combSheet_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles combSheet.SelectedIndexChanged
    Dim j, i As Integer
    Dim strComblist As String
    Try
      '初始化组合处值
      mContComboBox.Items.Clear()
      mListColId.Clear()

      ExlSheet = ExlBook.Worksheets.Worksheet(combSheet.Text)

      '查找标题行序号
      mIntTitleId = 0
      For i = 1 To ExlSheet.LastRowUsed.RowNumber
        For j = 1 To ExlSheet.LastColumnUsed.ColumnNumber

          If ExlSheet.Cell(i, j).Value IsNot Nothing AndAlso (ExlSheet.Cell(i, j).Value.ToString.IndexOf("号") >= 0 Or ExlSheet.Cell(i, j).Value.ToString.IndexOf("姓名") >= 0) Then
            mIntTitleId = i
            Exit For
          End If
        Next
        If mIntTitleId <> 0 Then
          Exit For
        End If
      Next

      '如果不存在标题行，则设置标题行为1
      If mIntTitleId = 0 Then
        mIntTitleId = 1
      End If

      '读取标题所在的行数，并将其作为组合下拉菜单项，并获取标题所在的列数，以列数为下标，所在行数为值
      For i = 1 To ExlSheet.LastColumnUsed.ColumnNumber
        If ExlSheet.Cell(mIntTitleId, i).Value IsNot Nothing AndAlso ExlSheet.Cell(mIntTitleId, i).Value.ToString <> "" Then
          ' Entries are trimmed both here and in the combo box, so auto-matched names are found there.
          strComblist = strComblist & Trim(ExlSheet.Cell(mIntTitleId, i).Value.ToString) & ","
          mContComboBox.Items.Add(Trim(ExlSheet.Cell(mIntTitleId, i).Value.ToString))
          mListColId.Add(i)
        End If
      Next
      mContComboBox.Items.Add("不导入")

      ' strComblist stays Nothing when the title row has no text, and then the existing mappings
      ' are left as they are.
      If strComblist IsNot Nothing Then
        '将得到组合下拉菜单项的缔结
        strComblist = strComblist.Trim(","c)
        mArrayCombolist = Split(strComblist, ",")
        '将组合下拉菜单值赋到ListView里
        For i = 0 To LViewExcel.Items.Count - 1
          For j = 0 To mArrayCombolist.Length - 1

            If LViewExcel.Items.Item(i).Text = mArrayCombolist(j) Then
              LViewExcel.Items.Item(i).SubItems(1).Text = mArrayCombolist(j)
              Exit For
            Else
              LViewExcel.Items.Item(i).SubItems(1).Text = "不导入"
            End If
          Next
        Next

      End If

    Catch ex As Exception
      ' After an error the workbook and sheet references are dropped.
      ConMessage.Visible = False
      ExlSheet = Nothing
      ExlBook = Nothing
      MessageBox.Show(ex.Message, "错误", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Try
  End Sub

  '选择项目时，显示当前选择项的所在列数为组合下拉菜单所有项的值
  Private Sub LViewExcel_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LViewExcel.SelectedIndexChanged
    If LViewExcel.SelectedItems.Count > 0 Then
      '获得所选行所在的列数
      mContComboBox.Location = New Point(LViewExcel.SelectedItems(0).SubItems(1).Bounds.Left, LViewExcel.SelectedItems(0).SubItems(1).Bounds.Top)

      mContComboBox.Visible = True
      '如果存在，则改变所选列的值
      ' A mapping that already is a header or "不导入" is kept.
      If mContComboBox.FindStringExact(LViewExcel.SelectedItems(0).SubItems(1).Text) = -1 AndAlso mContComboBox.FindStringExact(LViewExcel.SelectedItems(0).Text) <> -1 Then
        mContComboBox.Text = LViewExcel.SelectedItems.Item(0).Text '所需列列
        LViewExcel.SelectedItems.Item(0).SubItems(1).Text = LViewExcel.SelectedItems.Item(0).Text
        '如果是不导入，则显示不导入
      ElseIf LViewExcel.SelectedItems.Item(0).SubItems(1).Text = "不导入" Then
        mContComboBox.Text = "不导入"
      ElseIf mContComboBox.FindString(LViewExcel.SelectedItems(0).SubItems(1).Text) <> -1 Then
        mContComboBox.Text = LViewExcel.SelectedItems.Item(0).SubItems(1).Text
      End If
    End If

  End Sub

  ''' <summary>
  ''' Linear search returning the 0-based index of the first exact match, or -1 when there is none.
  ''' </summary>
  Private Function GetColIndexInComblist(ByRef strFieldName As String, ByRef ArrayComblist() As String) As Short
    For i = 0 To ArrayComblist.Length - 1
      If strFieldName = ArrayComblist(i) Then
        Return CShort(i)
      End If
    Next
    Return -1
  End Function

  Private Sub LViewExcel_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles LViewExcel.MouseDown
    '单元格为空时，隐藏Combobox
    Dim objitem As ListViewItem = LViewExcel.HitTest(e.X, e.Y).Item
    If objitem Is Nothing Then
      mContComboBox.Visible = False
    End If

  End Sub

  '离开ListView时，隐藏Combobox
  Private Sub LViewExcel_Leave(sender As Object, e As System.EventArgs) Handles LViewExcel.Leave
    Me.mContComboBox.Visible = False
  End Sub

End Class
