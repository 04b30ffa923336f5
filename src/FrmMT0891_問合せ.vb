'-------------------------------------------------------------------------------
'　機能：問合せ画面
'　引数：なし
'  備考：
'-------------------------------------------------------------------------------
Option Strict Off
Option Explicit On
Public Class FrmMT0891_問合せ

    ''' <summary>
    ''' Caption text for this screen, copied into the header control's first name slot when the form
    ''' is shown.
    ''' </summary>
    Public gstrTitleName As String
    Public gintIni週開始曜日 As Integer
    Public mint期首 As Integer
    Public mint締日 As Integer
    Public mintPType As Integer

    ''' <summary>
    ''' Raised with the function key number (5, 6 or 7) when F5, F6 or F7 is pressed, so the handler
    ''' can tell which output the user asked for.
    ''' </summary>
    Public Event Frmプリント範囲_Out(ByVal e As Integer)
    'Fキー対応　2009/10/23
    Dim Fkey(24) As Boolean
    '日付関連
    Private mobj共通日付 As New cls共通.mCls日付管理
    Dim mobj4OUT5IN As New cls共通.mcls4Out5in
    Dim mdtmS_Date As Date
    Dim mdtmE_Date As Date
    Dim mintS_E_DateSa As Integer
    Dim mint開始場所 As Integer
    Dim mint終了場所 As Integer

    ''' <summary>
    ''' Each function key constant equals its F-key number and indexes the function key control's
    ''' arrays, because KeyDown turns F1 into 1, F2 into 2 and so on.
    ''' </summary>
    Const C_F終了 As Integer = 1
    Const C_F中止 As Integer = 3
    Const C_F印刷 As Integer = 5
    Const C_F即印刷 As Integer = 6
    Const C_FＰＤＦ As Integer = 7

    Const C_F実行 As Integer = 12

    Const C_P部門売上 As Integer = 1
    Const C_P商品売上 As Integer = 1
    Const C_Pメーカー売上 As Integer = 1

    '******************************************************************************
    '   機能：フォームクローズ
    '   引数：なし
    '   備考：
    '******************************************************************************
    Private Sub FrmMT0891_問合せ_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    '******************************************************************************
    '   機能：フォームshow
    '   引数：なし
    '   備考：
    '******************************************************************************
    Private Sub FrmMT0891_問合せ_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        '***** HED CNTL の初期化 as cntHP *****
        CntHP.mcntHP_Init()
        '---------------------------------------
        '***** FKEY CNTL の初期化 as cntFP *****
        CntFP.mcntFP_Init()
        '---------------------------------------

        '***** HED CNTL の初期化 as cntHP *****
        'VERSION
        CntHP.mcntHP_NAME(0) = gstrTitleName
        'ＨＰコントロール初期化----------------
        CntHP.mcntHP_Disp()
        '=======================================

        '***** FKEY CNTL の初期化 as cntFP *****
        CntFP.mcntFPintF_FUNC(0) = True
        ' Slot 0 and slot 1 are both switched on; slot 1 is the F1 back key.
        CntFP.mcntFPintF_FUNC(C_F終了) = True

        CntFP.mcntFPstrL_NAME(C_F終了) = "F1"
        CntFP.mcntFPstrB_NAME(C_F終了) = "戻る"
        CntFP.mcntFPcolBColor(C_F終了) = Color.LightCoral
        CntFP.mcntFPcolFColor(C_F終了) = Color.Black

        CntFP.mcntFPintF_FUNC(C_F印刷) = True
        CntFP.mcntFPstrL_NAME(C_F印刷) = "F5"
        CntFP.mcntFPstrB_NAME(C_F印刷) = "表示"
        CntFP.mcntFPcolBColor(C_F印刷) = gcolB表示
        CntFP.mcntFPcolFColor(C_F印刷) = gcolF表示
        '～2009/08/20　追加

        CntFP.mcntFPintF_FUNC(C_F即印刷) = True
        CntFP.mcntFPstrL_NAME(C_F即印刷) = "F6"
        CntFP.mcntFPstrB_NAME(C_F即印刷) = "即印字"
        CntFP.mcntFPcolBColor(C_F即印刷) = gcolB即印字
        CntFP.mcntFPcolFColor(C_F即印刷) = gcolF即印字
        '～2009/08/20　追加

        CntFP.mcntFPintF_FUNC(C_FＰＤＦ) = True
        CntFP.mcntFPstrL_NAME(C_FＰＤＦ) = "F7"
        CntFP.mcntFPstrB_NAME(C_FＰＤＦ) = "ＰＤＦ"
        CntFP.mcntFPcolBColor(C_FＰＤＦ) = gcolBＰＤＦ
        CntFP.mcntFPcolFColor(C_FＰＤＦ) = gcolFＰＤＦ

        '画面出力
        '---------------------------------------
        'Fキー情報
        For ii = 1 To 24
            ' Copies the enabled flag of keys 1 to 24 into Fkey once the setup above is done, so
            ' keys set after this loop would not be copied.
            Fkey(ii) = CntFP.mcntFPintF_FUNC(ii)
        Next
        '画面表示
        CntFP.cntsubFP_Disp(1)
        '＊＊＊＊＊処理開始＊＊＊＊＊
        sub処理開始()
        ' Focusing the grid sends Enter to the grid's KeyDown handler, which opens the detail
        ' view.
        dgvMT0891.Focus()

    End Sub

    'Fキー対応　2009/10/23
    '******************************************************************************
    '   機能：フォームキーダウン
    '   引数：なし
    '   備考：
    '******************************************************************************
    Private Sub FrmMT0891_問合せ_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode >= System.Windows.Forms.Keys.F1 And e.KeyCode <= System.Windows.Forms.Keys.F12 Then

            ' F1 to F12 become 1 to 12, for example F5 gives 5, which the function key control
            ' then passes back through its cntFkey_Down event.
            CntFP.cntFkey_Down_Chk(e.KeyCode - System.Windows.Forms.Keys.F1 + 1)
        End If
    End Sub

    '******************************************************************************
    '   機能：Ｆキー処理
    '   引数：なし
    '   備考：
    '******************************************************************************
    Private Sub CntFP_cntFkey_Down(ByVal e As Integer) Handles CntFP.cntFkey_Down

        ' Any other key number does nothing here.
        Select Case e
            Case C_F終了
                Me.Close()

            Case C_F即印刷

                RaiseEvent Frmプリント範囲_Out(C_F即印刷)

            Case C_F印刷
                RaiseEvent Frmプリント範囲_Out(C_F印刷)

            Case C_FＰＤＦ
                RaiseEvent Frmプリント範囲_Out(C_FＰＤＦ)

        End Select


        e = Nothing
    End Sub

    '*************************************************************
    '機能：処理開始
    '
    '引数：無し
    '
    '備考：
    '*************************************************************
    Private Sub sub処理開始()
    End Sub

    ''' <summary>
    ''' Enter, a double-click and a click in the 詳細 column are three ways to open the same detail
    ''' view.
    ''' </summary>
    Private Sub dgvMT0891_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvMT0891.KeyDown

        If e.KeyCode = System.Windows.Forms.Keys.Enter Then

            Call sub詳細表示処理()

        End If

    End Sub

    Private Sub dgvMT0891_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvMT0891.DoubleClick

        Call sub詳細表示処理()

    End Sub

    Private Sub dgvMT0891_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvMT0891.CellContentClick

        ' Clicks in any other column are ignored.
        If e.ColumnIndex = 詳細.Index Then

            Call sub詳細表示処理()

        End If

    End Sub

    ''' <summary>
    ''' Opens the voucher detail for the grid's current row and waits until it closes. With no
    ''' current row (an empty grid) nothing opens.
    ''' </summary>
    Private Sub sub詳細表示処理()

        Dim int区分 As Integer

        ' With no current row, such as an empty grid, nothing opens and no cell is read.
        If dgvMT0891.CurrentRow Is Nothing Then Exit Sub

        ' Read first because it decides the voucher number set below and is also passed on as the
        ' type.
        int区分 = dgvMT0891.CurrentRow.Cells("KUBN").Value

        With New frmDENP_DISP.mFrmDENP_DISP

            .mcnnMate = gobjCommDB.mcnnMate
            .gobjCommDB = gobjCommDB

            Dim oDv As System.Data.DataView

            Dim ODR As System.Data.DataRowView

            ' Clone copies only the table's columns, and the loop then imports just the rows
            ' visible through DefaultView, so the detail form gets its own copy of the rows the
            ' current filter lets through. The same steps repeat for the supplier, staff and
            ' department tables.
            .gdtbTENPO = gFrmプリント範囲.gdtbTenpo.Clone
            oDv = gFrmプリント範囲.gdtbTenpo.DefaultView
            For Each ODR In oDv
                .gdtbTENPO.ImportRow(ODR.Row)
            Next

            .gdtbSIIRE = gFrmプリント範囲.gdtbSiire.Clone
            oDv = gFrmプリント範囲.gdtbSiire.DefaultView
            For Each ODR In oDv
                .gdtbSIIRE.ImportRow(ODR.Row)
            Next

            .gdtbTANTO = gFrmプリント範囲.gdtbTanto.Clone
            oDv = gFrmプリント範囲.gdtbTanto.DefaultView
            For Each ODR In oDv
                .gdtbTANTO.ImportRow(ODR.Row)
            Next

            .gdtbBUMON = gFrmプリント範囲.gdtbBumon.Clone
            oDv = gFrmプリント範囲.gdtbBumon.DefaultView
            For Each ODR In oDv
                .gdtbBUMON.ImportRow(ODR.Row)
            Next

            ' Type values below 4 choose 36 and values of 4 or more choose 41, so 3 gives 36 and 4
            ' gives 41.
            If int区分 < 4 Then
                .gintInDenpNo = 36
            Else
                .gintInDenpNo = 41
            End If
            .gintInKaisya = gintIni会社
            ' The start date is passed as 0, while store, supplier and sequence come from the
            ' current row's cells.
            .gintInSdate = 0
            .gintInTenpo = dgvMT0891.CurrentRow.Cells("TENPO").Value
            .gintInKubn = int区分
            .gintInSiire = dgvMT0891.CurrentRow.Cells("SIIRECD").Value
            .gintInSEQ = dgvMT0891.CurrentRow.Cells("SEQ").Value

            ' ShowDialog waits until the detail form closes. A form shown this way is not disposed
            ' when it closes, so Dispose is called afterwards.
            .ShowDialog()
            .Dispose()

        End With

    End Sub

End Class
