' When the visitor group changes, a name list is read from a text file into the nine visitor combo
' boxes and the match buttons are unlocked. Clicking an empty score box recolours the pair of name
' controls for that match and restores the colour of the previously chosen match. Which controls
' belong to a match depends on chkLeague, so highlighting and resetting agree only while that box
' keeps its state. preObject is shared with other parts of the class and is only read here.
' Count_cmbHV tallies filled home or visitor entries, splitting those containing a slash from
' those without.
Imports System.IO
Partial Public Class frmCombination
    Private Sub cmbVgroup_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbVgroup.SelectedIndexChanged
        Dim strinfo As String
        ' Index 0 is the fallback list file; index 1 is a folder prefix to which the group name
        ' and ".txt" are appended, so group "TEAM A" reads ".\Registfile\TEAM A.txt".
        Dim tempFile() As String = {".\Registfile\Home_Visit.txt", ".\Registfile\"}
        Dim sr As StreamReader = Nothing

        ' The length is used as a Boolean, so any nonzero length counts as True. With an empty
        ' group nothing is loaded, but the button states below still change.
        If cmbVgroup.Text.Length Then
            Dim Grp As String = Trim(cmbVgroup.Text)
            Select Case Grp
                ' "VISITOR" always reads the fallback file and, unlike other groups, leaves the
                ' home group selection untouched.
                Case "VISITOR"
                    If File.Exists(tempFile(0)) Then
                        ' Encoding.Default reads the file in the system's ANSI code page, not as
                        ' UTF-8.
                        sr = New StreamReader(tempFile(0), System.Text.Encoding.Default)
                    End If
                Case Else
                    ' The same group may not be selected on both sides, so the home selection
                    ' jumps back to its first entry. This requires cmbHgroup to hold at least one
                    ' item, or setting SelectedIndex throws.
                    If Trim(cmbHgroup.Text) = Trim(cmbVgroup.Text) Then cmbHgroup.SelectedIndex = 0
                    ' A group with no file of its own falls back to the shared list. If neither
                    ' file exists, sr stays Nothing and the visitor lists keep their old items.
                    If File.Exists(tempFile(1) & Trim(cmbVgroup.Text) & ".txt") Then
                        sr = New StreamReader(tempFile(1) & Trim(cmbVgroup.Text) & ".txt", System.Text.Encoding.Default)
                    ElseIf File.Exists(tempFile(0)) Then
                        sr = New StreamReader(tempFile(0), System.Text.Encoding.Default)
                    End If
            End Select
        End If

        If sr IsNot Nothing Then

            ' The lists are cleared only after a file has been opened, so a missing file never
            ' empties them.
            cmbV01.Items.Clear()
            cmbV02.Items.Clear()
            cmbV03.Items.Clear()
            cmbV04.Items.Clear()
            cmbV05.Items.Clear()
            cmbV06.Items.Clear()
            cmbV07.Items.Clear()
            cmbV08.Items.Clear()
            cmbV09.Items.Clear()

            ' The loop ends only when ReadLine returns Nothing at end of file. Every line, blank
            ' ones included, is added to all nine boxes in the same order, so their indices match.
            While (1)
                strinfo = sr.ReadLine()
                If strinfo Is Nothing Then Exit While
                cmbV01.Items.Add(strinfo)
                cmbV02.Items.Add(strinfo)
                cmbV03.Items.Add(strinfo)
                cmbV04.Items.Add(strinfo)
                cmbV05.Items.Add(strinfo)
                cmbV06.Items.Add(strinfo)
                cmbV07.Items.Add(strinfo)
                cmbV08.Items.Add(strinfo)
                cmbV09.Items.Add(strinfo)
            End While
            sr.Close()
        End If
        ' This runs whether or not a list was loaded, so matching and setting are enabled even for
        ' an empty group.
        btnMatch.Enabled = True
        btnSet.Enabled = True
        NumericUpDown4.Visible = True
        btnNext.Enabled = False
        Label3.Enabled = False
    End Sub


#Region "M_AB_Click"

    ''' <summary>
    ''' Restores the Window background on the two controls tied to the named score box. M1 always
    ''' maps to Pair01/Pair02. For k from 2 to 10, Mk maps to cmbH(k-1)/cmbV(k-1) in league mode and
    ''' to Pair(2k-1)/Pair(2k) otherwise, so M4 gives cmbH03/cmbV03 or Pair07/Pair08. An unknown
    ''' name changes nothing. The Name lookup is late-bound, so obj must expose a Name member at run
    ''' time.
    ''' </summary>
    Private Sub reSetMatchColor(ByVal obj As System.Object)
        Dim sender As Object = obj.Name

        If sender = "M1_A" OrElse sender = "M1_B" Then
            Pair01.BackColor = System.Drawing.SystemColors.Window
            Pair02.BackColor = System.Drawing.SystemColors.Window
        ElseIf sender = "M2_A" OrElse sender = "M2_B" Then
            ' chkLeague is read now, not when the highlight was made, so toggling it in between
            ' resets the other set of controls.
            If chkLeague.Checked Then
                cmbH01.BackColor = System.Drawing.SystemColors.Window
                cmbV01.BackColor = System.Drawing.SystemColors.Window
            Else
                Pair03.BackColor = System.Drawing.SystemColors.Window
                Pair04.BackColor = System.Drawing.SystemColors.Window
            End If
        ElseIf sender = "M3_A" OrElse sender = "M3_B" Then
            If chkLeague.Checked Then
                cmbH02.BackColor = System.Drawing.SystemColors.Window
                cmbV02.BackColor = System.Drawing.SystemColors.Window
            Else
                Pair05.BackColor = System.Drawing.SystemColors.Window
                Pair06.BackColor = System.Drawing.SystemColors.Window
            End If
        ElseIf sender = "M4_A" OrElse sender = "M4_B" Then
            If chkLeague.Checked Then
                cmbH03.BackColor = System.Drawing.SystemColors.Window
                cmbV03.BackColor = System.Drawing.SystemColors.Window
            Else
                Pair07.BackColor = System.Drawing.SystemColors.Window
                Pair08.BackColor = System.Drawing.SystemColors.Window
            End If
        ElseIf sender = "M5_A" OrElse sender = "M5_B" Then
            If chkLeague.Checked Then
                cmbH04.BackColor = System.Drawing.SystemColors.Window
                cmbV04.BackColor = System.Drawing.SystemColors.Window
            Else
                Pair09.BackColor = System.Drawing.SystemColors.Window
                Pair10.BackColor = System.Drawing.SystemColors.Window
            End If
        ElseIf sender = "M6_A" OrElse sender = "M6_B" Then
            If chkLeague.Checked Then
                cmbH05.BackColor = System.Drawing.SystemColors.Window
                cmbV05.BackColor = System.Drawing.SystemColors.Window
            Else
                Pair11.BackColor = System.Drawing.SystemColors.Window
                Pair12.BackColor = System.Drawing.SystemColors.Window
            End If
        ElseIf sender = "M7_A" OrElse sender = "M7_B" Then
            If chkLeague.Checked Then
                cmbH06.BackColor = System.Drawing.SystemColors.Window
                cmbV06.BackColor = System.Drawing.SystemColors.Window
            Else
                Pair13.BackColor = System.Drawing.SystemColors.Window
                Pair14.BackColor = System.Drawing.SystemColors.Window
            End If
        ElseIf sender = "M8_A" OrElse sender = "M8_B" Then
            If chkLeague.Checked Then
                cmbH07.BackColor = System.Drawing.SystemColors.Window
                cmbV07.BackColor = System.Drawing.SystemColors.Window
            Else
                Pair15.BackColor = System.Drawing.SystemColors.Window
                Pair16.BackColor = System.Drawing.SystemColors.Window
            End If
        ElseIf sender = "M9_A" OrElse sender = "M9_B" Then
            If chkLeague.Checked Then
                cmbH08.BackColor = System.Drawing.SystemColors.Window
                cmbV08.BackColor = System.Drawing.SystemColors.Window
            Else
                Pair17.BackColor = System.Drawing.SystemColors.Window
                Pair18.BackColor = System.Drawing.SystemColors.Window
            End If
        ElseIf sender = "M10_A" OrElse sender = "M10_B" Then
            If chkLeague.Checked Then
                cmbH09.BackColor = System.Drawing.SystemColors.Window
                cmbV09.BackColor = System.Drawing.SystemColors.Window
            Else
                Pair19.BackColor = System.Drawing.SystemColors.Window
                Pair20.BackColor = System.Drawing.SystemColors.Window
            End If
        End If
    End Sub

    Private Sub M_AB_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles M1_A.Click, M1_B.Click, M2_B.Click, M2_A.Click, M3_B.Click, M3_A.Click, M4_B.Click, M4_A.Click, M5_B.Click, M5_A.Click, M6_B.Click, M6_A.Click, M7_B.Click, M7_A.Click, M8_B.Click, M8_A.Click, M9_B.Click, M9_A.Click, M10_B.Click, M10_A.Click
        ' Highlighting happens only when LicenseKey is 0 and both btnSet and btnNext are disabled;
        ' any other state ignores the click.
        If My.Forms.frmMain.LicenseKey = 0 AndAlso btnSet.Enabled = False AndAlso btnNext.Enabled = False Then
            ' At least one of Pair01 or cmbH01 must hold text. The lengths are combined with a
            ' bitwise Or and then treated as a Boolean.
            If Pair01.Text.Length Or cmbH01.Text.Length Then
                Dim senderName As Object = sender.Name
                If senderName = "M1_A" OrElse senderName = "M1_B" Then
                    ' A match whose score boxes already hold any text is not highlighted, and the
                    ' previous highlight is left as it is.
                    If M1_A.Text.Length = 0 AndAlso M1_B.Text.Length = 0 Then
                        ' The previous match is reset only when it differs from this one, so
                        ' clicking the A and B boxes of one match never clears its own colour.
                        ' preObject is passed to reSetMatchColor, which must map it with the same
                        ' rules used here.
                        If preObject IsNot Nothing AndAlso (preObject.Name <> "M1_A" And preObject.Name <> "M1_B") Then reSetMatchColor(preObject)
                        SetMatchColor(Pair01, Pair02)
                    End If
                ElseIf senderName = "M2_A" OrElse senderName = "M2_B" Then
                    If M2_A.Text.Length = 0 AndAlso M2_B.Text.Length = 0 Then
                        If preObject IsNot Nothing AndAlso (preObject.Name <> "M2_A" And preObject.Name <> "M2_B") Then reSetMatchColor(preObject)
                        ' This uses the same control mapping as reSetMatchColor, so what is
                        ' coloured here is what that method clears later.
                        If chkLeague.Checked Then
                            SetMatchColor(cmbH01, cmbV01)
                        Else
                            SetMatchColor(Pair03, Pair04)
                        End If
                    End If
                ElseIf senderName = "M3_A" OrElse senderName = "M3_B" Then
                    If M3_A.Text.Length = 0 AndAlso M3_B.Text.Length = 0 Then
                        If preObject IsNot Nothing AndAlso (preObject.Name <> "M3_A" And preObject.Name <> "M3_B") Then reSetMatchColor(preObject)
                        If chkLeague.Checked Then
                            SetMatchColor(cmbH02, cmbV02)
                        Else
                            SetMatchColor(Pair05, Pair06)
                        End If
                    End If
                ElseIf senderName = "M4_A" OrElse senderName = "M4_B" Then
                    If M4_A.Text.Length = 0 AndAlso M4_B.Text.Length = 0 Then
                        If preObject IsNot Nothing AndAlso (preObject.Name <> "M4_A" And preObject.Name <> "M4_B") Then reSetMatchColor(preObject)
                        If chkLeague.Checked Then
                            SetMatchColor(cmbH03, cmbV03)
                        Else
                            SetMatchColor(Pair07, Pair08)
                        End If
                    End If
                ElseIf senderName = "M5_A" OrElse senderName = "M5_B" Then
                    If M5_A.Text.Length = 0 AndAlso M5_B.Text.Length = 0 Then
                        If preObject IsNot Nothing AndAlso (preObject.Name <> "M5_A" And preObject.Name <> "M5_B") Then reSetMatchColor(preObject)
                        If chkLeague.Checked Then
                            SetMatchColor(cmbH04, cmbV04)
                        Else
                            SetMatchColor(Pair09, Pair10)
                        End If
                    End If
                ElseIf senderName = "M6_A" OrElse senderName = "M6_B" Then
                    If M6_A.Text.Length = 0 AndAlso M6_B.Text.Length = 0 Then
                        If preObject IsNot Nothing AndAlso (preObject.Name <> "M6_A" And preObject.Name <> "M6_B") Then reSetMatchColor(preObject)
                        If chkLeague.Checked Then
                            SetMatchColor(cmbH05, cmbV05)
                        Else
                            SetMatchColor(Pair11, Pair12)
                        End If
                    End If
                ElseIf senderName = "M7_A" OrElse senderName = "M7_B" Then
                    If M7_A.Text.Length = 0 AndAlso M7_B.Text.Length = 0 Then
                        If preObject IsNot Nothing AndAlso (preObject.Name <> "M7_A" And preObject.Name <> "M7_B") Then reSetMatchColor(preObject)
                        If chkLeague.Checked Then
                            SetMatchColor(cmbH06, cmbV06)
                        Else
                            SetMatchColor(Pair13, Pair14)
                        End If
                    End If
                ElseIf senderName = "M8_A" OrElse senderName = "M8_B" Then
                    If M8_A.Text.Length = 0 AndAlso M8_B.Text.Length = 0 Then
                        If preObject IsNot Nothing AndAlso (preObject.Name <> "M8_A" And preObject.Name <> "M8_B") Then reSetMatchColor(preObject)
                        If chkLeague.Checked Then
                            SetMatchColor(cmbH07, cmbV07)
                        Else
                            SetMatchColor(Pair15, Pair16)
                        End If
                    End If
                ElseIf senderName = "M9_A" OrElse senderName = "M9_B" Then
                    If M9_A.Text.Length = 0 AndAlso M9_B.Text.Length = 0 Then
                        If preObject IsNot Nothing AndAlso (preObject.Name <> "M9_A" And preObject.Name <> "M9_B") Then reSetMatchColor(preObject)
                        If chkLeague.Checked Then
                            SetMatchColor(cmbH08, cmbV08)
                        Else
                            SetMatchColor(Pair17, Pair18)
                        End If
                    End If
                ElseIf senderName = "M10_A" OrElse senderName = "M10_B" Then
                    If M10_A.Text.Length = 0 AndAlso M10_B.Text.Length = 0 Then
                        If preObject IsNot Nothing AndAlso (preObject.Name <> "M10_A" And preObject.Name <> "M10_B") Then reSetMatchColor(preObject)
                        If chkLeague.Checked Then
                            SetMatchColor(cmbH09, cmbV09)
                        Else
                            SetMatchColor(Pair19, Pair20)
                        End If
                    End If
                End If
            End If
        End If
    End Sub
#End Region

#Region "Group"
    ''' <summary>
    ''' s and d are passed ByRef and only incremented, never zeroed, so the caller's starting values
    ''' carry over. The return value counts filled boxes only when right is True; otherwise it is
    ''' always 0.
    ''' </summary>
    Private Function Count_cmbHV(ByRef s As Integer, ByRef d As Integer, Optional ByVal right As Boolean = False) As Integer

        ' The two arrays are index-aligned: position i pairs cmbH(i+1) with cmbV(i+1).
        Dim Con() As Control = {cmbH01, cmbH02, cmbH03, cmbH04, cmbH05, cmbH06, cmbH07, cmbH08, cmbH09}
        Dim Con2() As Control = {cmbV01, cmbV02, cmbV03, cmbV04, cmbV05, cmbV06, cmbV07, cmbV08, cmbV09}
        Dim i As Integer
        Dim ctr As Integer = 0

        ' With right True, only visitor entries are sorted into s or d, yet ctr counts filled
        ' boxes on both sides. For example, cmbV01 "A/B", cmbV02 "C" and cmbH01 "D" give d+1, s+1
        ' and a return of 3.
        If right Then
            For i = 0 To Con2.Length - 1
                If Con2(i).Text.Length Then
                    ' Both the ASCII slash and the full-width slash mark an entry for d; any other
                    ' non-empty text goes to s.
                    If Con2(i).Text.Contains("/") Or Con2(i).Text.Contains("／") Then d += 1 Else s += 1
                    ctr += 1
                End If
                If Con(i).Text.Length Then ctr += 1
            Next
        Else
            ' With right False, only home entries are classified and ctr is never incremented.
            For i = 0 To Con.Length - 1
                If Con(i).Text.Length Then
                    If Con(i).Text.Contains("/") Or Con(i).Text.Contains("／") Then d += 1 Else s += 1
                End If
            Next
        End If
        Return ctr
    End Function

#End Region

End Class
