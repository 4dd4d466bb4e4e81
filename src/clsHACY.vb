Imports Oracle.DataAccess.Client

Namespace clsHACY

    ''' <summary>
    ''' 発注伝票（HACYU）の確認・読込・新規・変更・削除
    ''' </summary>
    Public Class ClsHACY

        ''' <summary> 伝票キー </summary>
        Public Structure KeyData
            Public intKAISYA As Integer
            Public intKUBN As Integer       '1:発注
            Public intS_DATE As Integer     '処理日付 yyyyMMdd
            Public intTENPO As Integer
            Public intSIIRE As Integer
            Public intDENP As Integer
        End Structure

        ''' <summary> 明細１行 </summary>
        Public Structure Data
            Public intLine As Integer
            Public intBUMON As Integer
            Public intTAXKUBN As Integer
            Public intSIRTAX As Integer
            Public strHINBAN As String
            Public strNAME As String
            Public strCOLONAME As String
            Public strSIZENAME As String
            Public intKISETU As Integer
            Public decKOSU As Decimal
            Public decUKIN As Decimal
            Public decUKINS As Decimal
            Public decDKIN As Decimal
            Public decDKINS As Decimal
            Public intGENKA As Integer
            Public intNDATE As Integer
            Public intSIENDDATE As Integer
            Public intchkDelete As Integer      '1:登録しない（新規）／削除する（変更）
            Public strMEMO1 As String
            Public intMAKER As Integer
            Public lngTANTO As Long
            Public intHAKUBN As Integer
            Public intHAHOU As Integer
            Public intJAN_Flag As Integer
            Public intTAG_Flag As Integer
            Public intHINBAN_Flag As Integer
        End Structure

        ''' <summary>
        ''' This is the key of one slip; DELDATE = 0 limits every read, replace and delete to lines
        ''' not yet marked deleted.
        ''' </summary>
        Private Const C_WHERE_KEY As String = " where KAISYA = :KAISYA and KUBN = :KUBN and S_DATE = :S_DATE and TENPO = :TENPO and SIIRE = :SIIRE and DENP = :DENP and DELDATE = 0"
        ' 明細の列（FncHACYU_DATA_Get の読込と fncInsertLines の書込で同じ順）
        Private Const C_COLS As String = "LINE,BUMON,TAXKUBN,SIRTAX,HINBAN,NAME,COLONAME,SIZENAME,KISETU,KOSU,UKIN,UKINS,DKIN,DKINS,GENKA,NDATE,SIENDDATE,MEMO1,MAKER,TANTO,HAKUBN,HAHOU,JAN_FLAG,TAG_FLAG,HINBAN_FLAG"

        Public mcnnMate As OracleConnection
        ''' <summary>
        ''' Used only to log write errors from fncWrite.
        ''' </summary>
        Public mobjcommDB As clsCommDB.mclsCommDB
        Public mintKaisya As Integer
        ''' <summary>
        ''' Written to TNMTNO on every inserted line.
        ''' </summary>
        Public mintTNMTNO As Integer
        ''' <summary>
        ''' Written to TANTO on every inserted line, in place of each line's lngTANTO.
        ''' </summary>
        Public mlngTANTO As Long
        Public mstrPGMID As String = ""
        Public mudtKey As KeyData
        ''' <summary>
        ''' Lines start at index 1; FncHACYU_DATA_Get leaves index 0 at its default and fncWrite
        ''' skips it.
        ''' </summary>
        Public mudtM() As Data
        ''' <summary>
        ''' The number of lines read by FncHACYU_DATA_Get.
        ''' </summary>
        Public mintM_Raed_Max As Integer
        Public mintM_udt_Max As Integer

        ''' <summary> キーの条件パラメータ </summary>
        Private Function fncKeyParam() As Object()
            ' KAISYA comes from mintKaisya, not from mudtKey.intKAISYA; each name matches a
            ' placeholder in C_WHERE_KEY, and the array is passed whole as the ParamArray.
            Return {"KAISYA", mintKaisya, "KUBN", mudtKey.intKUBN, "S_DATE", mudtKey.intS_DATE,
                    "TENPO", mudtKey.intTENPO, "SIIRE", mudtKey.intSIIRE, "DENP", mudtKey.intDENP}
        End Function

        ''' <summary>
        ''' 伝票の有効明細数
        ''' </summary>
        ''' <param name="blnLock">呼出し側の区分（件数の取得には影響しない）</param>
        ''' <returns>明細数、無い時 0、エラー時 -1</returns>
        Public Function FncHACYU_Check(ByVal blnLock As Boolean) As Integer
            Dim dtb As New DataTable
            ' count(*) always returns one row, so only an error (-1) needs handling; only lines
            ' with DELDATE = 0 are counted.
            If clsCommDB.mclsCommDB.pfcSelect(mcnnMate, dtb, "select count(*) as CNT from HACYU" & C_WHERE_KEY, fncKeyParam()) < 0 Then Return -1
            Return CInt(dtb.Rows(0)("CNT"))
        End Function

        ''' <summary>
        ''' 伝票の有効明細を mudtM(1～) に読む
        ''' </summary>
        ''' <returns>読込エラー時 False</returns>
        Public Function FncHACYU_DATA_Get(ByVal intMode As Integer) As Boolean
            Dim dtb As New DataTable
            Dim intI As Integer
            Dim strSQL As String = "select " & C_COLS & " from HACYU" & C_WHERE_KEY & " order by LINE"

            ' Reset first so that a failed read reports 0 lines; mudtM is then left as it was.
            mintM_Raed_Max = 0
            If clsCommDB.mclsCommDB.pfcSelect(mcnnMate, dtb, strSQL, fncKeyParam()) < 0 Then Return False

            ' ReDim to Count gives indices 0 to Count, so 3 rows fill mudtM(1..3) and
            ' mintM_Raed_Max becomes 3; the fresh array also makes every intchkDelete 0.
            ReDim mudtM(dtb.Rows.Count)
            For Each row As DataRow In dtb.Rows
                intI += 1
                With mudtM(intI)
                    .intLine = row("LINE")
                    .intBUMON = row("BUMON")
                    .intTAXKUBN = row("TAXKUBN")
                    .intSIRTAX = row("SIRTAX")
                    .strHINBAN = row("HINBAN").ToString
                    .strNAME = row("NAME").ToString
                    .strCOLONAME = row("COLONAME").ToString
                    .strSIZENAME = row("SIZENAME").ToString
                    .intKISETU = row("KISETU")
                    .decKOSU = row("KOSU")
                    .decUKIN = row("UKIN")
                    .decUKINS = row("UKINS")
                    .decDKIN = row("DKIN")
                    .decDKINS = row("DKINS")
                    .intGENKA = row("GENKA")
                    .intNDATE = row("NDATE")
                    .intSIENDDATE = row("SIENDDATE")
                    .strMEMO1 = row("MEMO1").ToString
                    .intMAKER = row("MAKER")
                    .lngTANTO = row("TANTO")
                    .intHAKUBN = row("HAKUBN")
                    .intHAHOU = row("HAHOU")
                    .intJAN_Flag = row("JAN_FLAG")
                    .intTAG_Flag = row("TAG_FLAG")
                    .intHINBAN_Flag = row("HINBAN_FLAG")
                End With
            Next
            mintM_Raed_Max = intI
            Return True
        End Function

        ''' <summary> 新規登録：mudtM(1～mintM_udt_Max) を書く（取消チェックの行は書かない） </summary>
        Public Function FncHACYU_Insert_Syori() As Boolean
            Return fncWrite(False, False)
        End Function

        ''' <summary> 変更登録：伝票の明細を置き換える（取消チェックの行は削除） </summary>
        Public Function FncHACYU_Update_Syori() As Boolean
            Return fncWrite(True, False)
        End Function

        ''' <summary> 削除：抹消日付を付ける </summary>
        Public Function FncHACYU_Delete_Syori() As Boolean
            Return fncWrite(False, True)
        End Function

        ''' <summary> 書込処理（１トランザクション） </summary>
        Private Function fncWrite(ByVal bln置換 As Boolean, ByVal bln抹消 As Boolean) As Boolean
            ' All statements of one call run in this transaction, and the connection must already
            ' be open.
            Dim trnMate As OracleTransaction = mcnnMate.BeginTransaction()
            Dim strSQL As String = ""
            Try
                If bln抹消 Then
                    ' This is a soft delete: stamping DELDATE with today's yyyyMMdd number makes
                    ' C_WHERE_KEY skip these lines from then on.
                    strSQL = "update HACYU set DELDATE = :DELDATE" & C_WHERE_KEY
                    subExecute(strSQL, "DELDATE", CInt(Format(Today, "yyyyMMdd")))
                Else
                    If bln置換 Then
                        ' Replace mode first removes all live lines of the key, so lines not
                        ' re-inserted below (intchkDelete = 1) are gone after the commit.
                        strSQL = "delete from HACYU" & C_WHERE_KEY
                        subExecute(strSQL)
                    End If
                    ' C_COLS is reused for the placeholders: Replace turns "LINE,BUMON" into
                    ' "LINE,:BUMON", and the leading ":" makes ":LINE", so each C_COLS name needs
                    ' a parameter of the same name below; DELDATE is written as 0.
                    strSQL = "insert into HACYU (KAISYA,KUBN,S_DATE,TENPO,SIIRE,DENP,TNMTNO,PGMID,KOSTIME,DELDATE," & C_COLS &
                             ") values (:KAISYA,:KUBN,:S_DATE,:TENPO,:SIIRE,:DENP,:TNMTNO,:PGMID,:KOSTIME,0,:" & Replace(C_COLS, ",", ",:") & ")"
                    For intI As Integer = 1 To mintM_udt_Max
                        With mudtM(intI)
                            ' Lines with a non-zero intchkDelete are skipped in both insert and
                            ' replace mode.
                            If .intchkDelete = 0 Then
                                ' Concatenating with "" turns Nothing strings into ""; KOSTIME is
                                ' taken per line, so lines written by one call can differ
                                ' slightly.
                                subExecute(strSQL, "TNMTNO", mintTNMTNO, "PGMID", "" & mstrPGMID, "KOSTIME", Now,
                                    "LINE", .intLine, "BUMON", .intBUMON, "TAXKUBN", .intTAXKUBN, "SIRTAX", .intSIRTAX,
                                    "HINBAN", "" & .strHINBAN, "NAME", "" & .strNAME, "COLONAME", "" & .strCOLONAME, "SIZENAME", "" & .strSIZENAME,
                                    "KISETU", .intKISETU, "KOSU", .decKOSU, "UKIN", .decUKIN, "UKINS", .decUKINS, "DKIN", .decDKIN, "DKINS", .decDKINS,
                                    "GENKA", .intGENKA, "NDATE", .intNDATE, "SIENDDATE", .intSIENDDATE, "MEMO1", "" & .strMEMO1,
                                    "MAKER", .intMAKER, "TANTO", mlngTANTO, "HAKUBN", .intHAKUBN, "HAHOU", .intHAHOU,
                                    "JAN_FLAG", .intJAN_Flag, "TAG_FLAG", .intTAG_Flag, "HINBAN_FLAG", .intHINBAN_Flag)
                            End If
                        End With
                    Next
                End If
                ' The commit comes only after every statement has succeeded; any exception rolls
                ' them all back.
                trnMate.Commit()
                Return True
            Catch ex As Exception
                trnMate.Rollback()
                ' strSQL holds the statement that was being run when the error happened.
                mobjcommDB.psbログ出力ERR(mstrPGMID, strSQL, ex)
                Return False
            End Try
        End Function

        ''' <summary> キーと objParam（名前, 値 の組）を付けて実行 </summary>
        Private Sub subExecute(ByVal strSQL As String, ByVal ParamArray objParam() As Object)
            Dim cmdMate As New OracleCommand
            cmdMate.CommandText = strSQL
            cmdMate.Connection = mcnnMate
            cmdMate.BindByName = True
            ' The key parameters are always added, even for the insert, so the extra names must
            ' not repeat KAISYA, KUBN, S_DATE, TENPO, SIIRE or DENP.
            clsCommDB.mclsCommDB.psbAddParam(cmdMate, fncKeyParam())
            clsCommDB.mclsCommDB.psbAddParam(cmdMate, objParam)
            ' Exceptions are not caught here; they reach fncWrite, which rolls back.
            cmdMate.ExecuteNonQuery()
        End Sub

    End Class

End Namespace
