'-------------------------------------------------------------------------------
'　起動・条件画面・終了
'-------------------------------------------------------------------------------
Public Class 起動テスト

    <Fact>
    Public Sub 起動すると条件画面を画面定義どおりに出す()
        ' These values are copied inside the UI action and asserted after the program has ended.
        ' Clone keeps later changes by the program out of the copies.
        Dim strTitle As String = "", strHP() As String = Nothing, blnKey() As Boolean = Nothing
        sub実行(Sub()
                  With gFrmプリント範囲
                      strTitle = .Text
                      strHP = CType(.CntHP.mcntHP_NAME.Clone, String())
                      blnKey = CType(.CntFP.mcntFPintF_FUNC.Clone, Boolean())
                      Assert.True(.txt店舗From.Visible And .txt店舗To.Visible And .txt日付To.Visible And .txtレポートFrom.Visible)
                      Assert.Equal("帳合先*:", .lbl仕入先.Text.Trim)
                      Assert.Equal(New Point(220, 302), .lbl仕入先.Location)
                      ' The year-month defaults to the current month and the start date to its
                      ' first day.
                      Assert.Equal({"0", "99999", Format(Today, "yyyy/MM"), Format(Today, "yyyy/MM/01"), "0", "0"},
                                   { .txt店舗From.Text, .txt店舗To.Text, .txt年月From.Text, .txt日付From.Text, .txtレポートFrom.Text, .txt仕入先From.Text})
                  End With
              End Sub)
        Assert.Equal("MT0891買掛問合せ表示（帳合）", strTitle)
        Assert.Equal({"買掛問合せ表示（帳合）", "本部", "Ver 1.0.0.0", "店舗番号:", "1", "端末番号:", "1", "担当者:", "00001"}, strHP.Take(9))
        ' Skip(1) drops index 0, so the entries map to F1 through F17. Only F1, F3, F12, F13 and
        ' F17 are expected to be enabled.
        Assert.Equal({True, False, True, False, False, False, False, False, False, False, False, True, True, False, False, False, True},
                     blnKey.Skip(1).Take(17))
        ' sub実行 deleted this file before starting, so its presence shows that the program wrote
        ' it.
        Assert.True(IO.File.Exists(str画面定義))
    End Sub

End Class
