' Drives a payables-by-supplier inquiry. The startup form sets up a shared range-entry form
' (gFrmプリント範囲), shows it modally, and handles the function-key and field-exit events that form
' raises. Load gives one database connection and gobjCommDB to the helper objects and copies the
' XML init settings into globals. It then captures the command line and loads the
' screen-definition XML, creating a default file if none exists, and splits its comma lines into
' the global item, checkbox, radio and header arrays. On F12, two extractions run through
' gFrm買掛売掛明細: the opening balance first, which seeds the running balance in gItemData.decZan_E,
' then the detail rows, which are folded into gdtbMain, sorted and shown with totals on Frm問合せ.
Imports System.Xml.Serialization

Public Class mFrmMT0891

#Region " XMLデータ・クラス定義 "

    ''' <summary>
    ''' Each string field holds one comma-separated line of the screen definition. subXml_to_項目Data
    ''' splits each line on commas; field 0 of every line is a label that no converter reads, so the
    ''' data starts at index 1.
    ''' </summary>
    Public Structure XmlData

        ''' <summary>
        ''' Column legend for the item lines. It is written to the default file but never converted
        ''' into gudt項目Data.
        ''' </summary>
        Dim Xml名称 As String
        ''' <summary>
        ''' Converted into gudt項目Data(0). Its field 17 (Memo1) becomes gHeaderTitle, the title used
        ''' for the window caption, the header panel, the operation log and the export file names.
        ''' </summary>
        Dim Xmlタイトル As String
        Dim Xml店舗 As String
        Dim Xml年月 As String
        Dim Xml日付 As String
        Dim Xml大分類 As String
        Dim Xml分類 As String
        Dim Xml部門 As String
        Dim Xml仕入先 As String
        Dim Xmlメーカー As String
        Dim Xml商品 As String
        Dim Xml得意先 As String
        Dim Xml担当者 As String
        Dim Xmlクラス As String
        Dim Xml委託 As String
        Dim Xmlレポート As String
        Dim Xmlレジ As String
        ''' <summary>
        ''' Checkbox and radio lines share one layout: flag, group name, X, Y, width and height in
        ''' fields 1 to 6, then six groups of option flag, X, Y and caption in fields 7 to 30.
        ''' </summary>
        Dim Xmlチェック1 As String
        Dim Xmlチェック2 As String
        Dim Xmlラジオ1 As String
        Dim Xmlラジオ2 As String
        Dim Xmlラジオ3 As String
        ''' <summary>
        ''' Header lines A to D are converted into gudt帳票ヘッダー項目Data(1) to (4), fields 1 to 30 each.
        ''' </summary>
        Dim Xml帳票ヘッダーA As String
        Dim Xml帳票ヘッダーB As String
        Dim Xml帳票ヘッダーC As String
        Dim Xml帳票ヘッダーD As String
        ''' <summary>
        ''' When it is non-blank after trimming, it is shown in header slot 11 by Shown; it is also
        ''' copied unchanged to gstrPrinterNm.
        ''' </summary>
        Dim Xmlプリンター As String

    End Structure

#End Region

#Region " 帳票上ヘッダー定義 "

    '項目位置情報
    Private mstr画面定義_File As String = "\INI\MT0891_買掛問合せ表.xml"
    ''' <summary>
    ''' Used for both reading and writing the definition file, so a file written by subXML_NoFile is
    ''' read back with the same encoding.
    ''' </summary>
    Private Shift_JIS As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")
    ''' <summary>
    ''' Holds the definition in use. Deserialization replaces it as a whole, or subXML_NoFile fills
    ''' it with defaults.
    ''' </summary>
    Public mXml画面定義 As New XmlData


#End Region

#Region " Xml吐き出し用変数 "

    '画面定義XML作成に必要なシリアライザを作成
    Private serializer As New XmlSerializer(GetType(XmlData))
    ''' <summary>
    ''' Built by subXml_画面定義_Read as the application folder plus mstr画面定義_File. subXML_NoFile writes
    ''' to this path, so the read routine must set it first.
    ''' </summary>
    Private mstrXml画面定義_File As String

#End Region

#Region " 共通変数 "

    ''' <summary>
    ''' Serves as a success flag for an inquiry run rather than a row count: it is set to 1 before
    ''' and after each successful extraction and to 0 only by subErr_Syori.
    ''' </summary>
    Private mdecRec_Cnt As Decimal = 0D
    Private mdecRec_Cnt_M As Decimal = 0D
    Private mdecRec_Cnt_T As Decimal = 0D

    Private mTxtBox As NnsTextBox.NnsTextBox
    Private mintTag As Integer

    ''' <summary>
    ''' True only when Load opened the connection itself, so FormClosed closes only a connection
    ''' this form owns.
    ''' </summary>
    Private mblnDBOpen As Boolean
    ''' <summary>
    ''' Raw command line. Load captures it before the definition read because subXml_to_項目Data
    ''' parses it into gudtCommandData.
    ''' </summary>
    Private mstrCommand As String

    ''' <summary>
    ''' Written into progress-bar slot 1 at the start of sub問合せ実行処理, against a maximum of 3 in slot
    ''' 0.
    ''' </summary>
    Private mintStepCo As Integer '作業中のステップ番号

    ''' <summary>
    ''' Display totals for the inquiry screen. mintZan_S is the opening balance from sub前残取得処理_1,
    ''' the next five are sums over gdtbMain, and mintZan_E ends as the ZAN of the last row.
    ''' </summary>
    Private mintZan_S As Integer
    Private mintSiire As Integer
    Private mintHenpin As Integer
    Private mintTax As Integer
    Private mintSonota As Integer
    Private mintHarai As Integer
    Private mintZan_E As Integer

#End Region

#Region " 定数定義 "

    ''' <summary>
    ''' Function key numbers. They index the CntFP arrays and Fkey and are the value that
    ''' gFrmプリント範囲_Out receives. C_F担当 (13) and C_F設定 (17) carry the labels "F1 " and "F5 " in
    ''' Shown.
    ''' </summary>
    Private Const C_F終了 As Integer = 1
    Private Const C_F中止 As Integer = 3
    Private Const C_F印刷 As Integer = 5
    Private Const C_F即印刷 As Integer = 6
    Private Const C_FＰＤＦ As Integer = 7
    Private Const C_FＣＳＶ As Integer = 8
    Private Const C_F実行 As Integer = 12
    Private Const C_F担当 As Integer = 13
    Private Const C_F設定 As Integer = 17

    Private Const C_RBN1_1 As Integer = 31
    Private Const C_RBN1_2 As Integer = 32
    Private Const C_RBN1_3 As Integer = 33
    Private Const C_RBN1_4 As Integer = 34
    Private Const C_RBN1_5 As Integer = 35
    Private Const C_RBN1_6 As Integer = 36

    Private Const C_RBN2_1 As Integer = 41
    Private Const C_RBN2_2 As Integer = 42
    Private Const C_RBN2_3 As Integer = 43
    Private Const C_RBN2_4 As Integer = 44
    Private Const C_RBN2_5 As Integer = 45
    Private Const C_RBN2_6 As Integer = 46

    Private Const C_RBN3_1 As Integer = 51
    Private Const C_RBN3_2 As Integer = 52
    Private Const C_RBN3_3 As Integer = 53
    Private Const C_RBN3_4 As Integer = 54
    Private Const C_RBN3_5 As Integer = 55
    Private Const C_RBN3_6 As Integer = 56


    '   *** 項目NO All ***************************
    Private Const C_店舗 As Integer = 1
    ''' <summary>
    ''' Item numbers index gudt項目Data in the order subXml_to_項目Data converts the lines; index 0 is
    ''' the title line.
    ''' </summary>
    Private Const C_年月 As Integer = 2
    Private Const C_日付 As Integer = 3
    Private Const C_大分 As Integer = 4
    Private Const C_分類 As Integer = 5
    Private Const C_部門 As Integer = 6
    Private Const C_仕入先 As Integer = 7
    Private Const C_メーカー As Integer = 8
    Private Const C_商品 As Integer = 9
    Private Const C_得意先 As Integer = 10
    Private Const C_担当者 As Integer = 11
    Private Const C_担当者変更 As Integer = 91
    Private Const C_クラス As Integer = 12
    Private Const C_委託 As Integer = 13
    Private Const C_レポート As Integer = 14
    Private Const C_レジ As Integer = 15
    Private Const C_締日 As Integer = 16

    '   *** From="0" Toが="1" ********************
    Private Const C_店舗F As Integer = 1
    ''' <summary>
    ''' Field tags follow a pattern: item n has From tag 2n-1 and To tag 2n. For example, 仕入先 is
    ''' item 7, so its From box is tag 13 and its To box is tag 14. gFrmプリント範囲_TxtIn acts only on
    ''' tag 13.
    ''' </summary>
    Private Const C_年月F As Integer = 3
    Private Const C_日付F As Integer = 5
    Private Const C_大分F As Integer = 7
    Private Const C_分類F As Integer = 9
    Private Const C_部門F As Integer = 11

    Private Const C_仕入先F As Integer = 13
    Private Const C_メーカーF As Integer = 15
    Private Const C_商品F As Integer = 17
    Private Const C_得意先F As Integer = 19
    Private Const C_担当者F As Integer = 21

    Private Const C_クラスF As Integer = 23
    Private Const C_委託F As Integer = 25
    Private Const C_レポートF As Integer = 27
    Private Const C_レジF As Integer = 29

    '   *** Fromが="0" Toが="1" ******************
    Private Const C_店舗T As Integer = 2
    Private Const C_年月T As Integer = 4
    Private Const C_日付T As Integer = 6
    Private Const C_大分T As Integer = 8
    Private Const C_分類T As Integer = 10
    Private Const C_部門T As Integer = 12

    Private Const C_仕入先T As Integer = 14
    Private Const C_メーカーT As Integer = 16
    Private Const C_商品T As Integer = 18
    Private Const C_得意先T As Integer = 20
    Private Const C_担当者T As Integer = 22

    Private Const C_クラスT As Integer = 24
    Private Const C_委託T As Integer = 26
    Private Const C_レポートT As Integer = 28
    Private Const C_レジT As Integer = 30

    '***CheckBox関連****
    Private Const C_チェック1 As Integer = 1
    Private Const C_チェック2 As Integer = 2

    '***RadioBox関連****
    Private Const C_ラジオ1 As Integer = 1
    ''' <summary>
    ''' Index 2 is radio group 2, the group that subCommand_処理 sets from the first command-line
    ''' value.
    ''' </summary>
    Private Const C_ラジオ2 As Integer = 2
    Private Const C_ラジオ3 As Integer = 3

    '***帳票ヘッダー定義****
    Private Const C_ヘッダー1 As Integer = 1
    Private Const C_ヘッダー2 As Integer = 2
    Private Const C_ヘッダー3 As Integer = 3
    Private Const C_ヘッダー4 As Integer = 4

    ''' <summary>
    ''' Grouping values for gPara基本(...).intGroup. sub伝票明細取得 groups the store with C_基本 and the date
    ''' with C_バラ, and uses 2 to 5 for further parameters.
    ''' </summary>
    Private Const C_基本 As Integer = 0
    Private Const C_バラ As Integer = 1

    '***枚数****
    Private Const C_P部門売上 As Integer = 1
    Private Const C_P商品売上 As Integer = 1
    Private Const C_Pメーカー売上 As Integer = 1

#End Region

