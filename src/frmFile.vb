''' <summary>
''' Lets the user choose an import file or an export folder for the request that frmMain.FileMode
''' holds as a negative fFile value. Button1 browses and fills Path_Name, and Button2 passes that
''' path to frmMain.InputFile or OutputFile and closes. Confirming a non-empty path makes FileMode
''' positive, and any other close leaves it at NoFile.
''' </summary>
Public Class frmFile

    ''' <summary>
    ''' Button2 negates these, so a confirmed export is 1 and a confirmed import is 2, values this
    ''' enum does not name.
    ''' </summary>
    Private Enum fFile
        NoFile = 0
        EXPORT = -1
        IMPORT = -2
    End Enum

#Region "イベント"
    Private Sub frmFile_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Path_Name.Text = ""

        If frmMain.FileMode = fFile.IMPORT Then
            'インポート
            Me.Text = "シミュレーションモード"
            lblAction.Text = "インポートするファイルを選択してください。"
            Label1.Visible = True

        ElseIf frmMain.FileMode = fFile.EXPORT Then
            'エクスポート
            Me.Text = "レコードモード"
            lblAction.Text = "エクスポート先のフォルダを選択して下さい。"
            Label1.Text = "ファイル名はフレームのタイトル名とプレイヤーの名前より自動生成されます。" & vbCrLf & Label1.Text
            Label1.Visible = True

        End If
    End Sub

    Private Sub frmFile_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' A value that is still negative means no path was confirmed, so the pending request is
        ' dropped.
        If frmMain.FileMode < 0 Then
            frmMain.FileMode = fFile.NoFile
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If frmMain.FileMode = fFile.IMPORT Then
            'インポート
            Me.OpenFileDialog1.InitialDirectory = ".\Scorefile"
            Me.OpenFileDialog1.ShowDialog()
            Me.Path_Name.Text = Me.OpenFileDialog1.FileName

        ElseIf frmMain.FileMode = fFile.EXPORT Then
            'エクスポート

            Me.FolderBrowserDialog1.RootFolder = System.Environment.SpecialFolder.DesktopDirectory
            Me.FolderBrowserDialog1.ShowDialog()

            ' An empty path stays empty, so Button2 records NoFile; otherwise frmMain.ExFileName
            ' builds the export file name from the folder.
            If Me.FolderBrowserDialog1.SelectedPath = "" Then
                Me.Path_Name.Text = Me.FolderBrowserDialog1.SelectedPath
            Else
                Me.Path_Name.Text = frmMain.ExFileName(Me.FolderBrowserDialog1.SelectedPath)
            End If

        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If frmMain.FileMode = fFile.IMPORT Then
            'インポート
            frmMain.InputFile = Me.Path_Name.Text
            frmMain.OutputFile = ""

        ElseIf frmMain.FileMode = fFile.EXPORT Then
            'エクスポート
            frmMain.InputFile = ""
            frmMain.OutputFile = Me.Path_Name.Text

        End If

        If Me.Path_Name.Text = "" Then
            frmMain.FileMode = fFile.NoFile
        Else
            ' Example: a pending IMPORT of -2 becomes 2, which FormClosed then leaves alone.
            frmMain.FileMode = frmMain.FileMode * -1
        End If
        Me.Close()

    End Sub

#End Region

End Class
