'自社部品：パスワード入力ダイアログ
Namespace Global.cls共通
    Public Class mFrmPassWord
        Inherits Form

        ''' <summary>
        ''' Holds 0 after Cancel. It also holds 0 after OK when the text is not a valid Integer,
        ''' because TryParse writes 0 when it fails.
        ''' </summary>
        Public mintPassWord As Integer              '入力されたパスワード

        Private txtPassWord As New TextBox
        Private WithEvents btnOK As New Button
        Private btnCancel As New Button

        Public Sub New()
            Text = "パスワード入力"
            FormBorderStyle = FormBorderStyle.FixedDialog
            StartPosition = FormStartPosition.CenterParent
            MaximizeBox = False
            MinimizeBox = False
            ClientSize = New Size(260, 90)
            txtPassWord.SetBounds(20, 15, 220, 24)
            ' Masks the typed characters. The text itself is read only once, as an integer, when
            ' OK is clicked.
            txtPassWord.PasswordChar = "*"c
            btnOK.SetBounds(60, 50, 80, 28)
            btnOK.Text = "OK"
            btnCancel.SetBounds(150, 50, 90, 28)
            btnCancel.Text = "キャンセル"
            btnCancel.DialogResult = DialogResult.Cancel
            AcceptButton = btnOK
            CancelButton = btnCancel
            Controls.AddRange(New Control() {txtPassWord, btnOK, btnCancel})
        End Sub

        Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
            ' A non-numeric or over-large entry leaves mintPassWord at 0, and the dialog still
            ' closes with OK. Callers therefore compare the number, not the text.
            Integer.TryParse(txtPassWord.Text, mintPassWord)
            ' Closes the modal dialog with OK. The Cancel button and Escape close it with Cancel
            ' and leave mintPassWord untouched.
            DialogResult = DialogResult.OK
        End Sub
    End Class
End Namespace
