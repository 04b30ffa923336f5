'-------------------------------------------------------------------------------
'　機能：MT0891 共通変数
'-------------------------------------------------------------------------------
Public Module mdlMT0891

#Region " 構造体定義 "

    ''' <summary>
    ''' One entry of gudt項目Data, which holds sixteen of them (indices 0 to 15).
    ''' </summary>
    Public Structure 項目Data
        Dim mstrName As String
        Dim mintFlag As Integer
        Dim mintKey As Integer
        Dim mintPosX As Integer
        Dim mintPosY As Integer
        Dim mintIndex As Integer
        Dim mintTabStop As Integer
        Dim mintHome As Integer
        Dim mintOrder As Integer
        Dim mintNoteFlag As Integer
        Dim mstrNoteContents As String
        Dim mintToTxtFlag As Integer
        Dim mlngInitFrom As Long
        Dim mlngInitTo As Long
        Dim mintNnsMaxByte As Integer
        Dim mintCopyFlag As Integer
        Dim mstrMemo1 As String
        Dim mstrMemo2 As String
    End Structure

    ''' <summary>
    ''' Holds one group box with up to six numbered entries, each with a flag, X and Y position,
    ''' text and a separate check state. The same layout serves both the check box array and the
    ''' radio array.
    ''' </summary>
    Public Structure ボックス項目Data
        Dim mintFlag As Integer
        Dim mstrGbxNm As String
        Dim mintLocationX As Integer
        Dim mintLocationY As Integer
        Dim mintSizeWidth As Integer
        Dim mintSizeHeight As Integer
        Dim mblnchkNm1Flag As Boolean
        Dim mintchkNm1_X As Integer
        Dim mintchkNm1_Y As Integer
        Dim mstrchkNm1 As String
        Dim mblnchkNm2Flag As Boolean
        Dim mintchkNm2_X As Integer
        Dim mintchkNm2_Y As Integer
        Dim mstrchkNm2 As String
        Dim mblnchkNm3Flag As Boolean
        Dim mintchkNm3_X As Integer
        Dim mintchkNm3_Y As Integer
        Dim mstrchkNm3 As String
        Dim mblnchkNm4Flag As Boolean
        Dim mintchkNm4_X As Integer
        Dim mintchkNm4_Y As Integer
        Dim mstrchkNm4 As String
        Dim mblnchkNm5Flag As Boolean
        Dim mintchkNm5_X As Integer
        Dim mintchkNm5_Y As Integer
        Dim mstrchkNm5 As String
        Dim mblnchkNm6Flag As Boolean
        Dim mintchkNm6_X As Integer
        Dim mintchkNm6_Y As Integer
        Dim mstrchkNm6 As String
        Dim mblnchkNm1_Chk As Boolean
        Dim mblnchkNm2_Chk As Boolean
        Dim mblnchkNm3_Chk As Boolean
        Dim mblnchkNm4_Chk As Boolean
        Dim mblnchkNm5_Chk As Boolean
        Dim mblnchkNm6_Chk As Boolean
    End Structure

    ''' <summary>
    ''' Thirty header name slots per entry; gudt帳票ヘッダー項目Data holds five entries.
    ''' </summary>
    Public Structure 帳票ヘッダー項目Data
        Dim mstrHeaderNm1 As String
        Dim mstrHeaderNm2 As String
        Dim mstrHeaderNm3 As String
        Dim mstrHeaderNm4 As String
        Dim mstrHeaderNm5 As String
        Dim mstrHeaderNm6 As String
        Dim mstrHeaderNm7 As String
        Dim mstrHeaderNm8 As String
        Dim mstrHeaderNm9 As String
        Dim mstrHeaderNm10 As String
        Dim mstrHeaderNm11 As String
        Dim mstrHeaderNm12 As String
        Dim mstrHeaderNm13 As String
        Dim mstrHeaderNm14 As String
        Dim mstrHeaderNm15 As String
        Dim mstrHeaderNm16 As String
        Dim mstrHeaderNm17 As String
        Dim mstrHeaderNm18 As String
        Dim mstrHeaderNm19 As String
        Dim mstrHeaderNm20 As String
        Dim mstrHeaderNm21 As String
        Dim mstrHeaderNm22 As String
        Dim mstrHeaderNm23 As String
        Dim mstrHeaderNm24 As String
        Dim mstrHeaderNm25 As String
        Dim mstrHeaderNm26 As String
        Dim mstrHeaderNm27 As String
        Dim mstrHeaderNm28 As String
        Dim mstrHeaderNm29 As String
        Dim mstrHeaderNm30 As String
    End Structure

    ''' <summary>
    ''' One string per entry; gudtCommandData holds six entries.
    ''' </summary>
    Public Structure CommandData
        Dim mstrConnand As String
    End Structure

    ''' <summary>
    ''' Amounts are Decimal and the key fields are Integer. The amounts follow the siire, henpin,
    ''' tax, sonota and harai columns that mFrmDENP_DISP reads from t_kaikake.
    ''' </summary>
    Public Structure ItemData
        Dim intDate As Integer
        Dim intTenpo As Integer
        Dim intSEQ As Integer
        Dim intDENP As Integer
        Dim intKubn As Integer
        Dim intLine As Integer
        Dim decSIIRE As Decimal
        Dim decHenpin As Decimal
        Dim decTax As Decimal
        Dim decSonota As Decimal
        Dim decHarai As Decimal
        Dim intSiireCD As Integer
        Dim decZan_E As Decimal
    End Structure

