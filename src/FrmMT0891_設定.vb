'-------------------------------------------------------------------------------
'　機能：設定（このプログラムで使うプリンター）
'　備考：OK で画面定義ファイルの Xmlプリンター に保存し、gstrPrinterNm とヘッダーに反映する。
'-------------------------------------------------------------------------------
Imports System.Xml.Serialization

Public Class FrmMT0891_設定

    Private Sub FrmMT0891_設定_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        For Each strNm As String In Drawing.Printing.PrinterSettings.InstalledPrinters
            cmbプリンター.Items.Add(strNm)
        Next
        ' Preselects the printer currently in use.
        cmbプリンター.SelectedItem = gstrPrinterNm
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click

        Dim strFile As String = gstrAPL_PATH & gFrmプリント範囲.mstr画面定義_File
        Dim Shift_JIS As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")
        Dim serializer As New XmlSerializer(GetType(mFrmMT0891.XmlData))
        Dim udt As mFrmMT0891.XmlData

        ' With nothing selected, nothing is saved and the form stays open.
        If cmbプリンター.SelectedItem Is Nothing Then Exit Sub

        ' Reads the whole screen definition file and writes it back with only the printer changed.
        ' Shift_JIS is used on both sides, so the other entries keep their encoding.
        Using sr As New IO.StreamReader(strFile, Shift_JIS)
            udt = CType(serializer.Deserialize(sr), mFrmMT0891.XmlData)
        End Using
        udt.Xmlプリンター = cmbプリンター.SelectedItem.ToString
        Using sw As New IO.StreamWriter(strFile, False, Shift_JIS)
            serializer.Serialize(sw, udt)
        End Using

        ' The global and header label 11 change only after the write succeeds. An exception while
        ' writing leaves them as they were.
        gstrPrinterNm = udt.Xmlプリンター
        gFrmプリント範囲.CntHP.mcntHP_NAME(11) = gstrPrinterNm
        gFrmプリント範囲.CntHP.mcntHP_Disp()
        Close()

    End Sub

    Private Sub btnキャンセル_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnキャンセル.Click
        Close()
    End Sub

End Class
