'-------------------------------------------------------------------------------
'　機能：ファンクションキー・メッセージ行・プログレスバー
'　　1-12:F1-F12　13-24:Shift+F1-F12
'-------------------------------------------------------------------------------
Namespace cntFkeyPanel

    Public Class cntFkeyPanel
        Inherits UserControl

        ''' <summary>
        ''' Raised only from cntFkey_Down_Chk, with a key number from 1 to 24. Disabled keys never
        ''' reach subscribers.
        ''' </summary>
        Public Event cntFkey_Down(ByVal e As Integer)

        ''' <summary>
        ''' The per-key arrays use indices 1 to 24. mcntFP_Init also resets index 0, but
        ''' cntsubFP_Disp never draws it. Changes show only after cntsubFP_Disp(1).
        ''' </summary>
        Public mcntFPintF_FUNC(24) As Boolean
        Public mcntFPstrL_NAME(24) As String
        Public mcntFPstrB_NAME(24) As String
        Public mcntFPcolBColor(24) As Color
        Public mcntFPcolFColor(24) As Color
        ''' <summary>
        ''' Shown in the message line by cntsubFP_Disp(5).
        ''' </summary>
        Public mcntFPstrMsg As String = ""
        '0:ステップ数 1:現在のステップ
        Public mcntFPintPbar(1) As Integer

        Private mbtnKey(24) As Button
        Private mlblMsg As New Label
        Private mpgbBar As New ProgressBar

        Public Sub New()
            Me.Size = New Size(1016, 100)
            mlblMsg.Location = New Point(4, 2)
            mlblMsg.Size = New Size(760, 20)
            mlblMsg.ForeColor = Color.Red
            mlblMsg.Name = "lblMsg"
            mpgbBar.Location = New Point(770, 2)
            mpgbBar.Size = New Size(236, 18)
            Controls.Add(mlblMsg)
            Controls.Add(mpgbBar)
            ' Lays out two rows of twelve buttons, 84 px apart. Key 13 gives i-1 = 12, which is
            ' column 0 and row 1, so Shift+F1 sits at (4, 62) directly under F1.
            For i As Integer = 1 To 24
                mbtnKey(i) = New Button With {.Location = New Point(4 + ((i - 1) Mod 12) * 84, 24 + ((i - 1) \ 12) * 38),
                                              .Size = New Size(82, 36), .Tag = i, .TabStop = False, .Name = "btnF" & i}
                AddHandler mbtnKey(i).Click, AddressOf btnKey_Click
                Controls.Add(mbtnKey(i))
            Next
            ' Every key starts disabled and blank until the caller fills the arrays and redraws.
            mcntFP_Init()
        End Sub

        Public Sub mcntFP_Init()
            For i As Integer = 0 To 24
                mcntFPintF_FUNC(i) = False
                mcntFPstrL_NAME(i) = ""
                mcntFPstrB_NAME(i) = ""
                mcntFPcolBColor(i) = Color.LightGray
                mcntFPcolFColor(i) = Color.Black
            Next
            mcntFPstrMsg = ""
            ' ReDim resets both progress values to zero before the bar is redrawn.
            ReDim mcntFPintPbar(1)
            cntsubFP_Disp(1)
            cntsubFP_Disp(5)
            cntsubFP_Disp(6)
        End Sub

        '1:キー表示 5:メッセージ行 6:プログレスバー
        Public Sub cntsubFP_Disp(ByVal intNo As Integer)
            Select Case intNo
                Case 1
                    For i As Integer = 1 To 24
                        mbtnKey(i).Text = mcntFPstrL_NAME(i) & vbCrLf & mcntFPstrB_NAME(i)
                        ' A disabled key falls back to the system control colour, so its
                        ' configured back colour shows only while it is enabled.
                        mbtnKey(i).BackColor = If(mcntFPintF_FUNC(i), mcntFPcolBColor(i), SystemColors.Control)
                        mbtnKey(i).ForeColor = mcntFPcolFColor(i)
                        mbtnKey(i).Enabled = mcntFPintF_FUNC(i)
                    Next
                Case 5
                    mlblMsg.Text = mcntFPstrMsg
                Case 6
                    ' Clamps both values into range. A step count of 0 or less still gives a
                    ' maximum of 1, and the current step is kept between 0 and the maximum; for
                    ' example, 10 steps with current 15 shows 10.
                    mpgbBar.Maximum = Math.Max(1, mcntFPintPbar(0))
                    mpgbBar.Value = Math.Min(mpgbBar.Maximum, Math.Max(0, mcntFPintPbar(1)))
            End Select
        End Sub

        '使用可のキーならイベントを発生させる
        Public Sub cntFkey_Down_Chk(ByVal intNo As Integer)
            ' The range test comes before AndAlso, so numbers outside 1 to 24 are ignored instead
            ' of indexing the array. Both F-key presses and button clicks pass through here.
            If intNo >= 1 And intNo <= 24 AndAlso mcntFPintF_FUNC(intNo) Then
                RaiseEvent cntFkey_Down(intNo)
            End If
        End Sub

        Private Sub btnKey_Click(ByVal sender As Object, ByVal e As EventArgs)
            ' The Tag set in New carries the key number 1 to 24.
            cntFkey_Down_Chk(CInt(CType(sender, Button).Tag))
        End Sub

    End Class

End Namespace
