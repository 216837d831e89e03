' Runs the customer card issuing screen: Load reads the XML settings into mudtMyIni, and Shown
' enters new-issue mode and, when the customer master link setting is "1", fetches the highest
' customer number to suggest the next one. The F5, F6 and F7 handlers switch menmMode between
' reissue, new issue and card reading, recolouring the form and choosing which inputs are
' editable. F12 opens the configured COM port and runs WriteReadLoop, which calls Polling
' repeatedly until mblnCancel is set or a reply code ends it. F9 sets mintOutCard, which that loop
' checks when Polling returns 2. On close, operator values go back to the shared settings object,
' and the connection is closed only if it was closed at load.
Option Strict On
Option Explicit On


Imports System.Xml.Serialization
Imports System.IO
Imports System.Text

Partial Public Class frmMT1070
    Inherits System.Windows.Forms.Form

#Region " コントロール定義 "
#End Region

#Region " コンストラクタ "
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' 小さい画面の場合はレイアウトを詰める
        If My.Computer.Screen.Bounds.Width < 900 Then
            With Me
                .lbl処理区分.Top = 0
                .lbl処理区分.Left = 0
                .lbl処理区分.BackColor = Color.LavenderBlush
                .CntHP.Visible = False
                .lblTitlePrint.Top -= 100
                .lblTitleData.Top -= 100
                .pnlPrint.Top -= 100
                .pnlData.Top -= 100
                .pnl枚数.Top -= 100
                .pnlSerial.Top -= 150
                .pnlStatus.Visible = False
                .lblGuid.Top = 10
                .lblGuid2.Top = 30
                .pnlPrint.Left = 5
                .pnlData.Left = .pnlPrint.Width + 10
                .pnl枚数.Left = .pnlPrint.Width + .pnlData.Width + 15
                ' Both guide labels sit 75 pixels left of the count panel, so they follow its new
                ' position.
                .lblGuid.Left = .pnl枚数.Left - 75
                .lblGuid2.Left = .pnl枚数.Left - 75
                .lblTitlePrint.Left = .pnlPrint.Left
                .lblTitleData.Left = .pnlData.Left
                .btnFunc09.Left = .btnFunc08.Left + 20
                .lblFunc09.Left = .lblFunc08.Left + 20
                .btnFunc12.Left = .btnFunc09.Left + 100
                .lblFunc12.Left = .lblFunc09.Left + 100
            End With
        End If

        ' The search panel takes the count panel's final position, after any small-screen shift;
        ' F5 shows the search panel and hides the count panel, so the two share one spot.
        pnl顧客検索.Top = pnl枚数.Top
        pnl顧客検索.Left = pnl枚数.Left

    End Sub

    Public Sub New(ByVal strArg As String)
        Me.New()
    End Sub

    ''' <summary>
    ''' Keeps the caller's connection object, so Load does not create a new one and FormClosed
    ''' leaves it open if it was already open when Load ran.
    ''' </summary>
    Public Sub New(ByVal objCommDB As clsCommDB.mclsCommDB)
        Me.New()
        gobjCommDB = objCommDB
    End Sub

    Public Sub New(ByVal objCommDB As clsCommDB.mclsCommDB, ByVal strArg As String)
        Me.New()
        gobjCommDB = objCommDB
    End Sub
#End Region

