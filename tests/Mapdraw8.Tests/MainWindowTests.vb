''' <summary>
''' Opens the main window and checks that it becomes frmMain, starts in feet with five unit choices,
''' creates frmImage and shows Distance on Label6.
''' </summary>
Public Class MainWindowTests

    <Fact>
    Public Sub MainWindowLoadsWithGridAndSettings()
        Dim main As Form1 = OpenMainWindow()
        Assert.Same(main, frmMain)
        Assert.Equal("Feet", metrics_str)
        Assert.Equal(5, main.ComboBoxMetrics.Items.Count)
        Assert.NotNull(frmImage)
        Assert.Equal("Distance", main.Label6.Text)
        main.Hide()
    End Sub

End Class
