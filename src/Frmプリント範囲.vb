'-------------------------------------------------------------------------------
'　機能：プリント範囲（抽出条件の入力画面）
'　備考：項目は画面定義（gudt項目Data）のフラグ１のものだけを表示する。
'　　　　F3 中止と F13 担当者はこの画面で処理し、ほかのキーは Frmプリント範囲_Out で返す。
'-------------------------------------------------------------------------------
Public Class Frmプリント範囲

    ''' <summary>使用可のファンクションキー番号（Shift は +12）</summary>
    Public Event Frmプリント範囲_Out(ByVal e As Integer)
    ''' <summary>テキストボックスを抜けたときの番号（項目No×2－1：From、×2：To）</summary>
    Public Event Frmプリント範囲_TxtIn(ByVal e As Integer)

    ''' <summary>
    ''' Screen definition file name. The settings form appends it to gstrAPL_PATH to locate the
    ''' file.
    ''' </summary>
    Public mstr画面定義_File As String
    ''' <summary>
    ''' Indexed by item number. sub項目登録 reads entries 1, 2, 3, 7 and 14, and txt_Enter maps a text
    ''' box Tag back to its entry.
    ''' </summary>
    Public gudt項目Data() As 項目Data
    Public gudtチェックボックス項目Data() As ボックス項目Data
    Public gudtラジオボックス項目Data() As ボックス項目Data
    Public gudtCommandData() As CommandData
    ''' <summary>
    ''' Enabled state of keys 1 to 24, copied to the key panel by subFkey_Function.
    ''' </summary>
    Public Fkey(24) As Boolean
    ''' <summary>
    ''' txt_Validating clears this before raising Frmプリント範囲_TxtIn. A handler sets it True to keep
    ''' focus in the field, and txt_Enter then keeps that handler's message.
    ''' </summary>
    Public mblnChk_Cancel As Boolean
    ''' <summary>
    ''' Set by fnc入力チェック and cleared by sub中止.
    ''' </summary>
    Public mblnERR_On As Boolean
    Public glngIni担当者 As Long
    Public mcnnMate As NpgsqlConnection
    Public gobjCommDB As cls共通.mCls共通

    Public gdtbTenpo As DataTable
    Public gdtbSiire As DataTable
    Public gdtbTanto As DataTable
    Public gdtbBumon As DataTable

    Const C_F中止 As Integer = 3
    Const C_F実行 As Integer = 12
    Const C_F担当 As Integer = 13

    '項目No ごとのコントロール
    Private mlbl項目(15) As Label
    ''' <summary>
    ''' Indexed by item number 1 to 15. Numbers that are not registered stay Nothing and fnc入力チェック
    ''' skips them.
    ''' </summary>
    Private mtxtFrom(15) As NnsTextBox.NnsTextBox
    Private mtxtTo(15) As NnsTextBox.NnsTextBox
    Private mlblNote(15) As Label
    '中止で戻す初期値
    Private mstr初期値 As New Dictionary(Of NnsTextBox.NnsTextBox, String)

    Private Sub Frmプリント範囲_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        'マスタの読込
        gdtbTenpo = cls共通.mCls共通.fncSQL(mcnnMate, "select tenpo_cd, tenpo_name from m_tenpo where kaisya = @p0 order by tenpo_cd", gintIni会社)
        gdtbSiire = cls共通.mCls共通.fncSQL(mcnnMate, "select siire_cd, siire_name from m_siire where kaisya = @p0 order by siire_cd", gintIni会社)
        gdtbTanto = cls共通.mCls共通.fncSQL(mcnnMate, "select tanto_cd, tanto_name from m_tanto where kaisya = @p0 order by tanto_cd", gintIni会社)
        gdtbBumon = cls共通.mCls共通.fncSQL(mcnnMate, "select bumon_cd, bumon_name from m_bumon where kaisya = @p0 order by bumon_cd", gintIni会社)
        glngIni担当者 = mdlMT0891.glngIni担当者

        ' Items 1 and 3 have both From and To boxes. Items 2, 7 and 14 pass Nothing for To, so
        ' their To slot stays empty.
        sub項目登録(1, lbl店舗, {txt店舗From, txt店舗To}, {lbl店舗NmFrom, lbl店舗NmTo}, Nothing)
        sub項目登録(2, lbl年月, {txt年月From, Nothing}, {Nothing, Nothing}, lbl年月Note)
        sub項目登録(3, lbl日付, {txt日付From, txt日付To}, {Nothing, Nothing}, lbl日付Note)
        sub項目登録(7, lbl仕入先, {txt仕入先From, Nothing}, {lbl仕入先NmFrom, Nothing}, Nothing)
        sub項目登録(14, lblレポート, {txtレポートFrom, Nothing}, {Nothing, Nothing}, lblレポートNote)

        '年月は当月、日付は当月の初日と末日
        Dim dtm当月 As Date = DateSerial(Today.Year, Today.Month, 1)
        txt年月From.Text = Format(dtm当月, "yyyy/MM")
        txt日付From.Text = Format(dtm当月, "yyyy/MM/dd")
        ' These defaults overwrite the initial values that sub項目登録 wrote. Going back one day from
        ' the first of next month gives the month's last day, for example the 30th in a 30-day
        ' month.
        txt日付To.Text = Format(dtm当月.AddMonths(1).AddDays(-1), "yyyy/MM/dd")

        '処理店舗が決まっているときは変更できない
        If gintIni処理店舗 <> 99999 Then
            ' The rule applies to any store value other than 99999.
            txt店舗From.Text = CStr(gintIni処理店舗)
            txt店舗To.Text = CStr(gintIni処理店舗)
            txt店舗From.Enabled = False
            txt店舗To.Enabled = False
        End If

        ' Concat over both arrays yields the Nothing slots too, so the check skips them. sub中止
        ' restores exactly this state.
        For Each txt As NnsTextBox.NnsTextBox In mtxtFrom.Concat(mtxtTo)
            If txt IsNot Nothing Then mstr初期値(txt) = txt.Text
        Next
        sub名称表示()

    End Sub

    '画面定義に従って項目を配置する（txt・lblNm は From, To の順。名称は店舗・仕入先だけ）
    Private Sub sub項目登録(ByVal intNo As Integer, ByVal lbl As Label, ByVal txt() As NnsTextBox.NnsTextBox,
                        ByVal lblNm() As Label, ByVal lblNote As Label)

        ' gudt項目Data must hold an entry at intNo. A flag of 1 shows the item. Any other value
        ' hides it, but the item is still placed and its handlers are attached.
        Dim udt As 項目Data = gudt項目Data(intNo)
        Dim blnUse As Boolean = (udt.mintFlag = 1)
        ' Controls run left to right from the right edge of the caption: the From box, its name
        ' label and an 8 px gap, then the same for To, then the note.
        Dim intX As Integer = udt.mintPosX + lbl.Width

        mlbl項目(intNo) = lbl
        mtxtFrom(intNo) = txt(0)
        mtxtTo(intNo) = txt(1)
        mlblNote(intNo) = lblNote

        lbl.Text = udt.mstrName
        lbl.Location = New Point(udt.mintPosX, udt.mintPosY)
        lbl.Visible = blnUse

        For i As Integer = 0 To 1
            If txt(i) Is Nothing Then Continue For
            ' From gets 2n-1 and To gets 2n, so item 7 gives 13 and 14. txt_Enter reverses this
            ' with (Tag+1)\2, which gives 7 for both.
            txt(i).Tag = intNo * 2 - 1 + i
            txt(i).Location = New Point(intX, udt.mintPosY - 2)
            txt(i).Text = CStr(If(i = 0, udt.mlngInitFrom, udt.mlngInitTo))
            txt(i).NnsMaxByte = udt.mintNnsMaxByte
            ' Both boxes take the definition's initial From and To as their allowed minimum and
            ' maximum, and fnc入力チェック enforces them.
            txt(i).NnsMinValue = udt.mlngInitFrom
            txt(i).NnsMaxValue = udt.mlngInitTo
            ' Tab order pairs the boxes: definition index k gives 2k for From and 2k+1 for To.
            txt(i).TabIndex = udt.mintIndex * 2 + i
            txt(i).TabStop = (udt.mintTabStop = 1)
            ' The To box shows only when the item is used and the definition's To flag is 1. A
            ' name label follows the visibility of its own box.
            txt(i).Visible = blnUse And (i = 0 Or udt.mintToTxtFlag = 1)
            intX += txt(i).Width
            AddHandler txt(i).Enter, AddressOf txt_Enter
            AddHandler txt(i).Validating, AddressOf txt_Validating

            If lblNm(i) IsNot Nothing Then
                lblNm(i).Location = New Point(intX, udt.mintPosY)
                lblNm(i).Visible = txt(i).Visible
                intX += lblNm(i).Width
            End If
            intX += 8
        Next

        If lblNote IsNot Nothing Then
            lblNote.Text = udt.mstrNoteContents
            lblNote.Location = New Point(intX, udt.mintPosY)
            ' The note shows only for a used item with a non-zero note flag.
            lblNote.Visible = blnUse And udt.mintNoteFlag <> 0
        End If

    End Sub

    Private Sub txt_Enter(ByVal sender As Object, ByVal e As EventArgs)
        '戻されたときは戻した側のメッセージを残す
        If mblnChk_Cancel Then Exit Sub
        ' Shows the item's first memo as a hint, with trailing spaces removed.
        CntFP.mcntFPstrMsg = gudt項目Data((CInt(CType(sender, Control).Tag) + 1) \ 2).mstrMemo1.TrimEnd
        CntFP.cntsubFP_Disp(5)
    End Sub

    Private Sub txt_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)

        ' Names are refreshed even when the check fails. On failure e.Cancel stays False, and the
        ' error remains in mblnERR_On and the message line.
        sub名称表示()
        If fnc入力チェック() = False Then Exit Sub

        ' Handlers of Frmプリント範囲_TxtIn may set the flag back to True to reject leaving the box.
        mblnChk_Cancel = False
        RaiseEvent Frmプリント範囲_TxtIn(CInt(CType(sender, Control).Tag))
        If mblnChk_Cancel Then e.Cancel = True

    End Sub

    '店舗・仕入先の名称
    Private Sub sub名称表示()
        ' An empty or non-numeric code gives an empty name.
        lbl店舗NmFrom.Text = cls共通.mCls共通.fncマスタ名称(gdtbTenpo, txt店舗From.Text)
        lbl店舗NmTo.Text = cls共通.mCls共通.fncマスタ名称(gdtbTenpo, txt店舗To.Text)
        lbl仕入先NmFrom.Text = cls共通.mCls共通.fncマスタ名称(gdtbSiire, txt仕入先From.Text)
    End Sub

    '入力チェック：範囲、日付、From＞To。誤りは mblnERR_On とメッセージ行へ
    Private Function fnc入力チェック() As Boolean

        ' Only one message is kept. Each error overwrites the last one, and the loop runs from
        ' item 15 down to 1, so the lowest-numbered item's error is the one shown.
        Dim strErr As String = ""

        For i As Integer = 15 To 1 Step -1
            If mtxtFrom(i) Is Nothing OrElse Not mtxtFrom(i).Visible Then Continue For
            ' The caption with "*" and ":" removed is used in the messages.
            Dim strCap As String = Replace(Replace(mlbl項目(i).Text, "*", ""), ":", "").Trim
            Dim decVal(1) As Decimal
            For j As Integer = 0 To 1
                Dim txt As NnsTextBox.NnsTextBox = If(j = 0, mtxtFrom(i), mtxtTo(i))
                ' A missing or hidden To box copies the From value, so single-value items always
                ' pass the From>To comparison.
                If txt Is Nothing OrElse Not txt.Visible Then
                    decVal(j) = decVal(0)
                    Continue For
                End If
                ' Slashes are dropped, so "yyyy/MM" is tested as the number yyyyMM against the
                ' definition's numeric limits.
                Dim strVal As String = Replace(txt.Text, "/", "")
                Dim dtm As Date
                If Not IsNumeric(strVal) OrElse CDec(strVal) < txt.NnsMinValue OrElse CDec(strVal) > txt.NnsMaxValue Then
                    strErr = strCap & "の値が範囲外です。"
                ElseIf (i = 2 Or i = 3) AndAlso Not Date.TryParseExact(strVal, If(i = 2, "yyyyMM", "yyyyMMdd"), Nothing, Globalization.DateTimeStyles.None, dtm) Then
                    strErr = strCap & "が正しい日付ではありません。"
                Else
                    decVal(j) = CDec(strVal)
                    If i = 2 Then txt.Text = Format(dtm, "yyyy/MM")
                    If i = 3 Then txt.Text = Format(dtm, "yyyy/MM/dd")
                End If
            Next
            ' The From>To test runs only while no error has been found. Once an item fails, the
            ' lower-numbered items are still range-checked but not compared.
            If strErr = "" And decVal(0) > decVal(1) Then strErr = strCap & "の開始が終了を越えています。"
        Next

        ' On success the message line is left unchanged.
        mblnERR_On = (strErr <> "")
        If mblnERR_On Then
            CntFP.mcntFPstrMsg = strErr
            CntFP.cntsubFP_Disp(5)
        End If
        Return Not mblnERR_On

    End Function

    '入力が戻されていても閉じられるようにする
    Private Sub Frmプリント範囲_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        e.Cancel = False
    End Sub

    Public Sub subFkey_Function()
        For i As Integer = 1 To 24
            ' Copies the form's Fkey array to the panel and redraws the keys.
            CntFP.mcntFPintF_FUNC(i) = Fkey(i)
        Next
        CntFP.cntsubFP_Disp(1)
    End Sub

    Private Sub Frmプリント範囲_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode >= Keys.F1 And e.KeyCode <= Keys.F12 Then
            e.Handled = True
            ' F1 maps to 1 and F12 to 12, and Shift adds 12, so Shift+F3 gives 15. The panel drops
            ' keys that are not enabled.
            CntFP.cntFkey_Down_Chk(e.KeyCode - Keys.F1 + 1 + If(e.Shift, 12, 0))
        End If
    End Sub

    ''' <summary>
    ''' F3 and F13 are handled here. For F12 the input check runs first so listeners can read
    ''' mblnERR_On. The event is raised for every other enabled key whatever the result.
    ''' </summary>
    Private Sub CntFP_cntFkey_Down(ByVal e As Integer) Handles CntFP.cntFkey_Down
        Select Case e
            Case C_F中止
                sub中止()
            Case C_F担当
                sub担当者変更()
            Case Else
                If e = C_F実行 Then fnc入力チェック()
                RaiseEvent Frmプリント範囲_Out(e)
        End Select
    End Sub

    '中止：初期値に戻す
    Private Sub sub中止()
        ' Writes back the values captured at the end of Load.
        For Each kv As KeyValuePair(Of NnsTextBox.NnsTextBox, String) In mstr初期値
            kv.Key.Text = kv.Value
        Next
        sub名称表示()
        mblnERR_On = False
        CntFP.mcntFPstrMsg = ""
        CntFP.cntsubFP_Disp(5)
        ' Moves focus to the first tab-stop control after the header panel.
        SelectNextControl(CntHP, True, True, True, True)
    End Sub

    '担当者の変更
    Private Sub sub担当者変更()
        ' The default is the current number padded to five digits. Cancel returns an empty string,
        ' which is not numeric, so nothing changes.
        Dim strIn As String = InputBox("担当者番号を入力してください。", Me.Text, Format(glngIni担当者, "00000"))
        If Not IsNumeric(strIn) Then Exit Sub
        glngIni担当者 = CLng(strIn)
        ' Header label 8 shows the person number, e.g. 42 as 00042. The log line below uses no
        ' leading zeros.
        CntHP.mcntHP_NAME(8) = Format(glngIni担当者, "00000")
        CntHP.mcntHP_Disp()
        gobjCommDB.psbログ出力("担当者を変更しました。,担当者 : " & Format(glngIni担当者, "############0"))
    End Sub

End Class
