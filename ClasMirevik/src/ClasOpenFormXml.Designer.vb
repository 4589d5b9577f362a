<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ClasOpenFormXml
  Inherits System.Windows.Forms.Form

  'Form 重写 Dispose，以清理组件列表。
  <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    Try
      If disposing AndAlso components IsNot Nothing Then
        components.Dispose()
      End If
    Finally
      MyBase.Dispose(disposing)
    End Try
  End Sub

  'Windows 窗体设计器所必需的
  Private components As System.ComponentModel.IContainer

  '注意: 以下过程是 Windows 窗体设计器所必需的
  '可以使用 Windows 窗体设计器修改它。  
  '不要使用代码编辑器修改它。
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ClasOpenFormXml))
    Me.combSheet = New System.Windows.Forms.ComboBox()
    Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
    Me.OK_Button = New System.Windows.Forms.Button()
    Me.Cancel_Button = New System.Windows.Forms.Button()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.ConMessage = New UserCon.UserConMessage()
    Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
    Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
    Me.LViewExcel = New System.Windows.Forms.ListView()
    Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
    Me.TableLayoutPanel1.SuspendLayout()
    Me.SuspendLayout()
    '
    'combSheet
    '
    Me.combSheet.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.combSheet.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
    Me.combSheet.FormattingEnabled = True
    Me.combSheet.Location = New System.Drawing.Point(91, 6)
    Me.combSheet.Name = "combSheet"
    Me.combSheet.Size = New System.Drawing.Size(151, 22)
    Me.combSheet.TabIndex = 71
    '
    'TableLayoutPanel1
    '
    Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.TableLayoutPanel1.ColumnCount = 2
    Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
    Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
    Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
    Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
    Me.TableLayoutPanel1.Location = New System.Drawing.Point(270, 445)
    Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
    Me.TableLayoutPanel1.RowCount = 1
    Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
    Me.TableLayoutPanel1.Size = New System.Drawing.Size(168, 35)
    Me.TableLayoutPanel1.TabIndex = 68
    '
    'OK_Button
    '
    Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
    Me.OK_Button.Location = New System.Drawing.Point(7, 5)
    Me.OK_Button.Name = "OK_Button"
    Me.OK_Button.Size = New System.Drawing.Size(70, 25)
    Me.OK_Button.TabIndex = 0
    Me.OK_Button.Text = "确定导入"
    '
    'Cancel_Button
    '
    Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
    Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
    Me.Cancel_Button.Location = New System.Drawing.Point(91, 5)
    Me.Cancel_Button.Name = "Cancel_Button"
    Me.Cancel_Button.Size = New System.Drawing.Size(70, 25)
    Me.Cancel_Button.TabIndex = 1
    Me.Cancel_Button.Text = "取消"
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Location = New System.Drawing.Point(9, 9)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(89, 12)
    Me.Label1.TabIndex = 70
    Me.Label1.Text = "请选择工作页："
    '
    'ConMessage
    '
    Me.ConMessage.BackColor = System.Drawing.SystemColors.Desktop
    Me.ConMessage.IsProgVisible = True
    Me.ConMessage.labelValue = "正在读取数据，请稍候……"
    Me.ConMessage.Location = New System.Drawing.Point(20, 203)
    Me.ConMessage.Name = "ConMessage"
    Me.ConMessage.ProgMax = 100
    Me.ConMessage.ProgMin = 0
    Me.ConMessage.ProgValue = 0
    Me.ConMessage.Size = New System.Drawing.Size(408, 77)
    Me.ConMessage.TabIndex = 72
    Me.ConMessage.Visible = False
    '
    'ColumnHeader2
    '
    Me.ColumnHeader2.Text = "请选择文件对应的列"
    Me.ColumnHeader2.Width = 226
    '
    'ToolTip1
    '
    Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
    Me.ToolTip1.ToolTipTitle = "提示："
    '
    'LViewExcel
    '
    Me.LViewExcel.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
    Me.LViewExcel.Font = New System.Drawing.Font("宋体", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
    Me.LViewExcel.FullRowSelect = True
    Me.LViewExcel.GridLines = True
    Me.LViewExcel.Location = New System.Drawing.Point(12, 32)
    Me.LViewExcel.Name = "LViewExcel"
    Me.LViewExcel.Size = New System.Drawing.Size(424, 408)
    Me.LViewExcel.TabIndex = 69
    Me.ToolTip1.SetToolTip(Me.LViewExcel, "打开的工作页自动匹配列，" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "如果不符合，请手动进行设置。")
    Me.LViewExcel.UseCompatibleStateImageBehavior = False
    Me.LViewExcel.View = System.Windows.Forms.View.Details
    '
    'ColumnHeader1
    '
    Me.ColumnHeader1.Text = "要导入的列"
    Me.ColumnHeader1.Width = 128
    '
    'ClasOpenFormXml
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(445, 482)
    Me.Controls.Add(Me.combSheet)
    Me.Controls.Add(Me.TableLayoutPanel1)
    Me.Controls.Add(Me.Label1)
    Me.Controls.Add(Me.ConMessage)
    Me.Controls.Add(Me.LViewExcel)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "ClasOpenFormXml"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "导入文件"
    Me.TableLayoutPanel1.ResumeLayout(False)
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents combSheet As System.Windows.Forms.ComboBox
  Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
  Friend WithEvents OK_Button As System.Windows.Forms.Button
  Friend WithEvents Cancel_Button As System.Windows.Forms.Button
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents ConMessage As UserCon.UserConMessage
  Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
  Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
  Friend WithEvents LViewExcel As System.Windows.Forms.ListView
  Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
End Class
