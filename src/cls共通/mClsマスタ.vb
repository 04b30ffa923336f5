'-------------------------------------------------------------------------------
'　機能：マスタ参照（システム・仕入先・名称・店舗・部門・商品）
'-------------------------------------------------------------------------------
Namespace cls共通

    ''' <summary>
    ''' システムマスタ
    ''' </summary>
    Public Class mClsシステム

        Public Structure SYSTM
            Dim mintKAISYA As Integer
            Dim mintHAJIME As Integer
            Dim mintSIME As Integer
        End Structure

        Public mcnnMate As NpgsqlConnection
        Public mobjcommDB As mCls共通
        ''' <summary>
        ''' Single element. The caller puts the company in element 0 before calling fncシステム_get,
        ''' which fills the other fields.
        ''' </summary>
        Public mudtSYSTM(0) As SYSTM

        Public Sub subシステム_Clear_All()
            ' ReDim replaces element 0 with a zeroed structure, so the company key must be set
            ' again.
            ReDim mudtSYSTM(0)
        End Sub

        'mudtSYSTM(0).mintKAISYA の会社を読む
        Public Function fncシステム_get() As Boolean
            ' When the company has no row, the method returns False and leaves the fields
            ' unchanged.
            Dim dtb As DataTable = mCls共通.fncSQL(mcnnMate, "select hajime, sime from m_system where kaisya = @p0", mudtSYSTM(0).mintKAISYA)
            If dtb.Rows.Count = 0 Then Return False
            mudtSYSTM(0).mintHAJIME = dtb.Rows(0)("hajime")
            mudtSYSTM(0).mintSIME = dtb.Rows(0)("sime")
            Return True
        End Function

    End Class

    ''' <summary>
    ''' 仕入先マスタ
    ''' </summary>
    Public Class mCls仕入先

        Public Structure SIIRE
            Dim mintKAISYA As Integer
            Dim mintCD As Integer
            Dim mstrZIPCD As String
            Dim mstrADDR1 As String
            Dim mstrADDR2 As String
            Dim mintSIME1 As Integer
            Dim mintSIME2 As Integer
            Dim mintSIME3 As Integer
            Dim mintSIME4 As Integer
            Dim mintSIME5 As Integer
            Dim mintSIME6 As Integer
        End Structure

        Public mcnnMate As NpgsqlConnection
        Public mobjcommDB As mCls共通
        Public mintKAISYA As Integer
        Public mintCD As Integer
        ''' <summary>
        ''' Set by fncSIIRE_Check. It is empty when the supplier is not found.
        ''' </summary>
        Public mstrSIIRE_Name As String
        Public mudtSIIRE(0) As SIIRE
        '締日（99＝月末）
        Public mintSime_date(6) As Integer

        ''' <summary>
        ''' Shared lookup for the methods below. It returns Nothing when there is no row, and select
        ''' * supplies every column they read by name.
        ''' </summary>
        Private Function fnc仕入先行(ByVal intKaisya As Integer, ByVal intCD As Integer) As DataRow
            Dim dtb As DataTable = mCls共通.fncSQL(mcnnMate, "select * from m_siire where kaisya = @p0 and siire_cd = @p1", intKaisya, intCD)
            If dtb.Rows.Count = 0 Then Return Nothing
            Return dtb.Rows(0)
        End Function

        Public Function fncSIIRE_Check() As Boolean
            ' Keyed by mintKAISYA and mintCD, while fnc仕入先_get and Fnc締日のチェック use the keys in
            ' mudtSIIRE(0).
            Dim row As DataRow = fnc仕入先行(mintKAISYA, mintCD)
            mstrSIIRE_Name = ""
            If row Is Nothing Then Return False
            mstrSIIRE_Name = row("siire_name")
            Return True
        End Function

        '帳合形の帳合先ならTrue
        Public Function fncSIIRE帳合_Check() As Boolean
            Dim row As DataRow = fnc仕入先行(mintKAISYA, mintCD)
            ' AndAlso makes a missing supplier return False without reading tyoai_flg.
            Return row IsNot Nothing AndAlso CInt(row("tyoai_flg")) = 1
        End Function

        Public Sub sub_Clear_All()
            ReDim mudtSIIRE(0)
            ' Zeroes the cached closing days along with the record.
            ReDim mintSime_date(6)
        End Sub

        'mudtSIIRE(0) のキーで読む
        Public Function fnc仕入先_get() As Boolean
            ' Needs mudtSIIRE(0).mintKAISYA and mintCD set. Address and closing days are filled
            ' only when the row exists.
            Dim row As DataRow = fnc仕入先行(mudtSIIRE(0).mintKAISYA, mudtSIIRE(0).mintCD)
            If row Is Nothing Then Return False
            With mudtSIIRE(0)
                .mstrZIPCD = row("zipcd")
                .mstrADDR1 = row("addr1")
                .mstrADDR2 = row("addr2")
                .mintSIME1 = row("sime1")
                .mintSIME2 = row("sime2")
                .mintSIME3 = row("sime3")
                .mintSIME4 = row("sime4")
                .mintSIME5 = row("sime5")
                .mintSIME6 = row("sime6")
            End With
            Return True
        End Function

        '締日が仕入先の何番目の締日かを返す（ないときは０）
        Public Function Fnc締日のチェック(ByVal intDay As Integer) As Integer
            ' Refreshes all six cached closing days as a side effect, but only when the supplier
            ' exists.
            Dim row As DataRow = fnc仕入先行(mudtSIIRE(0).mintKAISYA, mudtSIIRE(0).mintCD)
            Dim intRet As Integer = 0
            If row Is Nothing Then Return 0
            For i As Integer = 6 To 1 Step -1
                ' The loop runs from 6 down to 1, so when a day is in several slots the lowest
                ' slot wins: with sime2 = sime5 = 20 and intDay 20 the result is 2. An intDay of 0
                ' always gives 0.
                mintSime_date(i) = row("sime" & i)
                If mintSime_date(i) = intDay And intDay <> 0 Then intRet = i
            Next
            Return intRet
        End Function

    End Class

    ''' <summary>
    ''' 名称マスタ
    ''' </summary>
    Public Class mCls名称

        Public mcnnMate As NpgsqlConnection
        Public mobjcommDB As mCls共通
        Public mintKaisya As Integer
        Public mintMain As Integer
        Public mlngSub As Long
        Public mstrSname_Name As String

        Public Function fncSname_Check() As Boolean
            ' On a match the name is the first column. Otherwise it is left empty and the method
            ' returns False.
            Dim dtb As DataTable = mCls共通.fncSQL(mcnnMate, "select sname from m_sname where kaisya = @p0 and main_key = @p1 and sub_key = @p2", mintKaisya, mintMain, mlngSub)
            mstrSname_Name = ""
            If dtb.Rows.Count = 0 Then Return False
            mstrSname_Name = dtb.Rows(0)(0)
            Return True
        End Function

    End Class

    ''' <summary>
    ''' 店舗マスタ
    ''' </summary>
    Public Class mCls店舗

        Public mcnnMate As NpgsqlConnection
        Public mobjcommDB As mCls共通
        Public mintKAISYA As Integer

        '範囲内の店舗を１行ずつ追加する
        Public Function Fnc店舗をDataTableへ(ByVal dtb As DataTable, ByVal intFrom As Integer, ByVal intTo As Integer) As Boolean
            ' Appends to the given table, which must have a TENPO column, and keeps its existing
            ' rows. The result is True even when no store is in range.
            For Each row As DataRow In mCls共通.fncSQL(mcnnMate, "select tenpo_cd from m_tenpo where kaisya = @p0 and tenpo_cd between @p1 and @p2 order by tenpo_cd", mintKAISYA, intFrom, intTo).Rows
                Dim rowNew As DataRow = dtb.NewRow
                rowNew("TENPO") = row(0)
                dtb.Rows.Add(rowNew)
            Next
            Return True
        End Function

    End Class

    ''' <summary>
    ''' 部門マスタ
    ''' </summary>
    Public Class mCls部門
        Public mcnnMate As NpgsqlConnection
        Public mobjcommDB As mCls共通
    End Class

    ''' <summary>
    ''' 商品マスタ
    ''' </summary>
    Public Class mCls商品
        Public mcnnMate As NpgsqlConnection
        Public mobjcommDB As mCls共通
    End Class

    ''' <summary>
    ''' マスタ検索
    ''' </summary>
    Public Class mClsMs_Get
        Public mcnnMate As NpgsqlConnection
    End Class

    ''' <summary>
    ''' 日付管理：締日単位の年月範囲
    ''' </summary>
    Public Class mCls日付管理

        ''' <summary>
        ''' The 年月度 inputs are yyyyMM integers. Fnc年月範囲取得 writes the two 月日付 results as yyyyMMdd
        ''' integers.
        ''' </summary>
        Public mint期首 As Integer
        Public mint締日 As Integer
        Public mintStart年月度 As Integer
        Public mintEnd年月度 As Integer
        Public mintStart月日付 As Integer
        Public mintEnd月日付 As Integer

        '開始年月度の前月締日の翌日から、終了年月度の締日まで（締日 0・99 は月末）
        Public Sub Fnc年月範囲取得()
            ' \ 100 gives the year and Mod 100 the month. Both dates start on the 1st.
            Dim dtmStart As Date = DateSerial(mintStart年月度 \ 100, mintStart年月度 Mod 100, 1)
            Dim dtmEnd As Date = DateSerial(mintEnd年月度 \ 100, mintEnd年月度 Mod 100, 1)
            ' A closing day of 0 or 99 means calendar months: from the 1st of the start month to
            ' the last day of the end month.
            If mint締日 = 0 Or mint締日 = 99 Then
                dtmEnd = dtmEnd.AddMonths(1).AddDays(-1)
            Else
                ' Adding the closing day to the previous month's 1st lands on the day after
                ' closing. With 20, the range runs from the 21st of the month before the start to
                ' the 20th of the end month.
                dtmStart = dtmStart.AddMonths(-1).AddDays(mint締日)
                dtmEnd = dtmEnd.AddDays(mint締日 - 1)
            End If
            mintStart月日付 = CInt(Format(dtmStart, "yyyyMMdd"))
            mintEnd月日付 = CInt(Format(dtmEnd, "yyyyMMdd"))
        End Sub

    End Class

    Public Class mcls4Out5in
    End Class

End Namespace
