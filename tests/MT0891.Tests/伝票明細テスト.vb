'-------------------------------------------------------------------------------
'　問合せ画面からの伝票明細
'-------------------------------------------------------------------------------
Public Class 伝票明細テスト

    ''' <summary>問合せ画面の明細をダブルクリック</summary>
    Private Sub subダブルクリック()
        ' OnDoubleClick is protected on Control, so it is invoked through reflection to raise the
        ' grid's double-click on the current row without mouse input.
        GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
            Invoke(Frm問合せ.dgvMT0891, {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub 行をダブルクリックするとその伝票を出しF1で閉じても行は変わらない()
        ' Collects the header line of each opened slip, each detail row joined by commas, and the
        ' grid's current row index after the slip closes. Formatted amounts carry their own
        ' commas, so 8,000 shows up as two fields in the expected text.
        Dim str明細 As New List(Of String)
        sub実行(Sub()
                  sub問合せ("1001", "2026/11/01", "2026/12/31",
                          Sub()
                              ' Row 0 opens a slip whose detail has kubn 1 and row 4 one with kubn
                              ' 21, so both slip kinds of mFrmDENP_DISP are exercised.
                              For Each intRow As Integer In {0, 4}
                                  With Frm問合せ.dgvMT0891
                                      .Focus()
                                      .CurrentCell = .Rows(intRow).Cells("SDATE")
                                  End With
                                  ' The callback is registered before the double-click, because
                                  ' the detail form appears during the click. It closes that form
                                  ' through F1 after reading it.
                                  sub次の画面(Sub(frm)
                                                With CType(frm, frmDENP_DISP.mFrmDENP_DISP)
                                                    Dim dtb As DataTable = CType(.dgv明細.DataSource, DataTable)
                                                    str明細.Add(String.Join(" ", { .lbl伝票種別.Text, .lbl店舗.Text, .lbl仕入先.Text, .lbl日付.Text, .lbl伝票番号.Text}))
                                                    For Each row As DataRow In dtb.Rows
                                                        str明細.Add(String.Join(",", row.ItemArray))
                                                    Next
                                                    .CntFP.cntFkey_Down_Chk(1)
                                                End With
                                            End Sub)
                                  subダブルクリック()
                                  ' Recorded after the slip closes, to show that opening and
                                  ' closing it left the selected row unchanged.
                                  str明細.Add(CStr(Frm問合せ.dgvMT0891.CurrentRow.Index))
                              Next
                          End Sub)
                  '行がなければ何も開かない
                  sub問合せ("1001", "2026/12/20", "2026/12/31", AddressOf subダブルクリック)
              End Sub)
        Assert.Equal({"仕入伝票 店舗 : 1 本店 仕入先 : 2001 山田食品 伝票日付 : 2026/11/05 伝票番号 : 101",
                      "1,10,食品,1,山田,1,8,000,0,800,0,0",
                      "2,20,日用品,1,山田,1,2,000,0,200,0,0",
                      "0",
                      "買掛伝票 店舗 : 1 本店 仕入先 : 1001 中央物産 伝票日付 : 2026/12/10 伝票番号 : 901",
                      "1,0,,2,佐藤,21,0,0,0,0,3,000",
                      "4"}, str明細)
    End Sub

End Class
