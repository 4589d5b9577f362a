<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UserConPageMargin
    Inherits System.Windows.Forms.UserControl

    'UserControl 重写 Dispose，以清理组件列表。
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
        Me.Frame10 = New System.Windows.Forms.GroupBox
        Me.TxtBottomMargin = New System.Windows.Forms.NumericUpDown
        Me.TxtLeftMargin = New System.Windows.Forms.NumericUpDown
        Me.TxtRightMargin = New System.Windows.Forms.NumericUpDown
        Me.TxtTopMargin = New System.Windows.Forms.NumericUpDown
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Frame10.SuspendLayout()
        CType(Me.TxtBottomMargin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtLeftMargin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtRightMargin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTopMargin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Frame10
        '
        Me.Frame10.BackColor = System.Drawing.SystemColors.Control
        Me.Frame10.Controls.Add(Me.TxtBottomMargin)
        Me.Frame10.Controls.Add(Me.TxtLeftMargin)
        Me.Frame10.Controls.Add(Me.TxtRightMargin)
        Me.Frame10.Controls.Add(Me.TxtTopMargin)
        Me.Frame10.Controls.Add(Me.Label8)
        Me.Frame10.Controls.Add(Me.Label9)
        Me.Frame10.Controls.Add(Me.Label10)
        Me.Frame10.Controls.Add(Me.Label11)
        Me.Frame10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame10.Location = New System.Drawing.Point(5, 3)
        Me.Frame10.Name = "Frame10"
        Me.Frame10.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame10.Size = New System.Drawing.Size(379, 93)
        Me.Frame10.TabIndex = 18
        Me.Frame10.TabStop = False
        Me.Frame10.Text = "页边距：(单位为cm)"
        '
        'TxtBottomMargin
        '
        Me.TxtBottomMargin.DecimalPlaces = 1
        Me.TxtBottomMargin.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TxtBottomMargin.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.TxtBottomMargin.Location = New System.Drawing.Point(171, 57)
        Me.TxtBottomMargin.Name = "TxtBottomMargin"
        Me.TxtBottomMargin.Size = New System.Drawing.Size(47, 23)
        Me.TxtBottomMargin.TabIndex = 57
        Me.TxtBottomMargin.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'TxtLeftMargin
        '
        Me.TxtLeftMargin.DecimalPlaces = 1
        Me.TxtLeftMargin.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TxtLeftMargin.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.TxtLeftMargin.Location = New System.Drawing.Point(96, 38)
        Me.TxtLeftMargin.Name = "TxtLeftMargin"
        Me.TxtLeftMargin.Size = New System.Drawing.Size(47, 23)
        Me.TxtLeftMargin.TabIndex = 56
        Me.TxtLeftMargin.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'TxtRightMargin
        '
        Me.TxtRightMargin.DecimalPlaces = 1
        Me.TxtRightMargin.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TxtRightMargin.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.TxtRightMargin.Location = New System.Drawing.Point(241, 38)
        Me.TxtRightMargin.Name = "TxtRightMargin"
        Me.TxtRightMargin.Size = New System.Drawing.Size(47, 23)
        Me.TxtRightMargin.TabIndex = 55
        Me.TxtRightMargin.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'TxtTopMargin
        '
        Me.TxtTopMargin.DecimalPlaces = 1
        Me.TxtTopMargin.Font = New System.Drawing.Font("宋体", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TxtTopMargin.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.TxtTopMargin.Location = New System.Drawing.Point(171, 17)
        Me.TxtTopMargin.Name = "TxtTopMargin"
        Me.TxtTopMargin.Size = New System.Drawing.Size(47, 23)
        Me.TxtTopMargin.TabIndex = 54
        Me.TxtTopMargin.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(146, 22)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(29, 12)
        Me.Label8.TabIndex = 21
        Me.Label8.Text = "上："
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(146, 62)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(29, 12)
        Me.Label9.TabIndex = 20
        Me.Label9.Text = "下："
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(71, 42)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(29, 12)
        Me.Label10.TabIndex = 19
        Me.Label10.Text = "左："
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(216, 42)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(29, 12)
        Me.Label11.TabIndex = 18
        Me.Label11.Text = "右："
        '
        'UserControl1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Frame10)
        Me.Name = "UserControl1"
        Me.Size = New System.Drawing.Size(391, 101)
        Me.Frame10.ResumeLayout(False)
        Me.Frame10.PerformLayout()
        CType(Me.TxtBottomMargin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtLeftMargin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtRightMargin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTopMargin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents Frame10 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtBottomMargin As System.Windows.Forms.NumericUpDown
    Friend WithEvents TxtLeftMargin As System.Windows.Forms.NumericUpDown
    Friend WithEvents TxtRightMargin As System.Windows.Forms.NumericUpDown
    Friend WithEvents TxtTopMargin As System.Windows.Forms.NumericUpDown
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label

End Class
