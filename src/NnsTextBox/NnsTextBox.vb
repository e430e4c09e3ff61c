Namespace Global.NnsTextBox

    ''' <summary>入力モード付きのテキストボックス。NUMBER モードでは数字だけを受け付ける。</summary>
    Public Class NnsTextBox
        Inherits TextBox

        Public Enum CHAR_MODE
            半角英数
        End Enum

        Public Enum USE_MODE
            TEXT
            NUMBER
        End Enum

        Public Property NnsCharMode As CHAR_MODE
        Public Property NnsDecimal As Integer
        Public Property NnsDefault As String
        Public Property NnsErrValue As Boolean
        Public Property NnsExitCheck As Boolean
        Public Property NnsFormat As String
        Public Property NnsMaxByte As Integer
        Public Property NnsMaxValue As Decimal
        Public Property NnsMinValue As Decimal
        ''' <summary>
        ''' With no value set this is TEXT, the enum's zero member, and every key is accepted.
        ''' </summary>
        Public Property NnsMode As USE_MODE
        Public Property NnsMsg As String
        Public Property NnsNextFocus As Boolean
        Public Property NnsOnlyChar As String
        Public Property NnsSelAll As Boolean
        Public Property Nnsﾏｲﾅｽ As Boolean

        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            ' Only typed characters pass through this filter, so Text assigned in code is not
            ' checked; the tests fill the box that way. In NUMBER mode a key is kept only if it is
            ' a control character (Backspace, Enter, Tab and the like) or a digit '0' to '9'. Any
            ' other key, such as "a" or "-", is marked handled, and TextBox then does not insert
            ' it.
            If NnsMode = USE_MODE.NUMBER AndAlso Not Char.IsControl(e.KeyChar) AndAlso (e.KeyChar < "0"c OrElse e.KeyChar > "9"c) Then
                e.Handled = True
            End If
            ' The base call comes after the check, so KeyPress handlers still run, and for a
            ' rejected key they see Handled already True.
            MyBase.OnKeyPress(e)
        End Sub
    End Class

End Namespace
