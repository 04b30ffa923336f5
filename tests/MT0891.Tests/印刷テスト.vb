'-------------------------------------------------------------------------------
'　問合せ画面の印刷：F5 表示、F6 即印字、F7 ＰＤＦ
'-------------------------------------------------------------------------------
Public Class 印刷テスト

    'プリンター（CUPS の PDF キュー）が書く先
    Private ReadOnly mstr印刷先 As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")

    ''' <summary>
    ''' Returns 0 while the folder does not exist, so the first print still counts as an increase.
    ''' </summary>
    Private Function fnc印刷数() As Integer
        Return If(IO.Directory.Exists(mstr印刷先), IO.Directory.GetFiles(mstr印刷先).Length, 0)
    End Function

    '印刷が届くのを待つ
    Private Function fnc印刷を待つ(ByVal int前 As Integer) As Integer
        For i As Integer = 1 To 100
            If fnc印刷数() > int前 Then Exit For
            Threading.Thread.Sleep(200)
        Next
        Return fnc印刷数() - int前
    End Function

    Private Sub sub画面イメージ(ByVal blnあり As Boolean)
        ' Any image left by an earlier test is removed first, so the false case really has no
        ' file.
        IO.File.Delete("ScreenImage.bmp")
        If blnあり Then
            ' A plain 400x300 bitmap at the relative path mFrmRptPrint reads when gintSYS_TYPE is
            ' 0.
            Using bmp As New Bitmap(400, 300)
                Graphics.FromImage(bmp).Clear(Color.SteelBlue)
                bmp.Save("ScreenImage.bmp", Imaging.ImageFormat.Bmp)
            End Using
        End If
    End Sub

    <Fact>
    Public Sub F5はプレビューを出し印刷ボタンで印刷する()
        Dim int前 As Integer = fnc印刷数()
        Dim blnImage As Boolean = False
        sub実行(Sub()
                  sub画面イメージ(True)
                  sub問合せ("1001", "2026/12/01", "2026/12/10",
                          Sub()
                              sub次の画面(Sub(frm)
                                            With CType(frm, mFrmRptPrint)
                                                ' The preview box is filled only for print type 1,
                                                ' so a non-empty image shows that F5 took the
                                                ' preview path.
                                                blnImage = .picImage.Image IsNot Nothing
                                                .btn印刷.PerformClick()
                                                .btn戻る.PerformClick()
                                            End With
                                        End Sub)
                              ' The callback above must be registered before F5, because the
                              ' preview form opens during this call.
                              Frm問合せ.CntFP.cntFkey_Down_Chk(5)
                          End Sub)
              End Sub)
        Assert.True(blnImage)
        Assert.Equal(1, fnc印刷を待つ(int前))
    End Sub

    <Fact>
    Public Sub F6はすぐ印刷してメッセージを出す()
        Dim int前 As Integer = fnc印刷数()
        Dim strMsg As String = ""
        sub実行(Sub()
                  sub画面イメージ(True)
                  sub問合せ("1001", "2026/12/01", "2026/12/10",
                          Sub()
                              ' F6 prints without a form, so the message is read right after the
                              ' key.
                              Frm問合せ.CntFP.cntFkey_Down_Chk(6)
                              strMsg = Frm問合せ.CntFP.mcntFPstrMsg
                          End Sub)
              End Sub)
        Assert.Equal("印刷しました。", strMsg)
        Assert.Equal(1, fnc印刷を待つ(int前))
    End Sub

    <Theory>
    <InlineData(True)>
    <InlineData(False)>
    Public Sub F7は指定したファイルへ１ページのPDFを書きキャンセルでは書かない(ByVal blnOK As Boolean)
        Dim strPDF As String = IO.Path.Combine(IO.Path.GetTempPath, "MT0891テスト.PDF")
        Dim strTitle As String = "", strMsg As String = ""
        ' Deleted beforehand so the Cancel case can assert that no file was written.
        IO.File.Delete(strPDF)
        sub実行(Sub()
                  sub画面イメージ(True)
                  sub問合せ("1001", "2026/12/01", "2026/12/10",
                          Sub()
                              sub次の画面(Sub(frm)
                                            strTitle = frm.Text
                                            ' The save dialog is found by its editable combo box,
                                            ' the file name box. Button texts are compared with &
                                            ' removed because mnemonics add it.
                                            fncコントロール(Of ComboBox)(frm).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = strPDF
                                            fncコントロール(Of Button)(frm).First(Function(b) b.Text.Replace("&", "") = If(blnOK, "Save", "Cancel")).PerformClick()
                                        End Sub)
                              Frm問合せ.CntFP.cntFkey_Down_Chk(7)
                              strMsg = gFrmプリント範囲.CntFP.mcntFPstrMsg
                          End Sub)
              End Sub)
        Assert.Equal("買掛問合せ表示（帳合）ＰＤＦ書出し", strTitle)
        If blnOK Then
            Dim strText As String = Text.Encoding.ASCII.GetString(IO.File.ReadAllBytes(strPDF))
            Assert.StartsWith("%PDF", strText)
            ' The \b keeps /Type /Pages from matching, so exactly one page object is counted, as
            ' subPDF出力 adds a single page.
            Assert.Equal(1, Text.RegularExpressions.Regex.Matches(strText, "/Type\s*/Page\b").Count)
        Else
            Assert.Equal("ＰＤＦ書出しを中止しました。", strMsg)
            Assert.False(IO.File.Exists(strPDF))
        End If
    End Sub

    <Fact>
    Public Sub 画面イメージがなければ知らせて印刷しない()
        Dim int前 As Integer = fnc印刷数()
        Dim strMsg As String = ""
        sub実行(Sub()
                  sub画面イメージ(False)
                  sub問合せ("1001", "2026/12/01", "2026/12/10",
                          Sub()
                              sub次の画面(Sub(frm)
                                            ' Records the type of the first form shown, which must
                                            ' be a message box rather than the print form. Closing
                                            ' it lets mFrmRptPrint go on to close.
                                            strMsg = frm.GetType.Name
                                            frm.Close()
                                        End Sub)
                              Frm問合せ.CntFP.cntFkey_Down_Chk(6)
                          End Sub)
              End Sub)
        Assert.Equal("MessageBoxForm", strMsg)
        ' Printer files arrive asynchronously, so the test waits before checking that the count
        ' has not grown.
        Threading.Thread.Sleep(3000)
        Assert.Equal(int前, fnc印刷数())
    End Sub

End Class
