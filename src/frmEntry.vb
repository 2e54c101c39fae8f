''' <summary>
''' A Windows Forms dialog that edits a list of player names kept as the lines of a text file, which
''' frmMain.namenumber picks from the three paths in namelistpath. On load, each line of that file
''' becomes an item of ComboBox1. Insert and Delete change the items, then rewrite the whole file
''' from them in list order, or delete the file once no items are left. After each change, the user
''' chooses between going on with editing and closing the form.
''' </summary>
Public Class frmEntry
    ' ファイル
    Private namelistpath() As String = {".\Registfile\namelist.txt", _
                                        ".\Registfile\male.txt", _
                                        ".\Registfile\female.txt"}

    ' ロード
    Private Sub frmEntry_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "エントリー"
        Me.ComboBox1.Text = ""

        ' frmMain.namenumber must be 0, 1 or 2 to index namelistpath. A missing file just leaves
        ' the list empty.
        If (System.IO.File.Exists(Me.namelistpath(frmMain.namenumber))) Then
            ' The file is read with the system's default ANSI encoding, the same encoding the
            ' writes below use, so names round-trip unchanged.
            Dim sr As New System.IO.StreamReader(Me.namelistpath(frmMain.namenumber), System.Text.Encoding.Default)
            Dim line As String

            Do While True
                line = sr.ReadLine()
                If line Is Nothing Then
                    Exit Do
                End If

                Me.ComboBox1.Items.Add(line)
            Loop

            sr.Close()
        End If
    End Sub

    ' Insertボタン
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim maxline As Integer = 0
        Dim i As Integer = 0
        Dim dupflag As Boolean = False


        If (Me.ComboBox1.Text.Length <> 0) Then
            ' FindStringExact ignores case and returns -1 when no item matches, so with "Taro"
            ' listed, "taro" is reported as a duplicate and not added.
            If (Me.ComboBox1.FindStringExact(Me.ComboBox1.Text) > -1) Then
                ' 文字列重複・・・登録されない

                MessageBox.Show("""" + Me.ComboBox1.Text + """ は既に登録されています。", _
                                "重 複", _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Exclamation)
                Me.ComboBox1.Text = ""
                dupflag = True
            End If

            If (dupflag = False) Then
                ' アイテムを追加
                Me.ComboBox1.Items.Add(Me.ComboBox1.Text)
                Me.ComboBox1.Text = ""
            End If
        End If

        ' With empty text, dupflag stays False, so the file is still rewritten from the current
        ' items.
        If (dupflag = False) Then
            maxline = Me.ComboBox1.Items.Count
            If (maxline <> 0) Then
                ' ファイルへ書き込み

                Dim sw As New System.IO.StreamWriter(Me.namelistpath(frmMain.namenumber), _
                                                     False, _
                                                     System.Text.Encoding.Default)

                ' The writer was opened with append set to False, so the file ends up holding
                ' exactly the current items, one per line.
                For i = 0 To maxline - 1
                    sw.WriteLine(Me.ComboBox1.Items(i))
                Next

                sw.Close()
            Else
                ' コンボボックスが空の場合

                System.IO.File.Delete(Me.namelistpath(frmMain.namenumber))
            End If
        End If

        ' 作業をを続けるかどうか
        If (MessageBox.Show("プレイヤーの編集作業を続けますか？", _
                            "確　認", _
                            MessageBoxButtons.YesNo, _
                            MessageBoxIcon.Information) = Windows.Forms.DialogResult.Yes) Then
            Me.ComboBox1.Focus()
        Else
            Me.Close()
        End If
    End Sub

    ' Deleteボタン
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim maxline As Integer = 0
        Dim i As Integer = 0

        ' コンボボックスからアイテム削除
        If (Me.ComboBox1.Text <> "") Then
            ' Remove takes out the first item equal to the text. If none matches, the items stay
            ' the same, but the file is still rewritten and the prompt is still shown.
            Me.ComboBox1.Items.Remove(Me.ComboBox1.Text)
            Me.ComboBox1.Text = ""
            maxline = Me.ComboBox1.Items.Count

            ' Removing the last item deletes the file rather than leaving it empty, so the next
            ' load finds no file and starts with an empty list.
            If (maxline <> 0) Then
                ' ファイルへ書き込み

                Dim sw As New System.IO.StreamWriter(Me.namelistpath(frmMain.namenumber), _
                                                     False, _
                                                     System.Text.Encoding.Default)

                For i = 0 To maxline - 1
                    sw.WriteLine(Me.ComboBox1.Items(i))
                Next

                sw.Close()
            Else
                ' コンボボックスが空の場合

                System.IO.File.Delete(Me.namelistpath(frmMain.namenumber))
            End If

            ' 作業をを続けるかどうか
            If (MessageBox.Show("プレイヤーの編集作業を続けますか？", _
                                "確　認", _
                                MessageBoxButtons.YesNo, _
                                MessageBoxIcon.Information) = Windows.Forms.DialogResult.Yes) Then
                Me.ComboBox1.Focus()
            Else
                Me.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Compares the character count with the Shift_JIS byte count, where each full-width character
    ''' takes two bytes. For example, "aあ" has length 2 but 3 bytes, so it returns True.
    ''' </summary>
    Public Function IsZenkaku(ByVal Value As String) As Boolean

        'Shift-JISに変換した時のバイト数
        Dim intCnt As Integer = System.Text.Encoding.GetEncoding("Shift_JIS").GetByteCount(Value)

        '文字列のLength（半角を1、全角を2）とバイト数が異なっていれば，
        '全角を含んでいる
        If Len(Value) <> intCnt Then
            Return True
        Else
            Return False
        End If

    End Function
End Class
