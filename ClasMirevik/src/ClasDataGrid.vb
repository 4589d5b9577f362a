' Gives any DataGridView passed in clipboard paste and copy, clearing of selected cells and
' sequential numbering down the first column. Paste walks the clipboard text row by row and tab by
' tab from the current cell, while copy and clear act on the selected cells. Paste, copy and clear
' report errors in a message box rather than throwing.
Partial Public Class ClasDataGrid
    Inherits DataGridView

    Public Sub dgvPaste(ByVal dgv As DataGridView) '粘贴到DataGridView
        If Not dgv Is Nothing Then
            Dim iData As DataObject = Clipboard.GetDataObject()
            If iData.GetDataPresent(DataFormats.UnicodeText) And Not dgv.CurrentCell Is Nothing Then
                Dim irowindex As Integer = dgv.CurrentCell.RowIndex
                Dim st As String = iData.GetData(DataFormats.UnicodeText).ToString
                ' Trailing line breaks are trimmed so the last row isn't empty, then rows are
                ' split on LF with an optional CR before it, so both CRLF and LF line ends work.
                Dim strRows() As String = System.Text.RegularExpressions.Regex.Split(st.TrimEnd(ControlChars.Cr, ControlChars.Lf), ControlChars.Cr & "?" & ControlChars.Lf)
                If Not strRows Is Nothing Then
                    If strRows.Length = 0 Then Exit Sub
                    For Each strRow As String In strRows
                        ' Rows past the grid's last row are dropped; no new rows are added.
                        If irowindex >= dgv.Rows.Count Then   '如果行索引大于或等于DataGridView中的总行数则跳出循环
                            Exit For                      '跳出循环
                        End If
                        Try
                            Dim strCells() As String = System.Text.RegularExpressions.Regex.Split(strRow, ControlChars.Tab)
                            Dim icolumnindex As Integer = dgv.CurrentCell.ColumnIndex
                            For Each strCell As String In strCells
                                If icolumnindex >= dgv.Columns.Count Then  '如果列索引大于或等于DataGridView中的总列数则跳出循环
                                    Exit For                           '跳出循环
                                End If
                                ' Empty fields leave the existing value and other fields are
                                ' converted to the cell's ValueType; a row of 1, empty, 3 pasted
                                ' at column 0 fills columns 0 and 2 and keeps column 1.
                                If strCell <> "" Then
                                    dgv.Item(icolumnindex, irowindex).Value = Convert.ChangeType(strCell, dgv.Item(icolumnindex, irowindex).ValueType)
                                End If
                                icolumnindex = icolumnindex + 1
                            Next
                        Catch ex As Exception
                            ' A failed conversion reports and abandons only the rest of this row;
                            ' later rows still paste, and cells already set in this row keep their
                            ' new values.
                            MessageBox.Show(ex.Message, "错误", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Try
                        irowindex = irowindex + 1
                    Next
                End If
            End If
        End If
    End Sub

    Public Sub dgvDel(ByVal dgv As DataGridView) '删除数据
        Try
            If Not dgv Is Nothing Then
                If dgv.GetCellCount(DataGridViewElementStates.Selected) > 0 Then
                    For Each tempdgvc As DataGridViewCell In dgv.SelectedCells
                        ' Cells that already hold DBNull are skipped; every other selected cell is
                        ' set to DBNull, not Nothing.
                        If Not IsDBNull(tempdgvc.Value) Then
                            tempdgvc.Value = DBNull.Value
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "错误", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Public Sub dgvCopy(ByVal dgv As DataGridView) '复制到剪切板
        Try
            If Not dgv Is Nothing Then
                If dgv.GetCellCount(DataGridViewElementStates.Selected) > 0 Then
                    If Not dgv.GetClipboardContent Is Nothing Then
                        ' Passing False drops the copied data from the clipboard when the
                        ' application exits.
                        Clipboard.SetDataObject(dgv.GetClipboardContent, False)
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "错误", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Public Sub dgvSetData(ByVal dgv As DataGridView) '自动填充数据
        ' Runs only when the current cell is in the first column, and its value must convert to an
        ' integer.
        If Not dgv.CurrentCell Is Nothing AndAlso dgv.CurrentCell.ColumnIndex = 0 Then
            Dim val As String = dgv.CurrentCell.Value
            For i As Integer = dgv.CurrentCell.RowIndex + 1 To dgv.Rows.Count - 1
                val = CInt(val) + 1
                ' Each following row gets the next number, zero-padded to the width of the
                ' starting value: "007" gives "008", "009" and so on to the last row, and the text
                ' grows wider once the number needs more digits.
                dgv.Rows(i).Cells(dgv.CurrentCell.ColumnIndex).Value = val.PadLeft(dgv.CurrentCell.Value.ToString.Length, "0")
            Next
        End If
    End Sub

End Class
