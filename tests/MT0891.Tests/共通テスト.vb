'-------------------------------------------------------------------------------
'　共通処理：開始できないとき
'-------------------------------------------------------------------------------
Public Class 共通テスト

    <Fact>
    Public Sub 設定ファイルがないかデータベースにつながらなければ開始できない()
        ' A folder under the temp path that the test never creates, so common startup has no
        ' settings file to read.
        Dim obj As New cls共通.mCls共通 With {.mstrPATH = IO.Path.Combine(IO.Path.GetTempPath, "MT0891なし")}
        Assert.False(obj.pfc共通開始(Nothing))
        ' Local port 1 with a two-second timeout keeps the failed open short.
        obj.Xml初期設定.Xmlオラクル = "Host=127.0.0.1;Port=1;Database=mt0891;Username=mt0891;Password=mt0891;Timeout=2"
        Assert.False(obj.pfcDBOpen())
    End Sub

End Class
