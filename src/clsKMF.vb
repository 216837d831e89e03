'KMF アクセスクラス：顧客マスター(KMF)の読み書き
Namespace Global.clsKMF
    ''' <summary>
    ''' Every record operation works on slot 0 of mudtKMF through mcnnMate, which the caller assigns
    ''' and opens beforehand. mintKaisya and mlngCCd carry the company in and the customer code out.
    ''' All three queries return False on any exception.
    ''' </summary>
    Public Class mclsKMF

        '顧客マスター１件
        Public Structure KMF
            Public mintKAISYA As Integer        '会社
            Public mlngCD As Long               'コード
            Public mlngCCD As Long              '顧客コード
            Public mstrNM As String             '顧客名
            Public mstrKANA As String           'カナ
            Public mintTENPO As Integer         '店舗
            Public mintTANTO As Integer         '担当者
            Public mintNYUKAI As Integer        '入会日 (yyyymmdd)
            Public mstrMEMO As String           'メモ
            Public mintTNMTNO As Integer        '端末
            Public mstrPGMID As String          '登録プログラム
            Public mintPOINT As Integer         '累計ポイント
            Public mintUDATE As Integer         '最新来店日 (yyyymmdd)
        End Structure

        Public mcnnMate As Npgsql.NpgsqlConnection
        Public mobjcommDB As clsCommDB.mclsCommDB
        Public mintKaisya As Integer            '会社
        Public mlngCCd As Long                  '顧客コード
        ''' <summary>
        ''' Only index 0 is read or written by these methods.
        ''' </summary>
        Public mudtKMF(0) As KMF

        ''' <summary>
        ''' fnc顧客_get2 reads columns by name, so the order here does not affect the mapping.
        ''' </summary>
        Private Const C_SELECT As String = "SELECT KAISYA, CD, CCD, NM, KANA, TENPO, TANTO, NYUKAI, MEMO, TNMTNO, PGMID, POINT, UDATE FROM KMF"

        '会社の顧客コードの最大値を mlngCCd へ (なければ 0)
        Public Function FncKokyaku_Last_CD() As Boolean
            Try
                ' COALESCE turns the NULL maximum of a company with no customers into 0, so the
                ' conversion below succeeds. Callers use the result plus 1 as the next code.
                Using cmd As New Npgsql.NpgsqlCommand("SELECT COALESCE(MAX(CCD), 0) FROM KMF WHERE KAISYA = :KAISYA", mcnnMate)
                    cmd.Parameters.AddWithValue("KAISYA", mintKaisya)
                    mlngCCd = CLng(cmd.ExecuteScalar())
                End Using
            Catch ex As Exception
                Return False
            End Try
            Return True
        End Function

        'mudtKMF(0) の会社・顧客コードの顧客を mudtKMF(0) へ
        Public Function fnc顧客_get2() As Boolean
            Try
                ' The keys come from slot 0 itself, so the caller must fill mintKAISYA and mlngCCD
                ' there first. The matching row then overwrites the same slot.
                Using cmd As New Npgsql.NpgsqlCommand(C_SELECT & " WHERE KAISYA = :KAISYA AND CCD = :CCD", mcnnMate)
                    cmd.Parameters.AddWithValue("KAISYA", mudtKMF(0).mintKAISYA)
                    cmd.Parameters.AddWithValue("CCD", mudtKMF(0).mlngCCD)
                    Using rdr As Data.Common.DbDataReader = cmd.ExecuteReader()
                        ' When no row matches, slot 0 keeps only the keys it was given. Returning
                        ' inside Using still disposes the reader and the command.
                        If Not rdr.Read() Then Return False
                        With mudtKMF(0)
                            .mintKAISYA = CInt(rdr("KAISYA"))
                            .mlngCD = CLng(rdr("CD"))
                            .mlngCCD = CLng(rdr("CCD"))
                            ' A NULL column makes CStr or CInt throw. The exception is caught as
                            ' False, and fields already copied stay in slot 0.
                            .mstrNM = CStr(rdr("NM"))
                            .mstrKANA = CStr(rdr("KANA"))
                            .mintTENPO = CInt(rdr("TENPO"))
                            .mintTANTO = CInt(rdr("TANTO"))
                            .mintNYUKAI = CInt(rdr("NYUKAI"))
                            .mstrMEMO = CStr(rdr("MEMO"))
                            .mintTNMTNO = CInt(rdr("TNMTNO"))
                            .mstrPGMID = CStr(rdr("PGMID"))
                            .mintPOINT = CInt(rdr("POINT"))
                            .mintUDATE = CInt(rdr("UDATE"))
                            ' Also copies the code to mlngCCd, so that field matches the customer
                            ' just loaded.
                            mlngCCd = .mlngCCD
                        End With
                    End Using
                End Using
            Catch ex As Exception
                Return False
            End Try
            Return True
        End Function

        Public Sub sub顧客_Clear_All()
            ' ReDim without Preserve makes a new one-element array: numbers are 0 and strings are
            ' Nothing.
            ReDim mudtKMF(0)
        End Sub

        'mudtKMF(0) を登録
        Public Function fnc顧客_新規() As Boolean
            ' Every column is written from slot 0, including CD, so the caller must have filled
            ' all fields.
            Dim strSQL As String = "INSERT INTO KMF (KAISYA, CD, CCD, NM, KANA, TENPO, TANTO, NYUKAI, MEMO, TNMTNO, PGMID, POINT, UDATE)" &
                " VALUES (:KAISYA, :CD, :CCD, :NM, :KANA, :TENPO, :TANTO, :NYUKAI, :MEMO, :TNMTNO, :PGMID, :POINT, :UDATE)"
            Try
                Using cmd As New Npgsql.NpgsqlCommand(strSQL, mcnnMate)
                    With mudtKMF(0)
                        cmd.Parameters.AddWithValue("KAISYA", .mintKAISYA)
                        cmd.Parameters.AddWithValue("CD", .mlngCD)
                        cmd.Parameters.AddWithValue("CCD", .mlngCCD)
                        cmd.Parameters.AddWithValue("NM", .mstrNM)
                        cmd.Parameters.AddWithValue("KANA", .mstrKANA)
                        cmd.Parameters.AddWithValue("TENPO", .mintTENPO)
                        cmd.Parameters.AddWithValue("TANTO", .mintTANTO)
                        cmd.Parameters.AddWithValue("NYUKAI", .mintNYUKAI)
                        cmd.Parameters.AddWithValue("MEMO", .mstrMEMO)
                        cmd.Parameters.AddWithValue("TNMTNO", .mintTNMTNO)
                        cmd.Parameters.AddWithValue("PGMID", .mstrPGMID)
                        cmd.Parameters.AddWithValue("POINT", .mintPOINT)
                        cmd.Parameters.AddWithValue("UDATE", .mintUDATE)
                    End With
                    ' A key clash or any other constraint error throws here and ends as False. No
                    ' row is added.
                    cmd.ExecuteNonQuery()
                End Using
            Catch ex As Exception
                Return False
            End Try
            Return True
        End Function

    End Class
End Namespace