#Region " 起動処理 "
    '---------------------------------------------------------------------------
    '   機能：起動処理
    '   引数：なし
    '   戻値：なし
    '---------------------------------------------------------------------------
    Private Sub frmMT1070_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim strMsg As String = ""

        ' Standalone start: with no connection passed in, a new one is created here.
        If gobjCommDB Is Nothing Then
            gobjCommDB = New clsCommDB.mclsCommDB
        End If
        ' The state is captured before anything below can open the connection; FormClosed uses it
        ' to close only what this form opened.
        mIniCnnState = gobjCommDB.mcnnMate.State

        ' A /D or /d command line ends the program at once, before any setup runs.
        If "/D" = Command() Or "/d" = Command() Then
            End
        End If

        '基本クラス起動処理
        If Not fncStartMain() Then
            End
        End If

        '設定ファイル読込
        If 0 <> ReadWriteMyIni(False) Then
            strMsg = "設定ファイル(MT1070_顧客カード発行.xml)の取得に失敗しました。" & vbCrLf & "             プログラムの起動を中止します。"
            MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End
        End If

        ' InitTextBox is called only after mudtMyIni has been read, and a non-zero result is
        ' reported as invalid settings content.
        If 0 <> InitTextBox() Then
            strMsg = "設定ファイル(MT1070_顧客カード発行.xml)の内容が不正です。" & vbCrLf & "             プログラムの起動を中止します。"
            MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End
        End If

        Init_HeadPanel()
        Init_FuncPanel()
        CntHP.mcntHP_Disp()

        With Me
            ' The waiting message is shown only in linked mode, because only then does Shown run
            ' the maximum-number lookup.
            If Trim(mudtMyIni.Xml顧客マスター連動) = "1" Then
                .lblMessage.Text = "顧客番号の最大値を取得中・・・　しばらくお待ちください"
            Else
                .lblMessage.Text = ""
            End If
            .lblPortNum.Text = "COM" & mudtMyIni.XmlPort
            .lblBaudRate.Text = mudtMyIni.XmlBaudRate
        End With

        NnsTextBox.NnsTextBox.NnsExitCheckSh = False

    End Sub

    Private Sub frmMT1070_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        Dim strMsg As String = ""

        ' Reuses the F6 handler so the form always starts in new-issue mode; Refresh repaints it
        ' before the possibly slow database lookup below.
        btnFunc06_Click(sender, e)
        Me.Refresh()

        '顧客マスター連動時は最大顧客番号を取得
        If Trim(mudtMyIni.Xml顧客マスター連動) = "1" Then
            strMsg = fncInitDB()
            If strMsg <> "" Then
                MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If

        lblMessage.Text = " F12.実行 後、 カードを挿入します。"

        ' With a MaxLength of 6 and mlngCCd 1234, the field becomes "001235"; a next number whose
        ' length is 6 or more leaves the field unchanged.
        Dim lngNext As Long = gobjKmf.mlngCCd + 1
        If lngNext.ToString.Length < txtDataItem1.MaxLength Then
            txtDataItem1.Text = (gobjKmf.mlngCCd + 1).ToString.PadLeft(txtDataItem1.MaxLength, "0"c)
        End If
        txtDataItem1.SelectAll()

    End Sub
#End Region

#Region " 終了処理(プログラム固有処理 追加分) "
    '---------------------------------------------------------------------------
    '   機能：終了処理(プログラム固有処理 追加分)
    '   引数：なし
    '   戻値：なし
    '---------------------------------------------------------------------------
    Private Sub frmMT1070_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

        'XMLの設定を記録
        gobjCommDB.Xml初期設定.Xml担当者 = Format(glngIni担当者, "00000")
        ' Values are stored on gobjCommDB.Xml初期設定 before psb共通終了 runs, so that call sees the
        ' updated settings; e.g. operator 42 becomes "00042".
        gobjCommDB.Xml初期設定.Xml担当Level = Format(gintIni担当Level, "0")
        gobjCommDB.Xml初期設定.XmlCSV_WRITE_PATHLast = gstrIniCSV_WRITE_PATHLast

        '基本クラス終了処理
        gobjCommDB.psb共通終了()

        '元々開いてなかったらDB切断
        If mIniCnnState = ConnectionState.Closed Then
            ' A connection that was already open at load, such as one passed in by a caller, is
            ' left open.
            gobjCommDB.mcnnMate.Close()
        End If

    End Sub
#End Region

#Region " 初期設定(XML)読込 "
    '============================================================================
    '   機能：初期設定(XML)読込
    '   引数：blnWrite     - True:書き込み、False:読込
    '   戻値：0            - 正常起動 
    '         0以外        - 異常（エラーコード）
    '   備考：
    '============================================================================
    Private Function ReadWriteMyIni(ByVal blnWrite As Boolean) As Integer

        Dim strFilePath As String

        'ユーザー設定ファイルのパス
        strFilePath = Application.StartupPath & C_FILE_MyXML 'ユーザー設定ファイルのパス

        'XmlSerializer オブジェクトの作成
        Dim serializer As New XmlSerializer(GetType(XmlData))

        Try
            ' Reading and writing both use Encoding.Default (the system ANSI code page), so a file
            ' written here reads back with the same encoding.
            If blnWrite = False Then

                'ファイルを開く(読み込み)
                Using sr As New StreamReader(strFilePath, System.Text.Encoding.Default)
                    ' On success the whole settings structure is replaced; on any exception
                    ' mudtMyIni keeps its previous value.
                    mudtMyIni = CType(serializer.Deserialize(sr), XmlData)
                End Using

            Else

                'ファイルを開く(書き込み)
                Using sw As New StreamWriter(strFilePath, False, System.Text.Encoding.Default)
                    serializer.Serialize(sw, mudtMyIni)
                End Using

            End If

        Catch ex1 As FileNotFoundException      'ファイルが見つからない場合
            ' -1 is returned only for a missing file; a missing Ini folder raises a different
            ' exception and falls to -2.
            Return -1
        Catch ex As Exception
            Return -2
        End Try

        Return 0

    End Function

