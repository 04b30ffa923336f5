'-------------------------------------------------------------------------------
'　機能：画面イメージの印刷
'　備考：gintPrintType　1：プレビュー（印刷ボタン）　2：即印字　3：ＰＤＦ出力
'-------------------------------------------------------------------------------
Public Class mFrmRptPrint

    ''' <summary>
    ''' Decoded once in Shown and shared by the preview box and the print handler.
    ''' </summary>
    Private mimgScreen As Image
    ''' <summary>
    ''' The raw bytes are kept so the PDF path can decode its own XImage from a fresh MemoryStream.
    ''' </summary>
    Private mbyt画面() As Byte

    Private Sub mFrmRptPrint_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown

        Dim strFile As String = "ScreenImage.bmp"
        ' When gintSYS_TYPE is nonzero, the image is read from a per-user folder; otherwise the
        ' relative name resolves against the working directory, where the print tests write it.
        If gobjCommDB.gintSYS_TYPE <> 0 Then
            strFile = "LOCALUSER\" & gobjCommDB.gstrUSER_ID & "\ScreenImage.bmp"
        End If

        ' A missing image shows a message and closes the form before any output, which the print
        ' test checks by counting printer files.
        If Not IO.File.Exists(strFile) Then
            MsgBox("印刷する画面イメージがありません。")
            Close()
            Exit Sub
        End If
        ' The file is read whole and closed, so the bitmap is decoded from memory rather than from
        ' an open file.
        mbyt画面 = IO.File.ReadAllBytes(strFile)
        mimgScreen = Image.FromStream(New IO.MemoryStream(mbyt画面))

        ' Types 2 and 3 close as soon as output is done, while type 1 stays open with the preview.
        ' Any other value leaves an empty form open.
        Select Case gintPrintType
            Case 1
                picImage.Image = mimgScreen
            Case 2
                sub印刷()
                Close()
            Case 3
                subPDF出力()
                Close()
        End Select

    End Sub

    Private Sub btn印刷_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn印刷.Click
        sub印刷()
    End Sub

    Private Sub btn戻る_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn戻る.Click
        Close()
    End Sub

    '設定のプリンター（未設定は既定のプリンター）へ印刷
    Private Sub sub印刷()
        Using doc As New Drawing.Printing.PrintDocument
            ' An empty name skips the assignment, so the system default printer is used.
            If gstrPrinterNm <> "" Then doc.PrinterSettings.PrinterName = gstrPrinterNm
            doc.DocumentName = gstrPGMID
            doc.DefaultPageSettings.Landscape = True
            AddHandler doc.PrintPage, Sub(s As Object, ev As Drawing.Printing.PrintPageEventArgs)
                                          Dim rc As Rectangle = ev.MarginBounds
                                          ' The smaller of the two ratios keeps the aspect and
                                          ' fits the whole image. For example, with 1000x700
                                          ' margins and a 400x300 image, the ratios are 2.5 and
                                          ' 2.33, so the image is drawn at 933x700.
                                          Dim dblRate As Double = Math.Min(rc.Width / mimgScreen.Width, rc.Height / mimgScreen.Height)
                                          ev.Graphics.DrawImage(mimgScreen, rc.X, rc.Y, CInt(mimgScreen.Width * dblRate), CInt(mimgScreen.Height * dblRate))
                                      End Sub
            doc.Print()
        End Using
    End Sub

    '１ページのＰＤＦとして書き出す
    Private Sub subPDF出力()
        Using pdf As New PdfSharp.Pdf.PdfDocument
            Dim page As PdfSharp.Pdf.PdfPage = pdf.AddPage()
            page.Orientation = PdfSharp.PageOrientation.Landscape
            Using xg As PdfSharp.Drawing.XGraphics = PdfSharp.Drawing.XGraphics.FromPdfPage(page),
                  ximg As PdfSharp.Drawing.XImage = PdfSharp.Drawing.XImage.FromStream(New IO.MemoryStream(mbyt画面))
                ' Subtracting 40 leaves a 20-point margin on each side. For example, a 400x300
                ' image on an 800x600-point page gives ratios 1.9 and 1.87 and is drawn at about
                ' 747x560.
                Dim dblRate As Double = Math.Min((page.Width.Point - 40) / ximg.PixelWidth, (page.Height.Point - 40) / ximg.PixelHeight)
                xg.DrawImage(ximg, 20, 20, ximg.PixelWidth * dblRate, ximg.PixelHeight * dblRate)
            End Using
            ' The target path comes from gobjCommDB.mstrCSV_Write_File_Name, so that field must be
            ' set before print type 3 is used.
            pdf.Save(gobjCommDB.mstrCSV_Write_File_Name)
        End Using
    End Sub

End Class
