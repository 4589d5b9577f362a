Imports ClasMirevik
Imports UserCon

''' <summary>
''' One form that places the controls of UserCon and ClasMirevik and calls them; the import dialog
''' opens the .xlsx named on the command line.
''' </summary>
Public Class FormExample
    Inherits Form

    ''' <summary>
    ''' With AllowUserToAddRows off, the grid shows only the table's rows and no blank row for new
    ''' entries, so the buttons act only on real data.
    ''' </summary>
    Private ReadOnly grid As New ClasDataGrid With {.Dock = DockStyle.Fill, .AllowUserToAddRows = False}
    Private ReadOnly xlsxPath As String

    Public Sub New(ByVal xlsxPath As String)
        Me.xlsxPath = xlsxPath
        Text = "UserCon / ClasMirevik"
        ClientSize = New Size(900, 520)
        Dim table As New DataTable
        table.Columns.Add("学号")
        table.Columns.Add("姓名")
        table.Columns.Add("成绩", GetType(Double))
        ' Only the first row has a 学号. Going by ClasDataGridTests, 自动编号 with the current cell on
        ' 001 would fill the two empty cells below with 002 and 003.
        table.Rows.Add("001", "张三", 92.5)
        table.Rows.Add("", "李四", 88)
        table.Rows.Add("", "王五", 75)
        grid.DataSource = table

        Dim controlsPanel As New FlowLayoutPanel With {.Dock = DockStyle.Top, .AutoSize = True}
        ' A With initializer assigns in the order written. ProgMax is therefore already set when
        ' ProgValue is assigned, and ProgValue must fall between the bar's minimum and maximum.
        controlsPanel.Controls.Add(New UserConMessage With {.labelValue = "UserConMessage", .ProgMax = 10, .ProgValue = 4})
        controlsPanel.Controls.Add(New UCChangeValue)
        controlsPanel.Controls.Add(New UserConPageMargin)

        Dim buttons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 35}
        ' Each lambda captures the form's grid and passes that same grid as the argument to the
        ' method called on it.
        AddButton(buttons, "粘贴", Sub() grid.dgvPaste(grid))
        AddButton(buttons, "复制", Sub() grid.dgvCopy(grid))
        AddButton(buttons, "删除", Sub() grid.dgvDel(grid))
        AddButton(buttons, "自动编号", Sub() grid.dgvSetData(grid))
        AddButton(buttons, "导入 Excel", AddressOf Import)

        Controls.Add(grid)
        Controls.Add(controlsPanel)
        Controls.Add(buttons)
    End Sub

    Private Shared Sub AddButton(ByVal panel As Control, ByVal text As String, ByVal click As Action)
        ' The button's Click signature is adapted here, so any parameterless action can serve as
        ' its handler.
        Dim button As New Button With {.Text = text, .AutoSize = True}
        AddHandler button.Click, Sub() click()
        panel.Controls.Add(button)
    End Sub

    Private Sub Import()
        ' gArrayColList lists the fields the dialog maps onto sheet columns. gfFileName is the
        ' path given to the constructor, which is an empty string when the program was started
        ' without one.
        Dim dialog As New ClasOpenFormXml With {.gfFileName = xlsxPath, .gArrayColList = {"学号", "姓名", "成绩"}}
        ' On any result other than OK, the grid keeps the table it already shows.
        If dialog.ShowDialog(Me) = DialogResult.OK Then grid.DataSource = dialog.GetDataTable()
    End Sub

    ''' <summary>
    ''' Dialogs and the clipboard used by the copy and paste buttons need a single-threaded
    ''' apartment.
    ''' </summary>
    <STAThread>
    Public Shared Sub Main(ByVal args() As String)
        Application.Run(New FormExample(If(args.Length > 0, args(0), "")))
    End Sub
End Class