#End Region

#Region " キー操作 "
    '---------------------------------------------------------------------------
    '   機能：キー操作
    '   引数：キーコード
    '   戻値：なし
    '---------------------------------------------------------------------------
    Private Sub frmMT1070_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        Select Case e.KeyCode
            Case Keys.Up
                ' Up moves to the previous control, but not past txtDataItem1; the wrap argument
                ' is True, so this check is what stops focus wrapping to the end.
                If Not Me.ActiveControl Is txtDataItem1 Then
                    Me.SelectNextControl(Me.ActiveControl, False, True, True, True)
                End If

            Case Keys.Down
                ' Down moves forward but stops at txt枚数, the last input.
                If Not Me.ActiveControl Is txt枚数 Then
                    Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
                End If

            Case Keys.F1
                ' Each function key fires only while its button is visible, so hiding a button
                ' also disables its key; F2, F8 and F10 have no handler.
                If btnFunc01.Visible = True Then btnFunc01_Click(sender, e)

            Case Keys.F3
                If btnFunc03.Visible = True Then btnFunc03_Click(sender, e)

            Case Keys.F4
                If btnFunc04.Visible = True Then btnFunc04_Click(sender, e)

            Case Keys.F5
                If btnFunc05.Visible = True Then btnFunc05_Click(sender, e)

            Case Keys.F6
                If btnFunc06.Visible = True Then btnFunc06_Click(sender, e)

            Case Keys.F7
                If btnFunc07.Visible = True Then btnFunc07_Click(sender, e)

            Case Keys.F9
                If btnFunc09.Visible = True Then btnFunc09_Click(sender, e)

            Case Keys.F11
                If btnFunc11.Visible = True Then btnFunc11_Click(sender, e)

            Case Keys.F12
                If btnFunc12.Visible = True Then btnFunc12_Click(sender, e)

            Case Keys.ShiftKey
                ' Holding Shift swaps in the "14" set only when both F3 and F12 are visible.
                If btnFunc03.Visible = True And btnFunc12.Visible = True Then
                    ShowFuncButton("14")
                End If
        End Select
    End Sub

    Private Sub frmMT1070_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        Select Case e.KeyCode
            Case Keys.ShiftKey
                ' The mode's button set is restored only when F3 is hidden, so releasing Shift
                ' does not touch a set in which F3 is visible, such as the one shown during F12.
                If btnFunc03.Visible = False Then
                    InitFuncButtonDisp()
                End If
        End Select
    End Sub
#End Region

