' User control whose constructor runs base setup, then InitializeComponent.
Option Strict Off
Option Explicit On

Public Class UserConPageMargin
    Inherits System.Windows.Forms.UserControl

    Public Sub New()
        MyBase.New()

        '此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

    End Sub

End Class
