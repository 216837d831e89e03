'通信設定ダイアログ：カードリーダの COM ポート番号と通信速度
Public Class frmSetting
    Inherits Form

    ''' <summary>
    ''' gstrPort and gstrBaudRate start as the values passed to the constructor. Only an OK click
    ''' overwrites them with the trimmed control text, so after Cancel they still hold the caller's
    ''' values.
    ''' </summary>
    Public gstrPort As String                   'COMポート番号
    Public gstrBaudRate As String               '通信速度

    Private txtPort As New NnsTextBox.NnsTextBox
    Private cboBaudRate As New ComboBox
    Private WithEvents btnOK As New Button
    Private btnCancel As New Button

    Public Sub New(ByVal strPort As String, ByVal strBaudRate As String)
        gstrPort = strPort
        gstrBaudRate = strBaudRate

        Text = "通信設定"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        MaximizeBox = False
        MinimizeBox = False
        ClientSize = New Size(280, 130)
        Dim lblPort As New Label With {.Text = "通信ポート： COM", .AutoSize = True, .Location = New Point(15, 18)}
        Dim lblBaudRate As New Label With {.Text = "通信速度：", .AutoSize = True, .Location = New Point(15, 53)}
        txtPort.SetBounds(140, 15, 50, 24)
        txtPort.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.NUMBER
        ' MaxLength caps the port entry at three characters. The label in front of it supplies the
        ' "COM" prefix.
        txtPort.MaxLength = 3
        txtPort.Text = strPort
        cboBaudRate.SetBounds(140, 50, 120, 24)
        cboBaudRate.Items.AddRange(New Object() {"9600", "19200", "38400", "57600", "115200"})
        ' Setting Text rather than SelectedItem lets a stored rate that is not in the list still
        ' show. The combo box keeps its default editable style, so a rate can also be typed.
        cboBaudRate.Text = strBaudRate
        btnOK.SetBounds(80, 90, 80, 28)
        btnOK.Text = "OK"
        btnCancel.SetBounds(170, 90, 90, 28)
        btnCancel.Text = "キャンセル"
        ' Cancel and Escape close the modal dialog without running btnOK_Click, so the public
        ' fields are left as given.
        btnCancel.DialogResult = DialogResult.Cancel
        AcceptButton = btnOK
        CancelButton = btnCancel
        Controls.AddRange(New Control() {lblPort, txtPort, lblBaudRate, cboBaudRate, btnOK, btnCancel})
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        gstrPort = Trim(txtPort.Text)
        gstrBaudRate = Trim(cboBaudRate.Text)
        ' Acceptance is reported as DialogResult.Yes, not OK, so a caller must test for Yes.
        ' Setting the result also closes the modal dialog.
        DialogResult = DialogResult.Yes
    End Sub
End Class
