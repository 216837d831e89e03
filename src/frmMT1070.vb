' Declares the state and native interface of a Windows form that talks to a device on a COM port.
' It holds Public fields filled from INI settings, an XML-backed settings object (port, baud rate,
' print layout) and the return-code, event-mask and command constants. It also declares the
' Private Shared P/Invoke entry points into PCardRW32.dll and the OleAut32/Kernel32 string
' helpers. Every crw function except crwGetPortNames takes the same Short port number, so code
' opening a port with crwOpenPort must pass that number to later sends, receives and crwClosePort.
' The designer region declares the controls and the disposal of the component container.
Imports System.Data.OracleClient
Imports System.Runtime.InteropServices
Imports cls共通処理.clsCom

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmMT1070
    Inherits System.Windows.Forms.Form

#Region "変数宣言"

#Region "こちらで使うもの"
    ''' <summary>
    ''' Public instance field, so any code holding a reference to this form can reach the shared
    ''' helper object; it stays Nothing until something assigns it.
    ''' </summary>
    Public gobjCommDB As clsCommDB.mclsCommDB               '共通クラスのインスタンス

    'INIで読み込む値用
    Public gintIni会社 As Integer
    ''' <summary>
    ''' Settings fields like these start at their type defaults (0 for numbers, Nothing for strings,
    ''' False for Boolean) until the INI values are copied in, so readers cannot tell an unloaded
    ''' value from a stored zero.
    ''' </summary>
    Public gintIni店舗 As Integer
    ''' <summary>
    ''' Nothing until loaded, so string operations on it before the INI read must allow for Nothing.
    ''' </summary>
    Public gstrIni名称 As String
    ''' <summary>
    ''' Integer, while the staff value two fields below is declared Long, so the two are not
    ''' interchangeable without conversion.
    ''' </summary>
    Public gintIni端末 As Integer
    Public gstrIni端末名称 As String
    ''' <summary>
    ''' Declared Long, unlike the other numeric settings here, so values copied from it into Integer
    ''' fields can overflow.
    ''' </summary>
    Public glngIni担当者 As Long
    ''' <summary>
    ''' Read alongside the double-launch region, but this Integer is only a stored setting; nothing
    ''' in this file enforces it.
    ''' </summary>
    Public gintInt複数起動 As Integer
    ''' <summary>
    ''' Kept as text as read from the INI file; no parsing or validation happens here.
    ''' </summary>
    Public gstrIniオラクル As String                    '使用するオラクルマスタを記録

    ''' <summary>
    ''' Used together with the last-file name and the change flag that follow; the three belong to
    ''' the read side.
    ''' </summary>
    Public gstrIniCSV_READ_PATH As String       'CSV読込パスを取得
    ''' <summary>
    ''' Holds only the last file name, separate from the folder in the field above, so a full path
    ''' needs both.
    ''' </summary>
    Public gstrIniCSV_READ_PATHLast As String   '読込ファイル名を取得
    ''' <summary>
    ''' An Integer used as a yes/no flag, so callers compare it to a number rather than testing it
    ''' as a Boolean.
    ''' </summary>
    Public gintIniCSV_READ_Last As Integer      'ファイル名が更新されたか否か

    ''' <summary>
    ''' Write-side counterpart of the read path group above, with the same path, last-name and flag
    ''' layout.
    ''' </summary>
    Public gstrIniCSV_WRITE_PATH As String       'CSV書込パスを取得
    ''' <summary>
    ''' Same role for writing as the read-side last-name field; it starts as Nothing.
    ''' </summary>
    Public gstrIniCSV_WRITE_PATHLast As String
    ''' <summary>
    ''' Integer flag like its read-side counterpart.
    ''' </summary>
    Public gintIniCSV_WRITE_Last As Integer

    ''' <summary>
    ''' Folder setting for workbook files, kept separate from the PDF and log folders below.
    ''' </summary>
    Public gstrIniEXCEL_PATH As String          'エクセルの保管場所

    ''' <summary>
    ''' Folder for PDF output, stored as read with no trailing-separator handling here.
    ''' </summary>
    Public gstrIniPDF_PATH As String
    ''' <summary>
    ''' Log folder and the log setting that follows are separate values; this file does not combine
    ''' them.
    ''' </summary>
    Public gstrIniLOG_PATH As String
    ''' <summary>
    ''' Stored log setting, kept as text.
    ''' </summary>
    Public gstrIniLOG As String
    ''' <summary>
    ''' Terminal and staff levels are separate integers, so any check needing both must read both.
    ''' </summary>
    Public gintIni端末Level As Integer
    ''' <summary>
    ''' Staff level, paired with the terminal level above.
    ''' </summary>
    Public gintIni担当Level As Integer
    ''' <summary>
    ''' Stored maintenance mode as an Integer; its meaning depends on the code that reads it.
    ''' </summary>
    Public gintIniメンテMode As Integer
    ''' <summary>
    ''' Defaults to False, so the execute button counts as not pressable until code sets this to
    ''' True.
    ''' </summary>
    Public gblnIni実行chk As Boolean          '実行ボタンが押せる状態か否か true=押せる

    ''' <summary>
    ''' An Integer setting, not the password itself; its meaning comes from the code that reads it.
    ''' </summary>
    Public gintIniSuperPassWord As Integer      'スーパーパスワード Passマスター見れる
    ''' <summary>
    ''' Chooses between preview and printer output according to the existing comment; the numeric
    ''' mapping is not fixed here.
    ''' </summary>
    Public gintIniPrintNo As Integer            'PreviewかPrinterでの印字か
    ''' <summary>
    ''' Search setting kept as a raw Integer.
    ''' </summary>
    Public gintIni検索 As Integer
    ''' <summary>
    ''' Store number used for processing, separate from the store number loaded from the INI above.
    ''' </summary>
    Public gintIni処理店舗 As Integer
    ''' <summary>
    ''' Weekday number stored as read; no range check happens here.
    ''' </summary>
    Public gintIni週開始曜日 As Integer
    ''' <summary>
    ''' Stored as an Integer, like the flags below it.
    ''' </summary>
    Public gintIni合計検証 As Integer

    ''' <summary>
    ''' The settings from here to the display setting are plain Integers, each 0 until loaded.
    ''' </summary>
    Public gintIni複数実行 As Integer
    ''' <summary>
    ''' History-run setting, stored as read.
    ''' </summary>
    Public gintIni履歴実行 As Integer
    ''' <summary>
    ''' Stored as read; this file does not use it.
    ''' </summary>
    Public gintIniMATE As Integer
    ''' <summary>
    ''' Stored as read; this file does not use it.
    ''' </summary>
    Public gintIni発仕分配 As Integer
    ''' <summary>
    ''' The change and delete settings are separate Integers, so they can differ from each other.
    ''' </summary>
    Public gintIni伝票変更Pass As Integer
    ''' <summary>
    ''' Delete counterpart of the change setting above.
    ''' </summary>
    Public gintIni伝票削除Pass As Integer
    ''' <summary>
    ''' Display setting stored as read.
    ''' </summary>
    Public gintIni下代表示 As Integer

    ''' <summary>
    ''' Application path held as text; Nothing until assigned.
    ''' </summary>
    Public gstrAPL_PATH As String               'アプリケーション上記
    ''' <summary>
    ''' Start date held as an Integer, so any date value must first be packed into a number by
    ''' whatever code sets it.
    ''' </summary>
    Public gintSTART_Date As Integer            'Ver.5
    ''' <summary>
    ''' Start time, also an Integer, set alongside the start date.
    ''' </summary>
    Public gintSTART_Time As Integer            'Ver.5
#End Region

    '-----------------------------------------------------------------------
    '   画面定数

#End Region

#Region "名称をDBファイル分離に伴い変更"

#End Region

#Region "２重起動禁止の為追加"

#End Region

    '-----------------------------------------------------------------------
    '   画面変数

#Region "画面独自変数"
    '-----------------------------------------------------------------------
    ' Access処理関連
    ' Oracle接続ステータス
    Private mIniCnnState As System.Data.ConnectionState
    '-----------------------------------------------------------------------
    ' 起動引数処理関連

#End Region

#Region "構造体　XML"
    '-----------------------------------------------------------------------
    '   XMLファイル構造体
    Public Class XmlData
        ''' <summary>
        ''' Every XML value is kept as a String, including the port and baud rate, so callers must
        ''' convert them before passing the Short port and Integer rate to crwOpenPort.
        ''' </summary>
        Public XmlPort As String                'COMポート番号
        ''' <summary>
        ''' Text form of the rate; crwOpenPort takes it as an Integer.
        ''' </summary>
        Public XmlBaudRate As String            '通信速度
        ''' <summary>
        ''' Kept as a string, so a check against 1 compares text unless the caller converts it.
        ''' </summary>
        Public Xml顧客マスター連動 As String    '1:顧客マスター(KMF)と連動
        ''' <summary>
        ''' Track value kept as text.
        ''' </summary>
        Public Xmlトラック As String            '書込みトラック
        ''' <summary>
        ''' Parameter text for the MS command, passed through as a string.
        ''' </summary>
        Public Xml初期化 As String              '初期化コマンド(MS)のパラメータ
        ''' <summary>
        ''' Parameter text for the AS command, also kept as a string.
        ''' </summary>
        Public Xml消去範囲 As String            '消去範囲(AS)のパラメータ
        ''' <summary>
        ''' Nothing until an array is assigned. PrintInfo is a Structure, so an element read into a
        ''' local variable is a copy, and changing that copy leaves the array unchanged.
        ''' </summary>
        Public XmlPrint() As PrintInfo          '印字レイアウト(1行目〜)
    End Class

    '印字データ項目
    Public Structure PrintInfo
        ''' <summary>
        ''' All four layout fields are strings, so position and scale must be converted before any
        ''' numeric use.
        ''' </summary>
        Public strXpos As String
        ''' <summary>
        ''' Y position, kept as text.
        ''' </summary>
        Public strYpos As String
        ''' <summary>
        ''' Scale, kept as text.
        ''' </summary>
        Public str倍率 As String
        ''' <summary>
        ''' Text to print at this position.
        ''' </summary>
        Public strData As String
    End Structure

    '-----------------------------------------------------------------------
    '   XMLファイル変数
    Private mudtMyIni As XmlData

#End Region

#Region "定数"

    ''' <summary>
    ''' The CMD_PD code followed by a fixed parameter suffix, kept as one string for sending.
    ''' </summary>
    Public Const CMD_PD_V As String = "PD:1/"

#End Region


#Region "キャッシャ・ドライバー関連"

    'Ver.5 追加 スロット１の３桁 制御、読み取り、送信

    ' Define for CRW API response
    Public Const RET_CRW_SUCCESS As Short = 0
    ''' <summary>
    ''' SUCCESS, ACK and RESPONSE all equal 0, so a returned 0 cannot tell them apart; its meaning
    ''' depends on which call produced it.
    ''' </summary>
    Public Const RET_CRW_ACK As Short = 0
    ''' <summary>
    ''' Same value as SUCCESS and ACK.
    ''' </summary>
    Public Const RET_CRW_RESPONSE As Short = 0
    ''' <summary>
    ''' FAILURE, NAK and READY all equal 1, so a returned 1 means different things depending on the
    ''' call that returned it.
    ''' </summary>
    Public Const RET_CRW_FAILURE As Short = 1
    ''' <summary>
    ''' Same value as FAILURE.
    ''' </summary>
    Public Const RET_CRW_NAK As Short = 1
    ''' <summary>
    ''' Same value as FAILURE and NAK.
    ''' </summary>
    Public Const RET_CRW_READY As Short = 1
    ''' <summary>
    ''' Busy status; the BUSY error code below is a separate value.
    ''' </summary>
    Public Const RET_CRW_BUSY As Short = 2
    ''' <summary>
    ''' Error codes begin at 100, so any result of 100 or more is an error under these definitions,
    ''' while 0 to 2 are status results.
    ''' </summary>
    Public Const RET_CRW_ERR_PARAM As Short = 100
    ''' <summary>
    ''' Port error code.
    ''' </summary>
    Public Const RET_CRW_ERR_PORT As Short = 101
    ''' <summary>
    ''' Timeout errors fall in the 110s.
    ''' </summary>
    Public Const RET_CRW_ERR_RES_TIMEOUT As Short = 110
    ''' <summary>
    ''' CTS timeout code.
    ''' </summary>
    Public Const RET_CRW_ERR_CTS_TIMEOUT As Short = 111
    ''' <summary>
    ''' DSR and DSR_TIMEOUT share 112, so that result alone cannot show which of the two happened.
    ''' </summary>
    Public Const RET_CRW_ERR_DSR As Short = 112
    ''' <summary>
    ''' Same value as the DSR error above.
    ''' </summary>
    Public Const RET_CRW_ERR_DSR_TIMEOUT As Short = 112
    ''' <summary>
    ''' Busy-timeout code.
    ''' </summary>
    Public Const RET_CRW_ERR_BUSY_TIMEOUT As Short = 113
    ''' <summary>
    ''' BCC retry code.
    ''' </summary>
    Public Const RET_CRW_ERR_BCC_RETRY As Short = 120
    ''' <summary>
    ''' Buffer-over code.
    ''' </summary>
    Public Const RET_CRW_ERR_BUFFEROVER As Short = 130
    ''' <summary>
    ''' Busy error code, different from the plain BUSY status of 2.
    ''' </summary>
    Public Const RET_CRW_ERR_BUSY As Short = 140
    ''' <summary>
    ''' Write and read failures sit at 200 and 201.
    ''' </summary>
    Public Const RET_CRW_ERR_COMM_WRITE As Short = 200
    ''' <summary>
    ''' Read failure code.
    ''' </summary>
    Public Const RET_CRW_ERR_COMM_READ As Short = 201

    ' Define for Response communication event
    Public Const EVT_RSP_CRW_RESPONSE = 1
    ''' <summary>
    ''' Each event value is a distinct power of two, so several can be ORed into one lEvent mask.
    ''' For example, RESPONSE Or READY gives 3.
    ''' </summary>
    Public Const EVT_RSP_CRW_READY = 2
    ''' <summary>
    ''' Bit value 4.
    ''' </summary>
    Public Const EVT_RSP_CRW_BUSY = 4
    ''' <summary>
    ''' Bit value 8.
    ''' </summary>
    Public Const EVT_RSP_CRW_CANCELED = 8
    ''' <summary>
    ''' The error events start at bit value 256, leaving the low bits for the status events.
    ''' </summary>
    Public Const EVT_RSP_CRW_ERR_RES_TIMEOUT = 256
    ''' <summary>
    ''' Bit value 512.
    ''' </summary>
    Public Const EVT_RSP_CRW_ERR_CTS_TIMEOUT = 512
    ''' <summary>
    ''' Bit value 1024.
    ''' </summary>
    Public Const EVT_RSP_CRW_ERR_DSR = 1024
    ''' <summary>
    ''' Bit value 2048.
    ''' </summary>
    Public Const EVT_RSP_CRW_ERR_BCC_RETRY = 2048
    ''' <summary>
    ''' Bit value 4096.
    ''' </summary>
    Public Const EVT_RSP_CRW_ERR_COMM_WRITE = 4096
    ''' <summary>
    ''' Bit value 8192.
    ''' </summary>
    Public Const EVT_RSP_CRW_ERR_COMM_READ = 8192
    ''' <summary>
    ''' -1 has every bit set in two's complement, so as a mask it includes every event above.
    ''' </summary>
    Public Const EVT_RSP_CRW_ALL = -1

    ' Define for Receive Binary Data communication event
    Public Const EVT_BIN_CRW_RESPONSE = 1
    ''' <summary>
    ''' The binary-event bits reuse the same values as the response events, so one numeric mask
    ''' reads the same for either callback.
    ''' </summary>
    Public Const EVT_BIN_CRW_CANCELED = 8
    ''' <summary>
    ''' Bit value 256.
    ''' </summary>
    Public Const EVT_BIN_CRW_ERR_RES_TIMEOUT = 256
    ''' <summary>
    ''' Bit value 512.
    ''' </summary>
    Public Const EVT_BIN_CRW_ERR_CTS_TIMEOUT = 512
    ''' <summary>
    ''' Bit value 1024.
    ''' </summary>
    Public Const EVT_BIN_CRW_ERR_DSR = 1024
    ''' <summary>
    ''' Bit value 2048.
    ''' </summary>
    Public Const EVT_BIN_CRW_ERR_BCC_RETRY = 2048
    ''' <summary>
    ''' Bit value 4096.
    ''' </summary>
    Public Const EVT_BIN_CRW_ERR_COMM_WRITE = 4096
    ''' <summary>
    ''' Bit value 8192.
    ''' </summary>
    Public Const EVT_BIN_CRW_ERR_COMM_READ = 8192
    ''' <summary>
    ''' All bits set, which selects every binary event.
    ''' </summary>
    Public Const EVT_BIN_CRW_ALL = -1

    ' Define for Communication Event
    Public Const EVT_CRW_RXCHAR = 1
    ''' <summary>
    ''' Bit value 4.
    ''' </summary>
    Public Const EVT_CRW_TXEMPTY = 4
    ''' <summary>
    ''' Bit value 8.
    ''' </summary>
    Public Const EVT_CRW_CANCELED = 8
    ''' <summary>
    ''' Bit value 256.
    ''' </summary>
    Public Const EVT_CRW_ERR_FRAME = 256
    ''' <summary>
    ''' Bit value 512.
    ''' </summary>
    Public Const EVT_CRW_ERR_OVERRUN = 512
    ''' <summary>
    ''' Bit value 1024.
    ''' </summary>
    Public Const EVT_CRW_ERR_PARITY = 1024
    ''' <summary>
    ''' Bit value 4096.
    ''' </summary>
    Public Const EVT_CRW_CTS = 4096
    ''' <summary>
    ''' Bit value 8192.
    ''' </summary>
    Public Const EVT_CRW_DSR = 8192
    ''' <summary>
    ''' Bit value 16384.
    ''' </summary>
    Public Const EVT_CRW_RLSD = 16384
    ''' <summary>
    ''' Bit value 32768.
    ''' </summary>
    Public Const EVT_CRW_BREAK = 32768
    ''' <summary>
    ''' Bit value 65536 lies above the 16-bit range, so a mask that includes it needs the Integer
    ''' lEvent parameter, not a Short.
    ''' </summary>
    Public Const EVT_CRW_RING = 65536
    ''' <summary>
    ''' All bits set, which selects every communication event.
    ''' </summary>
    Public Const EVT_CRW_ALL = -1


    ''' <summary>
    ''' Two-letter command codes kept as strings.
    ''' </summary>
    Public Const CMD_PA As String = "PA"
    ''' <summary>
    ''' Command code CI.
    ''' </summary>
    Public Const CMD_CI As String = "CI"
    ''' <summary>
    ''' Command code DT.
    ''' </summary>
    Public Const CMD_DT As String = "DT"
    ''' <summary>
    ''' Command code WD.
    ''' </summary>
    Public Const CMD_WD As String = "WD"
    ''' <summary>
    ''' Command code WN.
    ''' </summary>
    Public Const CMD_WN As String = "WN"
    ''' <summary>
    ''' Command code WR.
    ''' </summary>
    Public Const CMD_WR As String = "WR"
    ''' <summary>
    ''' Command code PC.
    ''' </summary>
    Public Const CMD_PC As String = "PC"
    ''' <summary>
    ''' CMD_PD_V starts with this code followed by a parameter.
    ''' </summary>
    Public Const CMD_PD As String = "PD"
    ''' <summary>
    ''' Command code PR.
    ''' </summary>
    Public Const CMD_PR As String = "PR"
    ''' <summary>
    ''' Command code PO.
    ''' </summary>
    Public Const CMD_PO As String = "PO"
    ''' <summary>
    ''' Command code CO.
    ''' </summary>
    Public Const CMD_CO As String = "CO"

    ''' <summary>
    ''' Fixed at 69, well within the Short length parameters of the send functions.
    ''' </summary>
    Public Const SIZE_CARDdat As Integer = 69 'データサイズ

#End Region

#Region "DLL宣言"

    ''' <summary>
    ''' These imports set no CharSet, so String arguments are marshalled as ANSI. ByRef IntPtr
    ''' parameters receive pointers written by the native side.
    ''' </summary>
    <DllImport("PCardRW32.dll", EntryPoint:="crwGetPortNames")>
    Private Shared Function crwGetPortNames(ByRef bpPortNames As IntPtr, ByRef piNumOfPort As Short) As Boolean
    End Function
    ''' <summary>
    ''' Gets driver details for one port through four pointer outputs.
    ''' </summary>
    <DllImport("PCardRW32.dll", EntryPoint:="crwGetComDevInfo")>
    Private Shared Function crwGetComDevInfo(ByVal iPortNo As Short, ByRef bpDriveDesc As IntPtr, ByRef bpProviderName As IntPtr, ByRef bpDriveDate As IntPtr, ByRef bpDriverVersion As IntPtr) As Boolean
    End Function
    ''' <summary>
    ''' Data bits and parity are passed as strings and the rate as an Integer; the Short result is
    ''' checked against the RET_CRW codes.
    ''' </summary>
    <DllImport("PCardRW32.dll", EntryPoint:="crwOpenPort")>
    Private Shared Function crwOpenPort(ByVal iPortNo As Short, ByVal lBaudRate As Integer, ByVal lpDataBit As String, ByVal lpParity As String) As Short
    End Function
    ''' <summary>
    ''' Ends use of the port number that crwOpenPort opened.
    ''' </summary>
    <DllImport("PCardRW32.dll", EntryPoint:="crwClosePort")>
    Private Shared Function crwClosePort(ByVal iPortNo As Short) As Short
    End Function
    ''' <summary>
    ''' Sends a command and receives its reply in one call. The parameter length is a Short, so it
    ''' is capped at 32767, and the status, error and reply data come back as pointers.
    ''' </summary>
    <DllImport("PCardRW32.dll", EntryPoint:="crwSendCommandRR")>
    Private Shared Function crwSendCommandRR(ByVal iPortNo As Short, ByVal iRecMode As Short, ByVal lTimeOut As Integer, ByVal lBusyTimeOut As Integer, ByVal iDSRCheck As Short, ByVal lpCommandCode As String, ByVal lpCommandParameter As String, ByVal iParameterLength As Short, ByRef bpCOMSTS As IntPtr, ByRef bpERRSEN As IntPtr, ByRef bpResDATA As IntPtr) As Short
    End Function
    ''' <summary>
    ''' Send-only form of the call above; the reply is read separately with crwReceiveResponse.
    ''' </summary>
    <DllImport("PCardRW32.dll", EntryPoint:="crwSendCommand")>
    Private Shared Function crwSendCommand(ByVal iPortNo As Short, ByVal lTimeOut As Integer, ByVal DSRCheck As Short, ByVal lpCommandCode As String, ByVal lpCommandParameter As String, ByVal iParameterLength As Short) As Short
    End Function
    ''' <summary>
    ''' Receives the reply for a command sent earlier with crwSendCommand, so the two calls must run
    ''' in that order on the same port.
    ''' </summary>
    <DllImport("PCardRW32.dll", EntryPoint:="crwReceiveResponse")>
    Private Shared Function crwReceiveResponse(ByVal iPortNo As Short, ByVal iRecMode As Short, ByVal lTimeOut As Integer, ByVal iDSRCheck As Short, ByRef bpCOMSTS As IntPtr, ByRef bpERRSEN As IntPtr, ByRef bpResDATA As IntPtr) As Short
    End Function
    ''' <summary>
    ''' Data goes in as a raw pointer, so the caller must allocate and fill that memory and keep it
    ''' valid for the whole call.
    ''' </summary>
    <DllImport("PCardRW32.dll", EntryPoint:="crwSendDataWR")>
    Private Shared Function crwSendDataWR(ByVal iPortNo As Short, ByVal lTimeOut As Integer, ByVal iDSRCheck As Short, ByVal lpData As IntPtr, ByVal iDataLength As Short) As Short
    End Function
    ''' <summary>
    ''' Same pointer-and-length shape as crwSendDataWR.
    ''' </summary>
    <DllImport("PCardRW32.dll", EntryPoint:="crwSendDataQR")>
    Private Shared Function crwSendDataQR(ByVal iPortNo As Short, ByVal lTimeOut As Integer, ByVal iDSRCheck As Short, ByVal lpData As IntPtr, ByVal iDataLength As Short) As Short
    End Function
    ''' <summary>
    ''' The received length comes back in piDataLength and the data pointer in bpResDATA.
    ''' </summary>
    <DllImport("PCardRW32.dll", EntryPoint:="crwReceiveData")>
    Private Shared Function crwReceiveData(ByVal iPortNo As Short, ByVal iDSRCheck As Short, ByRef bpResDATA As IntPtr, ByRef piDataLength As Short) As Short
    End Function
    ''' <summary>
    ''' Sends data and reads the reply in one call, with a retry count.
    ''' </summary>
    <DllImport("PCardRW32.dll", EntryPoint:="crwSendDataRR")>
    Private Shared Function crwSendDataRR(ByVal iPortNo As Short, ByVal iRetryCount As Short, ByVal lTimeOut As Integer, ByVal iDSRCheck As Short, ByVal lpData As IntPtr, ByVal iDataLength As Short, ByRef bpResDATA As IntPtr, ByRef piDataLength As Short) As Short
    End Function
    ''' <summary>
    ''' Sends data with ACK checking and a retry count.
    ''' </summary>
    <DllImport("PCardRW32.dll", EntryPoint:="crwSendDataBCC")>
    Private Shared Function crwSendDataBCC(ByVal iPortNo As Short, ByVal iACKCheck As Short, ByVal iRetryCount As Short, ByVal lTimeOut As Integer, ByVal iDSRCheck As Short, ByVal lpData As IntPtr, ByVal iDataLength As Short) As Short
    End Function
    ''' <summary>
    ''' Receive counterpart of crwSendDataBCC.
    ''' </summary>
    <DllImport("PCardRW32.dll", EntryPoint:="crwReceiveDataBCC")>
    Private Shared Function crwReceiveDataBCC(ByVal iPortNo As Short, ByVal iACKResponse As Short, ByVal lTimeOut As Integer, ByVal iDSRCheck As Short, ByRef bpResDATA As IntPtr, ByRef piDataLength As Short) As Short
    End Function
    ''' <summary>
    ''' Returns separate reserve, response and status pointers for two parts of the reply, plus the
    ''' data and its length.
    ''' </summary>
    <DllImport("PCardRW32.dll", EntryPoint:="crwReceiveDataBCCHF")>
    Private Shared Function crwReceiveDataBCCHF(ByVal iPortNo As Short, ByVal iACKJudge As Short, ByVal lTimeOut As Integer, ByVal iDSRCheck As Short, ByRef bpResReserveF As IntPtr, ByRef bpResRespF As IntPtr, ByRef bpResStatF As IntPtr, ByRef bpResReserveS As IntPtr, ByRef bpResRespS As IntPtr, ByRef bpResStatS As IntPtr, ByRef bpResDATA As IntPtr, ByRef piDataLength As Short) As Short
    End Function
    ''' <summary>
    ''' Returns a Boolean, unlike most calls here, so it is not compared with the RET_CRW codes.
    ''' </summary>
    <DllImport("PCardRW32.dll", EntryPoint:="crwComRXBufferClear")>
    Private Shared Function crwComRXBufferClear(ByVal iPortNo As Short) As Boolean
    End Function
    ''' <summary>
    ''' The send buffer is a managed Byte array, while the receive buffer is a pointer with a Short
    ''' capacity, so the caller allocates memory at least that large.
    ''' </summary>
    <DllImport("PCardRW32.dll", EntryPoint:="crwSendBinaryCommandRR")>
    Private Shared Function crwSendBinaryCommandRR(ByVal iPortNo As Short, ByVal lTimeout As Integer, ByVal iRetryCount As Short, ByVal iDSRCheck As Short, ByVal iCTSCheck As Short, ByVal lpSendData() As Byte, ByVal iSendDataLength As Integer, ByVal pTimeOut As Integer, ByVal lpReceiveData As IntPtr, ByVal iReceiveDataLength As Short, ByRef piDataLengthReceived As Short) As Short
    End Function
    ''' <summary>
    ''' Sends a managed Byte array whose length is given as a Short.
    ''' </summary>
    <DllImport("PCardRW32.dll", EntryPoint:="crwSendBinaryData")>
    Private Shared Function crwSendBinaryData(ByVal iPortNo As Short, ByVal lTimeout As Integer, ByVal iRetryCount As Short, ByVal iDSRCheck As Short, ByVal iCTSCheck As Short, ByVal lpData() As Byte, ByVal iDataLength As Short) As Short
    End Function
    ''' <summary>
    ''' Reads into caller-supplied memory up to iDataLength bytes and reports the actual count in
    ''' piDataLength.
    ''' </summary>
    <DllImport("PCardRW32.dll", EntryPoint:="crwReceiveBinaryReport")>
    Private Shared Function crwReceiveBinaryReport(ByVal iPortNo As Short, ByVal lTimeOut As Integer, ByVal iRetryCount As Short, ByVal iDSRCheck As Short, ByVal iCTSCheck As Short, ByVal lpData As IntPtr, ByVal iDataLength As Short, ByRef piDataLength As Short) As Short
    End Function
    ''' <summary>
    ''' Binary send without a retry count.
    ''' </summary>
    <DllImport("PCardRW32.dll", EntryPoint:="crwSendBinaryDataQR")>
    Private Shared Function crwSendBinaryDataQR(ByVal iPortNo As Short, ByVal lTimeOut As Integer, ByVal iDSRCheck As Short, ByVal iCTSCheck As Short, ByVal lpData() As Byte, ByVal iDataLength As Short) As Short
    End Function
    ''' <summary>
    ''' Same buffer rules as crwReceiveBinaryReport, without a retry count.
    ''' </summary>
    <DllImport("PCardRW32.dll", EntryPoint:="crwReceiveBinaryData")>
    Private Shared Function crwReceiveBinaryData(ByVal iPortNo As Short, ByVal lTimeOut As Integer, ByVal iDSRCheck As Short, ByVal lpData As IntPtr, ByVal iDataLength As Short, ByRef piDataLength As Short) As Short
    End Function
    ''' <summary>
    ''' Sets the DSR and CTS checks for a port.
    ''' </summary>
    <DllImport("PCardRW32.dll", EntryPoint:="crwComDSRCTSsw")>
    Private Shared Function crwComDSRCTSsw(ByVal iPortNo As Short, ByVal iDSRCheck As Short, ByVal iCTSCheck As Short) As Short
    End Function

    ''' <summary>
    ''' Callback shapes for the event-registration imports below. A delegate passed to native code
    ''' is not kept alive by the native side, so the registered instance must stay referenced in
    ''' managed code for as long as callbacks can arrive.
    ''' </summary>
    Public Delegate Sub ResponseEventDelegate(ByVal iPortNo As Short, ByVal pParam As Integer, ByVal lEvent As Integer)
    ''' <summary>
    ''' Same signature as the response callback.
    ''' </summary>
    Public Delegate Sub BinaryEventDelegate(ByVal iPortNo As Short, ByVal pParam As Integer, ByVal lEvent As Integer)
    ''' <summary>
    ''' Same signature as the other two callbacks.
    ''' </summary>
    Public Delegate Sub CommEventDelegate(ByVal iPortNo As Short, ByVal pParam As Integer, ByVal lEvent As Integer)

    ''' <summary>
    ''' lEvent takes an OR of the EVT_RSP bits, and pParam is passed back to the callback.
    ''' </summary>
    <DllImport("PCardRW32.dll", EntryPoint:="crwSetResponseEventProc")>
    Private Shared Function crwSetResponseEventProc(ByVal iPortNo As Short, ByVal iRecMode As Short, ByVal lTimeOut As Integer, ByVal pResponseEventProc As ResponseEventDelegate, ByVal pParam As Integer, ByVal lEvent As Integer) As Short
    End Function
    ''' <summary>
    ''' lEvent takes the EVT_BIN bits.
    ''' </summary>
    <DllImport("PCardRW32.dll", EntryPoint:="crwSetReceiveBinaryEventProc")>
    Private Shared Function crwSetReceiveBinaryEventProc(ByVal iPortNo As Short, ByVal lTimeOut As Integer, ByVal pReceiveBinaryEventProc As BinaryEventDelegate, ByVal pParam As Integer, ByVal lEvent As Integer) As Short
    End Function
    ''' <summary>
    ''' lEvent takes the EVT_CRW bits, including those above the 16-bit range.
    ''' </summary>
    <DllImport("PCardRW32.dll", EntryPoint:="crwSetCommEventProc")>
    Private Shared Function crwSetCommEventProc(ByVal iPortNo As Short, ByVal pCommEventProc As CommEventDelegate, ByVal pparam As Integer, ByVal lEvent As Integer) As Short
    End Function
    ''' <summary>
    ''' Declare with no Ansi/Unicode keyword marshals sz as ANSI. The call allocates a BSTR of len
    ''' bytes copied from it, which must later be released with SysFreeString.
    ''' </summary>
    Private Declare Function SysAllocStringByteLen Lib "OleAut32.dll" (ByVal sz As String, ByVal len As Integer) As IntPtr
    ''' <summary>
    ''' Returns the byte length of a BSTR, not its character count.
    ''' </summary>
    Private Declare Function SysStringByteLen Lib "OleAut32.dll" (ByVal bstr As IntPtr) As Integer
    ''' <summary>
    ''' Frees a BSTR allocated with SysAllocStringByteLen.
    ''' </summary>
    Private Declare Function SysFreeString Lib "OleAut32.dll" (ByVal bstr As IntPtr) As Integer
    ''' <summary>
    ''' Counts bytes of the ANSI-converted string, which exceeds the .NET character count when the
    ''' text has double-byte characters.
    ''' </summary>
    Private Declare Function lstrlenA Lib "Kernel32.dll" (ByVal sz As String) As Integer

#End Region

#Region "デザイナー"
#End Region

#Region "Windows フォーム デザイナで生成されたコード "

    'Form は、コンポーネント一覧に後処理を実行するために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Only disposes the component container during explicit disposal; child controls are
        ' disposed by the base Form.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs whether or not components existed, so the base class cleanup always happens.
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents fields let Handles clauses attach handlers, and assigning a new control moves
    ''' those handlers from the old instance to the new one.
    ''' </summary>
    Friend WithEvents lblDataItem1 As System.Windows.Forms.Label
    ''' <summary>
    ''' Data items come in six label/text box pairs, numbered 1 to 6.
    ''' </summary>
    Friend WithEvents txtDataItem1 As NnsTextBox.NnsTextBox
    ''' <summary>
    ''' Header panel control.
    ''' </summary>
    Friend WithEvents CntHP As cntHaedPanel.cntHeadPanel
    Friend WithEvents pnlSerial As System.Windows.Forms.Panel
    Friend WithEvents lblBaudRate As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblPortNum As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblTitleData As System.Windows.Forms.Label
    ''' <summary>
    ''' Public panel, unlike most controls here, so code outside the class can reach it.
    ''' </summary>
    Public WithEvents pnlData As System.Windows.Forms.Panel
    Friend WithEvents lblDataItem5 As System.Windows.Forms.Label
    Friend WithEvents lblDataItem3 As System.Windows.Forms.Label
    Friend WithEvents lblDataItem2 As System.Windows.Forms.Label
    Friend WithEvents txtDataItem2 As NnsTextBox.NnsTextBox
    Friend WithEvents lblDataItem4 As System.Windows.Forms.Label
    Friend WithEvents txtDataItem4 As NnsTextBox.NnsTextBox
    Friend WithEvents txtDataItem5 As NnsTextBox.NnsTextBox
    Friend WithEvents txtDataItem3 As NnsTextBox.NnsTextBox
    Friend WithEvents txtDataItem6 As NnsTextBox.NnsTextBox
    ''' <summary>
    ''' Holds the six print text boxes, txtPrint1 to txtPrint6.
    ''' </summary>
    Friend WithEvents pnlPrint As System.Windows.Forms.Panel
    Friend WithEvents txtPrint1 As NnsTextBox.NnsTextBox
    Friend WithEvents txtPrint6 As NnsTextBox.NnsTextBox
    Friend WithEvents txtPrint5 As NnsTextBox.NnsTextBox
    Friend WithEvents txtPrint4 As NnsTextBox.NnsTextBox
    Friend WithEvents txtPrint3 As NnsTextBox.NnsTextBox
    Friend WithEvents txtPrint2 As NnsTextBox.NnsTextBox
    Friend WithEvents lblDataItem6 As System.Windows.Forms.Label
    ''' <summary>
    ''' Holds the twelve function buttons, btnFunc01 to btnFunc12, each with a matching lblFunc
    ''' label.
    ''' </summary>
    Public WithEvents pnlButtom As System.Windows.Forms.Panel
    Public WithEvents lblFunc08 As System.Windows.Forms.Label
    Public WithEvents btnFunc08 As System.Windows.Forms.Button
    Public WithEvents lblFunc06 As System.Windows.Forms.Label
    Public WithEvents btnFunc06 As System.Windows.Forms.Button
    Public WithEvents lblFunc12 As System.Windows.Forms.Label
    Public WithEvents btnFunc12 As System.Windows.Forms.Button
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Public WithEvents lblFunc09 As System.Windows.Forms.Label
    Public WithEvents lblFunc07 As System.Windows.Forms.Label
    ''' <summary>
    ''' Progress bar inside the bottom panel area.
    ''' </summary>
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Public WithEvents lblFunc11 As System.Windows.Forms.Label
    Public WithEvents lblFunc05 As System.Windows.Forms.Label
    Public WithEvents lblFunc04 As System.Windows.Forms.Label
    Public WithEvents lblFunc03 As System.Windows.Forms.Label
    Public WithEvents lblFunc02 As System.Windows.Forms.Label
    Public WithEvents btnFunc11 As System.Windows.Forms.Button
    Public WithEvents btnFunc09 As System.Windows.Forms.Button
    Public WithEvents btnFunc07 As System.Windows.Forms.Button
    Public WithEvents btnFunc05 As System.Windows.Forms.Button
    Public WithEvents btnFunc04 As System.Windows.Forms.Button
    Public WithEvents btnFunc01 As System.Windows.Forms.Button
    Public WithEvents btnFunc02 As System.Windows.Forms.Button
    Public WithEvents btnFunc03 As System.Windows.Forms.Button
    Public WithEvents lblFunc01 As System.Windows.Forms.Label
    Public WithEvents lblFunc10 As System.Windows.Forms.Label
    Public WithEvents btnFunc10 As System.Windows.Forms.Button
    Public WithEvents lbl処理区分 As System.Windows.Forms.Label
    Friend WithEvents lblTitlePrint As System.Windows.Forms.Label
    ''' <summary>
    ''' Labels that show the return value, command status and reply data.
    ''' </summary>
    Friend WithEvents lblRet As System.Windows.Forms.Label
    Friend WithEvents lblCmdStatus As System.Windows.Forms.Label
    Friend WithEvents lblResData As System.Windows.Forms.Label
    ''' <summary>
    ''' Status panel containing the sensor status label.
    ''' </summary>
    Public WithEvents pnlStatus As System.Windows.Forms.Panel
    Public WithEvents lbl丸 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblSenserStatus As System.Windows.Forms.Label
    ''' <summary>
    ''' Count input, with its label and panel below.
    ''' </summary>
    Public WithEvents txt枚数 As NnsTextBox.NnsTextBox
    Public WithEvents lbl枚数 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents pnl枚数 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblGuid4 As System.Windows.Forms.Label
    Friend WithEvents lblGuid3 As System.Windows.Forms.Label
    Friend WithEvents lblGuid2 As System.Windows.Forms.Label
    Friend WithEvents lblGuid As System.Windows.Forms.Label
    ''' <summary>
    ''' Customer-search button, placed with the search panel and name labels below.
    ''' </summary>
    Public WithEvents btnKMF As System.Windows.Forms.Button
    Public WithEvents pnl顧客検索 As System.Windows.Forms.Panel
    Public WithEvents lblKM As System.Windows.Forms.Label
    Public WithEvents lblKMF_NM As System.Windows.Forms.Label
#End Region

End Class
