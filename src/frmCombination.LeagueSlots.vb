' Keeps each of the eighteen ordering combos in step with its group combo: choosing "Doubles" or
' "Singles" replaces that group's generated entry and selects it. Combos whose name contains
' "cmbH0" use cmbHgroup, and the rest use cmbVgroup. Selecting the new entry raises this handler
' again, and that pass, now holding ordinary text, may switch the buttons to the SET state.
Partial Public Class frmCombination
#Region "イベント"

    '*************************************************
    'イベント：並び替えコンボボックスのインデックスが
    '          変更されたときに発生
    '*************************************************
    Private Sub LMember_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbV01.SelectedIndexChanged, cmbV02.SelectedIndexChanged, cmbV09.SelectedIndexChanged, cmbV08.SelectedIndexChanged, cmbV07.SelectedIndexChanged, cmbV06.SelectedIndexChanged, cmbV05.SelectedIndexChanged, cmbV04.SelectedIndexChanged, cmbV03.SelectedIndexChanged, cmbH01.SelectedIndexChanged, cmbH02.SelectedIndexChanged, cmbH03.SelectedIndexChanged, cmbH04.SelectedIndexChanged, cmbH05.SelectedIndexChanged, cmbH06.SelectedIndexChanged, cmbH07.SelectedIndexChanged, cmbH08.SelectedIndexChanged, cmbH09.SelectedIndexChanged
        Dim Index_CMB(1) As Integer
        Dim EnabledCombo As Control = cmbVgroup
        Index_CMB(0) = 0
        Index_CMB(1) = 1
        Dim Key_IDX(2) As Integer
        Key_IDX(0) = 0
        Key_IDX(1) = 0
        Key_IDX(2) = 0

        If (sender.Text = "Doubles") Or (sender.Text = "Singles") Then

            If sender.Name.Contains("cmbH0") Then
                EnabledCombo = cmbHgroup
                Count_cmbHV(Index_CMB(0), Index_CMB(1), False)
            Else
                Count_cmbHV(Index_CMB(0), Index_CMB(1), True)
            End If

            '要素数の把握
            Key_IDX(0) = sender.Items.Count

            'グループと選択者1のリストインデックス
            Key_IDX(1) = sender.FindString(Trim(EnabledCombo.Text) & " S-")

            'グループと選択者2のリストインデックス
            Key_IDX(2) = sender.FindString(Trim(EnabledCombo.Text) & " D")


            ' At most one old entry is removed per change, and a singles entry is checked before a
            ' doubles one.
            If Key_IDX(1) >= 0 Then
                'キー選択者1を削除
                sender.Items.RemoveAt(Key_IDX(1))

            ElseIf Key_IDX(2) >= 0 Then
                'キー選択者2を削除
                sender.Items.RemoveAt(Key_IDX(2))
            End If

            'ダブルスのとき
            If sender.Text.Contains("D") Then
                ' With group "A" and Index_CMB(1) of 2 this appends "A D2/D2"; singles with
                ' Index_CMB(0) of 3 appends "A S-3".
                sender.Items.Insert(sender.Items.Count, Trim(EnabledCombo.Text) & " D" & Index_CMB(1).ToString & "/D" & Index_CMB(1).ToString)
            Else
                sender.Items.Insert(sender.Items.Count, Trim(EnabledCombo.Text) & " S-" & Index_CMB(0).ToString)
            End If
            '選択場所を変更
            sender.SelectedIndex = sender.Items.Count - 1

        ElseIf (Count_cmbHV(Index_CMB(0), Index_CMB(1), True) = NumericUpDown4.Value * 2) Then
            ' Count_cmbHV is called here with True whatever the sender; match and next are
            ' disabled only when its result equals twice NumericUpDown4.
            btnMatch.Enabled = False
            btnSet.Text = "SET"
            btnSet.Enabled = True
            btnNext.Enabled = False

        End If
    End Sub

#End Region
#Region "コントロール"
#End Region

End Class
