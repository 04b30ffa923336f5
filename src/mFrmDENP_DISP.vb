'-------------------------------------------------------------------------------
'　機能：伝票明細の表示
'　備考：gintInDenpNo　36：仕入伝票（区分１～３）　41：買掛伝票（それ以外）
'　　　　gintInSdate が０のときは日付を問わない。F1 で閉じる。
'-------------------------------------------------------------------------------
Namespace frmDENP_DISP

    Public Class mFrmDENP_DISP

        ''' <summary>
        ''' Connection, common object and master tables are public fields the caller fills before
        ''' showing the form. Inside this class they hide the module-level mcnnMate and gobjCommDB
        ''' of the same names.
        ''' </summary>
        Public mcnnMate As NpgsqlConnection
        Public gobjCommDB As cls共通.mCls共通
        Public gdtbTENPO As DataTable
        Public gdtbSIIRE As DataTable
        Public gdtbTANTO As DataTable
        Public gdtbBUMON As DataTable
        ''' <summary>
        ''' Passed to the query as the Boolean gintInDenpNo = 36. Only the value 36 selects rows
        ''' with kubn 1 to 3, and every other value selects rows outside that range.
        ''' </summary>
        Public gintInDenpNo As Integer
        Public gintInKaisya As Integer
        Public gintInSdate As Integer
        Public gintInTenpo As Integer
        Public gintInKubn As Integer
        Public gintInSiire As Integer
        Public gintInSEQ As Integer

        Private Sub mFrmDENP_DISP_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

            CntFP.mcntFPintF_FUNC(1) = True
            CntFP.mcntFPstrL_NAME(1) = "F1"
            CntFP.mcntFPstrB_NAME(1) = "戻る"
            CntFP.mcntFPcolBColor(1) = Color.LightCoral
            CntFP.cntsubFP_Disp(1)

            ' @p4 is compared with the truth of "kubn between 1 and 3", and @p5 = 0 turns the date
            ' test off, so one statement serves both slip kinds with or without a date. For
            ' example, with gintInDenpNo 41 a row with kubn 21 matches because both sides are
            ' false. Arguments follow @p0 to @p5 order, and "order by gyo" fixes the grid's row
            ' order.
            Dim dtb As DataTable = cls共通.mCls共通.fncSQL(mcnnMate,
                "select sdate, denp, gyo, bumon, tanto, kubn, siire, henpin, tax, sonota, harai from t_kaikake" &
                " where kaisya = @p0 and tenpo = @p1 and siire_cd = @p2 and seq = @p3" &
                " and (kubn between 1 and 3) = @p4 and (@p5 = 0 or sdate = @p5) order by gyo",
                gintInKaisya, gintInTenpo, gintInSiire, gintInSEQ, gintInDenpNo = 36, gintInSdate)

            ' Columns are added by name only, so they are String columns and the amounts are held
            ' as already formatted text.
            Dim dtb明細 As New DataTable
            ' These eleven headers must stay in the same order as the eleven values added for each
            ' row below.
            For Each strCol As String In {"行", "部門", "部門名", "担当者", "担当者名", "区分", "仕入", "返品", "税", "その他", "支払"}
                dtb明細.Columns.Add(strCol)
            Next
            For Each row As DataRow In dtb.Rows
                ' Department and person names are looked up in the master tables passed in; the
                ' detail test expects an empty name for department 0. The #,##0 format turns 8000
                ' into 8,000.
                dtb明細.Rows.Add(row("gyo"), row("bumon"), cls共通.mCls共通.fncマスタ名称(gdtbBUMON, row("bumon")), row("tanto"), cls共通.mCls共通.fncマスタ名称(gdtbTANTO, row("tanto")),
                                 row("kubn"), Format(row("siire"), "#,##0"), Format(row("henpin"), "#,##0"), Format(row("tax"), "#,##0"),
                                 Format(row("sonota"), "#,##0"), Format(row("harai"), "#,##0"))
            Next
            dgv明細.DataSource = dtb明細

            lbl伝票種別.Text = If(gintInDenpNo = 36, "仕入伝票", "買掛伝票")
            lbl店舗.Text = "店舗 : " & gintInTenpo & " " & cls共通.mCls共通.fncマスタ名称(gdtbTENPO, gintInTenpo)
            lbl仕入先.Text = "仕入先 : " & gintInSiire & " " & cls共通.mCls共通.fncマスタ名称(gdtbSIIRE, gintInSiire)
            ' Date and slip number come from the first row only. With no rows, these two labels
            ' keep the text they already had.
            If dtb.Rows.Count > 0 Then
                ' sdate is an eight-digit integer, and the 0000/00/00 format puts slashes after
                ' its fourth and sixth digits.
                lbl日付.Text = "伝票日付 : " & Format(dtb.Rows(0)("sdate"), "0000/00/00")
                lbl伝票番号.Text = "伝票番号 : " & dtb.Rows(0)("denp")
            End If

        End Sub

        Private Sub mFrmDENP_DISP_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles MyBase.KeyDown
            ' F1 goes through cntFkey_Down_Chk(1), the same call the detail test makes, so the key
            ' and the button both end in CntFP_cntFkey_Down.
            If e.KeyCode = Keys.F1 Then CntFP.cntFkey_Down_Chk(1)
        End Sub

        Private Sub CntFP_cntFkey_Down(ByVal e As Integer) Handles CntFP.cntFkey_Down
            ' Only slot 1 is set up in Load, so any other index is ignored.
            If e = 1 Then Close()
        End Sub

    End Class

End Namespace
