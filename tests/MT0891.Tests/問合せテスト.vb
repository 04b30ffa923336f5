'-------------------------------------------------------------------------------
'　F12 実行：問合せ画面
'-------------------------------------------------------------------------------
Public Class 問合せテスト

    ''' <summary>
    ''' Returns one column of gdtbMain as strings in row order.
    ''' </summary>
    Private Function fnc列(ByVal strCol As String) As String()
        Return gdtbMain.Rows.Cast(Of DataRow).Select(Function(r) r(strCol).ToString).ToArray
    End Function

    <Fact>
    Public Sub 実行で帳合先と前残と明細を出し戻ればほかの帳合先も出せる()
        Dim str1() As String = Nothing, str2() As String = Nothing
        sub実行(Sub()
                  sub問合せ("1001", "2026/12/01", "2026/12/10",
                          Sub()
                              With Frm問合せ
                                  str1 = { .lblSiireNm.Text, .lblZip.Text, .lblAddr1.Text, .lblAddr2.Text, .lblSime1.Text, .lblSime2.Text,
                                           CStr(.lblSime3.Visible), .lblZan_S.Text, CStr(.dgvMT0891.Rows.Count), .lblZan_E.Text}
                              End With
                          End Sub)
                  sub問合せ("1002", "2026/12/01", "2026/12/10",
                          Sub()
                              With Frm問合せ
                                  str2 = { .lblSiireNm.Text, .lblSime1.Text, CStr(.lblSime2.Visible), .lblZan_S.Text,
                                           String.Join(",", fnc列("SIIRENM")), .lblZan_E.Text}
                              End With
                          End Sub)
              End Sub)
        ' The first supplier has two closing days (10 and 20) with the third label hidden, a prior
        ' balance of 10,000 and two rows ending at 12,500.
        Assert.Equal({"中央物産", "100-0001", "東京都千代田区千代田1-1", "中央ビル3F", "10", "20", "False", "10,000", "2", "12,500"}, str1)
        ' A supplier with closing day 99 shows only that day, with the second label hidden.
        Assert.Equal({"関西総合商事", "99", "False", "4,000", "関西総合商事", "11,700"}, str2)
        Assert.EndsWith("買掛問合せ表示（帳合）を表示しました。,仕入先 : 1002,担当者 : 1" & vbCrLf, fnc操作ログ())
    End Sub

    <Fact>
    Public Sub 買掛残は前残から仕入返品税を足し支払を引いて積み上げ区分名称を付ける()
        Dim str列 As New List(Of String)
        sub実行(Sub()
                  sub問合せ("1001", "2026/11/01", "2026/12/31",
                          Sub()
                              For Each strCol As String In {"SDATE", "ZAN", "KUBNNM", "MEISAI"}
                                  str列.Add(String.Join(",", fnc列(strCol)))
                              Next
                              With Frm問合せ
                                  str列.Add(String.Join(" ", { .lblZan_S.Text, .lblSiire.Text, .lblHenpin.Text, .lblTax.Text, .lblSonota.Text, .lblHarai.Text, .lblZan_E.Text}))
                              End With
                          End Sub)
                  '期間に明細がなければ残高は前残のまま
                  sub問合せ("1001", "2026/12/20", "2026/12/31",
                          Sub() str列.Add(String.Join(" ", {CStr(Frm問合せ.dgvMT0891.Rows.Count), Frm問合せ.lblZan_S.Text, Frm問合せ.lblZan_E.Text})))
              End Sub)
        Assert.Equal({"20261105,20261105,20261115,20261205,20261210,20261120,20261212,20261218",
                      "8800,11000,9900,15400,12400,12500,12550,12550",
                      "仕入,仕入,返品,仕入,仕入（買掛）,仕入（円）,消費税,その他（円）",
                      "明細,明細,明細,明細,参照,参照,参照,参照",
                      "0 15,100 -1,000 1,450 300 3,000 12,550",
                      "0 12,550 12,550"}, str列)
    End Sub

    <Fact>
    Public Sub 前残が取れなければ明細を取らず問合せ画面も出さない()
        Dim int抽出 As Integer, int箱 As Integer, bln問合せ As Boolean
        sub実行(Sub()
                  '1回目（前残）の抽出だけ接続を外して失敗させる
                  Dim cnn As Npgsql.NpgsqlConnection = gFrm買掛売掛明細.gcnnMate
                  ' VisibleChanged also fires when the form hides, so hidden changes are skipped
                  ' and only showings are counted. The first showing has its connection set to
                  ' Nothing; later showings get it back.
                  AddHandler gFrm買掛売掛明細.VisibleChanged, Sub()
                                                              If Not gFrm買掛売掛明細.Visible Then Exit Sub
                                                              int抽出 += 1
                                                              gFrm買掛売掛明細.gcnnMate = If(int抽出 = 1, Nothing, cnn)
                                                          End Sub
                  ' A Windows Forms timer ticks on the UI thread, so it can find and close each
                  ' message box while the box runs its modal loop.
                  Dim tmr As New System.Windows.Forms.Timer With {.Interval = 100, .Enabled = True}
                  AddHandler tmr.Tick, Sub()
                                           For Each frm As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Visible AndAlso f.GetType.Name = "MessageBoxForm").ToList
                                               int箱 += 1
                                               frm.Close()
                                           Next
                                       End Sub
                  sub問合せ("1001", "2026/12/01", "2026/12/31", Sub() bln問合せ = True)
                  ' Disposed so the timer does not close message boxes in later tests.
                  tmr.Dispose()
              End Sub)
        'エラーと対象データなしの２つ
        Assert.Equal({1, 2}, {int抽出, int箱})
        Assert.False(bln問合せ)
    End Sub

    <Fact>
    Public Sub 処理店舗が決まっていればその店舗だけで前残も日付Fromより前だけ()
        Dim str列 As New List(Of String)
        sub実行(Sub()
                  str列.Add(gFrmプリント範囲.txt店舗From.Text & CStr(gFrmプリント範囲.txt店舗From.Enabled))
                  sub問合せ("1001", "2026/12/01", "2026/12/31",
                          Sub()
                              str列.Add(Frm問合せ.lblZan_S.Text)
                              For Each strCol As String In {"TENPO", "SDATE", "ZAN"}
                                  str列.Add(String.Join(",", fnc列(strCol)))
                              Next
                          End Sub)
              End Sub, Function(s) s.Replace("<Xml処理店舗>99999<", "<Xml処理店舗>2<"))
        Assert.Equal({"2False", "100", "2,2", "20261212,20261218", "150,150"}, str列)
    End Sub

End Class
