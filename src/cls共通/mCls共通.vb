'-------------------------------------------------------------------------------
'　機能：共通処理（初期設定ファイル・ＤＢ接続・メッセージ・操作ログ・ファイル指定）
'-------------------------------------------------------------------------------
Imports System.Xml.Serialization

Namespace cls共通

    Public Class mCls共通

        ''' <summary>
        ''' 共通初期設定ファイル（起動フォルダ\INI\初期設定.xml）の内容
        ''' </summary>
        Public Structure Xml初期設定Data
            Dim Xml会社 As Integer
            Dim Xml店舗 As Integer
            Dim Xml名称 As String
            Dim Xml端末 As Integer
            Dim Xml端末名称 As String
            Dim Xml担当者 As String
            Dim Xml複数起動 As Integer
            Dim Xmlオラクル As String
            Dim XmlCSV_READ_PATH As String
            Dim XmlCSV_READ_PATHLast As String
            Dim XmlCSV_READ_Last As Integer
            Dim XmlCSV_WRITE_PATH As String
            Dim XmlCSV_WRITE_PATHLast As String
            Dim XmlCSV_WRITE_Last As Integer
            Dim XmlEXCEL_PATH As String
            Dim XmlPDF_PATH As String
            Dim XmlLOG_PATH As String
            Dim XmlLOG As String
            Dim Xml端末Level As Integer
            Dim Xml担当Level As String
            Dim XmlメンテMode As Integer
            Dim Xml実行チェック As Boolean
            Dim XmlSuperPassWord As Integer
            Dim XmlPrintNo As Integer
            Dim Xml検索 As Integer
            Dim Xml処理店舗 As Integer
            Dim Xmlプリンター As String
            Dim Xml週開始曜日 As Integer
        End Structure

        ''' <summary>
        ''' Joined to mstrPATH by plain concatenation.
        ''' </summary>
        Public Const C_初期設定_File As String = "\INI\初期設定.xml"

        ''' <summary>
        ''' Start folder. It must be set before pfc共通開始, and fncフルパス resolves relative paths against
        ''' it.
        ''' </summary>
        Public mstrPATH As String
        Public Xml初期設定 As Xml初期設定Data
        ''' <summary>
        ''' Replaced in pfcDBOpen. Until then it has no connection string.
        ''' </summary>
        Public mcnnMate As New NpgsqlConnection

        Public mintSYSDATE As Integer
        Public mintSYSDATE_Time As Integer

        Public mstrMsg_1 As String
        Public mstrMsg_2 As String

        '0:ローカルユーザー（作業フォルダ）
        Public gintSYS_TYPE As Integer = 0
        Public gstrUSER_ID As String = ""

        Public mstrCSV_Write_Title As String
        Public mstrCSV_Write_Path As String
        Public mstrCSV_Write_Name As String
        Public mstrCSV_Write_Filter As String
        Public mstrCSV_Write_Filter_Chk As String
        Public mstrCSV_Write_File_Name As String
        '0:OK 1:NG 2:Cancel
        Public mintCSV_Write_Status As Integer

        ''' <summary>
        ''' One serializer, reused for reading and writing the settings file.
        ''' </summary>
        Private mserializer As New XmlSerializer(GetType(Xml初期設定Data))

        '共通開始処理：初期設定ファイルを読む
        Public Function pfc共通開始(ByVal objPara As Object) As Boolean
            ' Any failure, such as a missing file or malformed XML, returns False and leaves
            ' Xml初期設定 unchanged.
            Try
                Using sr As New IO.StreamReader(mstrPATH & C_初期設定_File)
                    Xml初期設定 = CType(mserializer.Deserialize(sr), Xml初期設定Data)
                End Using
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        '共通終了処理：初期設定ファイルを書き戻す
        Public Sub psb共通終了()
            ' Overwrites the file with the current Xml初期設定, including any changes made since
            ' start, using the StreamWriter default encoding.
            Using sw As New IO.StreamWriter(mstrPATH & C_初期設定_File, False)
                mserializer.Serialize(sw, Xml初期設定)
            End Using
        End Sub

        'ＤＢ接続
        Public Function pfcDBOpen() As Boolean
            Try
                ' The connection string comes from the Xmlオラクル entry. On failure mcnnMate still
                ' holds the new, unopened connection.
                mcnnMate = New NpgsqlConnection(Xml初期設定.Xmlオラクル)
                mcnnMate.Open()
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        'システム日付・時刻
        Public Sub pfcGetSysdate()
            ' Both values come from one Now, so the date and time agree; 14:05:09 becomes 140509.
            Dim dtmNow As Date = Now
            mintSYSDATE = CInt(Format(dtmNow, "yyyyMMdd"))
            mintSYSDATE_Time = CInt(Format(dtmNow, "HHmmss"))
        End Sub

        'メッセージ取得：n1 を mstrMsg_1 へ、n2 を mstrMsg_2 へ
        Public Function FncGET_MSG(ByVal intNo1 As Integer, ByVal intNo2 As Integer) As Boolean
            ' Success depends only on the first message. A missing second message leaves mstrMsg_2
            ' as Nothing.
            mstrMsg_1 = fncメッセージ(intNo1)
            mstrMsg_2 = fncメッセージ(intNo2)
            Return mstrMsg_1 IsNot Nothing
        End Function

        Private Function fncメッセージ(ByVal intNo As Integer) As String
            Dim dtb As DataTable = fncSQL(mcnnMate, "select msg_text from m_msg where msg_no = @p0", intNo)
            If dtb Is Nothing OrElse dtb.Rows.Count = 0 Then Return Nothing
            Return dtb.Rows(0)(0).ToString
        End Function

        '操作ログ出力
        Public Sub psbログ出力(ByVal strText As String)
            ' A relative log folder resolves under the start folder, and CreateDirectory does
            ' nothing if it exists. There is one file per day, and each line holds the timestamp,
            ' gstrPGMID and the text.
            Dim strDir As String = fncフルパス(Xml初期設定.XmlLOG_PATH)
            IO.Directory.CreateDirectory(strDir)
            IO.File.AppendAllText(IO.Path.Combine(strDir, "操作ログ_" & Format(Now, "yyyyMMdd") & ".log"),
                                  Format(Now, "yyyy/MM/dd HH:mm:ss") & "," & gstrPGMID & "," & strText & vbCrLf)
        End Sub

        '出力ファイルの指定
        Public Function pfcCSV_Write_Main() As Boolean
            Using dlg As New SaveFileDialog
                dlg.Title = mstrCSV_Write_Title
                ' The folder is created first so the dialog can open in it.
                dlg.InitialDirectory = fncフルパス(mstrCSV_Write_Path)
                IO.Directory.CreateDirectory(dlg.InitialDirectory)
                dlg.FileName = mstrCSV_Write_Name
                dlg.Filter = mstrCSV_Write_Filter
                ' Status 2 means cancelled, 1 a wrong extension, 0 OK. Both sides are upper-cased,
                ' so a check value of ".csv" accepts "a.CSV".
                If dlg.ShowDialog() <> DialogResult.OK Then
                    mintCSV_Write_Status = 2
                ElseIf UCase(IO.Path.GetExtension(dlg.FileName)) <> UCase(mstrCSV_Write_Filter_Chk) Then
                    mintCSV_Write_Status = 1
                Else
                    mstrCSV_Write_File_Name = dlg.FileName
                    ' Keeps the chosen folder, so the next call starts there.
                    mstrCSV_Write_Path = IO.Path.GetDirectoryName(dlg.FileName)
                    mintCSV_Write_Status = 0
                End If
            End Using
            Return mintCSV_Write_Status = 0
        End Function

        '出力ファイルへ１行書出し（Shift_JIS）
        Public Function pfcCSV_Write_Item(ByVal strPGMID As String, ByVal blnTitle As Boolean, ByVal strText As String) As Boolean
            ' Each call appends strText and CRLF in Shift_JIS, creating the file if it is absent.
            ' Any I/O error returns False.
            Try
                IO.File.AppendAllText(mstrCSV_Write_File_Name, strText & vbCrLf, Text.Encoding.GetEncoding("Shift_JIS"))
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        '起動フォルダからの相対パスを絶対パスにする
        Private Function fncフルパス(ByVal strPath As String) As String
            ' Rooted paths are returned as they are. Others are joined to mstrPATH.
            If IO.Path.IsPathRooted(strPath) Then Return strPath
            Return IO.Path.Combine(mstrPATH, strPath)
        End Function

        ''' <summary>
        ''' マスタの表（１列目コード、２列目名称）からコードの名称を返す。ないときは空。
        ''' </summary>
        Friend Shared Function fncマスタ名称(ByVal dtb As DataTable, ByVal objCD As Object) As String
            ' Non-numeric or blank codes give an empty name without querying the table.
            If Not IsNumeric(objCD) Then Return ""
            ' The code is converted with CLng, so the filter is a numeric match on the first
            ' column, e.g. "tenpo_cd = 12".
            Dim rows() As DataRow = dtb.Select(dtb.Columns(0).ColumnName & " = " & CLng(objCD))
            If rows.Length = 0 Then Return ""
            Return rows(0)(1).ToString
        End Function

        ''' <summary>
        ''' SQL を実行して結果を返す。値は @p0, @p1 … のパラメータで渡す。
        ''' </summary>
        Friend Shared Function fncSQL(ByVal cnn As NpgsqlConnection, ByVal strSQL As String, ByVal ParamArray objPara() As Object) As DataTable
            ' Always returns a new table; a query with no result gives a table with no rows.
            Dim dtb As New DataTable
            Using cmd As New NpgsqlCommand(strSQL, cnn)
                ' Argument i is bound as parameter pi, so the SQL must refer to values as @p0, @p1
                ' and so on, in the order they are passed.
                For i As Integer = 0 To objPara.Length - 1
                    cmd.Parameters.AddWithValue("p" & i, objPara(i))
                Next
                Using da As New NpgsqlDataAdapter(cmd)
                    da.Fill(dtb)
                End Using
            End Using
            Return dtb
        End Function

    End Class

End Namespace
