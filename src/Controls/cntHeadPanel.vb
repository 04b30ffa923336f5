'-------------------------------------------------------------------------------
'　機能：画面ヘッダー
'　　0:タイトル 1:名称 2:バージョン 3-8:店舗・端末・担当者 11:プリンター
'-------------------------------------------------------------------------------
Namespace cntHaedPanel

    Public Class cntHeadPanel
        Inherits UserControl

        ''' <summary>
        ''' One text per label, index 0 to 11. Set the entries, then call mcntHP_Disp to show them.
        ''' </summary>
        Public mcntHP_NAME(11) As String
        Private mlblName(11) As Label

        Public Sub New()
            ' Position tables by index. Indices 9 and 10 have width 0, so their labels are created
            ' but stay hidden.
            Dim intX() As Integer = {300, 8, 880, 8, 88, 168, 248, 328, 408, 0, 0, 600}
            Dim intY() As Integer = {8, 8, 8, 60, 60, 60, 60, 60, 60, 0, 0, 60}
            Dim intW() As Integer = {400, 280, 120, 80, 80, 80, 80, 80, 80, 0, 0, 400}
            Me.BackColor = Color.FromArgb(224, 224, 224)
            Me.Size = New Size(1008, 88)
            For i As Integer = 0 To 11
                mlblName(i) = New Label With {.Location = New Point(intX(i), intY(i)), .Size = New Size(intW(i), 22),
                                              .Visible = intW(i) > 0, .Name = "lblHP" & i}
                Controls.Add(mlblName(i))
            Next
            ' The title label is restyled after the loop, which replaces the 22 px height given to
            ' every label.
            mlblName(0).Font = New Font(Me.Font.FontFamily, 16, FontStyle.Bold)
            mlblName(0).Size = New Size(400, 40)
            mlblName(0).TextAlign = ContentAlignment.MiddleCenter
        End Sub

        Public Sub mcntHP_Init()
            ' ReDim sets every entry to Nothing, so the following Disp clears every label.
            ReDim mcntHP_NAME(11)
            mcntHP_Disp()
        End Sub

        Public Sub mcntHP_Disp()
            For i As Integer = 0 To 11
                mlblName(i).Text = mcntHP_NAME(i)
            Next
        End Sub

    End Class

End Namespace
