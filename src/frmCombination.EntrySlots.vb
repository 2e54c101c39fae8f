' Runs the entry screen of the matchup window, where players are picked from a name file into a
' column of up to 20 drop-down slots. Load reads the names into the designer's first box, builds
' the other slots from it and keeps them disabled. Player_SelectedIndexChanged handles every slot
' and uses ComboBoxEnable and ComboBoxDisable to open or close the slots after a changed one.
' EnableComBoxNumber counts the filled run of slots that decides whether the match button is
' usable. The slots share Add_ComboBox, Add_Label and MaxNumber, where index 0 stays unused and
' slot 1 is CmbNo01.
Partial Public Class frmCombination
    ''' <summary>
    ''' Disposing here releases the form once it is closed, so the main menu can open a fresh
    ''' window.
    ''' </summary>
    Private Sub frmCombination_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        frmMain.マッチアップToolStripMenuItem.Enabled = True  'マッチアップメニューが使用出来る状態にする
        Me.Dispose()
    End Sub

    Private Sub frmCombination_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Set when any pairing box has been given a non-default back colour, which is taken to
        ' mean a matchup is on screen.
        Dim Match As Boolean = False

        ' Only the boxes of the active layout are checked: the nine league boxes, or the
        ' odd-numbered Pair boxes when no league table is used.
        If Me.chkLeague.Checked = True Then  'リーグ表が使用されている場合
            If Me.cmbH01.BackColor <> SystemColors.Window Then Match = True
            If Match = False AndAlso Me.cmbH02.BackColor <> SystemColors.Window Then Match = True
            If Match = False AndAlso Me.cmbH03.BackColor <> SystemColors.Window Then Match = True
            If Match = False AndAlso Me.cmbH04.BackColor <> SystemColors.Window Then Match = True
            If Match = False AndAlso Me.cmbH05.BackColor <> SystemColors.Window Then Match = True
            If Match = False AndAlso Me.cmbH06.BackColor <> SystemColors.Window Then Match = True
            If Match = False AndAlso Me.cmbH07.BackColor <> SystemColors.Window Then Match = True
            If Match = False AndAlso Me.cmbH08.BackColor <> SystemColors.Window Then Match = True
            If Match = False AndAlso Me.cmbH09.BackColor <> SystemColors.Window Then Match = True
        Else
            If Me.Pair01.BackColor <> SystemColors.Window Then Match = True
            If Match = False AndAlso Me.Pair03.BackColor <> SystemColors.Window Then Match = True
            If Match = False AndAlso Me.Pair05.BackColor <> SystemColors.Window Then Match = True
            If Match = False AndAlso Me.Pair07.BackColor <> SystemColors.Window Then Match = True
            If Match = False AndAlso Me.Pair09.BackColor <> SystemColors.Window Then Match = True
            If Match = False AndAlso Me.Pair11.BackColor <> SystemColors.Window Then Match = True
            If Match = False AndAlso Me.Pair13.BackColor <> SystemColors.Window Then Match = True
            If Match = False AndAlso Me.Pair15.BackColor <> SystemColors.Window Then Match = True
            If Match = False AndAlso Me.Pair17.BackColor <> SystemColors.Window Then Match = True
            If Match = False AndAlso Me.Pair19.BackColor <> SystemColors.Window Then Match = True
        End If

        If Match = True Then  'マッチングが実施中なら
            ' No is the default button, and choosing it cancels the close so the matchup stays on
            ' screen.
            If MessageBox.Show("　この画面の情報を全て失いますが宜しいですか？" & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "※データを保存したい場合は、「いいえ」をクリックした後に" & Chr(13) & Chr(10) & "　スクリーンショット機能を利用して保存して下さい。", "確　認", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub frmCombination_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim SLeft As Integer = Me.CmbNo01.Location.X         '1つ目のコンボボックスの設置場所X座標
        Dim [STop] As Integer = Me.CmbNo01.Location.Y          '1つ目のコンボボックスの設置場所Y座標
        Dim LLeft As Integer = Me.LblNo01.Location.X          '1つ目のラベルの設置場所X座標
        Dim LTop As Integer = Me.LblNo01.Location.Y           '1つ目のラベルの設置場所Y座標
        Dim Today As Date = Date.Now  '本日の日付
        ' frmMain.namenumber picks the file to read by its index in this array, so it must lie
        ' between 0 and 3.
        Dim IDStr() As String = {".\Registfile\namelist.txt", ".\Registfile\male.txt", ".\Registfile\female.txt", ".\Registfile\Dmatchlist.txt"}
        Dim aryTxtLine As String                  '1行ずつ読み込む際の一時記憶域
        Dim sr As System.IO.StreamReader
        Dim StartNo As Integer 'コンボボックスの開始番号
        Dim SN As Integer

        '1つ目のコンボボックスに選手名をセット
        If frmMain.LicenseKey = 0 Then
            ' Both lists are cleared only when the license key is 0.
            frmMain.ComboBox1.Items.Clear()
            frmMain.ComboBox2.Items.Clear()
        End If
        ' Each line of the file becomes one item, read in the system's default encoding.
        sr = New System.IO.StreamReader(IDStr(frmMain.namenumber), System.Text.Encoding.Default)
        While True
            aryTxtLine = sr.ReadLine
            If aryTxtLine Is Nothing Then
                Exit While
            End If
            Me.CmbNo01.Items.Add(aryTxtLine)
        End While
        sr.Close()


        ' A first line of "Sort" marks the list for sorting: it is dropped, the names are sorted
        ' and the prompt goes in front of them. The name file must hold at least one line, or
        ' Item(0) throws.
        If Me.CmbNo01.Items.Item(0) = "Sort" Then
            Me.CmbNo01.Items.RemoveAt(0)
            Me.CmbNo01.Sorted = True
            ' Setting Sorted to True orders the items already present, and clearing it again keeps
            ' that order while letting the following Insert put the prompt at index 0.
            Me.CmbNo01.Sorted = False
        End If
        Me.CmbNo01.Items.Insert(0, "参加者を選んで下さい。")
        ' The prompt item is excluded, so MaxNumber starts as the number of names, e.g. 12 lines
        ' give 13 items and a MaxNumber of 12.
        MaxNumber = Me.CmbNo01.Items.Count - 1

        'dmatchリストファイルが作成済みな場合、データを配列にセット
        If System.IO.File.Exists(IDStr(3)) = True Then
            Call reSetMatch()
        End If

        '最大数をコンボボックスの配列数に会わせる
        If MaxNumber > 20 Then MaxNumber = 20

        '動的コンボボックスｎ個分生成
        ReDim Add_ComboBox(MaxNumber)
        ' Both arrays are sized to MaxNumber, so slots are indexed 1 to MaxNumber and index 0 is
        ' never filled.
        ReDim Add_Label(MaxNumber)

        Add_ComboBox(1) = CmbNo01
        Add_Label(1) = LblNo01
        For SN = 2 To MaxNumber
            Add_ComboBox(SN) = New ComboBox
            Add_Label(SN) = New Label

            Add_ComboBox(SN).Name = "CmbNo" & Format(SN, "00")   'フォームに表示されるコンボボックス名をNo○○と連番する
            Add_Label(SN).Name = "LblNo" & Format(SN, "00")   'フォームに表示されるコンボボックス名をNo○○と連番する

            Add_ComboBox(SN).Text = "" 'コンボボックスn個目の値を初期化
            Add_Label(SN).Text = "No." & SN.ToString 'ラベルn個目の値を初期化

            ' The TabIndex of each slot follows on from the first box; the selection handler
            ' relies on this to find a slot from its TabIndex.
            Add_ComboBox(SN).TabIndex = Add_ComboBox(1).TabIndex + (SN - 1) 'コンボボックスn個目のタブ設定
            Add_Label(SN).TabIndex = Add_Label(1).TabIndex + (SN - 1) 'コンボボックスn個目のタブ設定

            Add_ComboBox(SN).Font = New System.Drawing.Font("Times New Roman", 9, FontStyle.Regular)
            Add_ComboBox(SN).DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            ' Slots are spaced 30 pixels apart, so slot 3 sits 60 pixels below the first box.
            Add_ComboBox(SN).Location = New System.Drawing.Point(SLeft, [STop] + ((SN - 1) * 30)) 'コンボボックスｎ個目の設置場所を指定
            Add_Label(SN).Location = New System.Drawing.Point(LLeft, LTop + ((SN - 1) * 30)) 'コンボボックスｎ個目の設置場所を指定
            Add_ComboBox(SN).Size = New System.Drawing.Size(153, 20) 'コンボボックスｎ個目の大きさを指定
            Add_Label(SN).Size = New System.Drawing.Size(33, 12) 'コンボボックスｎ個目の大きさを指定
            Me.Controls.Add(Add_ComboBox(SN))   'フォームにコンボボックスを追加
            ' Every created slot shares the first box's handler, for both a new selection and a
            ' text change.
            AddHandler Add_ComboBox(SN).SelectedIndexChanged, AddressOf Me.Player_SelectedIndexChanged 'フォームにイベントを追加
            AddHandler Add_ComboBox(SN).TextChanged, AddressOf Me.Player_SelectedIndexChanged 'フォームにイベントを追加
            Me.Controls.Add(Add_Label(SN))      'フォームにラベルを追加

        Next SN
        ' Each later slot copies the first box's items, prompt included, and stays disabled until
        ' the slot before it is filled.
        For StartNo = 2 To MaxNumber
            For SN = 0 To (Add_ComboBox(1).Items.Count - 1)
                Add_ComboBox(StartNo).Items.Add(Add_ComboBox(1).Items.Item(SN)) 'コンボボックス名を追加
            Next SN
            Add_ComboBox(StartNo).Enabled = False 'コンボボックスを使用不能に
            Add_Label(StartNo).Enabled = False 'ラベルを使用不能に
        Next StartNo

        ' Selecting the prompt raises the selection handler once, which sets the dependent slots
        ' and buttons to their starting state.
        Add_ComboBox(1).SelectedIndex = 0

        Me.Text = Today.Date & " " & Me.Text
        Me.AutoScroll = True
    End Sub

#Region "コンボボックス選択動作"
    ''' <summary>
    ''' The code treats a box's TabIndex as its slot number minus one, so a box with TabIndex t is
    ''' Add_ComboBox(t + 1); this holds when CmbNo01 has TabIndex 0.
    ''' </summary>
    Private Overloads Sub Player_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbNo01.TextChanged, CmbNo01.SelectedIndexChanged
        Dim ThisIndex As Integer = 0
        Dim cControl

        '選択したコンボボックスのタブ番号を取得
        Dim ThisTab As Integer = sender.Tabindex

        ' Any choice other than the prompt walks every control on the form, reacting to duplicate
        ' names and opening the next slot.
        If sender.SelectedItem <> "参加者を選んで下さい。" Then 'コンボボックスからデータが選択されている

            For Each cControl In Me.Controls
                ThisIndex = cControl.TabIndex

                If TypeOf cControl Is ComboBox Then
                    ' When two boxes hold the same name, the one with the higher TabIndex is sent
                    ' back to the prompt, so the earlier pick wins.
                    If sender.Text.Length <> 0 AndAlso sender.Text = cControl.Text Then '同じ選手が選択された
                        If ThisTab < ThisIndex Then
                            cControl.SelectedIndex = 0
                        ElseIf ThisTab > ThisIndex Then
                            sender.SelectedIndex = 0
                        End If
                    End If

                    ' Returning a later slot to the prompt closes every slot after it.
                    If ThisTab > 0 And sender.SelectedIndex = 0 Then '選択しない場合
                        Call ComboBoxDisable(ThisTab)
                    ElseIf cControl.Enabled = True AndAlso (ThisIndex > 0 And cControl.SelectedIndex = 0) Then '一つ上のコンボボックスに選手が選択されていない場合
                        Call ComboBoxDisable(ThisIndex)
                    ElseIf cControl.Enabled = False Then
                        If ThisTab + 1 < MaxNumber Then
                            Call ComboBoxEnable(ThisIndex, ThisTab)
                        Else
                            Add_Label(ThisTab + 1).Enabled = True
                        End If
                    ElseIf Add_Label(ThisTab + 1).Enabled = False AndAlso ThisTab + 1 = MaxNumber Then
                        Add_Label(ThisTab + 1).Enabled = True
                    End If
                End If
            Next

            '無効なコンボボックスを無効にして、次のコンボボックスが選択できる状態にする。
            If ThisTab = 0 Then
                ' The first box drops the prompt after its first real choice, so it cannot be
                ' emptied again.
                sender.Items.Remove("参加者を選んで下さい。")
            End If
        Else
            ' Choosing the prompt closes all slots after this one.
            Call ComboBoxDisable(ThisTab)
        End If

        'マッチングが実施可能なコンボボックス数が一定数あれば「マッチアップ」ボタンを使用できる状態にする。
        If chkSingles.Checked = True Then
            ' At least three filled slots are needed for singles and at least five otherwise, as
            ' EnableComBoxNumber counts them.
            If EnableComBoxNumber() > 2 Then
                btnMatch.Enabled = True
            Else
                btnMatch.Enabled = False
            End If
        Else
            If EnableComBoxNumber() > 4 Then
                btnMatch.Enabled = True
            Else
                btnMatch.Enabled = False
            End If
        End If

        'マッチアップ画面の操作開始前の状態にする
        btnSet.Enabled = False
        ' Any change of entries resets the later matchup steps, so they must be run again.
        btnNext.Enabled = False
        Label3.Enabled = False
        chkSingles.Enabled = True
    End Sub
#End Region

#Region "コンボボックス有効数取得"
    ''' <summary>
    ''' Counts the unbroken run of enabled slots from slot 1 and stops at the first slot after slot
    ''' 1 still on the prompt. With slots 1 to 3 chosen and slot 4 open on the prompt, the result is
    ''' 3.
    ''' </summary>
    Private Function EnableComBoxNumber() As Integer
        Dim i As Integer = 0
        Do While Add_ComboBox(i + 1).Enabled = True
            ' Slot 1 is counted even at index 0, because once a name has been chosen it no longer
            ' holds the prompt.
            If i > 0 AndAlso Add_ComboBox(i + 1).SelectedIndex = 0 Then
                Exit Do
            End If
            i = i + 1
            ' The count stops at MaxNumber, so it never reads past the last slot.
            If i = MaxNumber Then Exit Do
        Loop
        EnableComBoxNumber = i
    End Function
#End Region

#Region "マッチアップデータセット"
    ''' <summary>
    ''' Loads stored match data into Smatch when chkSingles is checked, or into Dmatch otherwise,
    ''' from the matching list file.
    ''' </summary>
    Private Sub reSetMatch()
        Dim aryTxtLine As String = ""   '読み込むデータ
        Dim DataPath(1) As String         'ファイル保存場所
        Dim DataO() As String          'データ分割用
        Dim DataT() As String          'データ分割用
        Dim GetPoint() As String        '区切り記号で分けたデータの得点データ
        Dim GetName() As String         '区切り記号で分けたデータの選手名データ
        Dim sr As System.IO.StreamReader
        Dim TxtNumber As Integer = 0              '対象行数のカウント

        DataPath(0) = ".\Registfile\Dmatchlist.txt" 'ダブルス用データ
        DataPath(1) = ".\Registfile\Smatchlist.txt" 'シングルス用データ

        ' The arrays take 16 lines for doubles and 8 for singles, and the parsing loops read each
        ' of their slots.
        ReDim DataO(15)  'ダブルス用登録情報配列初期化
        ReDim DataT(7)  'シングルス用登録情報配列初期化

        If chkSingles.Checked = True Then
            If System.IO.File.Exists(DataPath(1)) Then
                sr = New System.IO.StreamReader(DataPath(1), System.Text.Encoding.Default)
                ' The first line of the file is read and dropped before the data lines are stored.
                aryTxtLine = sr.ReadLine
                While True
                    aryTxtLine = sr.ReadLine
                    If aryTxtLine Is Nothing Then
                        Exit While
                    End If

                    DataT(TxtNumber) = aryTxtLine
                    TxtNumber = TxtNumber + 1
                End While
                sr.Close()

                ' The field before the first colon is skipped; each later field is split on
                ' commas. A line "x:a,b:c" gives (i,0,0)="a", (i,0,1)="b" and (i,1,0)="c".
                For i = 0 To DataT.Length - 1
                    GetPoint = DataT(i).Split(":")

                    For s = 1 To GetPoint.Length - 1
                        GetName = GetPoint(s).Split(",")

                        For t = 0 To GetName.Length - 1
                            Smatch(i, s - 1, t) = GetName(t)
                        Next
                    Next

                Next
            End If
        Else
            If System.IO.File.Exists(DataPath(0)) Then
                sr = New System.IO.StreamReader(DataPath(0), System.Text.Encoding.Default)
                aryTxtLine = sr.ReadLine
                While True
                    aryTxtLine = sr.ReadLine
                    If aryTxtLine Is Nothing Then
                        Exit While
                    End If

                    DataO(TxtNumber) = aryTxtLine
                    TxtNumber = TxtNumber + 1

                End While
                sr.Close()

                For i = 0 To DataO.Length - 1
                    GetPoint = DataO(i).Split(":")

                    For s = 1 To GetPoint.Length - 1
                        GetName = GetPoint(s).Split(",")

                        For t = 0 To GetName.Length - 1
                            Dmatch(i, s - 1, t) = GetName(t)
                        Next
                    Next
                Next
            End If
        End If
    End Sub
#End Region

#Region "次のコンボボックス使用可能"
    ''' <summary>
    ''' Only acts when the disabled box is the one right after the changed slot. For a changed slot
    ''' with TabIndex 2 (slot 3) and a box with TabIndex 3, it opens slot 4 and lights label 3.
    ''' </summary>
    Private Sub ComboBoxEnable(ByVal cTabIndex As Integer, ByVal sTabIndex As Integer)
        If cTabIndex = sTabIndex + 1 Then
            Add_ComboBox(sTabIndex + 2).Enabled = True
            ' The opened slot starts on the prompt; setting the index can raise that slot's
            ' handler, which then closes any slots after it.
            Add_ComboBox(sTabIndex + 2).SelectedIndex = 0
            Add_Label(sTabIndex + 1).Enabled = True
        End If
    End Sub
#End Region

#Region "無効になるコンボボックスをすべて無効に"
    ''' <summary>
    ''' Resets and closes the slots after the changed one, so no slot stays open beyond the first
    ''' one that is empty.
    ''' </summary>
    Private Sub ComboBoxDisable(ByVal sTabIndex As Integer)
        Dim i As Integer

        ' For a slot with TabIndex 1 (slot 2) and a MaxNumber of 5, slots 3 to 5 go back to the
        ' prompt and are disabled, with labels 2 to 4.
        For i = sTabIndex + 2 To MaxNumber
            If Add_ComboBox(i).Enabled = True Then
                Add_ComboBox(i).SelectedIndex = 0
                Add_ComboBox(i).Enabled = False
                Add_Label(i - 1).Enabled = False
            End If
        Next

        ' The last label is lit only when the final slot is filled, so it is cleared here as well.
        If Add_Label(MaxNumber).Enabled = True Then
            Add_Label(MaxNumber).Enabled = False
        End If
    End Sub
#End Region

End Class
