<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormShowPict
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormShowPict))
        Me.PictShow = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LabSize = New System.Windows.Forms.Label()
        Me.LabFileSize = New System.Windows.Forms.Label()
        CType(Me.PictShow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictShow
        '
        Me.PictShow.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictShow.Location = New System.Drawing.Point(84, 36)
        Me.PictShow.Name = "PictShow"
        Me.PictShow.Size = New System.Drawing.Size(235, 322)
        Me.PictShow.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictShow.TabIndex = 28
        Me.PictShow.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 12)
        Me.Label1.TabIndex = 29
        Me.Label1.Text = "图片大小："
        '
        'LabSize
        '
        Me.LabSize.AutoSize = True
        Me.LabSize.Location = New System.Drawing.Point(72, 9)
        Me.LabSize.Name = "LabSize"
        Me.LabSize.Size = New System.Drawing.Size(29, 12)
        Me.LabSize.TabIndex = 30
        Me.LabSize.Text = "大小"
        '
        'LabFileSize
        '
        Me.LabFileSize.AutoSize = True
        Me.LabFileSize.Location = New System.Drawing.Point(299, 9)
        Me.LabFileSize.Name = "LabFileSize"
        Me.LabFileSize.Size = New System.Drawing.Size(53, 12)
        Me.LabFileSize.TabIndex = 31
        Me.LabFileSize.Text = "文件大小"
        '
        'FormShowPict
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(406, 414)
        Me.Controls.Add(Me.LabFileSize)
        Me.Controls.Add(Me.LabSize)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictShow)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormShowPict"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "预览图片"
        Me.TopMost = True
        CType(Me.PictShow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictShow As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LabSize As System.Windows.Forms.Label
    Friend WithEvents LabFileSize As System.Windows.Forms.Label
End Class
