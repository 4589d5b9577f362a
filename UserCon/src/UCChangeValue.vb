''' <summary>
''' Declares a user control whose Load handler is empty, so loading it runs no code of its own.
''' </summary>
Public Class UCChangeValue

    Private Sub UCChangeValue_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