#Region " 自動生成処理 "

    ''' <summary>
    ''' メインエントリーポイント
    ''' </summary>
    ''' <remarks></remarks>
    <System.STAThread()>
    Public Shared Sub Main()

        ' Runs this form as the application's main form, so closing it after the range form
        ' returns ends the message loop.
        Application.Run(New mFrmMT0891())

    End Sub

    ''' <summary>
    ''' FormがClose時に発生するイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub mFrmMT0891_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        '初期設定の更新 等々

        gobjCommDB.Xml初期設定.Xml担当者 = Format(glngIni担当者, "00000")
        gobjCommDB.Xml初期設定.Xml担当Level = Format(gintIni担当Level, "0")
        gobjCommDB.Xml初期設定.XmlCSV_WRITE_PATHLast = gstrIniCSV_WRITE_PATHLast

        ' The three settings above are assigned before psb共通終了 so that call sees this session's
        ' values, including the staff number copied back on F1 and the last CSV folder. The staff
        ' number is stored as five digits, e.g. 12 as "00012".
        gobjCommDB.psb共通終了()

        '   DB切断
        If mblnDBOpen Then
            gobjCommDB.mcnnMate.Close()
        End If

        ' The globals are released only after the connection is closed, because the close goes
        ' through gobjCommDB.
        gobjCommDB = Nothing
        gobjTenpo = Nothing
        gobjBumon = Nothing
        gobjSiire = Nothing
        gobjSystm = Nothing
        gobjSname = Nothing
        gFrmMs_Get = Nothing
        gFrm買掛売掛明細 = Nothing
        gFrmプリント範囲 = Nothing

    End Sub

    ''' <summary>
    ''' Form_load時に発生するイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub mFrmMT0891_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '   初期処理
        gstrVER = "Ver " & Me.ProductVersion
        ' gstrAPL_PATH is also the base that subXml_画面定義_Read prepends to the definition file's
        ' relative path.
        gstrAPL_PATH = Application.StartupPath
        gobjCommDB.mstrPATH = gstrAPL_PATH
        '共通開始処理
        If gobjCommDB.pfc共通開始(Nothing) = False Then
            '開始できなかった時の処理
            MsgBox("プログラム開始できませんでした。強制終了いたします。")

            ' アプリケーションの終了
            End
        End If

        ''DBOpen処理========================================================================================================
        If mcnnMate.State = ConnectionState.Closed Then
            '   DBオープン
            If gobjCommDB.pfcDBOpen = False Then
                ' End stops the process at once, so none of the remaining Load steps run without a
                ' database.
                MsgBox("データベースに接続できませんでした。強制終了いたします。")

                ' アプリケーションの終了
                End
            End If
            ' When mcnnMate was closed, gobjCommDB opens a connection and mcnnMate adopts it.
            ' Otherwise the open mcnnMate is reused and mblnDBOpen stays False, so this form will
            ' not close it.
            mcnnMate = gobjCommDB.mcnnMate
            mblnDBOpen = True
        Else
            gobjCommDB.mcnnMate = mcnnMate
            mblnDBOpen = False
        End If

        ' Every helper object and dependent form receives the same connection, and the helpers
        ' also receive gobjCommDB. This must happen before any lookup runs, such as fncシステム_get
        ' below or the supplier checks later.
        gobjTenpo.mcnnMate = gobjCommDB.mcnnMate
        gobjBumon.mcnnMate = gobjCommDB.mcnnMate
        gobjSiire.mcnnMate = gobjCommDB.mcnnMate
        gobjSyohn.mcnnMate = gobjCommDB.mcnnMate
        gobjSname.mcnnMate = gobjCommDB.mcnnMate
        gobjSystm.mcnnMate = gobjCommDB.mcnnMate
        gFrmMs_Get.mcnnMate = gobjCommDB.mcnnMate
        gFrm買掛売掛明細.gcnnMate = gobjCommDB.mcnnMate
        gFrmプリント範囲.mcnnMate = gobjCommDB.mcnnMate

        gobjTenpo.mobjcommDB = gobjCommDB
        gobjBumon.mobjcommDB = gobjCommDB
        gobjSiire.mobjcommDB = gobjCommDB
        gobjSystm.mobjcommDB = gobjCommDB
        gobjSyohn.mobjcommDB = gobjCommDB
        gobjSname.mobjcommDB = gobjCommDB
        gFrmプリント範囲.gobjCommDB = gobjCommDB
        'PrintDate - プログラム日付取得保存処理
        gobjCommDB.pfcGetSysdate()
        '      To gintStart_Date
        gintSTART_Date = gobjCommDB.mintSYSDATE
        '      To gintStart_Time
        gintSTART_Time = gobjCommDB.mintSYSDATE_Time


        '初期設定
        gintIni会社 = gobjCommDB.Xml初期設定.Xml会社
        ' Settings are copied from the XML init record into globals once per start. FormClosed
        ' writes three of them back.
        gintIni店舗 = gobjCommDB.Xml初期設定.Xml店舗
        gstrIni名称 = gobjCommDB.Xml初期設定.Xml名称
        gintIni端末 = gobjCommDB.Xml初期設定.Xml端末
        gstrIni端末名称 = gobjCommDB.Xml初期設定.Xml端末名称
        glngIni担当者 = gobjCommDB.Xml初期設定.Xml担当者
        gintInt複数起動 = gobjCommDB.Xml初期設定.Xml複数起動
        gstrIniオラクル = gobjCommDB.Xml初期設定.Xmlオラクル
        gstrIniCSV_READ_PATH = gobjCommDB.Xml初期設定.XmlCSV_READ_PATH
        gstrIniCSV_READ_PATHLast = gobjCommDB.Xml初期設定.XmlCSV_READ_PATHLast
        gintIniCSV_READ_Last = gobjCommDB.Xml初期設定.XmlCSV_READ_Last
        gstrIniCSV_WRITE_PATH = gobjCommDB.Xml初期設定.XmlCSV_WRITE_PATH
        gstrIniCSV_WRITE_PATHLast = gobjCommDB.Xml初期設定.XmlCSV_WRITE_PATHLast
        gintIniCSV_WRITE_Last = gobjCommDB.Xml初期設定.XmlCSV_WRITE_Last
        gstrIniEXCEL_PATH = gobjCommDB.Xml初期設定.XmlEXCEL_PATH
        gstrIniPDF_PATH = gobjCommDB.Xml初期設定.XmlPDF_PATH

        gstrIniLOG_PATH = gobjCommDB.Xml初期設定.XmlLOG_PATH
        gstrIniLOG = gobjCommDB.Xml初期設定.XmlLOG
        gintIni端末Level = gobjCommDB.Xml初期設定.Xml端末Level
        gintIni担当Level = gobjCommDB.Xml初期設定.Xml担当Level
        gintIniメンテMode = gobjCommDB.Xml初期設定.XmlメンテMode
        gblnIni実行chk = gobjCommDB.Xml初期設定.Xml実行チェック
        gintIniSuperPassWord = gobjCommDB.Xml初期設定.XmlSuperPassWord
        gintIniPrintNo = gobjCommDB.Xml初期設定.XmlPrintNo
        gintIni検索 = gobjCommDB.Xml初期設定.Xml検索
        gintIni処理店舗 = gobjCommDB.Xml初期設定.Xml処理店舗
        gstrIniプリンター = gobjCommDB.Xml初期設定.Xmlプリンター
        gintIni週開始曜日 = gobjCommDB.Xml初期設定.Xml週開始曜日

        '実行
        mstrCommand = Command()

        'XML画面定義の読込
        Call subXml_画面定義_Read()

        'システム情報を取得する
        gobjSystm.subシステム_Clear_All()
        ' The system record is cleared and only the company number in slot 0 is set as the lookup
        ' key. fncシステム_get then fills 期首 and 締日, which sub問合せ実行 later passes to Frm問合せ.
        gobjSystm.mudtSYSTM(0).mintKAISYA = gintIni会社

        gobjSystm.fncシステム_get()
        gint期首 = gobjSystm.mudtSYSTM(0).mintHAJIME
        gint締日 = gobjSystm.mudtSYSTM(0).mintSIME

        '問合せＤａｔａＴａｂｌｅセット
        Call subMainDataTable_Set()

    End Sub
    ''' <summary>
    ''' FormのShown時に発生するイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub mFrmMT0891_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        Dim i As Integer

        ' Everything is configured on the range form before its modal ShowDialog. The handlers are
        ' attached first so that its Out and TxtIn events reach this form during that call.
        With gFrmプリント範囲
            'イベントの登録
            AddHandler .Frmプリント範囲_Out, AddressOf gFrmプリント範囲_Out
            AddHandler .Frmプリント範囲_TxtIn, AddressOf gFrmプリント範囲_TxtIn

            ' Frm問合せ raises the same Out event, so keys pressed on the inquiry screen are also
            ' dispatched to gFrmプリント範囲_Out.
            AddHandler Frm問合せ.Frmプリント範囲_Out, AddressOf gFrmプリント範囲_Out

            .mstr画面定義_File = mstr画面定義_File

            'Dimを１つよぶ
            ReDim .gudtCommandData(gudtCommandData.Length)
            'データをコピーする
            .gudtCommandData = gudtCommandData

            'Dimを１つよぶ
            ReDim .gudtチェックボックス項目Data(gudtチェックボックス項目Data.Length)
            'データをコピーする
            .gudtチェックボックス項目Data = gudtチェックボックス項目Data

            'Dimを１つよぶ
            ReDim .gudtラジオボックス項目Data(gudtラジオボックス項目Data.Length)
            'データをコピーする
            .gudtラジオボックス項目Data = gudtラジオボックス項目Data

            'Dimを１つよぶ
            ReDim .gudt項目Data(gudt項目Data.Length)
            'データをコピーする
            .gudt項目Data = gudt項目Data

            ' The title is field 17 of the title line. With the default file it is 買掛問合せ表示（帳合）
            ' followed by padding spaces, which TrimEnd removes.
            gHeaderTitle = gudt項目Data(0).mstrMemo1.TrimEnd

            ' The caption is gstrPGMID followed by the title with both full-width and half-width
            ' spaces removed.
            .Text = gstrPGMID & Replace(Replace(gHeaderTitle, "　", ""), " ", "")
            .CntHP.mcntHP_Init()
            .CntHP.mcntHP_NAME(0) = gHeaderTitle
            .CntHP.mcntHP_NAME(1) = gstrIni名称
            .CntHP.mcntHP_NAME(2) = gstrVER
            .CntHP.mcntHP_NAME(3) = "店舗番号:"
            .CntHP.mcntHP_NAME(4) = Format(gintIni店舗, "####0")
            .CntHP.mcntHP_NAME(5) = "端末番号:"
            .CntHP.mcntHP_NAME(6) = Format(gintIni端末, "####0")
            .CntHP.mcntHP_NAME(7) = "担当者:"
            .CntHP.mcntHP_NAME(8) = Format(glngIni担当者, "####0")

            ' Slot 11 is written only for a non-blank printer name; an empty setting leaves slot
            ' 11 as it was after mcntHP_Init.
            If Len(mXml画面定義.Xmlプリンター.Trim) > 0 Then
                .CntHP.mcntHP_NAME(11) = mXml画面定義.Xmlプリンター
            End If

            .CntHP.mcntHP_Disp()
            .CntFP.mcntFP_Init()

            ' Slot 0 is enabled alongside the individual keys. Each key below gets an enabled
            ' flag, a key label, a caption and colors at its C_F index.
            .CntFP.mcntFPintF_FUNC(0) = True

            .CntFP.mcntFPintF_FUNC(C_F終了) = True
            .CntFP.mcntFPstrL_NAME(C_F終了) = "F1"
            .CntFP.mcntFPstrB_NAME(C_F終了) = "終了"
            .CntFP.mcntFPcolBColor(C_F終了) = Color.LightCoral
            .CntFP.mcntFPcolFColor(C_F終了) = Color.Black

            ' These mcntFPintF_FUNC flags are copied into Fkey by the loop below, and the later
            ' Fkey assignments override some of them. For example, 中止 is False here but ends True.
            .CntFP.mcntFPintF_FUNC(C_F中止) = False
            .CntFP.mcntFPstrL_NAME(C_F中止) = "F3"
            .CntFP.mcntFPstrB_NAME(C_F中止) = "中止"
            .CntFP.mcntFPcolBColor(C_F中止) = Color.LightPink
            .CntFP.mcntFPcolFColor(C_F中止) = Color.Red

            .CntFP.mcntFPintF_FUNC(C_F印刷) = True
            .CntFP.mcntFPstrL_NAME(C_F印刷) = "F5"
            .CntFP.mcntFPstrB_NAME(C_F印刷) = "表示"
            .CntFP.mcntFPcolBColor(C_F印刷) = gcolB表示
            .CntFP.mcntFPcolFColor(C_F印刷) = gcolF表示

            .CntFP.mcntFPintF_FUNC(C_F即印刷) = True
            .CntFP.mcntFPstrL_NAME(C_F即印刷) = "F6"
            .CntFP.mcntFPstrB_NAME(C_F即印刷) = "即印字"
            .CntFP.mcntFPcolBColor(C_F即印刷) = gcolB即印字
            .CntFP.mcntFPcolFColor(C_F即印刷) = gcolF即印字

            .CntFP.mcntFPintF_FUNC(C_FＰＤＦ) = True
            .CntFP.mcntFPstrL_NAME(C_FＰＤＦ) = "F7"
            .CntFP.mcntFPstrB_NAME(C_FＰＤＦ) = "ＰＤＦ"
            .CntFP.mcntFPcolBColor(C_FＰＤＦ) = gcolBＰＤＦ
            .CntFP.mcntFPcolFColor(C_FＰＤＦ) = gcolFＰＤＦ

            .CntFP.mcntFPintF_FUNC(C_FＣＳＶ) = False
            .CntFP.mcntFPstrL_NAME(C_FＣＳＶ) = "F8"
            .CntFP.mcntFPstrB_NAME(C_FＣＳＶ) = "ＣＳＶ"
            .CntFP.mcntFPcolBColor(C_FＣＳＶ) = gcolBＣＳＶ
            .CntFP.mcntFPcolFColor(C_FＣＳＶ) = gcolFＣＳＶ

            .CntFP.mcntFPintF_FUNC(C_F実行) = True
            .CntFP.mcntFPstrL_NAME(C_F実行) = "F12"
            .CntFP.mcntFPstrB_NAME(C_F実行) = "実行"
            .CntFP.mcntFPcolBColor(C_F実行) = Color.White
            .CntFP.mcntFPcolFColor(C_F実行) = Color.Black

            ' Keys 13 and 17 reuse the captions F1 and F5 with a trailing space, so their label
            ' text alone does not tell them apart from 終了 and 表示.
            .CntFP.mcntFPintF_FUNC(C_F担当) = False
            .CntFP.mcntFPstrL_NAME(C_F担当) = "F1 "
            .CntFP.mcntFPstrB_NAME(C_F担当) = "担当者"
            .CntFP.mcntFPcolBColor(C_F担当) = Color.LightGray
            .CntFP.mcntFPcolFColor(C_F担当) = Color.Black

            .CntFP.mcntFPintF_FUNC(C_F設定) = False
            .CntFP.mcntFPstrL_NAME(C_F設定) = "F5 "
            .CntFP.mcntFPstrB_NAME(C_F設定) = "設定"
            .CntFP.mcntFPcolBColor(C_F設定) = Color.LightGray
            .CntFP.mcntFPcolFColor(C_F設定) = Color.Black

            ' Slots 1 to 24 are copied into Fkey.
            For i = 1 To 24
                .Fkey(i) = .CntFP.mcntFPintF_FUNC(i)
            Next
            ' Disp(1) is called after the key arrays change. Elsewhere, Disp(5) follows a message
            ' change and Disp(6) follows a progress-bar change.
            .CntFP.cntsubFP_Disp(1)

            'プロパティ初期設定
            .mblnChk_Cancel = False

            ' Overrides slot 8 with five zero-padded digits, so staff 12 shows as 00012 instead of
            ' the 12 written earlier.
            .CntHP.mcntHP_NAME(8) = Format(glngIni担当者, "00000")
            .CntHP.mcntHP_Disp()

            ' Final key state: exit, cancel, staff and settings are enabled; display, quick print,
            ' PDF and CSV are disabled. subFkey_Function then applies this state.
            .Fkey(C_F終了) = True
            .Fkey(C_F中止) = True
            .Fkey(C_F印刷) = False
            .Fkey(C_F即印刷) = False
            .Fkey(C_FＰＤＦ) = False
            .Fkey(C_FＣＳＶ) = False
            .Fkey(C_F担当) = True
            .Fkey(C_F設定) = True

            .subFkey_Function()

            ' Blocks until the range form closes. All inquiry work runs inside the event handlers
            ' during this call.
            .ShowDialog()

            ' Mono ignores Close on a disabled form.
            Me.Enabled = True
            ' Closing the main form ends Application.Run and raises FormClosed, which saves the
            ' settings.
            Me.Close()

        End With

    End Sub
    ''' <summary>
    ''' Commandを処理する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subCommand_処理()

        ' Chooses an option of radio group 2 from the first command-line value, but only when that
        ' group's flag is 1. Values 1 to 6 select the matching option; an empty, non-numeric, zero
        ' or any other value selects option 6. With the default definition the flag is 0, so
        ' nothing is set.
        With gFrmプリント範囲
            Dim intI As Integer

            intI = C_ラジオ2

            ' In VB, comparing a String with Nothing using = is also true for an empty string, so
            ' an absent argument takes the first branch.
            Select Case .gudtラジオボックス項目Data(intI).mintFlag
                Case 1
                    If gudtCommandData(1).mstrConnand = Nothing Then
                        .gudtラジオボックス項目Data(intI).mblnchkNm6_Chk = True
                    ElseIf Not IsNumeric(gudtCommandData(1).mstrConnand) Then
                        .gudtラジオボックス項目Data(intI).mblnchkNm6_Chk = True
                    ElseIf CInt(gudtCommandData(1).mstrConnand) = 0 Then
                        .gudtラジオボックス項目Data(intI).mblnchkNm6_Chk = True
                    Else
                        Select Case CInt(gudtCommandData(1).mstrConnand)
                            Case 1
                                .gudtラジオボックス項目Data(intI).mblnchkNm1_Chk = True
                            Case 2
                                .gudtラジオボックス項目Data(intI).mblnchkNm2_Chk = True
                            Case 3
                                .gudtラジオボックス項目Data(intI).mblnchkNm3_Chk = True
                            Case 4
                                .gudtラジオボックス項目Data(intI).mblnchkNm4_Chk = True
                            Case 5
                                .gudtラジオボックス項目Data(intI).mblnchkNm5_Chk = True
                            Case 6
                                .gudtラジオボックス項目Data(intI).mblnchkNm6_Chk = True
                            Case Else
                                .gudtラジオボックス項目Data(intI).mblnchkNm6_Chk = True
                        End Select
                    End If

            End Select
        End With

    End Sub
    ''' <summary>
    ''' FormのXML画面定義情報呼び出し
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Private Sub subXml_画面定義_Read()

        '読込先の指定
        mstrXml画面定義_File = gstrAPL_PATH & mstr画面定義_File

        'ファイルがあるかチェック
        If System.IO.File.Exists(mstrXml画面定義_File) Then
            ' The reader uses Shift_JIS to match the encoding subXML_NoFile writes with.
            Dim sr As New System.IO.StreamReader(mstrXml画面定義_File, Shift_JIS)
            ' Conversion runs inside this Try as well. A line with too few fields, or a
            ' non-numeric value in a numeric slot, throws here and is reported with message 90
            ' like a parse failure.
            Try

                'XMLファイルの読み込み
                mXml画面定義 = CType(serializer.Deserialize(sr), mFrmMT0891.XmlData)

                'クローズ
                sr.Close()

                'データを項目Dataへセットする
                subXml_to_項目Data()

            Catch ex As Exception

                ' Message 90 is shown only if FncGET_MSG finds it; the form is closed either way.
                With gobjCommDB
                    'XML定義ファイルの取得に失敗しました。
                    If .FncGET_MSG(90, 90) Then
                        MsgBox(.mstrMsg_1)
                    End If
                End With

                'フォームを閉じる
                sr.Close()
                Me.Close()

            End Try

        Else

            'Fileが存在しない場合.......................
            subXML_NoFile() 'ないときは作成する
            'データを項目Dataへセットする
            subXml_to_項目Data()

        End If


    End Sub
    ''' <summary>
    ''' XMLファイルが存在しない場合にファイルを作成する
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Private Sub subXML_NoFile()

        ' Each default item line follows this legend. Field 0 is a label; fields 1 to 18 are Name,
        ' Flag, Key, PosX, PosY, Index, TabStop, Home, Order, NoteFlag, NoteContents, ToTxtFlag,
        ' InitFrom, InitTo, NnsMaxByte, CopyFlag, Memo1 and Memo2, matching sub各項目定義変換処理.
        mXml画面定義.Xml名称 = "Dummy,Name              ,Flag,Key,PosX,PosY,Inde,Tabs,Home,Order,Note,NoteContents          ,ToTxtFlag,InitFrom,     InitTo       ,NnsMaxByte,CopyFlag,Memo1                                                      ,Meno2             ,"
        ' The title line's field 17 becomes the screen title; its trailing padding is trimmed in
        ' Shown.
        mXml画面定義.Xmlタイトル = "Use   ,             ,0001,000,0000,0000,0000,0000,0999,00000,0000,                      ,000000000,0000000000000,0000000000000,0000000000,00000000,買掛問合せ表示（帳合）                                     ,                  ,"
        ' Fields become numbers through implicit conversion. For example, "0001" becomes mintFlag
        ' 1 and "0000000099999" becomes mlngInitTo 99999. The store flag of 1 is what
        ' sub買掛売掛明細_共通項目作成 tests before adding a store condition.
        mXml画面定義.Xml店舗 = "Use   　　,店舗コード*: ,0001,001,0220,0124,0001,0001,0003,00001,0000,店舗                  ,000000001,0000000000000,0000000099999,0000000005,00000001,店舗を設定してください。　０－９９９９９                   ,                  ,"
        mXml画面定義.Xml年月 = "Use       ,基準年月*:   ,0001,002,0220,0176,0002,0001,0900,00000,0002,年月                  ,000000000,0000000000000,0000000999999,0000000007,00000000,年月を設定してください。                                   ,                  ,"
        mXml画面定義.Xml日付 = "Use       ,範囲日付*:   ,0001,003,0220,0205,0003,0001,0900,00000,0002,日付                  ,000000001,0000000000000,0000099999999,0000000010,00000000,日付を設定してください。                                   ,                  ,"
        mXml画面定義.Xml大分類 = "Notuse  ,大分類*:     ,0000,004,0220,0232,0000,0001,0007,00000,0000,大分類                ,000000001,0000000000000,0000000009999,0000000004,00000001,大分類を設定してください。　０－９９９９                   ,                  ,"
        mXml画面定義.Xml分類 = "Notuse    ,分類*:       ,0000,005,0220,0232,0000,0001,0006,00000,0000,分類                  ,000000001,0000000000000,0000000009999,0000000004,00000001,分類を設定してください。　０－９９９９                     ,                  ,"
        mXml画面定義.Xml部門 = "Notuse    ,部門*:       ,0000,006,0220,0282,0000,0001,0005,00001,0000,部門                  ,000000000,0000000000000,0000000009999,0000000004,00000001,部門を設定してください。　０－９９９９                     ,                  ,"
        ' The supplier line is flagged 1 and labelled 帳合先. Leaving its From box raises tag 13,
        ' which gFrmプリント範囲_TxtIn checks.
        mXml画面定義.Xml仕入先 = "Use     ,帳合先*:     ,0001,007,0220,0302,0005,0001,0081,00001,0000,仕入先                ,000000000,0000000000000,0000000999999,0000000006,00000001,帳合先を設定してください。　０－９９９９９９               ,                  ,"
        mXml画面定義.Xmlメーカー = "Notuse,メーカー*:   ,0000,008,0220,0382,0000,0001,0009,00001,0000,メーカー              ,000000000,0000000000000,0000999999999,0000000009,00000001,メーカーを設定してください。　０－９９９９９９９９９       ,                  ,"
        mXml画面定義.Xml商品 = "Notuse    ,商品*:       ,0000,009,0220,0332,0000,0001,0101,00001,0000,商品　　              ,000000000,0000000000000,9999999999999,0000000013,00000001,商品を設定してください。　０－９９９９９９９９９           ,                  ,"
        mXml画面定義.Xml得意先 = "Notuse  ,得意先*:     ,0000,010,0220,0554,0000,0001,0022,00001,0000,得意先　              ,000000001,0000000000000,9999999999999,0000000013,00000001,得意先を設定してください。　０－９９９９９９９９９         ,                  ,"
        mXml画面定義.Xml担当者 = "Notuse  ,担当者*:   　,0000,011,0220,0234,0000,0001,0014,00001,0000,担当者　　            ,000000001,0000000000000,0000000099999,0000000005,00000001,担当者を設定してください。　０－９９９９９９９９９         ,                  ,"
        mXml画面定義.Xmlクラス = "Notuse  ,クラス*:   　,0000,012,0220,0432,0000,0001,0023,00001,0000,クラス　　            ,000000001,0000000000000,0000000009999,0000000004,00000001,クラスを設定してください。　０－９９９９                   ,                  ,"
        mXml画面定義.Xml委託 = "Notuse    ,委託   :     ,0000,013,0220,0554,0000,0001,0999,00001,0000,委託　　　            ,000000001,0000000000000,0000000000009,0000000001,00000001,委託を設定してください。　０－９  　　               　　　,                  ,"
        ' Xmlレポート is labelled 締日. Its Memo1 text says 0 ignores the closing day and 99 means
        ' month-end, and gFrmプリント範囲_TxtIn reads its From box as that closing day.
        mXml画面定義.Xmlレポート = "Use　 ,締日 :    　 ,0001,015,0220,0252,0004,0001,0999,00001,0002,00-締日無視 99-月末　 ,000000000,0000000000000,0000000009999,0000000002,00000001,締日を設定してください。０＝締日を見ない　？？＝締日　９９＝月末,                  ,"
        mXml画面定義.Xmlレジ = "NotUse    ,レジ番号 :   ,0000,015,0220,0480,0000,0001,0999,00001,0000,レジ番号　            ,000000001,0000000000000,0000000009999,0000000004,00000001,レジ番号を設定してください。　０－９９９９  　　      　　 ,                  ,"


        ' The checkbox and radio defaults carry 0 in field 1, so subCommand_処理 does not act on
        ' radio group 2 with these defaults.
        mXml画面定義.Xmlチェック1 = "使用禁止,0,プリント店舗  ,220,520,590,062,1,152,024,個別店舗  ,1,388,024,店舗合計  ,0,588,024,NotUse    ,0,788,024,NotUse    ,0,588,024,NotUse    ,0,588,024,box6    ,,,"
        mXml画面定義.Xmlチェック2 = "使用禁止,0,プリント店舗  ,222,400,590,062,1,152,024,個別店舗  ,1,388,024,店舗合計  ,0,588,024,NotUse    ,0,788,024,NotUse    ,0,588,024,NotUse    ,0,588,024,box6    ,,,"

        mXml画面定義.Xmlラジオ1 = "　使用禁止,0,対象項目  　  ,020,114,190,180,1,040,040,部門別    ,1,040,080,商品別    ,1,040,120,メーカー別,0,040,150,クラス別  ,0,588,024,NotUse    ,0,588,024,NotUse  ,,,"
        mXml画面定義.Xmlラジオ2 = "　使用禁止,0,対象カレンダー,020,114,190,220,1,040,040,部　門    ,1,040,080,商　品    ,1,040,120,メーカー  ,0,040,160,４半期    ,0,040,200,年　次    ,1,040,240,期間指定,,,"
        mXml画面定義.Xmlラジオ3 = "　使用禁止,0,月範囲は      ,220,480,590,062,1,152,024,カレンダー,1,338,024,締日単位  ,0,040,110,NotUse    ,0,040,150,NotUse    ,0,040,190,NotUse    ,0,060,240,NotUse  ,,,"

        ' Header fields 1 to 30 are read positionally, so the trailing empty fields keep each line
        ' long enough for sub帳票ヘッダー項目定義変換処理.
        mXml画面定義.Xml帳票ヘッダーA = "Dummy,    ,        ,         ,        ,        ,      ,日売上,        ,        ,      ,週売上,        ,        ,      ,月売上,,,,,,,,,,,,,,,,,"
        mXml画面定義.Xml帳票ヘッダーB = "Dummy,    ,        ,         ,        ,        ,      ,      ,        ,        ,      ,      ,        ,        ,      ,      ,,,,,,,,,,,,,,,,,"
        mXml画面定義.Xml帳票ヘッダーC = "Dummy,商品,商品名称,売上数量,売上金額,構成比,前年比,売上数量,売上金額,構成比,前年比,売上数量,売上金額,構成比,前年比,,,,,,,,,,,,,,,,,"
        mXml画面定義.Xml帳票ヘッダーD = "Dummy,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,"
        mXml画面定義.Xmlプリンター = ""

        'シリアライズしてファイルを生成する
        Dim sw As New System.IO.StreamWriter(mstrXml画面定義_File, False, Shift_JIS)
        ' The file is overwritten (append is False) in Shift_JIS, so the next start reads these
        ' defaults back through subXml_画面定義_Read.
        serializer.Serialize(sw, mXml画面定義) 'ファイルの生成
        sw.Close()

    End Sub
    ''' <summary>
    ''' Xmlデータ項目Dataへの変換処理
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Private Sub subXml_to_項目Data()
        Dim strData() As String

        '基準日(初期値は０で処理済みSystemの機能を使うため)
        gudt項目Data(0).mintHome = 14

        ' The title line fills slot 0 and each item line fills the slot of its C_ constant. A
        ' comma inside any field value would shift every following field of that line.
        strData = Split(mXml画面定義.Xmlタイトル, ",")
        Call sub各項目定義変換処理(strData, 0)

        strData = Split(mXml画面定義.Xml店舗, ",")
        Call sub各項目定義変換処理(strData, C_店舗)

        strData = Split(mXml画面定義.Xml年月, ",")
        Call sub各項目定義変換処理(strData, C_年月)

        strData = Split(mXml画面定義.Xml日付, ",")
        Call sub各項目定義変換処理(strData, C_日付)

        strData = Split(mXml画面定義.Xml大分類, ",")
        Call sub各項目定義変換処理(strData, C_大分)

        strData = Split(mXml画面定義.Xml分類, ",")
        Call sub各項目定義変換処理(strData, C_分類)

        strData = Split(mXml画面定義.Xml部門, ",")
        Call sub各項目定義変換処理(strData, C_部門)

        strData = Split(mXml画面定義.Xml仕入先, ",")
        Call sub各項目定義変換処理(strData, C_仕入先)

        strData = Split(mXml画面定義.Xmlメーカー, ",")
        Call sub各項目定義変換処理(strData, C_メーカー)

        strData = Split(mXml画面定義.Xml商品, ",")
        Call sub各項目定義変換処理(strData, C_商品)

        strData = Split(mXml画面定義.Xml得意先, ",")
        Call sub各項目定義変換処理(strData, C_得意先)

        strData = Split(mXml画面定義.Xml担当者, ",")
        Call sub各項目定義変換処理(strData, C_担当者)

        strData = Split(mXml画面定義.Xmlクラス, ",")
        Call sub各項目定義変換処理(strData, C_クラス)

        strData = Split(mXml画面定義.Xml委託, ",")
        Call sub各項目定義変換処理(strData, C_委託)

        strData = Split(mXml画面定義.Xmlレポート, ",")
        Call sub各項目定義変換処理(strData, C_レポート)

        strData = Split(mXml画面定義.Xmlレジ, ",")
        Call sub各項目定義変換処理(strData, C_レジ)

        '### CheckBox ###
        strData = Split(mXml画面定義.Xmlチェック1, ",")
        Call subチェックボックス定義変換処理(strData, C_チェック1)

        strData = Split(mXml画面定義.Xmlチェック2, ",")
        Call subチェックボックス定義変換処理(strData, C_チェック2)

        '### RadioBox ###
        strData = Split(mXml画面定義.Xmlラジオ1, ",")
        Call subラジオボックス定義変換処理(strData, C_ラジオ1)

        strData = Split(mXml画面定義.Xmlラジオ2, ",")
        Call subラジオボックス定義変換処理(strData, C_ラジオ2)

        strData = Split(mXml画面定義.Xmlラジオ3, ",")
        Call subラジオボックス定義変換処理(strData, C_ラジオ3)

        '### 帳票ヘッダー ###
        strData = Split(mXml画面定義.Xml帳票ヘッダーA, ",")
        Call sub帳票ヘッダー項目定義変換処理(strData, C_ヘッダー1)

        strData = Split(mXml画面定義.Xml帳票ヘッダーB, ",")
        Call sub帳票ヘッダー項目定義変換処理(strData, C_ヘッダー2)

        strData = Split(mXml画面定義.Xml帳票ヘッダーC, ",")
        Call sub帳票ヘッダー項目定義変換処理(strData, C_ヘッダー3)

        strData = Split(mXml画面定義.Xml帳票ヘッダーD, ",")
        Call sub帳票ヘッダー項目定義変換処理(strData, C_ヘッダー4)

        ' The printer name is taken unchanged; only Shown trims it, and only for its blank test.
        gstrPrinterNm = mXml画面定義.Xmlプリンター

        ' The command line is parsed last, after all definition arrays are filled. With no
        ' arguments, Split gives one empty element, so only gudtCommandData(1) is set, to an empty
        ' string.
        strData = Split(mstrCommand, ",")
        Call subＣｏｍｍａｎｄ項目定義変換処理(strData)


    End Sub
    ''' <summary>
    ''' Copies up to five comma-separated values into gudtCommandData(1) to (5). A sixth value or
    ''' more is ignored, and slots beyond the given count keep their previous contents. For example,
    ''' "3,7" sets slot 1 to "3" and slot 2 to "7".
    ''' </summary>
    Private Sub subＣｏｍｍａｎｄ項目定義変換処理(ByVal strData() As String)
        Dim i As Integer
        For i = 0 To strData.GetUpperBound(0)
            Select Case i
                Case 0
                    gudtCommandData(1).mstrConnand = strData(0)
                Case 1
                    gudtCommandData(2).mstrConnand = strData(1)
                Case 2
                    gudtCommandData(3).mstrConnand = strData(2)
                Case 3
                    gudtCommandData(4).mstrConnand = strData(3)
                Case 4
                    gudtCommandData(5).mstrConnand = strData(4)
            End Select
        Next i
    End Sub
    ''' <summary>
    ''' 帳票ヘッダー項目定義変換処理
    ''' </summary>
    ''' <param name="strData"></param>
    ''' <remarks>
    ''' </remarks>
    Private Sub sub帳票ヘッダー項目定義変換処理(ByVal strData() As String, ByVal intI As Integer)

        ' Fields 1 to 30 map one-to-one onto mstrHeaderNm1 to mstrHeaderNm30 of entry intI, which
        ' is 1 to 4 from the C_ヘッダー constants.
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm1 = strData(1)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm2 = strData(2)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm3 = strData(3)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm4 = strData(4)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm5 = strData(5)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm6 = strData(6)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm7 = strData(7)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm8 = strData(8)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm9 = strData(9)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm10 = strData(10)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm11 = strData(11)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm12 = strData(12)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm13 = strData(13)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm14 = strData(14)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm15 = strData(15)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm16 = strData(16)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm17 = strData(17)
        ' Fields up to 30 are read, so each header line must split into at least 31 fields.
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm18 = strData(18)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm19 = strData(19)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm20 = strData(20)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm21 = strData(21)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm22 = strData(22)

        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm23 = strData(23)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm24 = strData(24)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm25 = strData(25)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm26 = strData(26)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm27 = strData(27)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm28 = strData(28)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm29 = strData(29)
        gudt帳票ヘッダー項目Data(intI).mstrHeaderNm30 = strData(30)

    End Sub
    Private Sub subチェックボックス定義変換処理(ByVal strData() As String, ByVal intI As Integer)

        ' Fields are assigned through implicit conversion. Coordinates and sizes must be numeric,
        ' e.g. "220" becomes 220, and a non-numeric value throws into the Try of subXml_画面定義_Read.
        gudtチェックボックス項目Data(intI).mintFlag = strData(1)
        gudtチェックボックス項目Data(intI).mstrGbxNm = strData(2)
        gudtチェックボックス項目Data(intI).mintLocationX = strData(3)
        gudtチェックボックス項目Data(intI).mintLocationY = strData(4)
        gudtチェックボックス項目Data(intI).mintSizeWidth = strData(5)
        gudtチェックボックス項目Data(intI).mintSizeHeight = strData(6)
        gudtチェックボックス項目Data(intI).mblnchkNm1Flag = strData(7)
        gudtチェックボックス項目Data(intI).mintchkNm1_X = strData(8)
        gudtチェックボックス項目Data(intI).mintchkNm1_Y = strData(9)
        gudtチェックボックス項目Data(intI).mstrchkNm1 = strData(10)

        gudtチェックボックス項目Data(intI).mblnchkNm2Flag = strData(11)
        gudtチェックボックス項目Data(intI).mintchkNm2_X = strData(12)
        gudtチェックボックス項目Data(intI).mintchkNm2_Y = strData(13)
        gudtチェックボックス項目Data(intI).mstrchkNm2 = strData(14)
        gudtチェックボックス項目Data(intI).mblnchkNm3Flag = strData(15)
        gudtチェックボックス項目Data(intI).mintchkNm3_X = strData(16)
        gudtチェックボックス項目Data(intI).mintchkNm3_Y = strData(17)
        ' As in the header conversion, a checkbox line needs at least 31 fields.
        gudtチェックボックス項目Data(intI).mstrchkNm3 = strData(18)
        gudtチェックボックス項目Data(intI).mblnchkNm4Flag = strData(19)
        gudtチェックボックス項目Data(intI).mintchkNm4_X = strData(20)
        gudtチェックボックス項目Data(intI).mintchkNm4_Y = strData(21)
        gudtチェックボックス項目Data(intI).mstrchkNm4 = strData(22)
        gudtチェックボックス項目Data(intI).mblnchkNm5Flag = strData(23)
        gudtチェックボックス項目Data(intI).mintchkNm5_X = strData(24)
        gudtチェックボックス項目Data(intI).mintchkNm5_Y = strData(25)
        gudtチェックボックス項目Data(intI).mstrchkNm5 = strData(26)

        gudtチェックボックス項目Data(intI).mblnchkNm6Flag = strData(27)
        gudtチェックボックス項目Data(intI).mintchkNm6_X = strData(28)
        gudtチェックボックス項目Data(intI).mintchkNm6_Y = strData(29)
        gudtチェックボックス項目Data(intI).mstrchkNm6 = strData(30)

    End Sub
    Private Sub subラジオボックス定義変換処理(ByVal strData() As String, ByVal intI As Integer)

        ' Same field layout as the checkbox conversion, written into gudtラジオボックス項目Data. The
        ' mintFlag from field 1 is what subCommand_処理 tests.
        gudtラジオボックス項目Data(intI).mintFlag = strData(1)
        gudtラジオボックス項目Data(intI).mstrGbxNm = strData(2)
        gudtラジオボックス項目Data(intI).mintLocationX = strData(3)
        gudtラジオボックス項目Data(intI).mintLocationY = strData(4)
        gudtラジオボックス項目Data(intI).mintSizeWidth = strData(5)
        gudtラジオボックス項目Data(intI).mintSizeHeight = strData(6)
        gudtラジオボックス項目Data(intI).mblnchkNm1Flag = strData(7)
        gudtラジオボックス項目Data(intI).mintchkNm1_X = strData(8)
        gudtラジオボックス項目Data(intI).mintchkNm1_Y = strData(9)
        gudtラジオボックス項目Data(intI).mstrchkNm1 = strData(10)
        gudtラジオボックス項目Data(intI).mblnchkNm2Flag = strData(11)
        gudtラジオボックス項目Data(intI).mintchkNm2_X = strData(12)
        gudtラジオボックス項目Data(intI).mintchkNm2_Y = strData(13)
        gudtラジオボックス項目Data(intI).mstrchkNm2 = strData(14)
        gudtラジオボックス項目Data(intI).mblnchkNm3Flag = strData(15)
        gudtラジオボックス項目Data(intI).mintchkNm3_X = strData(16)
        gudtラジオボックス項目Data(intI).mintchkNm3_Y = strData(17)
        ' A radio line also needs at least 31 fields.
        gudtラジオボックス項目Data(intI).mstrchkNm3 = strData(18)
        gudtラジオボックス項目Data(intI).mblnchkNm4Flag = strData(19)
        gudtラジオボックス項目Data(intI).mintchkNm4_X = strData(20)
        gudtラジオボックス項目Data(intI).mintchkNm4_Y = strData(21)
        gudtラジオボックス項目Data(intI).mstrchkNm4 = strData(22)
        gudtラジオボックス項目Data(intI).mblnchkNm5Flag = strData(23)
        gudtラジオボックス項目Data(intI).mintchkNm5_X = strData(24)
        gudtラジオボックス項目Data(intI).mintchkNm5_Y = strData(25)
        gudtラジオボックス項目Data(intI).mstrchkNm5 = strData(26)

        gudtラジオボックス項目Data(intI).mblnchkNm6Flag = strData(27)
        gudtラジオボックス項目Data(intI).mintchkNm6_X = strData(28)
        gudtラジオボックス項目Data(intI).mintchkNm6_Y = strData(29)
        gudtラジオボックス項目Data(intI).mstrchkNm6 = strData(30)


    End Sub
    Private Sub sub各項目定義変換処理(ByVal strData() As String, ByVal intI As Integer)

        ' Fields 1 to 18 map in order onto the item record. PosX "0220" becomes 220, and mintFlag
        ' here decides later whether the store condition is applied.
        gudt項目Data(intI).mstrName = strData(1)
        gudt項目Data(intI).mintFlag = strData(2)
        gudt項目Data(intI).mintKey = strData(3)
        gudt項目Data(intI).mintPosX = strData(4)
        gudt項目Data(intI).mintPosY = strData(5)
        gudt項目Data(intI).mintIndex = strData(6)
        gudt項目Data(intI).mintTabStop = strData(7)
        gudt項目Data(intI).mintHome = strData(8)
        gudt項目Data(intI).mintOrder = strData(9)
        gudt項目Data(intI).mintNoteFlag = strData(10)
        gudt項目Data(intI).mstrNoteContents = strData(11)
        gudt項目Data(intI).mintToTxtFlag = strData(12)
        gudt項目Data(intI).mlngInitFrom = strData(13)
        gudt項目Data(intI).mlngInitTo = strData(14)
        gudt項目Data(intI).mintNnsMaxByte = strData(15)
        gudt項目Data(intI).mintCopyFlag = strData(16)
        gudt項目Data(intI).mstrMemo1 = strData(17)
        gudt項目Data(intI).mstrMemo2 = strData(18)


    End Sub
#End Region

    Public Sub New()
        MyBase.New()

        '   この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

#Region " 帳票出力（CSV）まわり "

    ' ***********************************************************************************
    '   機能      : 伝票データ　ＣＳＶ書出し
    ' ***********************************************************************************
    Private Sub subＣＳＶ書出処理()

        Dim intRtn As Integer

        ' Message 26 is shown before the file dialog. Status 0 goes on to the header and items; 1
        ' and 2 show messages 21 and 22 and return; any other status shows message 20.
        With gobjCommDB
            If .FncGET_MSG(26, 26) Then
                gFrmプリント範囲.CntFP.mcntFPstrMsg = .mstrMsg_1
            End If
        End With

        gFrmプリント範囲.CntFP.cntsubFP_Disp(5)


        gobjCommDB.mstrCSV_Write_Title = Replace(gHeaderTitle, "　", "") & "ＣＳＶ書出し"

        ' When gintIniCSV_WRITE_Last is 1 the dialog starts in the last used folder; otherwise it
        ' starts in the configured CSV folder.
        If gintIniCSV_WRITE_Last = 1 Then
            gobjCommDB.mstrCSV_Write_Path = gstrIniCSV_WRITE_PATHLast
        Else
            gobjCommDB.mstrCSV_Write_Path = gstrIniCSV_WRITE_PATH
        End If

        ' The default name is the title without full-width spaces, an underscore, the program id
        ' and ".csv".
        gobjCommDB.mstrCSV_Write_Name = Replace(gHeaderTitle, "　", "") & "_" & gstrPGMID & ".csv"

        gobjCommDB.mstrCSV_Write_Filter = "CSVファイル(*.csv)|*.CSV"
        gobjCommDB.mstrCSV_Write_Filter_Chk = ".CSV"

        gobjCommDB.pfcCSV_Write_Main()

        intRtn = gobjCommDB.mintCSV_Write_Status

        If intRtn = 0 Then

            If fncCSV_Write_Head() = True Then

                If fncCSV_Write_Item() = True Then

                    With gobjCommDB
                        If .FncGET_MSG(27, 27) Then
                            gFrmプリント範囲.CntFP.mcntFPstrMsg = .mstrMsg_1
                        End If
                    End With

                    gFrmプリント範囲.CntFP.cntsubFP_Disp(5)

                    ' Only a fully written file updates the remembered folder, which FormClosed
                    ' writes back to the settings.
                    gstrIniCSV_WRITE_PATHLast = gobjCommDB.mstrCSV_Write_Path
                End If
            End If

        ElseIf intRtn = 1 Then

            With gobjCommDB
                If .FncGET_MSG(21, 21) Then
                    gFrmプリント範囲.CntFP.mcntFPstrMsg = .mstrMsg_1
                End If
                gFrmプリント範囲.CntFP.cntsubFP_Disp(5)
            End With

            Exit Sub

        ElseIf intRtn = 2 Then

            With gobjCommDB
                If .FncGET_MSG(22, 22) Then
                    gFrmプリント範囲.CntFP.mcntFPstrMsg = .mstrMsg_1
                End If
                gFrmプリント範囲.CntFP.cntsubFP_Disp(5)
            End With

            Exit Sub

        Else

            With gobjCommDB
                If .FncGET_MSG(20, 20) Then
                    gFrmプリント範囲.CntFP.mcntFPstrMsg = .mstrMsg_1
                End If
                gFrmプリント範囲.CntFP.cntsubFP_Disp(5)
            End With

        End If

    End Sub

    ''' <summary>
    ''' Writes the title block and then the column row. It returns True only when both writes
    ''' succeed, and shows message 20 when the first write fails.
    ''' </summary>
    Private Function fncCSV_Write_Head() As Boolean

        Dim strTitleNm As String

        ' The title line is the title without full-width spaces, the program id in parentheses,
        ' and a CRLF.
        strTitleNm = Replace(gHeaderTitle, "　", "") & "(" & gstrPGMID & ")" & vbCrLf

        If gobjCommDB.pfcCSV_Write_Item(gstrPGMID, False, strTitleNm) Then        '←Falseでヘッダー枠の出力,Trueでタイトルの出力

            '帳票タイトル行
            If fncCSV_Write_Title() = True Then

                fncCSV_Write_Head = True

            Else
                fncCSV_Write_Head = False
                Exit Function

            End If

        Else
            With gobjCommDB
                If .FncGET_MSG(20, 20) Then
                    MsgBox(.mstrMsg_1, MsgBoxStyle.OkOnly)
                End If
            End With
            fncCSV_Write_Head = False
            Exit Function

        End If

    End Function

    ''' <summary>
    ''' The column names are joined into one comma-separated string and written in a single call
    ''' flagged True. On failure it shows message 20 and returns False.
    ''' </summary>
    Private Function fncCSV_Write_Title() As Boolean
        Dim strTitle As String

        strTitle = "店舗,店舗名称,伝票日付,時刻,Reg,伝票番号,区分,"
        strTitle = strTitle & "行,商品コード,仕入先,部門,名　称,"
        strTitle = strTitle & "数量,原単価,売単価,値引,売上合計,税抜売上,原価合計"

        '   帳票タイトルならTRUE
        If gobjCommDB.pfcCSV_Write_Item(gstrPGMID, True, strTitle) Then
            fncCSV_Write_Title = True
        Else
            With gobjCommDB
                If .FncGET_MSG(20, 20) Then
                    MsgBox(.mstrMsg_1, MsgBoxStyle.OkOnly)
                End If
            End With
            fncCSV_Write_Title = False
            Exit Function
        End If
    End Function
    Private Function fncCSV_Write_Item() As Boolean

    End Function
#End Region


#Region " DataTable作成処理 "

    '-------------
    'MainDateTable
    '-------------
    Private Sub subMainDataTable_Set()

        ' Runs once, from Load. Clear removes rows only, so a second call on the same table would
        ' throw on the duplicate column names.
        gdtbMain.Clear()

        ' The five key columns, in the order TENPO, SDATE, DENP, SEQ, LINE, form the primary key
        ' that subRowData_Syori searches with Rows.Find.
        Dim Key(4) As DataColumn

        '店舗 , 伝票日付 , 伝票 , seq , 行番号

        '明細積み上げ...................
        '    sname_pkey1 = SNAME_KAISYA, SNAME_MAIN_KEY, SNAME_SUB_KEY
        'SNAME_SUB_KEY = 0
        '＜明細区分＞
        ' 1:仕入
        ' 2:返品
        ' 3:値引
        '20:消費税
        '21:仕入（買掛）
        '23:値引（買掛）
        '29:税金/251009
        '30：仕入　　円/縦追加 251009
        '31：現品　　円/縦追加 251009
        '32：設置　　円/縦追加 251009
        '33：その他　円/縦追加 251009
        '34：振替　　円/縦追加 251009
        '40：仕入　　個/縦追加 251009
        '41：現品　　個/縦追加 251009
        '42：設置　　個/縦追加 251009
        '43：その他　個/縦追加 251009
        '44：振替　　個/縦追加 251009
        '１行目-----------
        '仕入：仕入　　金額
        '返品：仕入　　金額/逆算
        '値引：値引　　金額
        '消費：消費税　金額
        '買掛：買掛　　金額
        '２行目-----------
        '買掛：値引　　金額
        '３行目-----------
        '仕入：仕入　　個数
        '買掛：仕入　　金額
        '４行目-----------
        '買掛：仕入　　個数
        '５行目-----------
        '買掛：現品　　金額
        '６行目-----------
        '買掛：現品　　個数
        '７行目-----------
        '買掛：設置　　金額
        '８行目-----------
        '買掛：設置　　個数
        '９行目-----------
        '買掛：その他　金額
        '10行目-----------
        '買掛：その他　個数
        '11行目-----------
        '買掛：振替　　金額
        '12行目-----------
        '買掛：振替　　個数


        Key(0) = gdtbMain.Columns.Add("TENPO", GetType(Integer))     '←キー項目に設定
        gdtbMain.Columns("TENPO").DefaultValue = 0

        Key(1) = gdtbMain.Columns.Add("SDATE", GetType(Integer))     '←キー項目に設定
        gdtbMain.Columns("SDATE").DefaultValue = 0


        Key(2) = gdtbMain.Columns.Add("DENP", GetType(Integer))     '←キー項目に設定
        gdtbMain.Columns("DENP").DefaultValue = 0


        Key(3) = gdtbMain.Columns.Add("SEQ", GetType(Integer))     '←キー項目に設定
        gdtbMain.Columns("SEQ").DefaultValue = 0


        Key(4) = gdtbMain.Columns.Add("LINE", GetType(Long))     '←キー項目に設定
        gdtbMain.Columns("LINE").DefaultValue = 0


        ' The primary key also makes each key combination unique. Two input rows with the same
        ' five values are merged by subMain_Update instead of being added twice.
        gdtbMain.PrimaryKey = Key

        ' Amount columns are Long. subMain_Update adds to them through CDec, and sub合計を作成する sums
        ' them through CInt.
        gdtbMain.Columns.Add("KUBN", GetType(Long))
        gdtbMain.Columns("KUBN").DefaultValue = 0


        gdtbMain.Columns.Add("KUBNNM", GetType(String))
        gdtbMain.Columns("KUBNNM").DefaultValue = ""


        gdtbMain.Columns.Add("SIIRE", GetType(Long))
        gdtbMain.Columns("SIIRE").DefaultValue = 0


        gdtbMain.Columns.Add("HENPIN", GetType(Long))
        gdtbMain.Columns("HENPIN").DefaultValue = 0

        gdtbMain.Columns.Add("TAX", GetType(Long))
        gdtbMain.Columns("TAX").DefaultValue = 0

        gdtbMain.Columns.Add("SONOTA", GetType(Long))
        gdtbMain.Columns("SONOTA").DefaultValue = 0

        gdtbMain.Columns.Add("HARAI", GetType(Long))
        gdtbMain.Columns("HARAI").DefaultValue = 0

        ' Holds the running balance after the latest input row with this key, not an amount
        ' belonging to this row.
        gdtbMain.Columns.Add("ZAN", GetType(Long))
        gdtbMain.Columns("ZAN").DefaultValue = 0

        ' Set by subMain_Update to 明細 for a category below 4 and to 参照 otherwise.
        gdtbMain.Columns.Add("MEISAI", GetType(String))
        gdtbMain.Columns("MEISAI").DefaultValue = ""

        gdtbMain.Columns.Add("SIIRECD", GetType(Integer))
        gdtbMain.Columns("SIIRECD").DefaultValue = 0

        gdtbMain.Columns.Add("SIIRENM", GetType(String))
        gdtbMain.Columns("SIIRENM").DefaultValue = ""


    End Sub
    '---------------------------
    'DataTableへのセット
    '--------------------------
    Private Sub subdtbData_To_dtbMain_Syori() '何行入っても対応可
        Dim intRc As Integer
        Dim i As Integer

        With gFrm買掛売掛明細
            ' Rows are processed in the order gudtOutTable_1 holds them. The running balance in
            ' gItemData.decZan_E follows that order, not the sort applied afterwards.
            intRc = .gudtOutTable_1.Rows.Count

            For i = 0 To intRc - 1

                Call subRowData_Syori(.gudtOutTable_1.Rows(i))

            Next i

        End With

    End Sub
    Private Sub subRowData_Syori(ByVal DRow As DataRow) '一行対応

        Dim ObjArray(4) As Object

        With gItemData
            'データセット
            .intDate = DRow("GDATE")
            .intTenpo = DRow("GTENPO")
            .intSEQ = DRow("GSEQ")
            .intDENP = DRow("GDENP")
            .intKubn = DRow("GKUBN")
            .intLine = DRow("GGYO")
            .decSIIRE = DRow("K_MEISAI_SIIRE")
            .decHenpin = DRow("K_MEISAI_HENPIN")
            .decTax = DRow("K_MEISAI_TAX")
            .decSonota = DRow("K_MEISAI_SONOTA")
            .decHarai = DRow("K_MEISAI_HARAI")
            .intSiireCD = DRow("K_MEISAI_SIIRECD")

            ' Each row adds purchases, returns and tax and subtracts payments; SONOTA is summed
            ' into its column but not into the balance. For example, balance 1000 with SIIRE 500,
            ' HENPIN -100, TAX 40 and HARAI 300 gives 1140.
            .decZan_E = .decZan_E + (.decSIIRE + .decHenpin - _
                                      .decHarai + .decTax)
            'RowDataからDateTableへのセット

            ObjArray(0) = .intTenpo
            ' Values must follow the primary-key column order, or Find would compare them against
            ' the wrong columns.
            ObjArray(1) = .intDate
            ObjArray(2) = .intDENP
            ObjArray(3) = .intSEQ
            ObjArray(4) = .intLine

            Dim rowFind As DataRow
            '↓見つかった場合には、対象の行が返る
            rowFind = gdtbMain.Rows.Find(ObjArray)

            ' Find returns Nothing when no row matches all five key values; in that case a new row
            ' is built.
            If rowFind Is Nothing Then
                '行の追加
                Call subMain_Insert()

            Else
                '行の上書き更新処理
                Call subMain_Update(rowFind)

            End If

        End With

    End Sub
    '------------
    '一行追加
    '------------
    Private Sub subMain_Insert()

        Dim rowNew As DataRow

        ' The new row is zeroed, filled by subMain_Update and only then added. The amounts are
        ' therefore added onto 0, and the row enters the table with its key complete.
        rowNew = gdtbMain.NewRow()

        rowNew("SDATE") = gItemData.intDate
        rowNew("TENPO") = gItemData.intTenpo

        rowNew("SEQ") = gItemData.intSEQ
        rowNew("DENP") = gItemData.intDENP
        rowNew("LINE") = gItemData.intLine

        ' subMain_Update sets DENP again from gItemData.intDENP before the row is added, so the
        ' row ends up with the key that Find searched for.
        rowNew("DENP") = 0
        rowNew("KUBN") = 0
        rowNew("KUBNNM") = ""

        rowNew("SIIRE") = 0
        rowNew("HENPIN") = 0
        rowNew("TAX") = 0
        rowNew("SONOTA") = 0
        rowNew("HARAI") = 0
        rowNew("ZAN") = 0
        rowNew("SIIRECD") = 0

        Call subMain_Update(rowNew)
        gdtbMain.Rows.Add(rowNew)

    End Sub
    '------------
    '一行更新
    '------------
    Private Sub subMain_Update(ByVal rowFind As DataRow)

        'データ項目の設定================================================================================
        rowFind("DENP") = gItemData.intDENP
        ' The category name comes from Fnc区分名称, which queries the name master only for categories
        ' 30 to 39.
        rowFind("KUBN") = gItemData.intKubn
        rowFind("KUBNNM") = Fnc区分名称(gItemData.intKubn)

        ' Amounts accumulate, so a key seen twice holds the sum, e.g. SIIRE 300 then 200 gives
        ' 500. ZAN is replaced by the balance after the latest row.
        rowFind("SIIRE") = CDec(rowFind("SIIRE")) + gItemData.decSIIRE
        rowFind("HENPIN") = CDec(rowFind("HENPIN")) + gItemData.decHenpin
        rowFind("TAX") = CDec(rowFind("TAX")) + gItemData.decTax
        rowFind("SONOTA") = CDec(rowFind("SONOTA")) + gItemData.decSonota
        rowFind("HARAI") = CDec(rowFind("HARAI")) + gItemData.decHarai
        rowFind("ZAN") = gItemData.decZan_E

        rowFind("SIIRECD") = gItemData.intSiireCD

        ' A supplier lookup runs for every row. Company and code are set on the shared gobjSiire
        ' before fncSIIRE_Check, and the name is read afterwards from mstrSIIRE_Name.
        With gobjSiire
            .mintKAISYA = gintIni会社
            .mintCD = gItemData.intSiireCD
            .fncSIIRE_Check()
            rowFind("SIIRENM") = .mstrSIIRE_Name
        End With


        '   区分Noの仮名称
        If gItemData.intKubn < 4 Then
            ' Categories below 4 are labelled 明細; everything from 4 up, including 20 to 39, is
            ' labelled 参照.
            rowFind("MEISAI") = "明細"
        Else
            rowFind("MEISAI") = "参照"
        End If

    End Sub
    Private Function Fnc区分名称(ByVal intKUBN As Integer) As String
        Dim strNm As String

        ' Any category not listed below, e.g. 22 or 40, returns this empty string.
        strNm = ""


        '＜明細区分＞
        ' 1:仕入
        ' 2:返品
        ' 3:値引
        '20:消費税
        '21:仕入（買掛）
        '23:値引（買掛）
        '29:税金
        '30～39：名称マスタより取得

        Select Case intKUBN

            Case 1
                strNm = "仕入"
            Case 2
                strNm = "返品"
            Case 3
                strNm = "値引き"

            Case 20
                strNm = "消費税"
            Case 21
                strNm = "仕入（買掛）"
            Case 23
                strNm = "値引（買掛）"
            Case 29
                strNm = "税金(入力)"

            Case 30 To 39

                ' The name master is keyed by company, main key 4 and sub key equal to the
                ' category. For example, category 32 looks up main 4, sub 32.
                With gobjSname
                    .mintKaisya = gintIni会社  '会社No
                    .mintMain = 4
                    .mlngSub = intKUBN
                    .fncSname_Check()
                    strNm = .mstrSname_Name
                End With

        End Select

        Fnc区分名称 = strNm

    End Function
#End Region

#Region " プリント範囲戻ってきたときの処理 "

    '   ********************************************************************************
    '   *   機能：プリント範囲フォームから戻ってきたときの処理
    '   *   引数：［ファンクションキー番号］
    '   ********************************************************************************
    Public Sub gFrmプリント範囲_Out(ByVal e As Integer)


        Dim intErr As Integer = 0

        ' A report form is created on every key event, but only the display, quick-print and PDF
        ' branches show it.
        Dim objRptPrint As New mFrmRptPrint
        Dim objForm設定 As FrmMT0891_設定

        With gFrmプリント範囲
            'プログレスバーの初期化
            .CntFP.mcntFPintPbar(1) = 0
            .CntFP.cntsubFP_Disp(6)

            .CntFP.mcntFPstrMsg = ""
            .CntFP.cntsubFP_Disp(5)


            Select Case e
                Case C_F設定             '設定
                    ' The settings form is modal. The key panel is redrawn after it closes.
                    objForm設定 = New FrmMT0891_設定

                    objForm設定.ShowDialog()

                    objForm設定 = Nothing

                    .CntFP.cntsubFP_Disp(1)

                Case C_F終了 'F1

                    '担当者番号のセット
                    glngIni担当者 = .glngIni担当者

                    ' The staff number is copied back from the range form before both forms close,
                    ' so FormClosed saves that value.
                    .Close()
                    Me.Close()

                Case C_F印刷 'F5              '表示

                    ' Each output branch first captures the screen to ScreenImage.bmp and then
                    ' sets gintPrintType (1 display, 2 quick print, 3 PDF) before showing the
                    ' report form.
                    subScreenImage_Get()

                    gintPrintType = 1

                    objRptPrint.ShowDialog()

                    objRptPrint = Nothing


                Case C_F即印刷 'F6         'QuickPrint
                    '      メッセージ出力表示
                    subScreenImage_Get()

                    With gobjCommDB
                        If .FncGET_MSG(24, 24) Then
                            ' Quick-print messages 24 and 25 go to Frm問合せ's panel. Refresh makes
                            ' each one paint before and after the modal print.
                            Frm問合せ.CntFP.mcntFPstrMsg = .mstrMsg_1
                        End If
                    End With
                    Frm問合せ.CntFP.cntsubFP_Disp(5)
                    Frm問合せ.CntFP.Refresh()


                    gintPrintType = 2

                    objRptPrint.ShowDialog()

                    objRptPrint = Nothing

                    '      メッセージ出力表示
                    With gobjCommDB
                        If .FncGET_MSG(25, 25) Then
                            Frm問合せ.CntFP.mcntFPstrMsg = .mstrMsg_1
                        End If

                    End With

                    Frm問合せ.CntFP.cntsubFP_Disp(5)
                    Frm問合せ.CntFP.Refresh()


                Case C_FＰＤＦ

                    subScreenImage_Get()
                    ' The PDF target is chosen first. Any non-zero status, such as 2 for a
                    ' cancelled dialog, skips the report.
                    intErr = subPDFFile_Out()

                    If intErr <> 0 Then Exit Select

                    gintPrintType = 3

                    objRptPrint.ShowDialog()

                    objRptPrint = Nothing


                Case C_F実行 '   【実行】
                    ' Nothing runs unless a supplier is entered and the range form reports no
                    ' field error.
                    If fnc実行条件チェック() Then

                        Call sub問合せ実行処理()
                        ' After a failed extraction the inquiry screen is not shown.
                        If mdecRec_Cnt <> 0 Then Call sub問合せ実行()

                        .CntFP.cntsubFP_Disp(1)
                    End If

            End Select

            ' Reset after every key, so a cancel set by a field check does not carry over to the
            ' next event.
            .mblnChk_Cancel = False

        End With

    End Sub
    '   ********************************************************************************
    '   *   機能：カーソルが戻ってきたときの処理
    '   *   引数：［イベントタグ］　　　テキストボックスインデックスが入る
    '   ********************************************************************************
    Public Sub gFrmプリント範囲_TxtIn(ByVal e As Integer)

        Dim intRet As Integer

        ' Only the supplier From box (tag 13) is handled; other tags do nothing.
        Select Case e

            Case C_仕入先F

                With gFrmプリント範囲

                    .CntFP.mcntFPstrMsg = ""
                    .CntFP.cntsubFP_Disp(5)

                    gobjSiire.mintKAISYA = gintIni会社
                    ' CInt converts the box text, e.g. "001234" becomes 1234.
                    gobjSiire.mintCD = CInt(.txt仕入先From.Text)

                    ' A supplier that fails the 帳合 check is rejected first. The cancel flag and
                    ' Focus keep the cursor in the supplier box.
                    If gobjSiire.fncSIIRE帳合_Check() = False Then
                        '「帳合形の帳合先ではありません」
                        If gobjCommDB.FncGET_MSG(158, 86) Then
                            .CntFP.mcntFPstrMsg = gobjCommDB.mstrMsg_1
                        End If
                        .CntFP.cntsubFP_Disp(5)
                        .mblnChk_Cancel = True
                        .txt仕入先From.Focus()

                    ElseIf CInt(.txtレポートFrom.Text) <> 0 Then

                        ' A non-zero 締日 box means the date range is derived from the supplier's
                        ' closing days; 0 leaves the dates as entered. The supplier record is
                        ' cleared and keyed in slot 0 before Fnc締日のチェック.
                        Call gobjSiire.sub_Clear_All()

                        gobjSiire.mudtSIIRE(0).mintKAISYA = gintIni会社
                        gobjSiire.mudtSIIRE(0).mintCD = CInt(.txt仕入先From.Text)

                        intRet = gobjSiire.Fnc締日のチェック(CInt(.txtレポートFrom.Text))
                        ' A result of 0 rejects the entry with messages 129 and 71 joined by a
                        ' space. Any other result is used as a slot index into
                        ' gobjSiire.mintSime_date.
                        If intRet = 0 Then
                            If gobjCommDB.FncGET_MSG(129, 71) Then
                                .CntFP.mcntFPstrMsg = gobjCommDB.mstrMsg_1 & " " & gobjCommDB.mstrMsg_2
                            End If
                            .CntFP.cntsubFP_Disp(5)
                            .mblnChk_Cancel = True
                            .txt仕入先From.Focus()

                        Else

                            Call sub範囲日付を取得する(intRet)

                        End If
                    End If
                End With

        End Select

    End Sub

    Private Sub sub範囲日付を取得する(ByVal intNo As Integer)
        Dim intStart_Ym As Integer
        Dim dtmWork As Date
        Dim intI As Integer
        Dim intDay As Integer

        ' The year-month text without slashes, times 100, gives a yyyymm00 number, so adding a day
        ' number yields yyyymmdd. For example, closing day 20 gives yyyymm20, which is formatted
        ' back as yyyy/mm/dd.
        intStart_Ym = CInt(Replace(gFrmプリント範囲.txt年月From.Text, "/", "")) * 100

        ' dtmWork is the first day of the entered month.
        dtmWork = CDate(Format(CInt(Replace(gFrmプリント範囲.txt年月From.Text, "/", "")) * 100 + 1, "0000/00/00"))

        With gFrmプリント範囲
            ' 99 stands for month-end: the To date becomes the last day of the month, e.g.
            ' yyyymm00 + 30 in a 30-day month.
            If gobjSiire.mintSime_date(intNo) = 99 Then
                intDay = System.DateTime.DaysInMonth(dtmWork.Year, dtmWork.Month)
                .txt日付To.Text = Format(intStart_Ym + intDay, "0000/00/00")
            Else
                .txt日付To.Text = Format(intStart_Ym + gobjSiire.mintSime_date(intNo), "0000/00/00")
            End If

            ' When an earlier slot exists, the range starts the day after that slot's closing day
            ' in the same month. With slots 10 and 25 and slot 2 selected, the range is yyyymm11
            ' to yyyymm25.
            If intNo > 1 Then
                intNo = intNo - 1

                If gobjSiire.mintSime_date(intNo) = 99 Then
                    intDay = System.DateTime.DaysInMonth(dtmWork.Year, dtmWork.Month)
                    .txt日付From.Text = Format(intStart_Ym + intDay, "0000/00/00")
                Else
                    .txt日付From.Text = Format(intStart_Ym + gobjSiire.mintSime_date(intNo) + 1, "0000/00/00")

                End If
            Else

                ' For slot 1, the start comes from the previous month. The highest non-zero slot
                ' is taken, dtmWork moves to the first of the prior month, and adding the closing
                ' day gives the day after it. A single closing day 20 yields the prior month's
                ' 21st to this month's 20th; a prior 99 gives this month's 1st.
                For intI = 6 To 1 Step -1

                    If gobjSiire.mintSime_date(intI) <> 0 Then
                        intNo = intI
                        dtmWork = dtmWork.AddMonths(-1)

                        If gobjSiire.mintSime_date(intNo) = 99 Then
                            intDay = System.DateTime.DaysInMonth(dtmWork.Year, dtmWork.Month)
                            .txt日付From.Text = Format(dtmWork.AddDays(intDay), "yyyy/MM/dd")
                        Else
                            .txt日付From.Text = Format(dtmWork.AddDays(gobjSiire.mintSime_date(intNo)), "yyyy/MM/dd")
                        End If
                        Exit For

                    End If
                Next

            End If

        End With

    End Sub

    Private Function fnc実行条件チェック() As Boolean

        Dim strTitle As String
        '****************************************************************************************************************************
        'ERRチェック
        '****************************************************************************************************************************
        fnc実行条件チェック = True
        With gFrmプリント範囲
            ' The supplier label, with its asterisks removed, prefixes message 60 so the message
            ' names the missing field.
            strTitle = Replace(gFrmプリント範囲.lbl仕入先.Text, "*", "")

            ' A zero supplier code stops the run; CLng also reads text such as "000000" as zero.
            If CLng(.txt仕入先From.Text) = 0 Then

                With gobjCommDB
                    If .FncGET_MSG(60, 60) Then
                        gFrmプリント範囲.CntFP.mcntFPstrMsg = strTitle.TrimEnd & .mstrMsg_1
                    End If
                End With
                .CntFP.cntsubFP_Disp(5)
                fnc実行条件チェック = False
                Exit Function
            End If

            ' A field error left flagged on the range form shows message 17 and returns False.
            If .mblnERR_On = True Then
                With gobjCommDB
                    If .FncGET_MSG(17, 17) Then
                        gFrmプリント範囲.CntFP.mcntFPstrMsg = .mstrMsg_1
                    End If
                End With

                .CntFP.cntsubFP_Disp(5)
                fnc実行条件チェック = False
                Exit Function
            End If
        End With
    End Function
    Private Sub subScreenImage_Get()


        ' Alt+PrintScreen is sent and waited for, which places an image of the active window on
        ' the clipboard; the code then reads it back.
        SendKeys.SendWait("%{PRTSC}")

        Dim data As IDataObject = Clipboard.GetDataObject()

        ' Under Mono an empty clipboard gives Nothing rather than an empty data object.
        If data IsNot Nothing AndAlso data.GetDataPresent(DataFormats.Bitmap) Then

            Dim bitmap As Bitmap = CType(data.GetData(DataFormats.Bitmap), Bitmap)
            ' gintSYS_TYPE 0 saves to ScreenImage.bmp in the current folder. Any other value saves
            ' to LOCALUSER\<user id>\ScreenImage.bmp; both paths are relative.
            If gobjCommDB.gintSYS_TYPE = 0 Then
                bitmap.Save("ScreenImage.bmp", System.Drawing.Imaging.ImageFormat.Bmp)
            Else
                bitmap.Save("LOCALUSER\" & gobjCommDB.gstrUSER_ID & "\ScreenImage.bmp", System.Drawing.Imaging.ImageFormat.Bmp)
            End If
            bitmap.Dispose()

        End If

    End Sub

    Private Sub sub問合せ実行()

        ' The store-To and supplier controls are shown first. The store-To trio is hidden again
        ' when the range form hides its store-To box, so both screens show the same fields.
        Frm問合せ.lbl店舗から.Visible = True
        Frm問合せ.txt店舗To.Visible = True
        Frm問合せ.lbl店舗NmTo.Visible = True
        Frm問合せ.lblsiire_t.Visible = True
        Frm問合せ.txtSiire.Visible = True
        Frm問合せ.lblSiireNm.Visible = True


        With gFrmプリント範囲

            If Not .txt店舗To.Visible Then
                Frm問合せ.lbl店舗から.Visible = False
                Frm問合せ.txt店舗To.Visible = False
                Frm問合せ.lbl店舗NmTo.Visible = False
            End If


            Frm問合せ.lbl店舗.Text = Replace(.lbl店舗.Text, "*", " ")
            Frm問合せ.txt店舗From.Text = .txt店舗From.Text
            Frm問合せ.lbl店舗NmFrom.Text = .lbl店舗NmFrom.Text

            Frm問合せ.txt店舗To.Text = .txt店舗To.Text
            Frm問合せ.lbl店舗NmTo.Text = .lbl店舗NmTo.Text

            Frm問合せ.lbl年月.Text = Replace(.lbl年月.Text, "*", " ")
            Frm問合せ.txt年月From.Text = .txt年月From.Text

            ' The inquiry screen's month From/To labels receive the date range, not the
            ' year-month.
            Frm問合せ.lbl年月From.Text = .txt日付From.Text
            Frm問合せ.lbl年月To.Text = .txt日付To.Text

            Frm問合せ.gstrTitleName = gHeaderTitle
            Frm問合せ.lblsiire_t.Text = Replace(.lbl仕入先.Text, "*", " ")
            Frm問合せ.txtSiire.Text = .txt仕入先From.Text
            Frm問合せ.lblSiireNm.Text = .lbl仕入先NmFrom.Text
            Frm問合せ.mintPType = 1


        End With

        ' The supplier is loaded again by code to fill the address and closing-day labels. This is
        ' a separate lookup from the check in TxtIn.
        Call gobjSiire.sub_Clear_All()

        gobjSiire.mudtSIIRE(0).mintKAISYA = gintIni会社
        gobjSiire.mudtSIIRE(0).mintCD = CInt(gFrmプリント範囲.txt仕入先From.Text)
        Call gobjSiire.fnc仕入先_get()

        With gobjSiire
            Dim i As Integer = 0

            Frm問合せ.lblZip.Text = .mudtSIIRE(i).mstrZIPCD
            Frm問合せ.lblAddr1.Text = .mudtSIIRE(i).mstrADDR1
            Frm問合せ.lblAddr2.Text = .mudtSIIRE(i).mstrADDR2

            Frm問合せ.lblSime1.Visible = False
            Frm問合せ.lblSime2.Visible = False
            Frm問合せ.lblSime3.Visible = False
            Frm問合せ.lblSime4.Visible = False
            Frm問合せ.lblSime5.Visible = False
            Frm問合せ.lblSime6.Visible = False

            ' Only non-zero closing days get a visible label. For example, closing days 10 and 25
            ' show two labels and leave four hidden.
            If .mudtSIIRE(i).mintSIME1 <> 0 Then
                Frm問合せ.lblSime1.Visible = True
                Frm問合せ.lblSime1.Text = Format(.mudtSIIRE(i).mintSIME1, "#0")
            End If
            If .mudtSIIRE(i).mintSIME2 <> 0 Then
                Frm問合せ.lblSime2.Visible = True
                Frm問合せ.lblSime2.Text = Format(.mudtSIIRE(i).mintSIME2, "#0")
            End If
            If .mudtSIIRE(i).mintSIME3 <> 0 Then
                Frm問合せ.lblSime3.Visible = True
                Frm問合せ.lblSime3.Text = Format(.mudtSIIRE(i).mintSIME3, "#0")
            End If
            If .mudtSIIRE(i).mintSIME4 <> 0 Then
                Frm問合せ.lblSime4.Visible = True
                Frm問合せ.lblSime4.Text = Format(.mudtSIIRE(i).mintSIME4, "#0")
            End If
            If .mudtSIIRE(i).mintSIME5 <> 0 Then
                Frm問合せ.lblSime5.Visible = True
                Frm問合せ.lblSime5.Text = Format(.mudtSIIRE(i).mintSIME5, "#0")
            End If
            If .mudtSIIRE(i).mintSIME6 <> 0 Then
                Frm問合せ.lblSime6.Visible = True
                Frm問合せ.lblSime6.Text = Format(.mudtSIIRE(i).mintSIME6, "#0")
            End If

        End With

        ' The log line is the title without spaces, followed by the supplier and staff numbers as
        ' comma-separated parts.
        With gobjCommDB

            '   操作ログの出力
            .psbログ出力(Replace(Replace(Frm問合せ.gstrTitleName, " ", ""), "　", "") & _
                        "を表示しました。,仕入先 : " & _
                        Format(CInt(Frm問合せ.txtSiire.Text), "#####0") & "," & _
                        "担当者 : " & _
                        Format(gFrmプリント範囲.glngIni担当者, "############0"))

        End With

        With Frm問合せ
            ' The week-start day, fiscal-year start and closing day are passed to the inquiry form
            ' before it is shown.
            .gintIni週開始曜日 = gintIni週開始曜日
            .mint期首 = gint期首
            .mint締日 = gint締日

            ' Totals are reset before each display because sub合計を作成する adds onto them. mintZan_S is
            ' left alone, since sub前残取得処理_1 has just set it; with no rows the closing balance is
            ' the opening balance.
            mintSiire = 0
            mintHenpin = 0
            mintTax = 0
            mintSonota = 0
            mintHarai = 0
            mintZan_E = mintZan_S

            '問合せ画面サイズ調整
            If gdtbMain.Rows.Count > 16 Then
                ' More than 16 rows widens the grid by 18 pixels, from 950 to 968.
                .dgvMT0891.Width = 950 + 18
            Else
                .dgvMT0891.Width = 950
            End If

            'データ表示
            .dgvMT0891.DataSource = gdtbMain
            ' Totals are computed after binding, from the same gdtbMain the grid displays.
            Call sub合計を作成する()

            ' The format groups digits and shows 0 for zero, e.g. 1234567 as 1,234,567.
            .lblZan_S.Text = Format(mintZan_S, "###,###,##0")
            .lblSiire.Text = Format(mintSiire, "###,###,##0")
            .lblHenpin.Text = Format(mintHenpin, "###,###,##0")
            .lblTax.Text = Format(mintTax, "###,###,##0")
            .lblSonota.Text = Format(mintSonota, "###,###,##0")
            .lblHarai.Text = Format(mintHarai, "###,###,##0")
            .lblZan_E.Text = Format(mintZan_E, "###,###,##0")

            .ShowDialog()

        End With

    End Sub
    Private Sub sub合計を作成する()

        Dim Row As DataRow
        For Each Row In gdtbMain.Rows

            ' Each Long column value is added through CInt onto the totals that the caller reset.
            mintSiire = mintSiire + CInt(Row("SIIRE"))
            mintHenpin = mintHenpin + CInt(Row("HENPIN"))
            mintTax = mintTax + CInt(Row("TAX"))
            mintSonota = mintSonota + CInt(Row("SONOTA"))
            mintHarai = mintHarai + CInt(Row("HARAI"))

            ' The closing balance is not a sum but the ZAN of the last row in the sorted table.
            ' With no rows it stays at the opening balance set in sub問合せ実行. CInt raises an
            ' OverflowException for totals beyond about 2.1 billion either way.
            mintZan_E = CInt(Row("ZAN"))
        Next


    End Sub
    Private Sub sub買掛売掛明細_共通項目作成()

        With gFrm買掛売掛明細

            '   ヒント句の設定
            .gParaヒント(4).strHinto = " /*+ INDEX(urtzm urtzm_idx_1) */ "

            ' The store condition is set only when the store item's flag is 1 in the definition,
            ' as it is in the default file.
            If gudt項目Data(C_店舗).mintFlag = 1 Then

                '店舗範囲が０～９９９９９を越える範囲の時は抽出条件として外す
                If gintIni処理店舗 = 99999 Then
                    If CLng(gFrmプリント範囲.txt店舗From.Text) = 0 And _
                       CLng(gFrmプリント範囲.txt店舗To.Text) >= 99999 Then
                        ' With processing store 99999, a range from 0 up to 99999 or more drops
                        ' the store condition; any narrower range is applied as entered.
                        .gPara基本(2).blnWhereFlag = False
                    Else
                        .gPara基本(2).blnWhereFlag = True
                        .gPara基本(2).lngFrom = CLng(gFrmプリント範囲.txt店舗From.Text)
                        .gPara基本(2).lngTo = CLng(gFrmプリント範囲.txt店舗To.Text)
                    End If
                Else
                    ' Any other processing store pins both ends of the range to that store and
                    ' ignores the store boxes.
                    .gPara基本(2).blnWhereFlag = True
                    .gPara基本(2).lngFrom = gintIni処理店舗
                    .gPara基本(2).lngTo = gintIni処理店舗
                End If
            End If


            '   日付
            .gPara基本(1).blnWhereFlag = True
            ' Dates are passed as yyyymmdd numbers made by removing the slashes from the box text.
            .gPara基本(1).lngFrom = CLng(Replace(gFrmプリント範囲.txt日付From.Text, "/", ""))
            .gPara基本(1).lngTo = CLng(Replace(gFrmプリント範囲.txt日付To.Text, "/", ""))

        End With

    End Sub
    '   *******************************************************************************
    '   *   機能：PDFFile出力処理
    '   *   引数：なし
    '   *   説明：PDFFileの出力先を取得する
    '   *******************************************************************************
    Private Function subPDFFile_Out() As Integer

        Dim intRtn As Integer

        ' The CSV file-dialog fields of gobjCommDB are reused for the PDF target. Unlike the CSV
        ' name, the title and name here drop both full-width and half-width spaces.
        gobjCommDB.mstrCSV_Write_Title = Replace(Replace(gHeaderTitle, "　", ""), " ", "") & "ＰＤＦ書出し"
        gobjCommDB.mstrCSV_Write_Path = gstrIniPDF_PATH

        gobjCommDB.mstrCSV_Write_Name = Replace(Replace(gHeaderTitle, "　", ""), " ", "") & "_" & gstrPGMID & ".PDF"

        gobjCommDB.mstrCSV_Write_Filter = "PDFファイル(*.pdf)|*.PDF"
        gobjCommDB.mstrCSV_Write_Filter_Chk = ".PDF"

        gobjCommDB.pfcCSV_Write_Main()

        intRtn = gobjCommDB.mintCSV_Write_Status


        ' Status 0 shows message 29, 1 shows message 21, 2 shows message 23 and any other status
        ' shows 20. The caller stops on any non-zero value.
        If intRtn = 0 Then  ' OK

            With gobjCommDB
                If .FncGET_MSG(29, 29) Then
                    gFrmプリント範囲.CntFP.mcntFPstrMsg = .mstrMsg_1
                End If
            End With
            gFrmプリント範囲.CntFP.cntsubFP_Disp(5)

        ElseIf intRtn = 1 Then  ' NG

            With gobjCommDB
                If .FncGET_MSG(21, 21) Then
                    gFrmプリント範囲.CntFP.mcntFPstrMsg = .mstrMsg_1
                End If
                gFrmプリント範囲.CntFP.cntsubFP_Disp(5)
            End With

        ElseIf intRtn = 2 Then ' Cancel

            With gobjCommDB
                If .FncGET_MSG(23, 23) Then
                    gFrmプリント範囲.CntFP.mcntFPstrMsg = .mstrMsg_1
                End If
                gFrmプリント範囲.CntFP.cntsubFP_Disp(5)
            End With

        Else
            With gobjCommDB
                If .FncGET_MSG(20, 20) Then
                    gFrmプリント範囲.CntFP.mcntFPstrMsg = .mstrMsg_1
                End If
                gFrmプリント範囲.CntFP.cntsubFP_Disp(5)
            End With
        End If

        Return intRtn

    End Function

#End Region

#Region " 各問合せの処理 "

    Private Sub sub問合せ実行処理()
        Dim strSort As String
        Dim dtbHyouji As DataTable
        Dim dtvbHyouji As DataView
        Dim DRow As DataRowView

        ' The sort order matches the primary-key column order.
        strSort = "TENPO ,  SDATE , DENP , SEQ , LINE "

        mintStepCo = 1

        With gFrmプリント範囲
            ' Progress slot 0 gets the maximum of 3 and slot 1 the current step.
            .CntFP.mcntFPintPbar(0) = 3
            .CntFP.mcntFPintPbar(1) = mintStepCo
            .CntFP.cntsubFP_Disp(6)

            With gobjCommDB
                If .FncGET_MSG(37, 37) Then
                    gFrmプリント範囲.CntFP.mcntFPstrMsg = .mstrMsg_1
                End If
                gFrmプリント範囲.CntFP.cntsubFP_Disp(5)
            End With


            ''''''''''''''''''''''''''''''''''''''''''''''''''''''
            '前残高を取得する
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''
            mdecRec_Cnt = 1
            ' mdecRec_Cnt was just set to 1, so a 0 afterwards can only come from subErr_Syori.
            Call sub前残高取得()

            ' Cleared after the balance fetch and before the details, because subMain_Update adds
            ' onto existing rows; rows left from an earlier run would otherwise be summed into.
            gdtbMain.Clear()


            ' Without an opening balance the running balance has no seed, so no details are fetched.
            If mdecRec_Cnt <> 0 Then Call sub伝票明細取得()

            '問合せＤａｔａＴａｂｌｅを更新
            dtvbHyouji = gdtbMain.DefaultView
            ' The sort is applied by importing the sorted default view into a clone, since the
            ' view's order is not the table's own row order. The clone keeps the columns and
            ' primary key.
            dtbHyouji = gdtbMain.Clone
            dtvbHyouji.Sort = strSort
            For Each DRow In dtvbHyouji
                dtbHyouji.ImportRow(DRow.Row)
            Next

            gdtbMain.Clear()
            ' gdtbMain now refers to the sorted clone. The next run clears and refills this
            ' object, and sub問合せ実行 binds the grid to it.
            gdtbMain = dtbHyouji

            .CntFP.mcntFPintPbar(1) = 0
            .CntFP.cntsubFP_Disp(6)

            .CntFP.mcntFPstrMsg = ""
            .CntFP.cntsubFP_Disp(5)

            ' mdecRec_Cnt is 0 here only when subErr_Syori ran during either fetch. An empty
            ' result leaves it at 1.
            If mdecRec_Cnt = 0 Then

                '対象データがありません
                With gobjCommDB
                    If .FncGET_MSG(15, 15) Then
                        MsgBox(.mstrMsg_1, MsgBoxStyle.OkOnly)
                    End If
                End With

                If .txt店舗From.Enabled Then
                    .txt店舗From.Focus()
                Else
                    .txt日付From.Focus()
                End If

                .CntFP.mcntFPintPbar(1) = 0
                .CntFP.cntsubFP_Disp(6)

            End If

        End With

    End Sub
    Private Sub subDate_get(ByVal intSouYyyyMm As Integer)

        ' Start and end year-month are both set to the given yyyymm, so Fnc年月範囲取得 covers that
        ' single period. Its two results are stored as yyyy/mm/dd strings in gdtmS_Date and
        ' gdtmE_Date.
        With gobj日付管理
            .mint期首 = gint期首
            .mint締日 = gint締日
            .mintStart年月度 = intSouYyyyMm
            .mintEnd年月度 = intSouYyyyMm
            .Fnc年月範囲取得()
            gdtmS_Date = Format(.mintStart月日付, "0000/00/00")
            gdtmE_Date = Format(.mintEnd月日付, "0000/00/00")
        End With

    End Sub
    Private Sub subMain_Table_Date_set()

        ' Passes gdtbMain and the store From/To numbers to Fnc店舗をDataTableへ under the configured
        ' company.
        With gobjTenpo
            .mintKAISYA = gintIni会社
            .Fnc店舗をDataTableへ(gdtbMain, CInt(gFrmプリント範囲.txt店舗From.Text), CInt(gFrmプリント範囲.txt店舗To.Text))
        End With
    End Sub


    Private Sub sub前残高取得()

        With gFrm買掛売掛明細

            '各種パラメータの初期化
            .subPara_new()

            '   各種パラメータの設定
            .gintDataTableNo = 1               '移送するデータテーブルのＮＯ
            ' These settings are applied after subPara_new, so each fetch builds its parameters
            ' from the freshly initialised set.
            .gintBaraType = C_基本
            .gblnFrmDisp = True                'Frm買掛売掛から呼ばれている

            '   *** 抽出条件 ***
            .gbln帳合Type = True               '帳合

            '   ヒント句の設定
            .gParaヒント(7).strHinto = " /* +INDEX(sitzt_idx_1) */ "

            ' Store and date conditions come from sub買掛売掛明細_共通項目作成, shared with the detail fetch,
            ' so both extractions cover the same stores and dates.
            Call sub買掛売掛明細_共通項目作成()

            '   仕入先
            .gPara基本(3).blnWhereFlag = True
            ' Both ends are pinned to the one entered supplier code. Parameter 12 below receives
            ' the same code.
            .gPara基本(3).lngFrom = CLng(gFrmプリント範囲.txt仕入先From.Text)
            .gPara基本(3).lngTo = CLng(gFrmプリント範囲.txt仕入先From.Text)

            '   伝票区分
            .gPara基本(12).blnWhereFlag = True
            .gPara基本(12).lngFrom = CLng(gFrmプリント範囲.txt仕入先From.Text)
            .gPara基本(12).lngTo = CLng(gFrmプリント範囲.txt仕入先From.Text)
            .gPara基本(12).intGroup = C_基本
            '   *** 取得条件 ***
            '   日売、週売、月売
            .gPara取得(1).blnGetFlag = True
            ' Parameters 1 and 2 are requested with intTotal41 set to 1, together with parameter
            ' 41 and detail 1.
            .gPara取得(1).intTotal41 = 1
            .gPara取得(2).blnGetFlag = True
            .gPara取得(2).intTotal41 = 1
            '   分類
            .gPara取得(41).blnGetFlag = True

            '   *** 明細条件 ***
            .gPara明細(1).blnGetFlag = True


            ' ShowDialog runs the extraction on the helper form; gblnCancel afterwards tells
            ' whether it completed.
            .ShowDialog()

            If Not .gblnCancel Then
                mdecRec_Cnt = 1
                ' Success seeds the opening balance. Failure goes to subErr_Syori, which zeroes
                ' mdecRec_Cnt so that sub問合せ実行処理 skips the detail fetch.
                Call sub前残取得処理_1()
            Else
                Call subErr_Syori()
                Exit Sub
            End If
        End With

    End Sub
    Private Sub sub前残取得処理_1()

        '   前残高取得
        With gFrm買掛売掛明細
            ' Only the first output row's TOT1_KURI is used; no rows means an opening balance of
            ' 0.
            If .gudtOutTable_1.Rows.Count = 0 Then
                mintZan_S = 0
            Else
                Dim DRow As DataRow
                DRow = .gudtOutTable_1.Rows(0)
                mintZan_S = DRow("TOT1_KURI")
            End If
        End With

        ' gItemData.decZan_E is seeded here and then advanced by each detail row in
        ' subRowData_Syori, so this must run before sub伝票明細取得.
        gItemData.decZan_E = mintZan_S

    End Sub


    Private Sub sub伝票明細取得()

        With gFrm買掛売掛明細

            '各種パラメータの初期化
            .subPara_new()

            '   各種パラメータの設定
            .gintDataTableNo = 1               '移送するデータテーブルのＮＯ
            ' The same table number, grouping and display flag as the balance fetch are used, but
            ' here without the 帳合 type and without parameter 3.
            .gintBaraType = C_基本
            .gblnFrmDisp = True                'Frm買掛売掛から呼ばれている

            '   *** 抽出条件 ***
            '   ヒント句の設定
            .gParaヒント(7).strHinto = " /* +INDEX(sitzt_idx_1) */ "

            Call sub買掛売掛明細_共通項目作成()

            '   仕入先
            .gPara基本(12).blnWhereFlag = True
            .gPara基本(12).lngFrom = CLng(gFrmプリント範囲.txt仕入先From.Text)
            .gPara基本(12).lngTo = CLng(gFrmプリント範囲.txt仕入先From.Text)

            '   店舗
            .gPara基本(2).intGroup = C_基本
            '   日付
            .gPara基本(1).intGroup = C_バラ
            ' Group numbers 0 to 5 go to parameters 2, 1, 6, 7, 5 and 10 respectively.
            .gPara基本(6).intGroup = 2
            .gPara基本(7).intGroup = 3
            .gPara基本(5).intGroup = 4
            .gPara基本(10).intGroup = 5

            '   *** 取得条件 ***

            '   仕入科目単位に展開、残高
            .gPara取得(3).blnGetFlag = True

            '   *** 明細条件 ***
            '   仕入科目単位に展開
            .gPara明細(2).blnGetFlag = True
            ' Details 2 to 6, 19 and 16 are requested for this fetch.
            .gPara明細(3).blnGetFlag = True
            .gPara明細(4).blnGetFlag = True
            .gPara明細(5).blnGetFlag = True
            .gPara明細(6).blnGetFlag = True

            .gPara明細(19).blnGetFlag = True
            .gPara明細(16).blnGetFlag = True


            .ShowDialog()

            If Not .gblnCancel Then
                mdecRec_Cnt = 1
                ' Success folds every output row into gdtbMain through subRowData_Syori.
                Call subdtbData_To_dtbMain_Syori()
            Else
                Call subErr_Syori()
                Exit Sub
            End If
        End With

    End Sub


    Private Sub subErr_Syori()

        'システムエラーに行を移行
        MsgBox("エラーが発生しましたので、処理を中止してください。")

        ' Zeroing mdecRec_Cnt is what sub問合せ実行処理 and gFrmプリント範囲_Out test to stop the run and skip
        ' the inquiry screen.
        mdecRec_Cnt = 0

        With gFrmプリント範囲
            .CntFP.mcntFPintPbar(1) = 0
            .CntFP.cntsubFP_Disp(6)

            .CntFP.mcntFPstrMsg = ""
            .CntFP.cntsubFP_Disp(5)

        End With
    End Sub


#End Region

End Class
