'-------------------------------------------------------------------------------
'　機能：買掛売掛明細の抽出
'　備考：パラメータを設定して ShowDialog すると抽出して閉じる。結果は gudtOutTable_1。
'　　　　gPara取得(1)：前残高（TOT1_KURI）、gPara取得(3)：伝票明細
'　　　　gPara基本 (1)日付 (2)店舗 (3)仕入先（帳合のときは帳合先） (12)帳合先
'-------------------------------------------------------------------------------
Public Class Frm買掛売掛明細

    Public Structure Paraヒント
        Dim strHinto As String
    End Structure

    Public Structure Para基本
        Dim blnWhereFlag As Boolean
        Dim lngFrom As Long
        Dim lngTo As Long
        Dim intGroup As Integer
    End Structure

    Public Structure Para取得
        Dim blnGetFlag As Boolean
        Dim intTotal41 As Integer
    End Structure

    Public Structure Para明細
        Dim blnGetFlag As Boolean
    End Structure

    Public gcnnMate As NpgsqlConnection
    Public gintDataTableNo As Integer
    Public gintBaraType As Integer
    Public gblnFrmDisp As Boolean
    Public gbln帳合Type As Boolean
    Public gParaヒント(7) As Paraヒント
    ''' <summary>
    ''' fnc抽出 uses only the indices whose column name is non-empty (1, 2, 3, 12). Flags on the other
    ''' indices have no effect.
    ''' </summary>
    Public gPara基本(12) As Para基本
    Public gPara取得(41) As Para取得
    Public gPara明細(19) As Para明細
    '抽出が終わらなかったときTrue
    Public gblnCancel As Boolean
    ''' <summary>
    ''' Replaced on every run. It is an empty table after a failure.
    ''' </summary>
    Public gudtOutTable_1 As New DataTable

    Public Sub subPara_new()
        ' Resets every parameter, the cancel flag and the result table. Call it before setting up
        ' a new run.
        gintDataTableNo = 0
        gintBaraType = 0
        gblnFrmDisp = False
        gbln帳合Type = False
        ReDim gParaヒント(7)
        ReDim gPara基本(12)
        ReDim gPara取得(41)
        ReDim gPara明細(19)
        gblnCancel = False
        gudtOutTable_1 = New DataTable
    End Sub

    '表示のたびに抽出する（Shown は初回しか起きない）
    Private Sub Frm買掛売掛明細_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.VisibleChanged
        ' BeginInvoke queues the extraction to run after the form finishes showing, so it paints
        ' before the query blocks the UI thread.
        If Visible Then BeginInvoke(New MethodInvoker(AddressOf sub抽出実行))
    End Sub

    Private Sub sub抽出実行()

        pgb進捗.Value = 0
        Refresh()
        ' Stays True if fnc抽出 throws, so callers see the failure together with an empty table.
        gblnCancel = True
        Try
            gudtOutTable_1 = fnc抽出()
            gblnCancel = False
        Catch ex As Exception
            gudtOutTable_1 = New DataTable
        End Try
        pgb進捗.Value = pgb進捗.Maximum
        Refresh()
        ' Closing in every case ends the caller's ShowDialog.
        Close()

    End Sub

    Private Function fnc抽出() As DataTable

        ' Parameters are numbered by their position in objPara, with the company as @p0. For
        ' example, store and supplier flags give "kaisya = @p0 and tenpo between @p1 and @p2 and
        ' siire_cd between @p3 and @p4".
        Dim strWhere As String = "kaisya = @p0"
        Dim objPara As New List(Of Object) From {gintIni会社}
        Dim strSQL As String

        '条件：(名前, 項目) 日付は前残のとき From より前
        Dim strCol() As String = {"", "sdate", "tenpo", If(gbln帳合Type, "tyoai_cd", "siire_cd"), "", "", "", "", "", "", "", "", "tyoai_cd"}
        For i As Integer = 1 To 12
            If Not gPara基本(i).blnWhereFlag OrElse strCol(i) = "" Then Continue For
            ' For the carried-forward balance, the date condition becomes strictly before lngFrom,
            ' and lngTo is not used.
            If i = 1 And gPara取得(1).blnGetFlag Then
                strWhere &= " and sdate < @p" & objPara.Count
                objPara.Add(gPara基本(i).lngFrom)
            Else
                strWhere &= " and " & strCol(i) & " between @p" & objPara.Count & " and @p" & (objPara.Count + 1)
                objPara.Add(gPara基本(i).lngFrom)
                objPara.Add(gPara基本(i).lngTo)
            End If
        Next

        If gPara取得(1).blnGetFlag Then
            ' coalesce makes an empty match return 0 instead of null.
            strSQL = "select coalesce(sum(siire + henpin + tax - harai), 0) as TOT1_KURI from t_kaikake where " & strWhere
        Else
            strSQL = "select tenpo as GTENPO, sdate as GDATE, denp as GDENP, seq as GSEQ, kubn as GKUBN, gyo as GGYO," &
                     " siire_cd as K_MEISAI_SIIRECD, siire as K_MEISAI_SIIRE, henpin as K_MEISAI_HENPIN, tax as K_MEISAI_TAX," &
                     " sonota as K_MEISAI_SONOTA, harai as K_MEISAI_HARAI from t_kaikake where " & strWhere &
                     " order by tenpo, sdate, denp, seq, gyo"
        End If
        pgb進捗.Value = 1
        ' Each query parameter binds to the @pN with the same position.
        Return cls共通.mCls共通.fncSQL(gcnnMate, strSQL, objPara.ToArray)

    End Function

End Class
