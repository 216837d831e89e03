'自社部品：入力チェック付きテキストボックス
'  フォームが使うプロパティと、数値モードの入力制限・Enter で次項目・入力時の全選択のみ
Namespace Global.NnsTextBox
    ''' <summary>
    ''' Of the Nns properties, only NnsMode, NnsNextFocus and NnsSelAll change how the box behaves
    ''' in this class. The others just hold values for the forms to read and set.
    ''' </summary>
    Public Class NnsTextBox
        Inherits TextBox

        Public Enum USE_MODE
            NONE
            NUMBER
        End Enum

        '全テキストボックス共通の終了時チェック
        Public Shared NnsExitCheckSh As Boolean = True

        Public Property NnsCharMode As Short
        Public Property NnsDecimal As Integer
        Public Property NnsDefault As String = ""
        Public Property NnsErrValue As Boolean
        Public Property NnsExitCheck As Boolean
        Public Property NnsFormat As String = ""
        Public Property NnsMaxByte As Short
        Public Property NnsMaxValue As Decimal
        Public Property NnsMinValue As Decimal
        Public Property NnsMode As USE_MODE = USE_MODE.NONE
        Public Property NnsMsg As String = ""
        Public Property NnsNextFocus As Boolean
        Public Property NnsOnlyChar As String = ""
        Public Property NnsSelAll As Boolean
        Public Property Nnsﾏｲﾅｽ As Boolean

        '数値モードは数字のみ入力可
        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            ' Control characters such as Backspace pass through. Any other character outside 0 to
            ' 9, including a minus sign or a decimal point, is marked handled before the base
            ' call, so it never reaches the text.
            If NnsMode = USE_MODE.NUMBER AndAlso Not Char.IsControl(e.KeyChar) AndAlso (e.KeyChar < "0"c OrElse e.KeyChar > "9"c) Then
                e.Handled = True
            End If
            MyBase.OnKeyPress(e)
        End Sub

        'Enter で次のコントロールへ
        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            ' The base call comes first, so KeyDown handlers attached to this box see Enter before
            ' focus moves on.
            MyBase.OnKeyDown(e)
            ' FindForm is checked because a box not yet placed on a form has no form to move
            ' within.
            If e.KeyCode = Keys.Enter AndAlso NnsNextFocus AndAlso FindForm() IsNot Nothing Then
                ' Focus moves forward through tab stops, including nested containers, and wraps
                ' from the last control to the first.
                FindForm().SelectNextControl(Me, True, True, True, True)
            End If
        End Sub

        '入力時に全選択
        Protected Overrides Sub OnEnter(ByVal e As EventArgs)
            MyBase.OnEnter(e)
            ' Runs after the base Enter handling, so the whole text is selected each time the box
            ' gains focus.
            If NnsSelAll Then SelectAll()
        End Sub
    End Class
End Namespace
