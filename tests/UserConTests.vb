Imports UserCon

Public Class UserConTests
    <Fact>
    Sub MessagePanelShowsTextAndBarAndHidesTheBar()
        ' RunSta runs the body on an STA thread, closes any forms it left open, and rethrows its
        ' failure here.
        RunSta(Sub()
                   Dim panel As New UserConMessage With {.labelValue = "正在读取", .ProgMin = 3, .ProgMax = 9, .ProgValue = 5}
                   Assert.Equal("正在读取", panel.labelValue)
                   Assert.Equal({3, 9, 5}, {panel.ProgMin, panel.ProgMax, panel.ProgValue})
                   ' The heights are recorded before hiding so each later check compares against
                   ' them.
                   Dim height As Integer = panel.Height
                   Dim bar As Integer = panel.ProgBar.Height
                   panel.IsProgVisible = False
                   Assert.Equal(height - bar, panel.Height)
                   ' Setting False a second time must not shrink the panel again.
                   panel.IsProgVisible = False
                   Assert.Equal(height - bar, panel.Height)
                   ' Showing the bar must restore the original height and leave the bar's own
                   ' height unchanged.
                   panel.IsProgVisible = True
                   Assert.Equal(height, panel.Height)
                   Assert.Equal(bar, panel.ProgBar.Height)
               End Sub)
    End Sub
End Class
