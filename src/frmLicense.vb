Imports System.Management

Public Class frmLicense
    ''' <summary>
    ''' Expected 16-character key, filled in by MacInfoGet during Load and later read both to
    ''' prefill the boxes and to check the typed key in Button1_Click.
    ''' </summary>
    Dim LicenseCode As String = ""
    Private Sub frmLicense_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        KEY1.Text = ""
        KEY2.Text = ""
        KEY3.Text = ""
        KEY4.Text = ""

        TextBox1.Text = ""
        TextBox2.Text = ""
        ' Must run before the Shift branch below, because MacInfoGet is what sets LicenseCode;
        ' TextBox1 shows the decimal adapter string the key is derived from.
        TextBox1.Text = MacInfoGet(Me)

        ' Holding Shift while the form opens fills the four boxes with LicenseCode split into
        ' 4-character groups (1–4, 5–8, 9–12, 13–16) and moves focus to the confirm button.
        If (Control.ModifierKeys And Keys.Shift) = Keys.Shift Then
            KEY1.Text = Microsoft.VisualBasic.Left(LicenseCode, 4)
            KEY2.Text = Mid(LicenseCode, 5, 4)
            KEY3.Text = Mid(LicenseCode, 9, 4)
            KEY4.Text = Microsoft.VisualBasic.Right(LicenseCode, 4)
            SendKeys.Send("{RIGHT}")
            Button1.Focus()
        Else
            KEY1.Focus()
        End If

    End Sub

    Private Sub KEY1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KEY1.TextChanged
        ' Each box auto-advances focus once it holds 4 characters, so a key can be typed straight
        ' through.
        If KEY1.Text.Length = 4 Then
            KEY2.Focus()
        End If
    End Sub
    Private Sub KEY2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KEY2.TextChanged
        If KEY2.Text.Length = 4 Then
            KEY3.Focus()
        End If
    End Sub
    Private Sub KEY3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KEY3.TextChanged
        If KEY3.Text.Length = 4 Then
            KEY4.Focus()
        End If
    End Sub
    Private Sub KEY4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KEY4.TextChanged
        If KEY4.Text.Length = 4 Then
            Button1.Focus()
        End If
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The four boxes are joined in order and compared with String.Compare, which is
        ' case-sensitive here, so any case difference counts as a mismatch.
        If String.Compare(LicenseCode, KEY1.Text + KEY2.Text + KEY3.Text + KEY4.Text) <> 0 Then

            If MessageBox.Show("ライセンスキーの認証に失敗しました。" + vbCrLf + "再入力を行いますか？", _
                                       "注意", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Cancel Then
                ' Cancel closes without touching frmMain, so LicenseKey keeps whatever value it
                ' had.
                Me.Close()
            Else
                KEY1.Focus()
            End If
        Else
            MessageBox.Show("ライセンスキーは認証されました。" + vbCrLf + "ご利用ありがとう御座います。", _
                                       "案内", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            ' On success the key is handed to frmMain to write out, and LicenseKey is set to 1
            ' before the form closes.
            frmMain.creatLicenseFile(LicenseCode)
            frmMain.LicenseKey = 1
            Me.Close()
        End If

    End Sub


    Function MacInfoGet(ByVal container As Control) As String

        ' Any failure, such as no IP-enabled adapter leaving szMac empty so that CInt("&H") fails,
        ' jumps to Err_end and returns a fixed code and display value.
        On Error GoTo Err_end

        Dim szMac As String = ""
        Dim szIp As String = ""

        Dim objWMI As ObjectQuery
        Dim objMOS As ManagementObjectSearcher
        Dim objMO As ManagementObject

        objWMI = New ObjectQuery("Select MacAddress, IPAddress from Win32_NetworkAdapterConfiguration where IPEnabled=TRUE")
        objMOS = New ManagementObjectSearcher(objWMI)

        LicenseCode = ""

        ' When several adapters qualify, the last one with a non-null IPAddress wins.
        For Each objMO In objMOS.Get
            If Not IsDBNull(objMO("IPAddress")) Then
                szMac = objMO("MacAddress")
                szIp = Join(objMO("IPAddress"), ".")
            End If
        Next objMO

        ' Reads the six hex octets from the colon-separated MAC at offsets 1, 4, 7 … 16 and joins
        ' their decimal values, e.g. 00:1A:2B:3C:4D:5E gives "0", "26", "43", "60", "77", "94",
        ' which join to "02643607794" (11 characters).
        Dim mac(6) As String
        mac(1) = CStr(CInt("&H" + Mid(szMac, 1, 2)))
        mac(2) = CStr(CInt("&H" + Mid(szMac, 4, 2)))
        mac(3) = CStr(CInt("&H" + Mid(szMac, 7, 2)))
        mac(4) = CStr(CInt("&H" + Mid(szMac, 10, 2)))
        mac(5) = CStr(CInt("&H" + Mid(szMac, 13, 2)))
        mac(6) = CStr(CInt("&H" + Mid(szMac, 16, 2)))
        szMac = String.Concat(mac(1), mac(2), mac(3), mac(4), mac(5), mac(6))
        LicenseCode = CreateLicenseCode(szMac)

        Return szMac

Err_end:
        LicenseCode = "f7kzub3gvnycbes6"
        Return "03623215148104"

    End Function

    Function CreateLicenseCode(mac_adr As String) As String

        ' Returns the field unchanged when it already holds the fallback code, skipping analyze.
        If LicenseCode = "f7kzub3gvnycbes6" Then
            Return LicenseCode
        End If

        analyze(mac_adr)
        Return LicenseCode

    End Function

    Private Sub analyze(adr As String)

        ' The string length (6 to 18 for six octets) picks the chunk size of 1, 2, 3 or 4 digits,
        ' and four chunks are taken from the end of the string.
        Dim mac_pos() As Integer = {0, 0, 0, 0}
        Dim pos As Integer = 0
        Dim change As String = "3622328125678237"
        LicenseCode = "fmkzudagvnycbesh"
        Dim lenleng As Integer = adr.Length

        If (lenleng < 8) Then

            For i As Integer = 0 To 3
                mac_pos(i) = CInt(Mid(adr, adr.Length - i, 1))
                ' String.Replace swaps every occurrence of the character found at that position,
                ' not only that position.
                LicenseCode = LicenseCode.Replace(Mid(LicenseCode, mac_pos(i), 1), Mid(change, mac_pos(i), 1))
            Next

        ElseIf (lenleng < 12) Then

            For i As Integer = 1 To 7 Step 2
                ' For i = 1, 3, 5, 7 this gives pos 0, 1, 2, 3, and Mid(adr, Length - i, 2) takes
                ' consecutive pairs from the end.
                pos = CInt(i / 2 - 0.5)
                mac_pos(pos) = CInt(Mid(adr, adr.Length - i, 2))

                ' Halves until the value is under 17 so it can index the 16 characters, with CInt
                ' using banker's rounding; for "02643607794", the last pair 94 becomes 47, then 24
                ' (from 23.5), then 12, then 6.
                While (mac_pos(pos) >= 17)
                    mac_pos(pos) = CInt(mac_pos(pos) / 2)
                End While

                LicenseCode = LicenseCode.Replace(Mid(LicenseCode, mac_pos(pos), 1), Mid(change, mac_pos(pos), 1))
            Next

        ElseIf (lenleng < 16) Then

            For i As Integer = 2 To 11 Step 3
                pos = CInt(i / 3 - 0.6666666666666666)
                mac_pos(pos) = CInt(Mid(adr, adr.Length - i, 3))

                While (mac_pos(pos) >= 17)
                    mac_pos(pos) = CInt(mac_pos(pos) / 2)
                End While

                LicenseCode = LicenseCode.Replace(Mid(LicenseCode, mac_pos(pos), 1), Mid(change, mac_pos(pos), 1))
            Next

        Else

            For i As Integer = 3 To 15 Step 4
                pos = CInt(i / 4 - 0.75)
                mac_pos(pos) = CInt(Mid(adr, adr.Length - i, 4))

                While (mac_pos(pos) >= 17)
                    mac_pos(pos) = CInt(mac_pos(pos) / 2)
                End While

                LicenseCode = LicenseCode.Replace(Mid(LicenseCode, mac_pos(pos), 1), Mid(change, mac_pos(pos), 1))
            Next

        End If

    End Sub

End Class
