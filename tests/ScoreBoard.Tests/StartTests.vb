''' <summary>
''' Checks a freshly loaded main window: its title, the registration prompt in the status bar, and
''' Export left disabled.
''' </summary>
Public Class StartTests
    Inherits BoardTest

    <Fact>
    Public Sub MainWindowStartsUnlicensed()
        Assert.StartsWith("ScoreBoard (1366-768)", Run(Function() Main.Text))
        Assert.Equal("プレイヤーの登録を行なって下さい。", Status)
        Assert.False(Run(Function() Main.エクスポートToolStripMenuItem.Enabled))
    End Sub
End Class
