'-------------------------------------------------------------------------------
'　条件入力：名称・メモ・締日の日付範囲・チェック・中止・担当者・設定
'-------------------------------------------------------------------------------
Public Class 条件入力テスト

    <Fact>
    Public Sub 店舗と帳合先は名称を出しメモを案内に出す()
        sub実行(Sub()
                  With gFrmプリント範囲
                      .txt年月From.Focus()
                      Assert.Equal("年月を設定してください。", .CntFP.mcntFPstrMsg)
                      sub入力(.txt店舗From, "2")
                      sub入力(.txt仕入先From, "1001")
                      Assert.Equal("駅前店", .lbl店舗NmFrom.Text)
                      Assert.Equal("中央物産", .lbl仕入先NmFrom.Text)
                  End With
              End Sub)
    End Sub

    <Theory>
    <InlineData(1001, 20, "2026/05/11", "2026/05/20")>
    <InlineData(1001, 10, "2026/04/21", "2026/05/10")>
    <InlineData(1002, 99, "2026/05/01", "2026/05/31")>
    <InlineData(1001, 0, "2026/05/03", "2026/05/09")>
    Public Sub 帳合先を抜けると締日から日付範囲を出す(ByVal int帳合先 As Integer, ByVal int締日 As Integer, ByVal strFrom As String, ByVal strTo As String)
        sub実行(Sub()
                  With gFrmプリント範囲
                      sub入力(.txt年月From, "2026/05")
                      sub入力(.txt日付From, "2026/05/03")
                      sub入力(.txt日付To, "2026/05/09")
                      sub入力(.txtレポートFrom, CStr(int締日))
                      sub入力(.txt仕入先From, CStr(int帳合先))
                      Assert.Equal({strFrom, strTo}, { .txt日付From.Text, .txt日付To.Text})
                  End With
              End Sub)
    End Sub

    <Theory>
    <InlineData(2001, 0, "帳合形の帳合先ではありません。")>
    <InlineData(1001, 15, "帳合先の締日ではありません。 帳合先の締日を入力してください。")>
    Public Sub 帳合でない仕入先と仕入先にない締日は帳合先に留まる(ByVal int帳合先 As Integer, ByVal int締日 As Integer, ByVal strMsg As String)
        Dim strMsg実際 As String = "", strFocus As String = ""
        sub実行(Sub()
                  With gFrmプリント範囲
                      sub入力(.txtレポートFrom, CStr(int締日))
                      sub入力(.txt仕入先From, CStr(int帳合先))
                      strMsg実際 = .CntFP.mcntFPstrMsg
                      strFocus = .ActiveControl.Name
                  End With
              End Sub)
        Assert.Equal(strMsg, strMsg実際)
        Assert.Equal("txt仕入先From", strFocus)
    End Sub

    <Theory>
    <InlineData("txt日付From", "2026/02/30", "1001", "抽出条件に誤りがあります。")>
    <InlineData("txt日付From", "2027/01/01", "1001", "抽出条件に誤りがあります。")>
    <InlineData("txt店舗To", "100000", "1001", "抽出条件に誤りがあります。")>
    <InlineData("txt店舗From", "1", "0", "帳合先:を入力してください。")>
    Public Sub 条件に誤りがあると実行しない(ByVal strBox As String, ByVal strVal As String, ByVal str帳合先 As String, ByVal strMsg As String)
        Dim bln問合せ As Boolean = False
        sub実行(Sub()
                  With gFrmプリント範囲
                      sub入力(.txt仕入先From, str帳合先)
                      sub入力(.txt日付From, "2026/12/01")
                      sub入力(.txt日付To, "2026/12/31")
                      sub入力(CType(.Controls(strBox), Control), strVal)
                      ' Attached after all input, so only the F12 press could show the inquiry
                      ' form.
                      AddHandler Frm問合せ.VisibleChanged, Sub() bln問合せ = True
                      .CntFP.cntFkey_Down_Chk(12)
                      Assert.Equal(strMsg, .CntFP.mcntFPstrMsg)
                  End With
              End Sub)
        Assert.False(bln問合せ)
    End Sub

    <Fact>
    Public Sub 中止で初期値に戻す()
        sub実行(Sub()
                  With gFrmプリント範囲
                      sub入力(.txt店舗From, "2")
                      sub入力(.txt年月From, "2026/05")
                      sub入力(.txtレポートFrom, "20")
                      sub入力(.txt仕入先From, "1001")
                      .CntFP.cntFkey_Down_Chk(3)
                      Assert.Equal({"0", Format(Today, "yyyy/MM"), Format(Today, "yyyy/MM/01"), "0", "0", ""},
                                   { .txt店舗From.Text, .txt年月From.Text, .txt日付From.Text, .txtレポートFrom.Text, .txt仕入先From.Text, .lbl仕入先NmFrom.Text})
                  End With
              End Sub)
    End Sub

    <Fact>
    Public Sub 担当者を変えるとヘッダーと操作ログに出て終了時に設定へ書く()
        Dim strHP As String = ""
        sub実行(Sub()
                  sub次の画面(Sub(frm)
                                fncコントロール(Of TextBox)(frm).First.Text = "7"
                                CType(frm.AcceptButton, Button).PerformClick()
                            End Sub)
                  gFrmプリント範囲.CntFP.cntFkey_Down_Chk(13)
                  strHP = gFrmプリント範囲.CntHP.mcntHP_NAME(8)
              End Sub)
        Assert.Equal("00007", strHP)
        Assert.Contains("<Xml担当者>00007</Xml担当者>", IO.File.ReadAllText(str初期設定))
        Assert.EndsWith("担当者を変更しました。,担当者 : 7" & vbCrLf, fnc操作ログ())
    End Sub

    <Fact>
    Public Sub 設定でプリンターを選ぶと画面定義に残り次の起動でも出る()
        Dim strHP As String = ""
        sub実行(Sub()
                  'キャンセルでは変わらない
                  sub次の画面(Sub(frm) CType(frm, FrmMT0891_設定).btnキャンセル.PerformClick())
                  gFrmプリント範囲.CntFP.cntFkey_Down_Chk(17)
                  Assert.Equal("", gstrPrinterNm)
                  sub次の画面(Sub(frm)
                                With CType(frm, FrmMT0891_設定)
                                    .cmbプリンター.SelectedItem = "PDF"
                                    .btnOK.PerformClick()
                                End With
                            End Sub)
                  gFrmプリント範囲.CntFP.cntFkey_Down_Chk(17)
                  Assert.Equal("PDF", gstrPrinterNm)
                  Assert.Equal("PDF", gFrmプリント範囲.CntHP.mcntHP_NAME(11))
              End Sub)
        Assert.Contains("<Xmlプリンター>PDF</Xmlプリンター>", IO.File.ReadAllText(str画面定義, Text.Encoding.GetEncoding("Shift_JIS")))
        sub実行(Sub() strHP = gFrmプリント範囲.CntHP.mcntHP_NAME(11), bln画面定義を消す:=False)
        Assert.Equal("PDF", strHP)
    End Sub

End Class
