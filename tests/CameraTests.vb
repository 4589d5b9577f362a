Imports 易快摄像头拍照程序

Public Class CameraTests
    ''' <summary>Points CAMERA_DIR at a new folder holding the given pictures, named a.png, b.bmp, ...</summary>
    Private Shared Sub MakeCameras(ParamArray sizes() As Size)
        ' Each call makes a folder with a new name, so the pictures of one test never show up as
        ' devices in another.
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString)
        IO.Directory.CreateDirectory(folder)
        For i As Integer = 0 To sizes.Length - 1
            Using picture As New Bitmap(sizes(i).Width, sizes(i).Height)
                ' Picture i is named by letter, with the first a png and the rest bmp: index 1
                ' becomes b.bmp. Two of the accepted extensions are covered this way.
                picture.Save(IO.Path.Combine(folder, ChrW(AscW("a"c) + i) & If(i = 0, ".png", ".bmp")), If(i = 0, Imaging.ImageFormat.Png, Imaging.ImageFormat.Bmp))
            End Using
        Next
        ' A .txt file is not a picture extension, so it must not become a device. The assertion
        ' below expects exactly the two pictures.
        IO.File.WriteAllText(IO.Path.Combine(folder, "readme.txt"), "no picture")
        ' The variable is process-wide and is read each time a device list is built, so it must be
        ' set before FormSelectDiv lists the cameras.
        Environment.SetEnvironmentVariable("CAMERA_DIR", folder)
    End Sub

    ''' <summary>Starts as the program does: chooses the second of two cameras in FormSelectDiv.</summary>
    Private Shared Function OpenSecondCamera() As FormMain
        MakeCameras(New Size(320, 240), New Size(240, 180))
        Dim selectDiv As New FormSelectDiv
        selectDiv.Show()
        ' Devices are listed by file name in ordinal order, so index 1 is the 240x180 picture.
        Assert.Equal({"a.png", "b.bmp"}, selectDiv.CombMadId.Items.Cast(Of String))
        selectDiv.CombMadId.SelectedIndex = 1
        selectDiv.OK_Button.PerformClick()
        Assert.True(selectDiv.IsDisposed)
        Dim main As FormMain = Application.OpenForms.OfType(Of FormMain).Single
        ' Frames reach the PictureBox through BeginInvoke, so the first frame appears only after
        ' the form's message queue is processed.
        Assert.True(PumpUntil(Function() main.PictVideo.Image IsNot Nothing))
        Return main
    End Function

    <Fact>
    Sub TheChosenCameraShowsLiveInTheMainWindow()
        RunSta(Sub()
                   Dim main As FormMain = OpenSecondCamera()
                   Assert.Equal(1, main.gIntSelectVideo)
                   Dim frame As Image = main.PictVideo.Image
                   ' The default resolution is the first capability, which is the picture's own
                   ' size.
                   Assert.Equal(New Size(240, 180), frame.Size)
                   ' Every frame is a new clone, about 40 ms apart at 25 fps (1000 \ 25), so the
                   ' shown Image object changes.
                   Assert.True(PumpUntil(Function() main.PictVideo.Image IsNot frame))
               End Sub)
    End Sub

    <Fact>
    Sub WithoutACameraTheUserIsToldSo()
        RunSta(Sub()
                   ' With no sizes, the folder holds only readme.txt, which gives zero devices.
                   MakeCameras()
                   Dim messages = AnswerMessageBoxes()
                   Dim selectDiv As New FormSelectDiv
                   selectDiv.Show()
                   Assert.Empty(selectDiv.CombMadId.Items)
                   selectDiv.OK_Button.PerformClick()
                   ' Both message boxes must appear, in this order, and clicking OK must not open
                   ' the main window.
                   Assert.Equal({"未找到摄像头设备。", "没有摄像头"}, messages)
                   Assert.Empty(Application.OpenForms.OfType(Of FormMain))
               End Sub)
    End Sub

    <Fact>
    Sub AChosenResolutionChangesTheFrameSize()
        RunSta(Sub()
                   Dim main As FormMain = OpenSecondCamera()
                   Dim listed As String() = Nothing
                   ' The handler is registered before the click, because ShowDialog blocks until
                   ' the dialog closes.
                   WhenShown(Of FormSetZoom)(Sub(zoom)
                                                 listed = zoom.CombZoom.Items.Cast(Of String).ToArray
                                                 zoom.CombZoom.SelectedIndex = 1
                                                 zoom.OK_Button.PerformClick()
                                             End Sub)
                   main.BtnZoom.PerformClick()
                   ' The 240x180 device offers its own size and its half, 120x90, both at 25 fps.
                   Assert.Equal({"240x180 (25 fps)", "120x90 (25 fps)"}, listed)
                   ' Frames at the new size appear only once the device has been stopped and
                   ' started again with the chosen resolution.
                   Assert.True(PumpUntil(Function() main.PictVideo.Image.Size = New Size(120, 90)))
               End Sub)
    End Sub

    <Fact>
    Sub APhotoShowsItsPixelAndJpegSize()
        RunSta(Sub()
                   Dim main As FormMain = OpenSecondCamera()
                   main.BtnPhoto.PerformClick()
                   Dim photo As FormShowPict = Application.OpenForms.OfType(Of FormShowPict).Single
                   Assert.Equal(New Size(240, 180), photo.PictShow.Image.Size)
                   Assert.Equal("分辨率 宽:240px×高:180px", photo.LabSize.Text)
                   Assert.Matches("^文件大小：[0-9.]+Kb,[0-9.]+Mb$", photo.LabFileSize.Text)
               End Sub)
    End Sub
End Class
