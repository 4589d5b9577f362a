' Shows the image in PictShow with its pixel and JPEG-encoded sizes, and keeps the picture box
' centred.
Imports System.IO

Public Class FormShowPict

    Private Sub FormShowPict_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The image's own pixel size: PictShow's size also counts its border.
        LabSize.Text = "分辨率 宽:" & PictShow.Image.Width & "px×高:" & PictShow.Image.Height & "px"

        Using ms As New IO.MemoryStream
            ' The size comes from re-encoding as JPEG, so it can differ from the source file, and
            ' PictShow.Image must be set before load.
            PictShow.Image.Save(ms, Imaging.ImageFormat.Jpeg) '保存到内存流计算大小
            Dim dLength As Double = Math.Round(ms.Length / 1024, 2) 'KB按1024字节计算
            ' MB is taken from the rounded KB value, so 204800 bytes gives 200 KB and 0.2 MB.
            Dim db As Double = Math.Round(dLength / 1024, 2) 'MB按1024*1024=1048576字节计算
            LabFileSize.Text = "文件大小：" & dLength & "Kb," & db & "Mb" '显示文件大小
        End Using

    End Sub

    Private Sub FormShowPict_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        Dim cenCenter As System.Drawing.Point
        ' If the box is larger than the client area, the offset is negative and part of the box
        ' lies outside it.
        cenCenter.X = (Me.ClientSize.Width - Me.PictShow.Width) / 2
        cenCenter.Y = (Me.ClientSize.Height - Me.PictShow.Height) / 2
        PictShow.Location = cenCenter
    End Sub
End Class
