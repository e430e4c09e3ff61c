Namespace Global.cls共通

    ''' <summary>
    ''' パスワード入力画面（数字のみ）。OK・Enter で入力値を mintPassWord に、取消・Esc は 0 のまま閉じる。
    ''' </summary>
    Public Class mFrmPassWord
        Inherits Form

        ''' <summary>
        ''' A result of 0 means either that the dialog was cancelled or that OK was pressed with an
        ''' empty box. mclsTANTO also uses 0 for "no password".
        ''' </summary>
        Public mintPassWord As Integer
        ''' <summary>
        ''' MaxLength 9 keeps the largest entry, 999,999,999, below Integer's 2,147,483,647, so Val
        ''' never overflows it. NUMBER mode lets only digits be typed.
        ''' </summary>
        Private txtPassWord As New NnsTextBox.NnsTextBox With {.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.NUMBER, .MaxLength = 9, .UseSystemPasswordChar = True, .Location = New Point(20, 20), .Width = 200}
        Private WithEvents btnOK As New Button With {.Text = "OK", .Location = New Point(20, 60)}
        Private btnCancel As New Button With {.Text = "取消", .Location = New Point(145, 60), .DialogResult = DialogResult.Cancel}

        Public Sub New()
            Text = "パスワード入力"
            ClientSize = New Size(240, 100)
            FormBorderStyle = FormBorderStyle.FixedDialog
            StartPosition = FormStartPosition.CenterParent
            Controls.AddRange(New Control() {txtPassWord, btnOK, btnCancel})
            ' Enter clicks btnOK and Esc clicks btnCancel. btnOK has no DialogResult, so its Close
            ' ends the modal dialog with Cancel. Callers therefore read mintPassWord rather than
            ' the returned result.
            AcceptButton = btnOK
            CancelButton = btnCancel
        End Sub

        ''' <summary>毎回空の入力欄で開く。</summary>
        Public Shadows Function ShowDialog() As DialogResult
            mintPassWord = 0
            txtPassWord.Text = ""
            ' Focusing the box when the dialog opens lets typed digits go straight in, every time
            ' it is shown.
            ActiveControl = txtPassWord
            Return MyBase.ShowDialog()
        End Function

        Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
            ' Val of a digits-only string gives its number, for example "1234" gives 1234. An
            ' empty string gives 0.
            mintPassWord = Val(txtPassWord.Text)
            Close()
        End Sub
    End Class

End Namespace