#Region " ファンクションボタン "
    '---------------------------------------------------------------------------
    '   機能：F1 終了
    '---------------------------------------------------------------------------
    Private Sub btnFunc01_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFunc01.Click
        ' Setting the cancel flag first means a running WriteReadLoop sees it at its next check.
        mblnCancel = True
        Me.Close()
    End Sub

    '---------------------------------------------------------------------------
    '   機能：F3 中断
    '---------------------------------------------------------------------------
    Private Sub btnFunc03_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFunc03.Click
        ' mblnCancel is False only while WriteReadLoop runs, so the message appears only when a
        ' loop is actually being stopped.
        If mblnCancel = False Then
            lblMessage.Text = " 中断 処理中　・・・"
        End If
        mblnCancel = True
        InitFuncButtonDisp()
    End Sub

    '---------------------------------------------------------------------------
    '   機能：F4 通信設定
    '---------------------------------------------------------------------------
    Private Sub btnFunc04_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFunc04.Click

        Dim frmPass As New cls共通.mFrmPassWord
        frmPass.ShowDialog()

        ' A wrong password only shows a message; the port settings and buttons stay as they were.
        If frmPass.mintPassWord <> gintIniSuperPassWord Then
            Dim strMsg As String = "パスワードが違います。処理を終了します。"
            MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            lblMessage.Text = ""

            Dim frmSet As New frmSetting(Trim(mudtMyIni.XmlPort), Trim(mudtMyIni.XmlBaudRate))
            frmSet.ShowDialog()
            Me.Refresh()

            ' Only a Yes result adopts the new port and baud rate; the whole of mudtMyIni is then
            ' written back to the XML file.
            If frmSet.DialogResult = System.Windows.Forms.DialogResult.Yes Then
                mudtMyIni.XmlPort = frmSet.gstrPort
                mudtMyIni.XmlBaudRate = frmSet.gstrBaudRate
                lblPortNum.Text = "COM" & mudtMyIni.XmlPort
                lblBaudRate.Text = mudtMyIni.XmlBaudRate
                ' If saving fails, the in-memory values stay changed, so the new port is still
                ' used by F12 for this session.
                If 0 <> ReadWriteMyIni(True) Then
                    MessageBox.Show("設定ファイル(MT1070_顧客カード発行.xml)の保存に失敗しました。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            End If

            InitFuncButtonDisp()
        End If

    End Sub

    '---------------------------------------------------------------------------
    '   機能：F6 新規発行
    '---------------------------------------------------------------------------
    Private Sub btnFunc06_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFunc06.Click
        menmMode = 処理Mode.新規
        BackColor = gcolB新規
        lbl処理区分.Text = "[新規発行]"
        lbl処理区分.ForeColor = gcolF新規
        InitTextBox()
        lblTitleData.Text = "カードデータ （書込みデータ）"
        lblGuid.Text = "新規にカードを発行します"
        lblGuid2.Text = "内容と枚数を入力、確認して下さい。"
        ' The issued-card counter resets to 0 each time the mode is entered.
        lbl枚数.Text = "0"
        pnl枚数.Visible = True
        lblTitlePrint.Visible = True
        pnlPrint.Visible = True
        txtDataItem1.ReadOnly = False
        txtDataItem5.ReadOnly = False
        pnl顧客検索.Visible = False
        txtDataItem1.NnsNextFocus = True
        InitFuncButtonDisp()
        Me.ActiveControl = txtDataItem1
        txtDataItem1.SelectAll()
    End Sub

    '---------------------------------------------------------------------------
    '   機能：F7 カード読取
    '---------------------------------------------------------------------------
    Private Sub btnFunc07_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFunc07.Click
        menmMode = 処理Mode.変更
        BackColor = gcolB変更
        lbl処理区分.Text = "[カード読取]"
        lbl処理区分.ForeColor = gcolF変更
        lblTitleData.Text = "カードデータ （読取りデータ）"
        lblGuid.Text = "カードのデータを読み、表示します"
        lblGuid2.Text = ""
        pnl枚数.Visible = False
        lblTitlePrint.Visible = False
        pnlPrint.Visible = False
        ' Read mode clears the displayed card data and makes the key fields read-only, since data
        ' here comes from the card.
        ClearDisplayCardDat(True)
        txtDataItem1.ReadOnly = True
        txtDataItem5.ReadOnly = True
        pnl顧客検索.Visible = False
        txtDataItem1.NnsNextFocus = True
        ShowFuncButton("135679C")
    End Sub

    '---------------------------------------------------------------------------
    '   機能：F5 再発行
    '---------------------------------------------------------------------------
    Private Sub btnFunc05_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFunc05.Click
        menmMode = 処理Mode.再発行
        BackColor = gcolB削除
        lbl処理区分.Text = "[再発行]"
        lbl処理区分.ForeColor = gcolF削除
        InitTextBox()
        lblTitleData.Text = "カードデータ （書込みデータ）"
        lblGuid.Text = "カードを再発行します"
        lblGuid2.Text = "顧客コードを入力し、内容を取得して下さい。"
        lbl枚数.Text = "0"
        ' Reissue always uses a count of 1, and the count panel is hidden so it cannot be changed.
        txt枚数.Text = "1"
        pnl枚数.Visible = False
        lblTitlePrint.Visible = True
        pnlPrint.Visible = True
        txtDataItem1.ReadOnly = False
        txtDataItem5.ReadOnly = False
        pnl顧客検索.Visible = True
        ' NnsNextFocus is turned off only in reissue mode; F6 and F7 turn it back on.
        txtDataItem1.NnsNextFocus = False
        InitFuncButtonDisp()
        Me.ActiveControl = txtDataItem1
        txtDataItem1.SelectAll()
    End Sub

    '---------------------------------------------------------------------------
    '   機能：F9 カード排出
    '---------------------------------------------------------------------------
    Private Sub btnFunc09_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFunc09.Click
        ' When no loop is running, mintOutCard = 2 and the F12 handler start a loop that ends at
        ' the first Polling result of 2. During a loop, 1 marks the request, and the loop clears
        ' it to 0 on a result of 2.
        If mblnCancel Then
            mintOutCard = 2
            btnFunc12_Click(sender, e)
        Else
            mintOutCard = 1
        End If
    End Sub

    '---------------------------------------------------------------------------
    '   機能：F11 顧客番号の最大値取得
    '---------------------------------------------------------------------------
    Private Sub btnFunc11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFunc11.Click

        lblMessage.Text = " 顧客番号の最大値を取得中です　・・・"
        ' The company code is set before the lookup is called.
        gobjKmf.mintKaisya = gintIni会社

        ' AndAlso skips the lookup entirely when the connection is not open, and that case is
        ' reported as a failure.
        If gobjCommDB.mcnnMate.State = ConnectionState.Open AndAlso gobjKmf.FncKokyaku_Last_CD() Then
            lblMessage.Text = "現在の顧客番号の最大値は " & gobjKmf.mlngCCd.ToString & "  です。"
            ' A maximum longer than the field only warns; otherwise the next number is
            ' zero-padded, e.g. with MaxLength 6 and a maximum of 57 the field becomes "000058".
            If gobjKmf.mlngCCd.ToString.Length > txtDataItem1.MaxLength Then
                Dim strMsg As String = lblMessage.Text
                strMsg = strMsg & vbCrLf & lblDataItem1.Text & "の桁数を超えています。"
                MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                txtDataItem1.Text = (gobjKmf.mlngCCd + 1).ToString.PadLeft(txtDataItem1.MaxLength, "0"c)
            End If
        Else
            lblMessage.Text = " 現在の顧客番号の取得に失敗しました。"
        End If

    End Sub

    '---------------------------------------------------------------------------
    '   機能：F12 実行
    '---------------------------------------------------------------------------
    Private Sub btnFunc12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFunc12.Click

        ' Val turns the stored strings into numbers, e.g. "3" gives port 3 and a non-numeric value
        ' gives 0; data bits 8 and even parity are fixed.
        Dim shtPort As Short = CShort(Val(mudtMyIni.XmlPort))
        Dim intBaudRate As Integer = CInt(Val(mudtMyIni.XmlBaudRate))
        Dim shtRet As Short
        Dim strDataBit As String = "8"
        Dim strParity As String = "E"

        ' The port number is kept in the shared field so other code can address the same open
        ' port.
        gshtPort = shtPort
        ShowFuncButton("139")

        '通信ポートオープン
        shtRet = crwOpenPort(shtPort, intBaudRate, strDataBit, strParity)
        ' The port is closed after WriteReadLoop returns, whatever ended the loop; if opening
        ' fails, the loop never runs.
        If shtRet = RET_CRW_SUCCESS Then
            lblMessage.Text = "カードを挿入して下さい ．．．"
            WriteReadLoop()
            shtRet = crwClosePort(shtPort)
            lblMessage.Text = " F12.実行 後、 カードを挿入します。"
        Else
            Dim strMsg As String = "通信ポートのオープンエラー " & vbCrLf & "ＣＯＭポートを確認して下さい"
            MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        ' The mode's button set comes back whether or not the port opened.
        InitFuncButtonDisp()

    End Sub

    '---------------------------------------------------------------------------
    '   機能：ファンクションボタンの初期表示
    '---------------------------------------------------------------------------
    Private Sub InitFuncButtonDisp()
        ' Outside linked mode every processing mode gets the same set, and F11's lookup button is
        ' not included.
        If Trim(mudtMyIni.Xml顧客マスター連動) = "1" Then
            Select Case menmMode
                Case 処理Mode.新規
                    ShowFuncButton("135679BC")
                Case 処理Mode.変更
                    ShowFuncButton("135679C")
                Case 処理Mode.再発行
                    ShowFuncButton("135679")
            End Select
        Else
            ShowFuncButton("13679C")
        End If
    End Sub
#End Region

#Region " カード読み書きループ "
    '---------------------------------------------------------------------------
    '   機能：カードリーダをポーリングし、状態に応じて処理する
    '   引数：なし
    '   戻値：なし
    '---------------------------------------------------------------------------
    Private Sub WriteReadLoop()

        Dim intCount As Integer
        Dim shtRet As Short
        Dim strStatus As String = ""
        Dim strMsg As String
        Dim strData2 As String
        Dim strData1 As String = ""

        strData2 = ""
        intCount = 0

        ' Clearing the flag marks the loop as running, which F3 and F9 test; the inputs are
        ' disabled so card data cannot be edited mid-run.
        mblnCancel = False
        lbl枚数.Text = "0"
        txt枚数.Enabled = False
        txtDataItem1.Enabled = False
        txtDataItem5.Enabled = False

        Do While Not mblnCancel
            ' The marker toggles once per pass as a visible sign that polling is still going.
            lbl丸.Visible = Not lbl丸.Visible
            lbl丸.Refresh()

            ' One Polling call per pass, and its result is shown before it is acted on.
            shtRet = Polling(strStatus, strData1, strData2)
            DisplayStatus(shtRet, strStatus, strData1, strData2)

            Select Case shtRet
                ' Code 0 needs no action and polling continues.
                Case 0
                Case 1
                    ' Code 1 hands the status to ActionStatusResponse with the running counter;
                    ' the loop ends only when that call returns True.
                    If ActionStatusResponse(strStatus, intCount) Then
                        Exit Do
                    End If
                Case 2
                    ' Code 2 ends the loop only for an eject request made before the loop started;
                    ' a request made during the loop is cleared here.
                    If mintOutCard = 2 Then
                        Exit Do
                    End If
                    mintOutCard = 0
                ' A DSR error and any unknown code both show a message and end the loop, so the
                ' port is then closed by F12.
                Case RET_CRW_ERR_DSR
                    strMsg = "接続信号(DSR)を確認出来ません。 " & vbCrLf & "カードリーダの電源 及び ケーブルを確認して下さい"
                    MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Do
                Case Else
                    strMsg = "カードリーダからの応答がありません。 " & vbCrLf & "通信速度を確認して下さい"
                    MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Do
            End Select

            subMySleep(1000)
        Loop

        ' Restores the idle state: the cancel flag is set again, any pending eject request is
        ' dropped, and the inputs are re-enabled.
        mblnCancel = True
        mintOutCard = 0
        lbl丸.Visible = False
        txt枚数.Enabled = True
        txtDataItem1.Enabled = True
        txtDataItem5.Enabled = True

    End Sub
#End Region

#Region " 変数定義 "
    '------------------------------------------------------------------------------------
    '   変数の定義
    '------------------------------------------------------------------------------------

    Public gstrName As String = "NNS_MATE"
    Public gstrVER As String = "Ver 1.00"      'フォームタイトルに出すVerは、ここで設定！！
    Public gstrPGMID As String = "MT1070"

    Public gobjKmf As New clsKMF.mclsKMF           'KMFアクセスクラス

    Public gstrIniプリンター As String = ""

    ''ファンクションキーの色設定
    Public gcolFフリー As Color = Color.Black
    Public gcolF新規 As Color = Color.FromArgb(40, 255, 40)
    Public gcolF変更 As Color = Color.FromArgb(255, 130, 0)
    Public gcolF削除 As Color = Color.FromArgb(255, 0, 130)
    Public gcolF印字 As Color = Color.FromArgb(0, 130, 255)

    Public gcolBフリー As Color = Color.FromArgb(235, 235, 235)
    Public gcolB新規 As Color = Color.FromArgb(190, 255, 190)
    Public gcolB変更 As Color = Color.FromArgb(255, 255, 190)
    Public gcolB削除 As Color = Color.FromArgb(255, 190, 255)
    Public gcolB印字 As Color = Color.FromArgb(190, 255, 255)

    Public Const C_FILE_MyXML As String = "\Ini\MT1070_顧客カード発行.xml"

    Public Enum 処理Mode
        新規
        変更
        再発行
    End Enum

    ''' <summary>
    ''' The form starts in new-issue mode, matching the F6 call made in Shown.
    ''' </summary>
    Private menmMode As 処理Mode = 処理Mode.新規

    ''XML設定項目
    ''印字データ項目
    Private mudtPrint(10) As PrintInfo

    ''' <summary>
    ''' True means no card loop is running; WriteReadLoop sets it False on entry and back to True on
    ''' exit.
    ''' </summary>
    Private mblnCancel As Boolean = True
    ''' <summary>
    ''' 0 means no eject request, 1 a request made during a loop, and 2 a request that started a new
    ''' loop.
    ''' </summary>
    Private mintOutCard As Integer = 0
    Private mintFirstTrack As Integer = 0      '1:トラック設定(MS/AS)済み

    ''' <summary>
    ''' Being Shared, the value is common to every instance of this form.
    ''' </summary>
    Public Shared gshtPort As Short

#End Region

End Class
