' Lists every DirectShow video input device in a combo box when the dialog loads, and on OK stores
' the chosen list position in FormMain.gIntSelectVideo and shows FormMain. Names are added in
' enumeration order, so a list position equals the device's index in FilterInfoCollection, which
' other forms use when they enumerate again.
Imports AForge.Video.DirectShow
Imports ClasMirevik

Public Class FormSelectDiv
    Private videoSource As VideoCaptureDevice
    Private videoDevices As FilterInfoCollection

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If Me.DialogResult = Windows.Forms.DialogResult.OK Then  '选择摄像头
            ' A value of -1 means nothing was listed, which happens when no device was found at
            ' load.
            If CombMadId.SelectedIndex = -1 Then
                MessageBox.Show("没有摄像头", "提示", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                FormMain.gIntSelectVideo = CombMadId.SelectedIndex
                FormMain.Show()
            End If
        End If
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel '关闭
        Me.Close()
    End Sub

    Private Sub FormSelectDiv_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '载入摄像头
        '枚举全部摄像头
        videoDevices = New FilterInfoCollection(FilterCategory.VideoInputDevice)
        If videoDevices.Count > 0 Then '如果有摄像头设备
            For Each device As FilterInfo In videoDevices '添加全部摄像头到窗体控件的下拉选择中
                CombMadId.Items.Add(device.Name)
            Next
            If CombMadId.Items.Count <> 0 Then '摄像头已经添加
                ' Selecting the first device here lets OK succeed without any user choice.
                CombMadId.SelectedIndex = 0 '则默认选择第一个摄像头
            End If
        Else '未检测到摄像头，可以进行UI处理
            MessageBox.Show("未找到摄像头设备。", "提示", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

    End Sub
End Class
