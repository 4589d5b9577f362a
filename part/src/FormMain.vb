Imports AForge.Video
Imports AForge.Video.DirectShow

Public Class FormMain
    ''' <summary>
    ''' Set by FormSelectDiv before Show; FormSetZoom reads it too.
    ''' </summary>
    Public gIntSelectVideo As Integer
    Private videoSource As VideoCaptureDevice

    Private Sub FormMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim videoDevices As FilterInfoCollection = New FilterInfoCollection(FilterCategory.VideoInputDevice) '获取摄像头
        videoSource = New VideoCaptureDevice(videoDevices.Item(gIntSelectVideo).MonikerString)
        AddHandler videoSource.NewFrame, AddressOf videoSource_NewFrame
        videoSource.Start()
    End Sub

    ' Raised on the camera's thread: the frame is copied and shown on the form's thread.
    Private Sub videoSource_NewFrame(sender As Object, eventArgs As NewFrameEventArgs)
        Dim frame As Bitmap = CType(eventArgs.Frame.Clone(), Bitmap)
        Me.BeginInvoke(Sub()
                           Dim old As Image = PictVideo.Image
                           PictVideo.Image = frame
                           If old IsNot Nothing Then old.Dispose()
                       End Sub)
    End Sub

    Private Sub BtnZoom_Click(sender As Object, e As EventArgs) Handles BtnZoom.Click
        ' The combo's index matches the device's VideoCapabilities index (see FormSetZoom).
        If FormSetZoom.ShowDialog(Me) = Windows.Forms.DialogResult.OK AndAlso FormSetZoom.CombZoom.SelectedIndex <> -1 Then '更改分辨率
            videoSource.Stop()
            videoSource.VideoResolution = videoSource.VideoCapabilities(FormSetZoom.CombZoom.SelectedIndex)
            videoSource.Start()
        End If
    End Sub

    Private Sub BtnPhoto_Click(sender As Object, e As EventArgs) Handles BtnPhoto.Click
        If PictVideo.Image IsNot Nothing Then '拍照
            FormShowPict.PictShow.Image = CType(PictVideo.Image.Clone(), Image)
            ' Mono grows an AutoSize PictureBox to a larger image but does not shrink it to a smaller one.
            FormShowPict.PictShow.Size = PictVideo.Image.Size
            FormShowPict.Show()
        End If
    End Sub

    Private Sub FormMain_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        videoSource.Stop() '关闭摄像头
    End Sub
End Class
