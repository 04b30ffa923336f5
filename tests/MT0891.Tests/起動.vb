'-------------------------------------------------------------------------------
'　テスト用：プログラムを起動し、画面が出たところで操作する
'-------------------------------------------------------------------------------
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Friend Module 起動

    ''' <summary>
    ''' The program reads its settings and screen definition from these paths under the startup
    ''' folder, and the runner overwrites or deletes them before each start.
    ''' </summary>
    Friend ReadOnly str起動フォルダ As String = Application.StartupPath
    Friend ReadOnly str初期設定 As String = IO.Path.Combine(str起動フォルダ, "INI", "初期設定.xml")
    Friend ReadOnly str画面定義 As String = IO.Path.Combine(str起動フォルダ, "INI", "MT0891_買掛問合せ表.xml")
    ''' <summary>今日の操作ログ</summary>
    Friend Function fnc操作ログ() As String
        ' The file name carries today's date as yyyyMMdd, so a run that crosses midnight reads a
        ' different log. ReadAllText throws if no log has been written yet today.
        Return IO.File.ReadAllText(IO.Path.Combine(str起動フォルダ, "LOG", "操作ログ_" & Format(Now, "yyyyMMdd") & ".log"))
    End Function

    ''' <summary>
    ''' This is read once when the module starts. Every run writes this text back, so setting
    ''' changes made by an earlier test do not carry over.
    ''' </summary>
    Private ReadOnly mstr初期設定 As String = IO.File.ReadAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "INI", "初期設定.xml"))
    ''' <summary>
    ''' Holds the first exception raised on the UI thread. The test thread reads it only after Join
    ''' has returned.
    ''' </summary>
    Private mex As Exception

    ''' <summary>
    ''' 設定を出荷時に戻してプログラムを起動し、条件画面が出たら 操作 を行って F1 で終える。
    ''' </summary>
    Friend Sub sub実行(ByVal 操作 As Action, Optional ByVal str設定変更 As Func(Of String, String) = Nothing,
                     Optional ByVal bln画面定義を消す As Boolean = True)

        ' Creates the INI folder first, because WriteAllText throws if the folder is missing.
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(str初期設定))
        ' The optional function receives the untouched settings text and returns the text to
        ' write, for example after replacing one element.
        IO.File.WriteAllText(str初期設定, If(str設定変更 Is Nothing, mstr初期設定, str設定変更(mstr初期設定)))
        ' With the screen definition deleted, the program starts without one, so a test can check
        ' that the program recreates it.
        If bln画面定義を消す Then IO.File.Delete(str画面定義)
        Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory

        ' Module-level variables outlive a test in the same process, so they are rebuilt here
        ' before each run. The UI runs on its own thread so the test can wait on it with a
        ' timeout.
        Dim th As New Thread(Sub()
                                 'モジュールの変数を起動時の状態へ
                                 gobjCommDB = New cls共通.mCls共通
                                 gobjTenpo = New cls共通.mCls店舗
                                 gobjBumon = New cls共通.mCls部門
                                 gobjSiire = New cls共通.mCls仕入先
                                 gobjSyohn = New cls共通.mCls商品
                                 gobjSname = New cls共通.mCls名称
                                 gobjSystm = New cls共通.mClsシステム
                                 gFrmMs_Get = New cls共通.mClsMs_Get
                                 gFrm買掛売掛明細 = New Frm買掛売掛明細
                                 gFrmプリント範囲 = New Frmプリント範囲
                                 Frm問合せ = New FrmMT0891_問合せ
                                 gdtbMain = New DataTable
                                 mcnnMate = New Npgsql.NpgsqlConnection
                                 gstrPrinterNm = ""
                                 mex = Nothing
                                 ' CatchException sends UI-thread exceptions to ThreadException
                                 ' instead of ending the process. sub例外 stores the exception and
                                 ' closes the program.
                                 Application.SetUnhandledExceptionMode(UnhandledExceptionMode.CatchException)
                                 AddHandler Application.ThreadException, AddressOf sub例外
                                 ' Registered before Application.Run so it is in place when the
                                 ' condition form first shows. F1 afterwards ends the program,
                                 ' which lets Run return.
                                 sub表示時(gFrmプリント範囲, Sub()
                                                          操作()
                                                          gFrmプリント範囲.CntFP.cntFkey_Down_Chk(1)
                                                      End Sub)
                                 Application.Run(New mFrmMT0891)
                                 ' ThreadException is a shared event, so the handler is removed to
                                 ' stop it stacking up across runs.
                                 RemoveHandler Application.ThreadException, AddressOf sub例外
                             End Sub)
        ' WinForms forms need an STA thread.
        th.SetApartmentState(ApartmentState.STA)
        th.Start()
        ' Waits up to 60000 ms.
        Assert.True(th.Join(60000), "プログラムが終わらない " & If(mex Is Nothing, "", mex.ToString))
        If mex IsNot Nothing Then Throw New Exception("画面操作中の例外", mex)

    End Sub

    ''' <summary>画面が表示されたら一度だけ 操作 を行う</summary>
    Friend Sub sub表示時(ByVal frm As Form, ByVal 操作 As Action)
        ' Declared first so the lambda can refer to itself when it removes the handler.
        Dim h As EventHandler = Nothing
        h = Sub()
                ' VisibleChanged also fires when the form hides, so only the change to visible
                ' counts.
                If Not frm.Visible Then Exit Sub
                RemoveHandler frm.VisibleChanged, h
                ' BeginInvoke runs the action after the current show processing ends. An exception
                ' in it closes the program through sub例外.
                frm.BeginInvoke(New MethodInvoker(Sub()
                                                      Try
                                                          操作()
                                                      Catch ex As Exception
                                                          sub例外(Nothing, New ThreadExceptionEventArgs(ex))
                                                      End Try
                                                  End Sub))
            End Sub
        AddHandler frm.VisibleChanged, h
    End Sub

    ''' <summary>次に開く（まだ開いていない）画面が出たら、いちばん上の画面に一度だけ 操作 を行う</summary>
    Friend Sub sub次の画面(ByVal 操作 As Action(Of Form))
        ' Takes a snapshot of the forms open now. Any form missing from it counts as new.
        Dim frm既存 As List(Of Form) = Application.OpenForms.Cast(Of Form).ToList
        ' Polls every 100 ms for a new form to appear.
        Dim tmr As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler tmr.Tick, Sub()
                                 Dim frm As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Visible AndAlso Not frm既存.Contains(f))
                                 If frm Is Nothing Then Exit Sub
                                 ' Disposed before the action runs, so later ticks, for example
                                 ' while the action shows a dialog, cannot run it twice.
                                 tmr.Dispose()
                                 Try
                                     操作(frm)
                                 Catch ex As Exception
                                     sub例外(Nothing, New ThreadExceptionEventArgs(ex))
                                 End Try
                             End Sub
        tmr.Start()
    End Sub

    ''' <summary>画面の中のコントロール（入れ子も）</summary>
    Friend Function fncコントロール(Of T As Control)(ByVal ctl As Control) As List(Of T)
        Dim lst As New List(Of T)
        For Each c As Control In ctl.Controls
            If TypeOf c Is T Then lst.Add(CType(c, T))
            ' Searches inside every child, including children that match T themselves.
            lst.AddRange(fncコントロール(Of T)(c))
        Next
        Return lst
    End Function

    ''' <summary>条件を入れて F12、問合せ画面が出たら 操作 を行って F1 で戻る</summary>
    Friend Sub sub問合せ(ByVal str帳合先 As String, ByVal strFrom As String, ByVal strTo As String, ByVal 操作 As Action)
        With gFrmプリント範囲
            sub入力(.txt日付From, strFrom)
            sub入力(.txt日付To, strTo)
            sub入力(.txt仕入先From, str帳合先)
            ' Attached before F12 so the handler exists when the query form appears.
            sub表示時(Frm問合せ, Sub()
                                  操作()
                                  Frm問合せ.CntFP.cntFkey_Down_Chk(1)
                              End Sub)
            .CntFP.cntFkey_Down_Chk(12)
        End With
    End Sub

    Private Sub sub例外(ByVal sender As Object, ByVal e As ThreadExceptionEventArgs)
        ' Later exceptions, such as those raised while closing, are ignored.
        If mex Is Nothing Then mex = e.Exception
        Application.Exit()
    End Sub

    ''' <summary>テキストボックスに入力して抜ける（Tab と同じ）</summary>
    Friend Sub sub入力(ByVal txt As Control, ByVal strText As String)
        ' Focus comes first so that SelectNextControl moves focus away and raises the same leave
        ' and validation events as Tab.
        txt.Focus()
        txt.Text = strText
        txt.Parent.SelectNextControl(txt, True, True, True, True)
    End Sub

End Module
