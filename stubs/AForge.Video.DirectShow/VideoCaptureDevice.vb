' Stand-in for the camera driver layer (AForge.Video.DirectShow) and the camera itself, which do not
' exist here. Each picture file (png, jpg, bmp) in the folder named by the environment variable
' CAMERA_DIR is one video input device, named after the file. A device offers the picture's own size
' and half of it, and its frames are the picture scaled to the chosen size, raised through NewFrame
' on a background thread until it is stopped.
Imports System.IO
Imports System.Threading

Namespace Global.AForge.Video

    Public Class NewFrameEventArgs
        Inherits EventArgs

        Public ReadOnly Property Frame As Bitmap

        Public Sub New(ByVal frame As Bitmap)
            Me.Frame = frame
        End Sub
    End Class

    Public Delegate Sub NewFrameEventHandler(ByVal sender As Object, ByVal eventArgs As NewFrameEventArgs)

End Namespace

Namespace Global.AForge.Video.DirectShow

    Public Class FilterCategory
        Public Shared ReadOnly VideoInputDevice As Guid = Guid.NewGuid()
    End Class

    Public Class FilterInfo
        Public ReadOnly Property Name As String
        Public ReadOnly Property MonikerString As String

        Public Sub New(ByVal monikerString As String)
            Me.MonikerString = monikerString
            Name = Path.GetFileName(monikerString)
        End Sub
    End Class

    Public Class FilterInfoCollection
        Inherits ObjectModel.ReadOnlyCollection(Of FilterInfo)

        Public Sub New(ByVal category As Guid)
            MyBase.New(FindDevices(category))
        End Sub

        Private Shared Function FindDevices(ByVal category As Guid) As IList(Of FilterInfo)
            Dim folder As String = Environment.GetEnvironmentVariable("CAMERA_DIR")
            If category <> FilterCategory.VideoInputDevice OrElse String.IsNullOrEmpty(folder) Then Return New List(Of FilterInfo)
            Return Directory.GetFiles(folder).
                Where(Function(f) {".png", ".jpg", ".bmp"}.Contains(Path.GetExtension(f).ToLowerInvariant())).
                OrderBy(Function(f) f, StringComparer.Ordinal).
                Select(Function(f) New FilterInfo(f)).ToList()
        End Function
    End Class

    Public Class VideoCapabilities
        Public ReadOnly Property FrameSize As Size
        Public ReadOnly Property AverageFrameRate As Integer

        Friend Sub New(ByVal frameSize As Size, ByVal averageFrameRate As Integer)
            Me.FrameSize = frameSize
            Me.AverageFrameRate = averageFrameRate
        End Sub
    End Class

    Public Class VideoCaptureDevice
        Private ReadOnly mPicture As Bitmap
        Private mThread As Thread
        Private mStop As ManualResetEvent

        Public Event NewFrame As AForge.Video.NewFrameEventHandler

        Public ReadOnly Property VideoCapabilities As VideoCapabilities()

        ''' <summary>
        ''' The frame size in use from the next Start; the first capability until one is set.
        ''' </summary>
        Public Property VideoResolution As VideoCapabilities

        Public Sub New(ByVal deviceMoniker As String)
            Using file As New Bitmap(deviceMoniker)
                mPicture = New Bitmap(file)
            End Using
            VideoCapabilities = {New VideoCapabilities(mPicture.Size, 25),
                                 New VideoCapabilities(New Size(mPicture.Width \ 2, mPicture.Height \ 2), 25)}
            VideoResolution = VideoCapabilities(0)
        End Sub

        Public Sub Start()
            If mThread IsNot Nothing Then Return
            Dim size As Size = VideoResolution.FrameSize
            Dim interval As Integer = 1000 \ VideoResolution.AverageFrameRate
            Dim stopping As New ManualResetEvent(False)
            mStop = stopping
            mThread = New Thread(Sub()
                                     Do
                                         Using frame As New Bitmap(mPicture, size)
                                             RaiseEvent NewFrame(Me, New AForge.Video.NewFrameEventArgs(frame))
                                         End Using
                                     Loop Until stopping.WaitOne(interval)
                                 End Sub) With {.IsBackground = True}
            mThread.Start()
        End Sub

        Public Sub [Stop]()
            If mThread Is Nothing Then Return
            mStop.Set()
            mThread.Join()
            mThread = Nothing
        End Sub
    End Class

End Namespace
