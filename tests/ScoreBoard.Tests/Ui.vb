Imports System.IO
Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' One UI thread for all tests: the program's forms and their default instances live on it, and
''' the tests reach them through Run (wait) and Begin (for clicks that open a modal box).
''' </summary>
Public Module Ui
    Private pump As Control

    Private Sub EnsureThread()
        If pump IsNot Nothing Then Return
        Dim ready As New ManualResetEvent(False)
        Dim t As New Thread(Sub()
                                pump = New Control()
                                Dim h = pump.Handle
                                ready.Set()
                                Application.Run()
                            End Sub)
        t.IsBackground = True
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        ready.WaitOne()
    End Sub

    Public Function Run(Of T)(f As Func(Of T)) As T
        EnsureThread()
        Return CType(pump.Invoke(f), T)
    End Function

    Public Sub Run(a As Action)
        EnsureThread()
        pump.Invoke(a)
    End Sub

    ''' <summary>Starts a click that opens a modal box; End waits for it once the box is answered.</summary>
    Public Function Begin(a As Action) As IAsyncResult
        EnsureThread()
        Return pump.BeginInvoke(a)
    End Function

    Public Sub [End](r As IAsyncResult)
        Assert.True(r.AsyncWaitHandle.WaitOne(10000), "the click did not return")
        pump.EndInvoke(r)
    End Sub

    ''' <summary>Waits for the next open form of type T (a dialog or a message box).</summary>
    Public Function WaitForm(Of T As Form)(Optional typeName As String = Nothing) As T
        For i = 1 To 200
            Dim f = Run(Function() Application.OpenForms.Cast(Of Form)().LastOrDefault(
                Function(o) o.Visible AndAlso TypeOf o Is T AndAlso (typeName Is Nothing OrElse o.GetType().Name = typeName)))
            If f IsNot Nothing Then Return CType(f, T)
            Thread.Sleep(50)
        Next
        Throw New TimeoutException("no " & If(typeName, GetType(T).Name) & " opened")
    End Function

    ''' <summary>
    ''' Answers the next message box (Mono's MessageBoxForm) with the given button and returns its
    ''' message.
    ''' </summary>
    Public Function Answer(result As DialogResult) As String
        Dim box = WaitForm(Of Form)("MessageBoxForm")
        Dim text = Run(Function()
                           box.DialogResult = result
                           Return CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box))
                       End Function)
        For i = 1 To 100
            If Not Run(Function() box.Visible) Then Exit For
            Thread.Sleep(20)
        Next
        Return text
    End Function

    ''' <summary>Raises a protected On... event method, as a mouse click or a key does.</summary>
    Public Sub Raise(c As Control, method As String, e As EventArgs)
        Run(Sub() c.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {e.GetType()}, Nothing).Invoke(c, {e}))
    End Sub
End Module

''' <summary>
''' Starts the main window as the program does (its default instance shown, Load run) in a new
''' working folder, and closes it afterwards.
''' </summary>
Public MustInherit Class BoardTest
    Implements IDisposable

    Protected ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "sb" & Guid.NewGuid().ToString("N"))
    Protected ReadOnly Main As ScoreBoard.frmMain

    Protected Sub New()
        Directory.CreateDirectory(Folder)
        Directory.SetCurrentDirectory(Folder)
        Main = Run(Function()
                       Dim f = ScoreBoard.My.MyProject.Forms.frmMain
                       f.Show()
                       Return f
                   End Function)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Run(Sub()
                For Each f In Application.OpenForms.Cast(Of Form)().Reverse().ToList()
                    If f IsNot Main Then f.DialogResult = DialogResult.Cancel : f.Close()
                Next
            End Sub)
        Run(Sub()
                Main.Close()
                ScoreBoard.My.MyProject.Forms.frmMain = Nothing
            End Sub)
    End Sub

    ''' <summary>The text of the status bar.</summary>
    Protected ReadOnly Property Status As String
        Get
            Return Run(Function() Main.Message.Text)
        End Get
    End Property

    ''' <summary>The match log (ListBox1), one item a line.</summary>
    Protected ReadOnly Property Log As List(Of String)
        Get
            Return Run(Function() Main.ListBox1.Items.Cast(Of Object)().Select(Function(o) CStr(o)).ToList())
        End Get
    End Property

    Protected Function Points() As String
        Return Run(Function() Main.Points1.Text & "-" & Main.Points2.Text)
    End Function

    Protected Function Games() As String
        Return Run(Function() Main.GameCount1.Text & "-" & Main.GameCount2.Text)
    End Function

    Protected Sub Click(b As Button)
        Run(Sub() b.PerformClick())
    End Sub

    ''' <summary>
    ''' Runs a click that opens message boxes, answers them in order (OK where none is given) and
    ''' returns their messages.
    ''' </summary>
    Protected Function Confirm(click As Action, ParamArray answers() As DialogResult) As List(Of String)
        Dim r = Begin(click)
        Dim texts As New List(Of String)
        For Each a In If(answers.Length = 0, {DialogResult.OK}, answers)
            texts.Add(Answer(a))
        Next
        [End](r)
        Return texts
    End Function

    ''' <summary>Waits up to 5 s for the UI to reach a state.</summary>
    Protected Function Within5s(f As Func(Of Boolean)) As Boolean
        For i = 1 To 50
            If Run(f) Then Return True
            Threading.Thread.Sleep(100)
        Next
        Return False
    End Function

    ''' <summary>
    ''' Tools &gt; プレイヤー through frmSub, as a user fills it in; a box that asks about the
    ''' two-game margin is answered with twoUp.
    ''' </summary>
    Protected Sub Register(p1 As String, p2 As String, Optional title As String = "OPEN",
                           Optional sets As Integer = 3, Optional games As Integer = 6, Optional deuce As Integer = 0,
                           Optional server As Integer = 1, Optional rightEnd As Boolean = False, Optional ball As String = "7",
                           Optional twoUp As DialogResult = DialogResult.None)
        Dim r = Begin(Sub() Main.プレイヤーToolStripMenuItem.PerformClick())
        Dim d = WaitForm(Of ScoreBoard.frmSub)()
        Run(Sub()
                d.TextBox1.Text = title
                d.TextBox2.Text = p1
                d.TextBox3.Text = p2
                d.ComboBox1.Text = sets.ToString()
                d.ComboBox2.Text = games.ToString()
                d.ComboBox3.SelectedIndex = deuce
                d.ComboBox4.Text = ball
                If server = 1 Then d.RadioButton1.Checked = True Else d.RadioButton2.Checked = True
                If rightEnd Then d.RadioButton4.Checked = True Else d.RadioButton3.Checked = True
                d.Button1.PerformClick()
            End Sub)
        If twoUp <> DialogResult.None Then Answer(twoUp)
        [End](r)
    End Sub

    ''' <summary>Registers two players and clicks START.</summary>
    Protected Sub StartMatch(Optional sets As Integer = 3, Optional games As Integer = 6, Optional deuce As Integer = 0,
                             Optional ball As String = "7", Optional twoUp As DialogResult = DialogResult.None)
        Register("T. Alpha", "Y. Beta", sets:=sets, games:=games, deuce:=deuce, ball:=ball, twoUp:=twoUp)
        Click(Main.btnSTART)
    End Sub

    ''' <summary>A key pressed on the main window (its KeyDown).</summary>
    Protected Sub Key(k As Keys)
        Raise(Main, "OnKeyDown", New KeyEventArgs(k))
    End Sub

    ''' <summary>Adds n points to the top (PLAYER1) or bottom player.</summary>
    Protected Sub Score(top As Boolean, Optional n As Integer = 1)
        For i = 1 To n
            Click(If(top, Main.btnADD_T, Main.btnADD_B))
        Next
    End Sub
End Class
