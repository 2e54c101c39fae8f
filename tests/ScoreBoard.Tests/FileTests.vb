Imports System.IO

Public Class FileTests
    Inherits BoardTest

    Private Shared ReadOnly Header As String() = {"3-6-0-1", "1-1-7-0-0", "", "* 00:00:00 1st SET - 1st GAME"}

    ''' <summary>
    ''' File &gt; インポート with a log file written in the program's encoding: frmFile gets the path
    ''' and OK, and the one box that follows is answered; returns that box's message.
    ''' </summary>
    Private Function Import(reply As DialogResult, ParamArray lines As String()) As String
        Dim file = Path.Combine(Folder, "match.txt")
        IO.File.WriteAllLines(file, lines, System.Text.Encoding.Default)
        Dim r = Begin(Sub() Main.インポートToolStripMenuItem.PerformClick())
        Dim d = WaitForm(Of ScoreBoard.frmFile)()
        Run(Sub()
                d.Path_Name.Text = file
                d.Button2.PerformClick()
            End Sub)
        Dim text = Answer(reply)
        [End](r)
        Return text
    End Function

    ''' <summary>The circle's centre of PictureBox5 as its Paint handler draws it.</summary>
    Private Function TriangleCentre() As Integer
        Using bmp As New Bitmap(17, 9), g = Graphics.FromImage(bmp)
            Raise(Main.PictureBox5, "OnPaint", New PaintEventArgs(g, New Rectangle(0, 0, 17, 9)))
            Return bmp.GetPixel(8, 5).ToArgb()
        End Using
    End Function

    <Fact>
    Public Sub ImportReplaysTheLogPointByPoint()
        Dim box = Import(DialogResult.Yes, {"OPEN", "T. Alpha", "Y. Beta"}.Concat(Header).Concat(
                         {"+ 00:00:05 P-1", "+ 00:00:09 P-2", "+ 00:00:11 P-2", "! 00:00:11 CANCEL", "+ 00:00:14 P-1"}).ToArray())
        Assert.StartsWith("シミュレーション(インポート)モードへ移行しますか？", box)
        Assert.Equal(2, Run(Function() Main.FileMode))
        Assert.Equal("スタートボタンをクリックしてシミュレーションを開始して下さい。", Status)
        Run(Sub()
                Assert.Equal("OPEN", Main.Text)
                Assert.Equal("T. Alpha", Main.PLAYER1.Text)
                Assert.Equal("Y. Beta", Main.PLAYER2.Text)
                Main.NumericUpDown2.Value = 1
            End Sub)
        ' One step each 100 ms; the point followed by "!" (cancelled) is stepped over.
        Click(Main.btnSTART)
        Assert.True(Within5s(Function() Main.TimeD.Text = "00:00:14"), "the replay does not reach the last point")
        Assert.Equal("30-15", Points())
    End Sub

    <Fact>
    Public Sub ExportAndSavingAreRefusedUnlicensed()
        Assert.False(Run(Function() Main.エクスポートToolStripMenuItem.Enabled))
        Assert.Contains("ライセンスキーを取得すると使用できるようになります。",
                        Confirm(Sub() Raise(Main.PictureBox5, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 8, 5, 0))).Single())
    End Sub

    <Fact>
    Public Sub TriangleShowsABlueCircleInReplay()
        Assert.Equal(SystemColors.Control.ToArgb(), TriangleCentre())
        Import(DialogResult.Yes, {"OPEN", "T. Alpha", "Y. Beta"}.Concat(Header).ToArray())
        Assert.Equal(Color.Blue.ToArgb(), TriangleCentre())
    End Sub

    <Fact>
    Public Sub ExportFileNameIsTitleAndSurnames()
        Register("T. Alpha", "Y. Beta", title:="OPEN")
        Assert.Equal("C:\out\OPEN_Alpha-Beta.txt", Run(Function() Main.ExFileName("C:\out")))
        Assert.Equal("C:\out\OPEN_Alpha-Beta.txt", Run(Function() Main.ExFileName("C:\out\")))
    End Sub

    <Fact>
    Public Sub DoublesNamesTakeTwoLinesAndAMismatchedFileIsRefused()
        Import(DialogResult.Yes, {"OPEN DOUBLES", "A. One", "B. Two", "C. Three", "D. Four"}.Concat(Header).ToArray())
        Run(Sub()
                Assert.Equal("A. One" & vbCrLf & "B. Two", Main.PLAYER1.Text)
                Assert.Equal("C. Three" & vbCrLf & "D. Four", Main.PLAYER2.Text)
                Assert.Equal("C:\out\OPEN DOUBLES_One･Two-Three･Four.txt", Main.ExFileName("C:\out"))
            End Sub)

        Dim box = Import(DialogResult.OK, {"OPEN", "A. One", "B. Two", "C. Three", "D. Four"}.Concat(Header).ToArray())
        Assert.Contains("形式の異なるファイルが読み込まれました。", box)
        Assert.Equal(0, Run(Function() Main.FileMode))
        Assert.Equal("プレイヤーの登録を行なって下さい。", Status)
    End Sub
End Class