#End Region

#Region " 初期設定 "

    Public gintIni会社 As Integer
    Public gintIni店舗 As Integer
    Public gstrIni名称 As String
    Public gintIni端末 As Integer
    Public gstrIni端末名称 As String
    ''' <summary>
    ''' The only setting held as Long; the rest of the numeric settings in this region are Integer.
    ''' </summary>
    Public glngIni担当者 As Long
    Public gintInt複数起動 As Integer
    Public gstrIniオラクル As String
    Public gstrIniCSV_READ_PATH As String
    Public gstrIniCSV_READ_PATHLast As String
    Public gintIniCSV_READ_Last As Integer
    Public gstrIniCSV_WRITE_PATH As String
    Public gstrIniCSV_WRITE_PATHLast As String
    Public gintIniCSV_WRITE_Last As Integer
    Public gstrIniEXCEL_PATH As String
    Public gstrIniPDF_PATH As String
    Public gstrIniLOG_PATH As String
    Public gstrIniLOG As String
    Public gintIni端末Level As Integer
    Public gintIni担当Level As Integer
    Public gintIniメンテMode As Integer
    Public gblnIni実行chk As Boolean
    Public gintIniSuperPassWord As Integer
    Public gintIniPrintNo As Integer
    Public gintIni検索 As Integer
    Public gintIni処理店舗 As Integer
    Public gstrIniプリンター As String
    Public gintIni週開始曜日 As Integer

#End Region

#Region " 共通変数 "

    Public gstrVER As String
    Public gstrAPL_PATH As String
    ''' <summary>
    ''' Also used as the print job's document name in mFrmRptPrint.
    ''' </summary>
    Public gstrPGMID As String = "MT0891"
    Public gHeaderTitle As String
    Public gintSTART_Date As Integer
    Public gintSTART_Time As Integer
    Public gint期首 As Integer
    Public gint締日 As Integer
    '1:表示 2:即印字 3:ＰＤＦ
    Public gintPrintType As Integer
    ''' <summary>
    ''' An empty value means the default printer, because sub印刷 only assigns a name when this is not
    ''' empty. The settings test expects "PDF" here after OK and an empty value after Cancel.
    ''' </summary>
    Public gstrPrinterNm As String = ""
    Public gdtmS_Date As Date
    Public gdtmE_Date As Date

    'ファンクションキーの色
    Public gcolB表示 As Color = Color.LightSkyBlue
    ''' <summary>
    ''' Colors come in pairs, B for the key's back color and F for its text color, one pair per
    ''' output kind.
    ''' </summary>
    Public gcolF表示 As Color = Color.Black
    Public gcolB即印字 As Color = Color.LightGreen
    Public gcolF即印字 As Color = Color.Black
    Public gcolBＰＤＦ As Color = Color.Khaki
    Public gcolFＰＤＦ As Color = Color.Black
    Public gcolBＣＳＶ As Color = Color.Plum
    Public gcolFＣＳＶ As Color = Color.Black

    ''' <summary>
    ''' The inquiry tests read the SDATE, ZAN, KUBNNM, MEISAI, TENPO and SIIRENM columns from this
    ''' table.
    ''' </summary>
    Public gdtbMain As New DataTable
    ''' <summary>
    ''' A single connection for the program. mFrmDENP_DISP has its own public field of the same name
    ''' that the caller must fill, because the form's field hides this one.
    ''' </summary>
    Public mcnnMate As New NpgsqlConnection

    ''' <summary>
    ''' A VB array bound is the last index, so (15) gives 16 elements and (2) gives 3.
    ''' </summary>
    Public gudt項目Data(15) As 項目Data
    Public gudtチェックボックス項目Data(2) As ボックス項目Data
    Public gudtラジオボックス項目Data(3) As ボックス項目Data
    Public gudt帳票ヘッダー項目Data(4) As 帳票ヘッダー項目Data
    Public gudtCommandData(5) As CommandData
    Public gItemData As ItemData

#End Region

#Region " 共通オブジェクト "

    ''' <summary>
    ''' These objects and forms are created once when the module is first used and are shared by
    ''' every caller. Control values on gFrmプリント範囲 and Frm問合せ therefore carry over between uses, as
    ''' the tests rely on. mFrmRptPrint reaches gobjCommDB here, while mFrmDENP_DISP uses its own
    ''' field.
    ''' </summary>
    Public gobjCommDB As New cls共通.mCls共通
    Public gobjTenpo As New cls共通.mCls店舗
    Public gobjBumon As New cls共通.mCls部門
    Public gobjSiire As New cls共通.mCls仕入先
    Public gobjSyohn As New cls共通.mCls商品
    Public gobjSname As New cls共通.mCls名称
    Public gobjSystm As New cls共通.mClsシステム
    Public gobj日付管理 As New cls共通.mCls日付管理
    Public gFrmMs_Get As New cls共通.mClsMs_Get
    Public gFrm買掛売掛明細 As New Frm買掛売掛明細
    Public gFrmプリント範囲 As New Frmプリント範囲
    Public Frm問合せ As New FrmMT0891_問合せ

#End Region

End Module
