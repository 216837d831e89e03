' Drives a card reader/printer from the form and keeps a customer master in step with the cards it
' issues. Every device command goes through SendCmd, which calls crwSendCommandRR and turns the
' returned BSTR pointers into strings via BstrToString, and DisplayStatus echoes each reply to the
' status panel. Polling sends "SS", and its status feeds ActionStatusResponse, which sets up the
' track, writes a card (CreateCard with MakeCardDat and MakePrnDat), reads one (DisplayCardDat) or
' ejects it. That handler keeps its progress in the form fields mintFirstTrack and mintOutCard,
' while gobjKmf carries customer records for lookup and insert. fncStartMain must run before
' fncInitDB, because fncInitDB gives gobjKmf the company code that fncStartMain loads into
' gintIni会社.
Option Strict Off
Option Explicit On

Imports NnsTextBox
Imports System.Drawing

Partial Public Class frmMT1070
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles one polled printer status and returns True only when polling should stop: after a
    ''' card-out with mintOutCard = 2, after the last card of a write run, or when the next number
    ''' would not fit item 1. Status "00" sets up
    ''' the track, "03" writes, reads or ejects the card, and any "2x" resets setup and sends
    ''' CMD_PA. strStatus must hold at least one character or Substring throws.
    ''' </summary>
    Private Function ActionStatusResponse(ByVal strStatus As String, ByRef intMakeCount As Integer) As Boolean
        Dim intLen As Integer
        Dim lngCode As Long
        ' shtRet starts at 0, so a status whose first character is neither "0" nor "2", or a "0x"
        ' other than "00" and "03", sends nothing and shows 0 with empty strings in DisplayStatus.
        Dim shtRet As Short
        'ファンクションリモート
        Dim strMsgQ As String        '入力パラメータ
        Dim strMsgA As String        '出力パラメータ
        Dim strCmdSts As String      'コマンドステータス
        Dim strRcvDat As String      'レスポンスデータ
        Dim strMdlTrack As String
        Dim strInit As String        '初期化コマンド後に「H」+トラックをセット
        Dim strClear As String
        Dim strMsg As String

        ' The track, init and clear-range values come from the settings and are trimmed. strInit
        ' becomes ":" + init + "H" + track + "C" + track, so a track of "2" yields ":<init>H2C2".
        strMdlTrack = Trim(mudtMyIni.Xmlトラック)
        strInit = ":" & Trim(mudtMyIni.Xml初期化) & "H" & strMdlTrack & "C" & strMdlTrack
        strClear = ":" & Trim(mudtMyIni.Xml消去範囲)

        ' The width of data item 1 is used below to zero-pad the next card number.
        intLen = txtDataItem1.MaxLength
        strMsgA = ""
        strCmdSts = ""
        strMsgQ = ""
        strRcvDat = ""
        lngCode = 0

        Select Case strStatus.Substring(0, 1)
            Case Is = "0"
                Select Case strStatus
                    Case "00"
                        '正常終了
                        If mintFirstTrack = 1 Then
                            shtRet = SendCmd(CMD_CI, strMsgQ, strMsgA, strCmdSts, strRcvDat)
                        Else
                            ' Setup needs both "MS" and "AS" to answer "90". If either fails,
                            ' mintFirstTrack stays 0 and the whole setup is tried again on the
                            ' next "00" status.
                            shtRet = SendCmd("MS", strInit, strMsgA, strCmdSts, strRcvDat)
                            If strCmdSts = "90" Then
                                shtRet = SendCmd("AS", strClear, strMsgA, strCmdSts, strRcvDat)
                                If strCmdSts = "90" Then
                                    mintFirstTrack = 1
                                End If
                            End If
                        End If
                    Case "03"
                        '媒体検知
                        If 0 < mintOutCard Then
                            strMsgQ = ""
                            shtRet = SendCmd(CMD_CO, strMsgQ, strMsgA, strCmdSts, strRcvDat)
                            ' With mintOutCard = 2 the handler returns True right after the eject,
                            ' without calling DisplayStatus, so polling ends. With 1 the flag is
                            ' cleared and polling goes on waiting for the next card.
                            If mintOutCard = 2 Then
                                Return True
                            End If
                            mintOutCard = 0
                        Else
                            '書込み
                            If menmMode = 処理Mode.新規 Or menmMode = 処理Mode.再発行 Then
                                ' CreateCard returns 2000 only when all five write and print
                                ' commands have succeeded. Any other value counts as a failure
                                ' here.
                                If 2000 = CreateCard() Then
                                    intMakeCount += 1
                                    lbl枚数.Text = intMakeCount.ToString
                                    ' lngCode holds the number just written. It is used as the
                                    ' customer code for InsertKMF and as the base for the next
                                    ' number.
                                    lngCode = CLng(txtDataItem1.Text)
                                    If Trim(mudtMyIni.Xml顧客マスター連動) = "1" And menmMode = 処理Mode.新規 Then
                                        InsertKMF(lngCode)
                                    End If
                                    ' With an empty or non-numeric txt枚数, Val gives 0, so the run
                                    ' stops after the first card. Reissue mode always stops after
                                    ' a single card.
                                    If intMakeCount >= Val(txt枚数.Text) Or menmMode = 処理Mode.再発行 Then
                                        Return True
                                    End If


                                    '次のカード情報でデータ項目１をインクリメントする
                                    '事前にチェック
                                    '桁数オーバーをチェック
                                    If (lngCode + 1).ToString.Length > txtDataItem1.MaxLength Then
                                        strMsg = "次の" & lblDataItem1.Text & "は 桁数オーバーになります            処理を中止します"
                                        MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                        Return True
                                    End If
                                    ' The next number is zero-padded to the item width, so 41 with
                                    ' a width of 6 becomes "000042". txtPrint1 is updated here as
                                    ' well as through the TextChanged handler.
                                    txtDataItem1.Text = (lngCode + 1).ToString.PadLeft(intLen, "0"c)
                                    txtPrint1.Text = txtDataItem1.Text
                                Else
                                    If menmMode = 処理Mode.新規 Then
                                        strMsg = "カードの新規作成に失敗しました。"
                                    Else
                                        strMsg = "カードの再発行に失敗しました。"
                                    End If
                                    MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                    ' After a failed write, mintOutCard = 1 makes the next "03"
                                    ' status eject the card while polling continues.
                                    mintOutCard = 1
                                End If
                            Else
                                ' Neither new issue nor reissue mode applies, so the card is read
                                ' instead of written.
                                ClearDisplayCardDat() 'CLEAR関数を未実行の時はここでｸﾘﾔー

                                'Clear
                                strInit = ":" & strMdlTrack
                                ' strInit is reused as the read parameter, holding only ":" +
                                ' track.
                                shtRet = SendCmd(CMD_DT, strInit, strMsgA, strCmdSts, strRcvDat)

                                '読み取りデータをテキストボックスに設定
                                If shtRet = RET_CRW_SUCCESS And strCmdSts = "90" Then
                                    DisplayCardDat(strRcvDat)
                                Else
                                    strMsg = "カードの読取りに失敗しました。"
                                    MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                End If
                                ' The card is set to be ejected on the next poll whether the read
                                ' succeeded or not.
                                mintOutCard = 1
                            End If
                        End If
                End Select

            Case Is = "2"
                ' After an error status the track setup counts as lost, so the next "00" status
                ' sends "MS" and "AS" again before any card is handled.
                mintFirstTrack = 0
                'ステータスエラー (回収あり)
                shtRet = SendCmd(CMD_PA, strMsgQ, strMsgA, strCmdSts, strRcvDat)
        End Select

        'レスポンスを表示
        DisplayStatus(shtRet, strMsgA, strCmdSts, strRcvDat)
        ' Returning False tells the caller to keep polling.
        Return False
    End Function

    ''' <summary>
    ''' Waits for intTimeOut milliseconds while calling DoEvents, so the form keeps handling input.
    ''' It returns early once mblnCancel is set, for example by an event handled during DoEvents.
    ''' </summary>
    Public Sub subMySleep(ByVal intTimeOut As Integer)
        Dim datStartTime As Date
        ' datStartTime holds the deadline, not the start. The loop body runs at least once, even
        ' for a timeout of 0.
        datStartTime = Now.AddMilliseconds(intTimeOut)
        Do
            If mblnCancel Then
                Exit Sub
            End If
            System.Windows.Forms.Application.DoEvents()
        Loop While Now < datStartTime
    End Sub
    '-------------------------------------------------------------
    '機能　：　ディスプレイエリアのカードデータ項目をクリア
    '引数　：　blnAll True ⇒ データ項目１〜６
    '　　　　：　　　　False ⇒ データ項目２〜４
    '返り値：　なし
    '機能説明：
    '-------------------------------------------------------------
    Private Sub ClearDisplayCardDat(Optional ByVal blnAll As Boolean = True)
        ' With blnAll False, items 1, 5 and 6 keep their values, so the customer code typed in
        ' item 1 survives a lookup. The customer name label is always cleared.
        With Me
            If blnAll Then .txtDataItem1.Text = ""
            .txtDataItem2.Text = ""
            .txtDataItem3.Text = ""
            .txtDataItem4.Text = ""
            If blnAll Then .txtDataItem5.Text = ""
            If blnAll Then .txtDataItem6.Text = ""
            .lblKMF_NM.Text = ""
        End With
    End Sub
    '-------------------------------------------------------------
    '機能　：　書込みデータを作成してmdlクラスに送信する
    '引数　：　
    '返り値：　なし
    '機能説明：
    '-------------------------------------------------------------
    Private Function CreateCard() As Short
        ' Sends five commands in order: CMD_PC, then CMD_WD and CMD_WR for the magnetic data, then
        ' CMD_PD and CMD_PO for the print data. Each must return RET_CRW_SUCCESS with status "90".
        ' The first failing step returns its DLL code, which is the success code when only the
        ' status differs from "90".
        Dim shRet As Short
        Dim strMsgQ As String        '入力パラメータ
        Dim strMsgA As String        '出力パラメータ
        Dim strCmdSts As String      'コマンドステータス
        Dim strSensorSts As String   'センサーステータス
        Dim strMdlTrack As String
        Dim strWrite As String
        Dim strPrint As String



        strMdlTrack = Trim(mudtMyIni.Xmlトラック)

        ' Both payloads are built from the current text boxes before any command is sent.
        strWrite = MakeCardDat()
        strPrint = MakePrnDat()

        strMsgQ = ""
        strMsgA = ""
        strCmdSts = ""
        strSensorSts = ""
        ' The fourth SendCmd argument receives the response data, which this method holds in
        ' strSensorSts.
        shRet = SendCmd(CMD_PC, strMsgQ, strMsgA, strCmdSts, strSensorSts)
        DisplayStatus(shRet, strMsgA, strCmdSts, strSensorSts)
        If shRet <> RET_CRW_SUCCESS Or strCmdSts <> "90" Then
            'エラー
            Return shRet
        End If

        '(1)カードの書込みデータをセット
        strMsgQ = ":" & strMdlTrack & "/" & strWrite
        ' The write parameter is ":" + track + "/" + the padded card data, for example ":2/"
        ' followed by SIZE_CARDdat characters.
        shRet = SendCmd(CMD_WD, strMsgQ, strMsgA, strCmdSts, strSensorSts)
        DisplayStatus(shRet, strMsgA, strCmdSts, strSensorSts)
        If shRet <> RET_CRW_SUCCESS Or strCmdSts <> "90" Then
            'エラー
            Return shRet
        End If

        strMsgQ = ""
        shRet = SendCmd(CMD_WR, strMsgQ, strMsgA, strCmdSts, strSensorSts)
        DisplayStatus(shRet, strMsgA, strCmdSts, strSensorSts)
        If shRet <> RET_CRW_SUCCESS Or strCmdSts <> "90" Then
            'エラー
            Return shRet
        End If
        '(2)印字データをセット
        strMsgQ = ":0/" & strPrint
        ' The print parameter is ":0/" followed by the escape-coded string from MakePrnDat.
        shRet = SendCmd(CMD_PD, strMsgQ, strMsgA, strCmdSts, strSensorSts)
        DisplayStatus(shRet, strMsgA, strCmdSts, strSensorSts)
        If shRet <> RET_CRW_SUCCESS Or strCmdSts <> "90" Then
            'エラー
            Return shRet
        End If

        strMsgQ = ""
        shRet = SendCmd(CMD_PO, strMsgQ, strMsgA, strCmdSts, strSensorSts)
        DisplayStatus(shRet, strMsgA, strCmdSts, strSensorSts)
        If shRet <> RET_CRW_SUCCESS Or strCmdSts <> "90" Then
            'エラー
            Return shRet
        End If

        ' 2000 is the only value ActionStatusResponse treats as success.
        Return 2000
    End Function


    ''' <summary>
    ''' Joins the trimmed items 1 to 6 with no separators and pads the result on the right with
    ''' spaces to SIZE_CARDdat. A longer result is not cut. DisplayCardDat splits the data again by
    ''' each box's MaxLength, so the fields line up only while every item fills its full width, as
    ''' the zero-padding elsewhere ensures.
    ''' </summary>
    Private Function MakeCardDat() As String
        Dim strWrite As String
        strWrite = ""
        strWrite = strWrite & Trim(txtDataItem1.Text)
        strWrite = strWrite & Trim(txtDataItem2.Text)
        strWrite = strWrite & Trim(txtDataItem3.Text)
        strWrite = strWrite & Trim(txtDataItem4.Text)
        strWrite = strWrite & Trim(txtDataItem5.Text)
        strWrite = strWrite & Trim(txtDataItem6.Text)
        MakeCardDat = strWrite.PadRight(SIZE_CARDdat)
    End Function

    ''' <summary>
    ''' Builds the print string from layout entries 0 to 4 of mudtPrint and print boxes 1 to 5, so
    ''' mudtPrint needs at least five entries.
    ''' </summary>
    Private Function MakePrnDat() As String
        Dim strPrn As String
        Dim strctlKey As String
        Dim strX As String
        Dim strY As String
        Dim strBairitsu As String
        Dim i As Integer

        strPrn = ""
        ' ESC (0x1B) starts each printer control sequence below.
        strctlKey = ChrW(&H1B)       '制御キー

        i = 0
        strX = mudtPrint(i).strXpos
        strY = mudtPrint(i).strYpos
        strBairitsu = "e" & mudtPrint(i).str倍率
        ' The first line is positioned as "x/y/". For x "10", y "20", scale "1" and text "ABC",
        ' this gives "10/20/" + ESC + "e1ABC".
        strPrn = strPrn & strX & "/" & strY & "/" & strctlKey & strBairitsu & Trim(txtPrint1.Text)
        i = 1
        strX = mudtPrint(i).strXpos
        strY = mudtPrint(i).strYpos
        strBairitsu = "e" & mudtPrint(i).str倍率
        ' Each later line is positioned with ESC "X" x and ESC "Y" y, and its scale with ESC "e" +
        ' the scale value, before the trimmed text.
        strPrn = strPrn & strctlKey & "X" & strX & strctlKey & "Y" & strY & strctlKey & strBairitsu & Trim(txtPrint2.Text)
        i = 2
        strX = mudtPrint(i).strXpos
        strY = mudtPrint(i).strYpos
        strBairitsu = "e" & mudtPrint(i).str倍率
        strPrn = strPrn & strctlKey & "X" & strX & strctlKey & "Y" & strY & strctlKey & strBairitsu & Trim(txtPrint3.Text)
        i = 3
        strX = mudtPrint(i).strXpos
        strY = mudtPrint(i).strYpos
        strBairitsu = "e" & mudtPrint(i).str倍率
        strPrn = strPrn & strctlKey & "X" & strX & strctlKey & "Y" & strY & strctlKey & strBairitsu & Trim(txtPrint4.Text)
        i = 4
        strX = mudtPrint(i).strXpos
        strY = mudtPrint(i).strYpos
        strBairitsu = "e" & mudtPrint(i).str倍率
        strPrn = strPrn & strctlKey & "X" & strX & strctlKey & "Y" & strY & strctlKey & strBairitsu & Trim(txtPrint5.Text)

        Return strPrn
    End Function

    '-------------------------------------------------------------
    '機能　：　読込んだカードデータをテキストボックスに表示
    '引数　：　書込みデータ
    '返り値：　なし
    '機能説明：
    '-------------------------------------------------------------
    Private Sub DisplayCardDat(ByVal strRcvDat As String)
        Dim iPos As Integer
        Dim strMsg As String


        ' Fields are cut at fixed widths from offset 1. With widths 6, 6 and 8, item 1 takes
        ' characters 1 to 6, item 2 takes 7 to 12 and item 3 takes 13 to 20.
        iPos = 1 '(書込み元は " " を追加している)
        Try
            With Me
                .txtDataItem1.Text = strRcvDat.Substring(iPos, .txtDataItem1.MaxLength)
                iPos = iPos + .txtDataItem1.MaxLength
                .txtDataItem2.Text = strRcvDat.Substring(iPos, .txtDataItem2.MaxLength)
                iPos = iPos + .txtDataItem2.MaxLength
                .txtDataItem3.Text = strRcvDat.Substring(iPos, .txtDataItem3.MaxLength)
                iPos = iPos + .txtDataItem3.MaxLength
                .txtDataItem4.Text = strRcvDat.Substring(iPos, .txtDataItem4.MaxLength)
                iPos = iPos + .txtDataItem4.MaxLength
                .txtDataItem5.Text = strRcvDat.Substring(iPos, .txtDataItem5.MaxLength)
                iPos = iPos + .txtDataItem5.MaxLength
                .txtDataItem6.Text = strRcvDat.Substring(iPos, .txtDataItem6.MaxLength)
                iPos = iPos + .txtDataItem6.MaxLength
            End With
        Catch
            strMsg = "カードデータの桁数が不正です。　桁数 = " & strRcvDat.Length
            MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
        ' Refresh repaints the message label at once instead of waiting for the next message-loop
        ' pass.
        lblMessage.Refresh()
    End Sub

    '-------------------------------------------------------------
    '機能　：　センサーステータス及び送受信結果をパネルに表示
    '引数　：　なし
    '返り値：　なし
    '機能説明：
    '-------------------------------------------------------------
    Private Sub DisplayStatus(ByVal shtRet As Short, ByVal strCommandStatus As String, ByVal strSenserStatus As String, ByVal strRcvDat As String)
        With Me
            .lblRet.Text = shtRet.ToString()
            .lblCmdStatus.Text = strCommandStatus
            .lblSenserStatus.Text = strSenserStatus
            .lblResData.Text = strRcvDat
        End With

        ' Refresh repaints the status panel at once, so each command's result is visible during a
        ' multi-step sequence.
        pnlStatus.Refresh()
    End Sub

    '指定されたボタンを表示
    Private Sub ShowFuncButton(ByVal strShowBtn As String)
        Dim strFuncKey As String
        Dim blnShow As Boolean
        Dim btn As Button
        Dim lbl As Label
        'ファンクションキー
        strFuncKey = "123456789ABC"
        blnShow = False
        btn = Nothing
        lbl = Nothing

        '登録されているファンクションキーをくり返し
        For Each c As Char In strFuncKey
            '登録されている場合，そのボタンを表示
            blnShow = False
            ' A key is shown only if its character appears in strShowBtn, and every other key is
            ' hidden. "139C" shows F1, F3, F9 and F12. Characters outside strFuncKey are ignored.
            If strShowBtn.IndexOf(c) >= 0 Then
                blnShow = True
            End If

            Select Case c
                Case "1"c
                    btn = btnFunc01
                    lbl = lblFunc01
                Case "2"c
                    btn = btnFunc02
                    lbl = lblFunc02
                Case "3"c
                    btn = btnFunc03
                    lbl = lblFunc03
                Case "4"c
                    btn = btnFunc04
                    lbl = lblFunc04
                Case "5"c
                    btn = btnFunc05
                    lbl = lblFunc05
                Case "6"c
                    btn = btnFunc06
                    lbl = lblFunc06
                Case "7"c
                    btn = btnFunc07
                    lbl = lblFunc07
                Case "8"c
                    btn = btnFunc08
                    lbl = lblFunc08
                Case "9"c
                    btn = btnFunc09
                    lbl = lblFunc09
                Case "A"c
                    btn = btnFunc10
                    lbl = lblFunc10
                Case "B"c
                    btn = btnFunc11
                    lbl = lblFunc11
                Case "C"c
                    btn = btnFunc12
                    lbl = lblFunc12
            End Select

            ' Every character of strFuncKey matches a Case, so btn and lbl are always set here.
            btn.Visible = blnShow
            lbl.Visible = blnShow
        Next c
    End Sub

    Private Sub txtBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDataItem1.Click, txtDataItem5.Click, txt枚数.Click
        Dim objTB As TextBox
        objTB = CType(sender, TextBox)
        ' Selecting all on click lets a new value replace the old one instead of being inserted
        ' into it.
        objTB.SelectAll()
    End Sub


    Private Sub txtDataItem1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDataItem1.TextChanged
        txtPrint1.Text = txtDataItem1.Text
    End Sub
    Private Function InsertKMF(ByVal lngCCD As Long) As Boolean
        ' Only slot 0 is filled, after sub顧客_Clear_All, and the result of fnc顧客_新規 is returned.
        ' The name and kana are a single space, and the join date is Val of item 3.
        InsertKMF = False
        gobjKmf.sub顧客_Clear_All()
        With gobjKmf
            .mudtKMF(0).mintKAISYA = gintIni会社 'カレント会社をセット
            .mudtKMF(0).mlngCD = lngCCD
            .mudtKMF(0).mlngCCD = lngCCD
            .mudtKMF(0).mstrNM = " "
            .mudtKMF(0).mstrKANA = " "
            .mudtKMF(0).mintTENPO = gintIni店舗
            .mudtKMF(0).mintTANTO = CInt(glngIni担当者)
            .mudtKMF(0).mintNYUKAI = CInt(Val(txtDataItem3.Text))
            .mudtKMF(0).mstrMEMO = "カード発行済"
            .mudtKMF(0).mintTNMTNO = gintIni端末
            .mudtKMF(0).mstrPGMID = gstrPGMID
        End With
        InsertKMF = gobjKmf.fnc顧客_新規()

    End Function

    Private Sub txt枚数_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt枚数.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter in the count box moves focus to data item 1.
            ActiveControl = txtDataItem1
        End If
    End Sub

    Private Sub txtDataItem1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDataItem1.KeyDown
        ' Only in reissue mode does Enter clear items 2 to 4 and move focus to btnKMF, from which
        ' the lookup for the typed code starts.
        If menmMode = 処理Mode.再発行 And e.KeyCode = Keys.Enter Then
            '登録顧客データの取得
            ClearDisplayCardDat(False) 'CLEAR関数を未実行の時はここでｸﾘﾔー
            ActiveControl = btnKMF
        End If
    End Sub

    Private Sub btnKMF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKMF.Click
        Dim msg As String = ""

        lblMessage.Text = " 顧客コード " & txtDataItem1.Text & "  の内容を取得中です　・・・"
        ClearDisplayCardDat(False) 'CLEAR関数を未実行の時はここでｸﾘﾔー

        gobjKmf.mudtKMF(0).mintKAISYA = gintIni会社
        ' Val turns a non-numeric code into 0 before the lookup.
        gobjKmf.mudtKMF(0).mlngCCD = CLng(Val(txtDataItem1.Text))
        ' The lookup runs only on an open connection. Otherwise only the message label reports the
        ' failure.
        If gobjCommDB.mcnnMate.State <> ConnectionState.Open Then
            lblMessage.Text = "データベース接続に失敗しました。"
            Exit Sub
        End If
        If gobjKmf.fnc顧客_get2 Then
            '桁数オーバーをチェック
            If gobjKmf.mlngCCd.ToString.Length > txtDataItem1.MaxLength Then
                msg = lblMessage.Text
                msg = msg & vbCrLf & lblDataItem1.Text & "の桁数を超えています。"
                MessageBox.Show(msg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                lblMessage.Text = ""
            Else
                With gobjKmf
                    txtDataItem1.Text = .mlngCCd.ToString.PadLeft(txtDataItem1.MaxLength, "0"c)
                    txtDataItem2.Text = .mudtKMF(0).mintPOINT.ToString.PadLeft(txtDataItem2.MaxLength, "0"c)
                    txtDataItem3.Text = .mudtKMF(0).mintNYUKAI.ToString.PadLeft(txtDataItem3.MaxLength, "0"c)
                    txtDataItem4.Text = .mudtKMF(0).mintUDATE.ToString.PadLeft(txtDataItem4.MaxLength, "0"c)
                    lblKMF_NM.Text = .mudtKMF(0).mstrNM
                End With
                ' The print lines are refreshed from the newly loaded items before the function
                ' keys for the next step are shown.
                CopyToPrintString()
                lblMessage.Text = " 顧客データの内容を確認し F12.実行 後、 カードを挿入します。"
                ShowFuncButton("139C")
            End If
        Else
            msg = lblDataItem1.Text & " " & txtDataItem1.Text & " は登録データにありません。"
            MessageBox.Show(msg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            lblMessage.Text = ""

        End If


    End Sub
    Private Sub CopyToPrintString()
        Dim Msg As String
        Dim intLenFrom As Integer
        ' The position of 点 is taken before txtPrint5 is rewritten, because the rewrite removes
        ' the mark.
        Dim intIdx点 As Integer = txtPrint5.Text.IndexOf("点")
        Dim intPoint As Integer

        intPoint = CInt(Val(txtDataItem2.Text))
        Dim wrk日付 As String

        ' Item 3 is shown with slashes as "0000/00/00", so 12345678 becomes "1234/56/78", and
        ' replaces "YYYY/MM/DD" in layout entry 1. Item 4 replaces "0000/00/00" in entry 2.
        wrk日付 = Val(txtDataItem3.Text).ToString("0000/00/00")
        txtPrint2.Text = Replace(mudtPrint(1).strData, "YYYY/MM/DD", wrk日付)
        wrk日付 = Val(txtDataItem4.Text).ToString("0000/00/00")
        txtPrint3.Text = Replace(mudtPrint(2).strData, "0000/00/00", wrk日付)


        Msg = Replace(RTrim(txtPrint5.Text), "点", "")
        ' The last 8 characters before 点 are the point field. For "P:" + "       0" + "点", Msg has
        ' length 10, so 2 prefix characters are kept.
        intLenFrom = Msg.Length - 8
        ' The points are formatted with thousands separators and right-aligned in 8 characters, so
        ' 1234 becomes "   1,234". A prefix under 8 characters gives a negative length, Substring
        ' throws, and InitTextBox turns that into return code 2.
        Msg = intPoint.ToString("###,##0").PadLeft(8)
        txtPrint5.Text = txtPrint5.Text.Substring(0, intLenFrom) & Msg
        ' 点 is added back only if it was found after position 0.
        If 0 < intIdx点 Then
            txtPrint5.Text &= "点"
        End If
    End Sub

    ''' <summary>
    ''' Returns -1 when the connection is not open or no record is found, 1 when the stored code is
    ''' wider than item 1, and 0 after filling items 2 to 4 and the name. Unlike btnKMF_Click, it
    ''' leaves item 1 and the print lines unchanged.
    ''' </summary>
    Private Function GetKmfInfo(ByVal lngCCD As Long) As Integer
        GetKmfInfo = -1
        gobjKmf.mudtKMF(0).mintKAISYA = gintIni会社
        gobjKmf.mudtKMF(0).mlngCCD = lngCCD
        If gobjCommDB.mcnnMate.State <> ConnectionState.Open Then
            Exit Function
        End If

        If gobjKmf.fnc顧客_get2 Then
            '桁数オーバーをチェック
            If gobjKmf.mlngCCd.ToString.Length > txtDataItem1.MaxLength Then
                GetKmfInfo = 1
            Else

                With gobjKmf
                    txtDataItem2.Text = .mudtKMF(0).mintPOINT.ToString.PadLeft(txtDataItem2.MaxLength, "0"c)
                    txtDataItem3.Text = .mudtKMF(0).mintNYUKAI.ToString.PadLeft(txtDataItem3.MaxLength, "0"c)
                    txtDataItem4.Text = .mudtKMF(0).mintUDATE.ToString.PadLeft(txtDataItem4.MaxLength, "0"c)
                    lblKMF_NM.Text = .mudtKMF(0).mstrNM
                End With
                GetKmfInfo = 0
            End If
        Else
            'データがない
        End If

    End Function

    Private Sub btnKMF_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKMF.GotFocus
        ' The lookup button is highlighted while it has focus.
        btnKMF.BackColor = Color.GreenYellow
    End Sub

    Private Sub btnKMF_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKMF.LostFocus
        ' BackColor here is the form's own, so the button takes on the form colour again.
        btnKMF.BackColor = BackColor
    End Sub

    Public Function fncStartMain() As Boolean
        ' Returns False only when pfc共通開始 fails. The CInt, CLng and CBool calls below throw if a
        ' setting cannot be converted.
        Dim strMsg As String = ""
        'XMLファイルより起動パラメータ取得
        gstrAPL_PATH = Application.StartupPath

        gobjCommDB.mstrPATH = gstrAPL_PATH
        gobjCommDB.mstrPGMID = gstrPGMID

        If gobjCommDB.pfc共通開始(Nothing) = False Then
            strMsg = "プログラム開始できませんでした。強制終了いたします。"
            MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        '初期設定値を取得
        gintIni会社 = CInt(gobjCommDB.Xml初期設定.Xml会社)
        gintIni店舗 = CInt(gobjCommDB.Xml初期設定.Xml店舗)
        gstrIni名称 = gobjCommDB.Xml初期設定.Xml名称
        gintIni端末 = CInt(gobjCommDB.Xml初期設定.Xml端末)
        gstrIni端末名称 = gobjCommDB.Xml初期設定.Xml端末名称
        glngIni担当者 = CLng(gobjCommDB.Xml初期設定.Xml担当者)
        gintInt複数起動 = CInt(gobjCommDB.Xml初期設定.Xml複数起動)
        gstrIniオラクル = gobjCommDB.Xml初期設定.Xmlオラクル
        gstrIniCSV_READ_PATH = gobjCommDB.Xml初期設定.XmlCSV_READ_PATH
        gstrIniCSV_READ_PATHLast = gobjCommDB.Xml初期設定.XmlCSV_READ_PATHLast
        gintIniCSV_READ_Last = CInt(gobjCommDB.Xml初期設定.XmlCSV_READ_Last)
        gstrIniCSV_WRITE_PATH = gobjCommDB.Xml初期設定.XmlCSV_WRITE_PATH
        gstrIniCSV_WRITE_PATHLast = gobjCommDB.Xml初期設定.XmlCSV_WRITE_PATHLast
        gintIniCSV_WRITE_Last = CInt(gobjCommDB.Xml初期設定.XmlCSV_WRITE_Last)
        gstrIniEXCEL_PATH = gobjCommDB.Xml初期設定.XmlEXCEL_PATH
        gstrIniPDF_PATH = gobjCommDB.Xml初期設定.XmlPDF_PATH
        gstrIniLOG_PATH = gobjCommDB.Xml初期設定.XmlLOG_PATH
        gstrIniLOG = gobjCommDB.Xml初期設定.XmlLOG
        gintIni端末Level = CInt(gobjCommDB.Xml初期設定.Xml端末Level)
        gintIni担当Level = CInt(gobjCommDB.Xml初期設定.Xml担当Level)
        gintIniメンテMode = CInt(gobjCommDB.Xml初期設定.XmlメンテMode)
        gblnIni実行chk = CBool(gobjCommDB.Xml初期設定.Xml実行チェック)
        gintIniSuperPassWord = CInt(gobjCommDB.Xml初期設定.XmlSuperPassWord)
        gintIniPrintNo = CInt(gobjCommDB.Xml初期設定.XmlPrintNo)
        gintIni検索 = CInt(gobjCommDB.Xml初期設定.Xml検索)
        gintIni処理店舗 = CInt(gobjCommDB.Xml初期設定.Xml処理店舗)
        gintIni週開始曜日 = CInt(gobjCommDB.Xml初期設定.Xml週開始曜日)
        gstrIniプリンター = gobjCommDB.Xml初期設定.Xmlプリンター
        gintIni合計検証 = CInt(gobjCommDB.Xml初期設定.Xml合計検証)
        gintIni複数実行 = CInt(gobjCommDB.Xml初期設定.Xml複数実行)
        gintIni履歴実行 = CInt(gobjCommDB.Xml初期設定.Xml履歴実行)
        gintIniMATE = CInt(gobjCommDB.Xml初期設定.XmlMATE)
        gintIni発仕分配 = CInt(gobjCommDB.Xml初期設定.Xml発仕分配)
        gintIni伝票変更Pass = CInt(gobjCommDB.Xml初期設定.Xml伝票変更Pass)
        gintIni伝票削除Pass = CInt(gobjCommDB.Xml初期設定.Xml伝票削除Pass)
        gintIni下代表示 = CInt(gobjCommDB.Xml初期設定.Xml下代表示)


        Return True

    End Function
    Public Function fncInitDB() As String

        ' A connection is opened only when its state is Closed. An already open connection is
        ' reused.
        If gobjCommDB.mcnnMate.State = ConnectionState.Closed Then
            '接続がない時はDB接続
            If gobjCommDB.pfcDBOpen = False Then
                Return "データベースに接続できませんでした。"
            End If
        End If
        ' The customer object shares the same connection and database object, so gobjKmf queries
        ' need this method to have run first.
        gobjKmf.mcnnMate = gobjCommDB.mcnnMate
        gobjKmf.mobjcommDB = gobjCommDB
        gobjCommDB.pfcGetSysdate() '開始日時取得しておく
        gintSTART_Date = gobjCommDB.mintSYSDATE '開始日時
        gintSTART_Time = gobjCommDB.mintSYSDATE_Time
        gobjKmf.mintKaisya = gintIni会社
        If Not gobjKmf.FncKokyaku_Last_CD Then
            Return "顧客番号の最大値の取得に失敗しました。"
        End If
        ' An empty string means success, and any other return is the message to show.
        Return ""
    End Function

    '-------------------------------------------------------------
    '機能　：　カードデータ項目と印字内容を初期値に戻す
    '引数　：　なし
    '返り値：　0 ⇒ 正常、0以外 ⇒ 設定ファイルの印字レイアウトが不正
    '-------------------------------------------------------------
    Private Function InitTextBox() As Integer
        ' At least five layout entries are required because MakePrnDat reads entries 0 to 4.
        ' Array.Copy copies only as many as both arrays hold.
        If mudtMyIni.XmlPrint Is Nothing OrElse mudtMyIni.XmlPrint.Length < 5 Then
            Return 1
        End If
        Array.Copy(mudtMyIni.XmlPrint, mudtPrint, Math.Min(mudtMyIni.XmlPrint.Length, mudtPrint.Length))

        With Me
            .txtDataItem1.Text = "1".PadLeft(.txtDataItem1.MaxLength, "0"c)
            .txtDataItem2.Text = "0".PadLeft(.txtDataItem2.MaxLength, "0"c)
            ' Item 3 starts as today's date as eight digits, which CopyToPrintString then formats
            ' with slashes.
            .txtDataItem3.Text = Now.ToString("yyyyMMdd")
            .txtDataItem4.Text = "0".PadLeft(.txtDataItem4.MaxLength, "0"c)
            .txtDataItem5.Text = "1".PadLeft(.txtDataItem5.MaxLength, "0"c)
            .txtDataItem6.Text = "0".PadLeft(.txtDataItem6.MaxLength, "0"c)
            .lblKMF_NM.Text = ""
            .txtPrint2.Text = mudtPrint(1).strData
            .txtPrint3.Text = mudtPrint(2).strData
            .txtPrint4.Text = mudtPrint(3).strData
            .txtPrint5.Text = mudtPrint(4).strData
            .txtPrint6.Text = mudtPrint(5).strData
        End With

        Try
            CopyToPrintString()
        Catch
            Return 2
        End Try
        Return 0
    End Function

    '-------------------------------------------------------------
    '機能　：　ヘッドパネルにプログラム・会社・端末・担当者を表示
    '-------------------------------------------------------------
    Private Sub Init_HeadPanel()
        With CntHP
            .mstrPGMID = gstrPGMID
            .mstrTitle = Me.Text
            .mstrVER = gstrVER
            .mstr名称 = gstrIni名称
            .mstr端末名称 = gstrIni端末名称
            ' The operator number is shown zero-padded to five digits, so 42 becomes "00042".
            .mstr担当者 = Format(glngIni担当者, "00000")
        End With
    End Sub

    '-------------------------------------------------------------
    '機能　：　ファンクションキーパネルの初期表示
    '-------------------------------------------------------------
    Private Sub Init_FuncPanel()
        InitFuncButtonDisp()
    End Sub

    '-------------------------------------------------------------
    '機能　：　カードリーダにコマンドを１つ送り、応答を受け取る
    '引数　：　strCmd コマンド、strParam パラメータ
    '　　　　：　strMsgA エラーセンス、strCmdSts コマンドステータス("90" ⇒ 正常)、strRcvDat レスポンスデータ
    '返り値：　DLL の戻り値 (RET_CRW_xxx)
    '-------------------------------------------------------------
    Private Function SendCmd(ByVal strCmd As String, ByVal strParam As String, ByRef strMsgA As String, ByRef strCmdSts As String, ByRef strRcvDat As String) As Short
        Dim bpCOMSTS As IntPtr
        Dim bpERRSEN As IntPtr
        Dim bpResDATA As IntPtr
        Dim shtRet As Short

        ' パラメータの長さは DLL に渡すバイト数 (Ansi)。Mono では Declare の String 引数の書き戻しが
        ' 全角文字で失敗するため、lstrlenA ではなく同じ Ansi (Encoding.Default) で数える
        shtRet = crwSendCommandRR(gshtPort, 0, 5000, 30000, 1, strCmd, strParam, System.Text.Encoding.Default.GetByteCount(strParam), bpCOMSTS, bpERRSEN, bpResDATA)
        ' Each returned pointer is converted and freed by BstrToString exactly once, so none of
        ' them may be used after these lines.
        strCmdSts = BstrToString(bpCOMSTS)
        strMsgA = BstrToString(bpERRSEN)
        strRcvDat = BstrToString(bpResDATA)
        Return shtRet
    End Function

    'DLL が返した BSTR を文字列にして解放する
    Private Function BstrToString(ByVal bstr As IntPtr) As String
        ' A null pointer yields "" and is not freed.
        If bstr = IntPtr.Zero Then Return ""
        ' SysStringByteLen gives the BSTR length in bytes, so PtrToStringAnsi reads exactly those
        ' bytes. The string is copied before SysFreeString releases the memory.
        BstrToString = Runtime.InteropServices.Marshal.PtrToStringAnsi(bstr, SysStringByteLen(bstr))
        SysFreeString(bstr)
    End Function

    '-------------------------------------------------------------
    '機能　：　カードリーダの状態を問い合わせる
    '引数　：　strStatus 状態("00" 待機、"03" 媒体あり、"2x" エラー)、strData1 センス、strData2 データ
    '返り値：　0 ⇒ 処理なし、1 ⇒ 状態に応じて処理、2 ⇒ ビジー(排出中)、112 ⇒ DSR エラー、その他 ⇒ 応答なし
    '-------------------------------------------------------------
    Private Function Polling(ByRef strStatus As String, ByRef strData1 As String, ByRef strData2 As String) As Short
        ' The command status slot receives the device status. The error sense goes to strData1 and
        ' the response data to strData2.
        Dim shtRet As Short = SendCmd("SS", "", strData1, strStatus, strData2)
        Select Case shtRet
            Case RET_CRW_SUCCESS
                ' A successful reply with an empty status returns 0, so the caller never passes ""
                ' to ActionStatusResponse, where Substring would throw.
                If strStatus = "" Then Return 0
                Return 1
            ' NAK and BUSY are both reported as 2. Any other DLL code is returned unchanged.
            Case RET_CRW_NAK, RET_CRW_BUSY
                Return 2
            Case Else
                Return shtRet
        End Select
    End Function
End Class
