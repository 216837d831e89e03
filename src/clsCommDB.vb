'共通クラス：共通設定ファイル(Ini\共通設定.xml)とデータベース接続
'  オラクルサーバーの代わりに PostgreSQL へ Npgsql で接続する
Namespace Global.clsCommDB
    ''' <summary>
    ''' Callers set mstrPATH, call pfc共通開始 to load the settings, then call pfcDBOpen, which takes
    ''' its connection string from those settings. pfcGetSysdate needs the opened connection, and
    ''' psb共通終了 saves Xml初期設定 back to the same file. Each method except psb共通終了 reports failure as
    ''' False and discards the exception.
    ''' </summary>
    Public Class mclsCommDB

        Public mcnnMate As New Npgsql.NpgsqlConnection      'DB接続 (pfcDBOpen で開く)
        Public mstrPATH As String = ""                      'アプリケーションのパス
        Public mstrPGMID As String = ""
        Public Xml初期設定 As New XmlIniData
        Public mintSYSDATE As Integer                       'DB の日付 (yyyymmdd)
        Public mintSYSDATE_Time As Integer                  'DB の時刻 (hhmmss)

        ''' <summary>
        ''' Appended directly to mstrPATH. If mstrPATH is "C:\App", the file read is
        ''' "C:\App\Ini\共通設定.xml".
        ''' </summary>
        Public Const C_FILE_IniXML As String = "\Ini\共通設定.xml"

        '共通設定ファイルの項目
        Public Class XmlIniData
            Public Xml会社 As String
            Public Xml店舗 As String
            Public Xml名称 As String
            Public Xml端末 As String
            Public Xml端末名称 As String
            Public Xml担当者 As String
            Public Xml複数起動 As String
            Public Xmlオラクル As String                   '接続文字列
            Public XmlCSV_READ_PATH As String
            Public XmlCSV_READ_PATHLast As String
            Public XmlCSV_READ_Last As String
            Public XmlCSV_WRITE_PATH As String
            Public XmlCSV_WRITE_PATHLast As String
            Public XmlCSV_WRITE_Last As String
            Public XmlEXCEL_PATH As String
            Public XmlPDF_PATH As String
            Public XmlLOG_PATH As String
            Public XmlLOG As String
            Public Xml端末Level As String
            Public Xml担当Level As String
            Public XmlメンテMode As String
            Public Xml実行チェック As String
            Public XmlSuperPassWord As String
            Public XmlPrintNo As String
            Public Xml検索 As String
            Public Xml処理店舗 As String
            Public Xml週開始曜日 As String
            Public Xmlプリンター As String
            Public Xml合計検証 As String
            Public Xml複数実行 As String
            Public Xml履歴実行 As String
            Public XmlMATE As String
            Public Xml発仕分配 As String
            Public Xml伝票変更Pass As String
            Public Xml伝票削除Pass As String
            Public Xml下代表示 As String
        End Class

        '共通設定ファイルを読込む
        Public Function pfc共通開始(ByVal objOwner As Object) As Boolean
            Try
                ' Uses the same encoding as psb共通終了, so a file written there reads back unchanged.
                Using sr As New IO.StreamReader(mstrPATH & C_FILE_IniXML, Text.Encoding.Default)
                    ' The whole settings object is replaced. If reading fails, Xml初期設定 keeps its
                    ' previous contents.
                    Xml初期設定 = CType(New Xml.Serialization.XmlSerializer(GetType(XmlIniData)).Deserialize(sr), XmlIniData)
                End Using
            Catch ex As Exception
                Return False
            End Try
            Return True
        End Function

        '共通設定ファイルに書き戻す
        Public Sub psb共通終了()
            ' False overwrites the file. There is no Try here, so a write failure propagates to
            ' the caller.
            Using sw As New IO.StreamWriter(mstrPATH & C_FILE_IniXML, False, Text.Encoding.Default)
                Call New Xml.Serialization.XmlSerializer(GetType(XmlIniData)).Serialize(sw, Xml初期設定)
            End Using
        End Sub

        '共通設定の接続文字列でデータベースに接続する
        Public Function pfcDBOpen() As Boolean
            Try
                mcnnMate.ConnectionString = Xml初期設定.Xmlオラクル
                mcnnMate.Open()
            Catch ex As Exception
                Return False
            End Try
            Return True
        End Function

        'データベースの日時を取得する
        Public Function pfcGetSysdate() As Boolean
            Try
                ' LOCALTIMESTAMP is the server's local time without a time zone, so both values
                ' follow the database clock, not the PC.
                Using cmd As New Npgsql.NpgsqlCommand("SELECT LOCALTIMESTAMP", mcnnMate)
                    Dim datNow As Date = CDate(cmd.ExecuteScalar())
                    ' The year leads the digits, so the value stays well inside Integer range.
                    mintSYSDATE = CInt(datNow.ToString("yyyyMMdd"))
                    ' The 24-hour format drops a leading zero once converted. 09:05:03 becomes
                    ' 90503.
                    mintSYSDATE_Time = CInt(datNow.ToString("HHmmss"))
                End Using
            Catch ex As Exception
                Return False
            End Try
            Return True
        End Function

    End Class
End Namespace
