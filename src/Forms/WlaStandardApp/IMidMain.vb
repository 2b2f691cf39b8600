Imports WlaSystem.Common
Imports WlaSystem.Functions.Security

Namespace Forms.WlaStandardApp
    ''' <summary>
    ''' MID親インターフェイス
    ''' </summary>
    Public Interface IMidMain

        ''' <summary>
        ''' アプリケーションステータス
        ''' </summary>
        ReadOnly Property ApplicationStatus() As IApplicationStatus

        ''' <summary>
        ''' 端末情報
        ''' </summary>
        ReadOnly Property TerminalInfo() As CTerminalInfo

        ''' <summary>
        ''' 指定したフォームのChildにウィンドウが存在するか
        ''' </summary>
        Default ReadOnly Property IsExistMdiChildWindows(ByVal TargetFormName As String) As Boolean

        ''' <summary>
        ''' 子ウィンドウを最小化
        ''' </summary>
        ''' <param name="MyForm">最小化フォーム</param>
        Sub MdiChildWindowsMinimum(ByVal MyForm As Object)

        ''' <summary>
        ''' 子ウィンドウを最小化から戻る
        ''' </summary>
        ''' <param name="MyForm">現在フォーム</param>
        Sub MdiChildWindowsNormal(ByVal MyForm As Object)

        ''' <summary>
        ''' 子ウィンドウをアクティブにする
        ''' </summary>
        ''' <param name="TargetFormName">アクティブにする子ウィンドウ名</param>
        Sub MdiChildWindowsActive(ByVal TargetFormName As String)

        ''' <summary>
        ''' 子ウィンドウを閉じる
        ''' </summary>
        ''' <param name="TargetFormName">対象フォーム名</param>
        Sub MdiChildWindowsClose(ByVal TargetFormName As String)

        ''' <summary>
        ''' 接続確認処理開始、停止
        ''' </summary>
        ''' <param name="Process">処理モード</param>
        Sub StartAndStopConnectionCheck(ByVal Process As DalrivoWlaProcessMode)

        ''' <summary>
        ''' ログイン情報設定
        ''' </summary>
        ''' <param name="User">ユーザー情報</param>
        Sub SetLoginInfo(ByVal User As CUserAndAuthority)

        ''' <summary>
        ''' ログイン情報再表示
        ''' </summary>
        Sub RefreshLoginInfo()

        ''' <summary>
        ''' ログアウト
        ''' </summary>
        Sub Logout()

        ''' <summary>
        ''' シャットダウン
        ''' </summary>
        Sub ShutDown()

        ''' <summary>
        ''' ディスペンサー動作マークの表示切替
        ''' </summary>
        ''' <param name="IsVisible">表示・非表示</param>
        Sub SetDispenserReadingMark(ByVal IsVisible As Boolean)

        ''' <summary>
        ''' ディスペンサー動作マークの切替
        ''' </summary>
        ''' <param name="IsReading">読込中（動作中）</param>
        Sub SwitchDispenserReadingMark(ByVal IsReading As Boolean)

    End Interface
End Namespace
