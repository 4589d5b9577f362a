<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMain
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
        Me.PictVideo = New System.Windows.Forms.PictureBox()
        Me.BtnZoom = New System.Windows.Forms.Button()
        Me.BtnPhoto = New System.Windows.Forms.Button()
        CType(Me.PictVideo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictVideo
        '
        Me.PictVideo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictVideo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictVideo.Location = New System.Drawing.Point(12, 12)
        Me.PictVideo.Name = "PictVideo"
        Me.PictVideo.Size = New System.Drawing.Size(640, 480)
        Me.PictVideo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictVideo.TabIndex = 0
        Me.PictVideo.TabStop = False
        '
        'BtnZoom
        '
        Me.BtnZoom.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnZoom.Location = New System.Drawing.Point(476, 500)
        Me.BtnZoom.Name = "BtnZoom"
        Me.BtnZoom.Size = New System.Drawing.Size(85, 25)
        Me.BtnZoom.TabIndex = 1
        Me.BtnZoom.Text = "更改分辨率"
        '
        'BtnPhoto
        '
        Me.BtnPhoto.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnPhoto.Location = New System.Drawing.Point(567, 500)
        Me.BtnPhoto.Name = "BtnPhoto"
        Me.BtnPhoto.Size = New System.Drawing.Size(85, 25)
        Me.BtnPhoto.TabIndex = 2
        Me.BtnPhoto.Text = "拍照"
        '
        'FormMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(664, 537)
        Me.Controls.Add(Me.BtnPhoto)
        Me.Controls.Add(Me.BtnZoom)
        Me.Controls.Add(Me.PictVideo)
        Me.Name = "FormMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "摄像头拍照"
        CType(Me.PictVideo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PictVideo As System.Windows.Forms.PictureBox
    Friend WithEvents BtnZoom As System.Windows.Forms.Button
    Friend WithEvents BtnPhoto As System.Windows.Forms.Button

End Class
