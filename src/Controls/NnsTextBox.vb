'-------------------------------------------------------------------------------
'　機能：入力用テキストボックス
'　　Enter で次の項目へ、入ったときに全選択、最大バイト数は Shift_JIS で数える
'-------------------------------------------------------------------------------
Namespace NnsTextBox

    Public Class NnsTextBox
        Inherits TextBox

        Public Enum CHAR_MODE
            WITHOUT_SPACE
        End Enum

        Public Enum USE_MODE
            NORMAL
        End Enum

        ''' <summary>
        ''' One encoding object shared by every instance; OnKeyPress measures byte length with it,
        ''' so a full-width character counts as two bytes against NnsMaxByte and a half-width one as
        ''' one.
        ''' </summary>
        Private Shared ReadOnly Shift_JIS As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")

        Public Property NnsCharMode As CHAR_MODE
        Public Property NnsDecimal As Integer
        Public Property NnsDefault As String = ""
        Public Property NnsErrValue As Boolean
        Public Property NnsExitCheck As Boolean
        Public Property NnsFormat As String = ""
        Public Property NnsMaxByte As Integer = 32767
        Public Property NnsMaxValue As Decimal
        Public Property NnsMinValue As Decimal
        Public Property NnsMode As USE_MODE
        Public Property NnsMsg As String = ""
        Public Property NnsNextFocus As Boolean
        Public Property NnsOnlyChar As String = ""
        Public Property NnsSelAll As Boolean
        Public Property Nnsﾏｲﾅｽ As Boolean

        Protected Overrides Sub OnEnter(ByVal e As EventArgs)
            MyBase.OnEnter(e)
            If NnsSelAll Then SelectAll()
        End Sub

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            ' Enter is taken over only when NnsNextFocus is set. SuppressKeyPress keeps the key
            ' from reaching KeyPress or the text, and the early Return skips the base handler.
            If e.KeyCode = Keys.Enter AndAlso NnsNextFocus Then
                e.Handled = True
                e.SuppressKeyPress = True
                ' Moves forward to the next tab-stop control in the parent. It looks inside nested
                ' containers and wraps past the last control.
                Parent.SelectNextControl(Me, True, True, True, True)
                Return
            End If
            MyBase.OnKeyDown(e)
        End Sub

        '最大バイト数を超える入力は受け付けない
        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            ' Measures the text as it would be after the typed character replaces the current
            ' selection. Example: with NnsMaxByte 4, text "abc" and "c" selected, typing a
            ' full-width character gives "ab" plus 2 bytes, which is 4 bytes, so it is accepted.
            ' Control characters such as Backspace are never blocked.
            If Not Char.IsControl(e.KeyChar) AndAlso
               Shift_JIS.GetByteCount(Text.Remove(SelectionStart, SelectionLength) & e.KeyChar) > NnsMaxByte Then
                e.Handled = True
            End If
            MyBase.OnKeyPress(e)
        End Sub

    End Class

End Namespace
