<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if disposing the component container throws,
        ' so the window handle is still released.
        Try
            ' When disposing is False the call comes from the finalizer, and managed components
            ' must not be touched. The components field stays Nothing if the designer added no
            ' components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' This must run last, after the components this form owns are disposed.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnTime1 As System.Windows.Forms.Button
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents btnTime2 As System.Windows.Forms.Button
    Friend WithEvents btnCode1 As System.Windows.Forms.Button
    Friend WithEvents btnCode2 As System.Windows.Forms.Button
    Friend WithEvents btnFault As System.Windows.Forms.Button
    Friend WithEvents btnLet As System.Windows.Forms.Button
    Friend WithEvents btnFcancel As System.Windows.Forms.Button
    Friend WithEvents マッチアップToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents rdoWarm2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdoWarm1 As System.Windows.Forms.RadioButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents chkBackColor As System.Windows.Forms.CheckBox
    Friend WithEvents chkTieBreak As System.Windows.Forms.CheckBox

#Region "データ定義"

    ''' <summary>
    ''' サーブポジション
    ''' </summary>
    ''' <remarks>
    ''' 0:1UPが右
    ''' 1:1UPが左
    ''' </remarks>
    Public ServePstn As Byte = 0

    ''' <summary>
    ''' 試合開始時のサーブポジション
    ''' </summary>
    Public FrstSrvPstn As Byte = 0

    ''' <summary>
    ''' コイントス状態
    ''' </summary>
    Public CoinToss() As Boolean = New Boolean() {False, _
                                                   False}

    ''' <summary>
    ''' チェンジエンド時間(秒)
    ''' </summary>
    Public EndChangeTime As Integer = 90

    ''' <summary>
    ''' セットブレイク時間(秒)
    ''' </summary>
    Public SetBreakTime As Integer = 120
    ''' <summary>
    ''' ポイント時間(秒)
    ''' </summary>
    Public PointTime As Integer = 25

    Private EndChange As SByte = 0
    Private DeuceCount As Byte = 1

    ''' <summary>
    ''' タイブレークフラグ
    ''' </summary>
    Private TieBreak As Boolean = False

    ''' <summary>
    ''' タイブレーク失点記録用
    ''' </summary>
    Private pTieBreak() As Byte = New Byte(1) {}

    ''' <summary>
    ''' タイマ作成
    ''' </summary>
    Private stopWatch As Stopwatch = New Stopwatch

    ''' <summary>
    ''' チェンジエンドタイマ作成
    ''' </summary>
    Private endcWatch As Stopwatch = New Stopwatch

    ''' <summary>
    ''' システム情報管理構造体
    ''' </summary>
    Private sysInfo As systemStruct

    ''' <summary>
    ''' インポート・エクスポートファイルモード
    ''' 0:None
    ''' 1:Output(Export)
    ''' 2:Input(Import)
    ''' 3:保存中 (acsInfo)
    ''' </summary>
    Public FileMode As SByte = 0

    ''' <summary>
    ''' 出力ファイル名設定
    ''' </summary>
    ''' <remarks></remarks>
    Public OutputFile As String = ""

    ''' <summary>
    ''' 読込ファイル名設定
    ''' </summary>
    ''' <remarks></remarks>
    Public InputFile As String = ""

    '読込時間用変数
    Private TimeCount As Integer = 0

    ''' <summary>
    ''' 自身のファイル情報
    ''' </summary>
    ''' <remarks></remarks>
    Public InfoSelfFile As FileVersionInfo


    ''' <summary>
    ''' セットコード設定
    ''' </summary>
    ''' <remarks>
    ''' 5:３セットマッチ
    ''' 3:1セットマッチ
    ''' 10:10テンマッチ
    ''' </remarks>
    Public SetC As SByte = 5

    ''' <summary>
    ''' ゲームコード設定
    ''' </summary>
    ''' <remarks>
    ''' 6:ゲームを取ったら６オール
    ''' 5:ゲームを取ったら５オール
    ''' 4:ゲームを取ったら4オール
    ''' </remarks>
    Public GameC As SByte = 6

    ''' <summary>
    ''' アドバンテージコード
    ''' </summary>
    ''' <remarks>
    ''' 0:アドバンテージあり 1:セミアドバンテージ 2:アドバンテージなし (advInfo)
    ''' -1:デュースに戻ったセミアドバンテージ
    ''' </remarks>
    Public Advtg As SByte = 0

    ''' <summary>
    ''' ライセンスキー取得用変数
    ''' </summary>
    ''' <remarks></remarks>
    Public LicenseKey As SByte = 0
    Private License As String = ""

    '''<summary>
    ''' 中断試合の記録用
    ':並び順はSetCount Player1,SetCount Player2,GameCount Player1,GameCount Player2,Points Player1,Points Player2,End_Timeの順番
    '''</summary>
    Private pClock As ContinuationTime = New ContinuationTime

    'フォルト処理
    Private FaultCount As Byte = 0
    Public NewBall As Byte = 7

    'リスタート回数
    Private ReStartGameCount As Integer = 0

    'Strings
    Public SysCaption As String = ""

    ' 組み合わせの処理
    Private CombinationForm As New frmCombination
    Public PlayerMenuOpen As Boolean = False

    'ウォームアップ
    Private WarmTime As Integer = 300
    Private WarmFlag As Integer = 0

    'キャラクターセット選択の変数
    Public namenumber As Integer = 0


    '両サイド背景色の色変更
    Public Srvcolor As Boolean = False
    ''' <summary>
    ''' ColorTranslator.FromHtml parses the "#RRGGBB" hex form once, when each form instance is
    ''' built. A malformed string would throw during construction.
    ''' </summary>
    Public ChangeColor As Color = ColorTranslator.FromHtml("#BCFF7A")

    '同点になった時のフラグ
    Private EndTimeChange As Boolean = True

    'リスタート用のゲームカウント
    Private OffsetGameCount As Integer = 0

    'タイブレークカウント
    Private TbreakC As SByte = 7
    'タイブレークスタート時にタイブレークに入ったプレイヤーの保持
    Public FirstSrvr As Byte = 0

#End Region

    ''' <summary>
    ''' Field initializers run before this body. So the frmCombination instance and both Stopwatch
    ''' objects already exist before InitializeComponent, while no control does yet. Code placed
    ''' above InitializeComponent must not touch any control field.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
