' Fills CombZoom with each frame size and average frame rate reported by the camera stored in
' FormMain.gIntSelectVideo, then returns OK or Cancel without reading the selection.
Imports AForge.Video.DirectShow

Public Class FormSetZoom

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub FrmSetZoom_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim videoDevices As FilterInfoCollection = New FilterInfoCollection(FilterCategory.VideoInputDevice) '获取摄像头
        ' This enumerates the devices again and indexes by the stored position, so it assumes the
        ' device list has not changed since selection.
        Dim videoSource = New VideoCaptureDevice(videoDevices.Item(FormMain.gIntSelectVideo).MonikerString)
        Me.CombZoom.Items.Clear() '清除全部选项
        For Each cap As VideoCapabilities In videoSource.VideoCapabilities '设置摄像头的分辨率
            ' For example, a 640 by 480 mode at 30 fps is shown as "640x480 (30 fps)".
            Me.CombZoom.Items.Add(String.Format("{0}x{1} ({2} fps)", cap.FrameSize.Width, cap.FrameSize.Height, cap.AverageFrameRate)) '添加摄像头全部的分辨率到控件中
        Next
    End Sub
End Class
