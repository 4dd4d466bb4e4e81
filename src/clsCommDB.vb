Imports Oracle.DataAccess.Client

Namespace clsCommDB

    ''' <summary>
    ''' ＤＢ接続と共通設定（INI\共通設定.xml）、採番、エラーログ
    ''' </summary>
    Public Class mclsCommDB

        Private Const C_FILE_共通設定 As String = "\INI\共通設定.xml"
        Private Const C_FILE_ERRLOG As String = "\ERR.log"

        ''' <summary> 共通設定 XMLリード用 </summary>
        Public Structure XmlData
            Public XmlDB接続 As String          'ＤＢ接続文字列
            Public XmlSYS_TYPE As String
            Public Xml会社 As String
            Public Xml端末 As String
            Public Xml店舗 As String
            Public Xml処理店舗 As String        '99999:固定なし
            Public Xml担当者 As String
            Public Xml担当Level As String
            Public Xmlプリンター As String
            Public Xml週開始曜日 As String      '1:日曜 ～ 7:土曜
            Public XmlSTART_Date As String      '0:本日
            Public Xml伝票変更Pass As String    '0:パスワードなし
            Public Xml伝票削除Pass As String
            Public Xml実行chk As String         '1:実行前に確認
            Public Xml端数処理 As String        '端数区分
            Public Xml小数端数計算 As String
            Public Xml発注方法 As String
            Public XmlMAX発注伝票行 As String
            Public XmlCSV_WRITE_PATHLast As String
        End Structure

        ''' <summary>
        ''' Its connection string comes from XmlDB接続 in pfcXml初期設定_Read.
        ''' </summary>
        Public mcnnMate As New OracleConnection
        Public Xml初期設定 As XmlData
        Public gintSYS_TYPE As Integer
        Public mintHacyuSEQ_999 As Integer

        Private ReadOnly Property pstrAPL_PATH() As String
            Get
                ' Any trailing \ or / is trimmed, so the file constants, which start with a
                ' backslash, join without a doubled separator.
                Return AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c, "/"c)
            End Get
        End Property

        ''' <summary> 共通設定の読込 </summary>
        ''' <returns>読めない時 False</returns>
        Public Function pfcXml初期設定_Read() As Boolean
            Dim objSerializer As New System.Xml.Serialization.XmlSerializer(GetType(XmlData))
            ' Any read or parse failure returns False and leaves Xml初期設定 as it was.
            Try
                Using objReader As New System.IO.StreamReader(pstrAPL_PATH & C_FILE_共通設定, System.Text.Encoding.UTF8)
                    Xml初期設定 = CType(objSerializer.Deserialize(objReader), XmlData)
                End Using
            Catch ex As Exception
                Return False
            End Try

            ' An open connection's ConnectionString cannot be changed, so a re-read while the
            ' connection is open keeps the current string.
            If mcnnMate.State = ConnectionState.Closed Then
                mcnnMate.ConnectionString = Xml初期設定.XmlDB接続
            End If
            ' Val reads the leading number and gives 0 for non-numeric text: "2" gives 2, and ""
            ' or "x" gives 0.
            gintSYS_TYPE = Val(Xml初期設定.XmlSYS_TYPE)
            Return True
        End Function

        ''' <summary> 共通終了処理：共通設定を書き戻す </summary>
        Public Sub psb共通終了()
            Dim objSerializer As New System.Xml.Serialization.XmlSerializer(GetType(XmlData))
            ' Overwrites the file (append False) with the current Xml初期設定, so settings changed
            ' while running are saved; write errors are not caught here.
            Using objWriter As New System.IO.StreamWriter(pstrAPL_PATH & C_FILE_共通設定, False, System.Text.Encoding.UTF8)
                objSerializer.Serialize(objWriter, Xml初期設定)
            End Using
        End Sub

        ''' <summary> 発注伝票番号の採番（mintHacyuSEQ_999） </summary>
        Public Function pfcGetHacyuSEQ_999() As Boolean
            Dim dtb As New DataTable
            Const strSQL As String = "select nextval('HACYU_SEQ') as SEQ"
            ' Returns False on a query error or when there is no row; the value is taken from the
            ' first row.
            If pfcSelect(mcnnMate, dtb, strSQL) <= 0 Then Return False
            mintHacyuSEQ_999 = CInt(dtb.Rows(0)("SEQ"))
            Return True
        End Function

        ''' <summary> エラーログ出力（プログラム横の ERR.log に追記） </summary>
        Public Sub psbログ出力ERR(ByVal strPGMID As String, ByVal strSQL As String, ByVal objEx As Exception)
            Dim strLine As String = Format(Now, "yyyy/MM/dd HH:mm:ss") & vbTab & strPGMID & vbTab & strSQL
            ' Each line is tab-separated: time, program id, SQL and, when an exception is given,
            ' its message.
            If objEx IsNot Nothing Then strLine &= vbTab & objEx.Message
            ' Appends (True) and creates the file on first use.
            My.Computer.FileSystem.WriteAllText(pstrAPL_PATH & C_FILE_ERRLOG, strLine & vbCrLf, True)
        End Sub

        ''' <summary>
        ''' パラメータの設定　objParam は 名前, 値 の組
        ''' </summary>
        Public Shared Sub psbAddParam(ByVal cmd As OracleCommand, ByVal ParamArray objParam() As Object)
            Dim enmType As OracleDbType
            ' Elements are read as (name, value) pairs: with 5 elements the loop runs for indices
            ' 0 and 2, and the unpaired last element is ignored.
            For intI As Integer = 0 To objParam.Length - 2 Step 2
                ' The OracleDbType follows the value's runtime type; strings, Boolean, Nothing and
                ' any other type bind as Varchar2.
                Select Case True
                    Case TypeOf objParam(intI + 1) Is Integer : enmType = OracleDbType.Int32
                    Case TypeOf objParam(intI + 1) Is Long : enmType = OracleDbType.Int64
                    Case TypeOf objParam(intI + 1) Is Decimal : enmType = OracleDbType.Decimal
                    Case TypeOf objParam(intI + 1) Is Date : enmType = OracleDbType.Date
                    Case Else : enmType = OracleDbType.Varchar2
                End Select
                cmd.Parameters.Add(CStr(objParam(intI)), enmType).Value = objParam(intI + 1)
            Next
        End Sub

        ''' <summary>
        ''' 検索結果をテーブルに読む（テーブルの行は置き換え）
        ''' </summary>
        ''' <returns>行数、エラー時 -1</returns>
        Public Shared Function pfcSelect(ByVal cnnMate As OracleConnection, ByVal dtb As DataTable, ByVal strSQL As String, ByVal ParamArray objParam() As Object) As Integer
            Dim cmdMate As New OracleCommand
            Try
                cmdMate.CommandText = strSQL
                cmdMate.Connection = cnnMate
                ' Binding by name matches parameters to the :NAME placeholders whatever order they
                ' are added in; by default ODP.NET binds by position.
                cmdMate.BindByName = True
                psbAddParam(cmdMate, objParam)
                ' Existing rows are removed before the fill, so the table holds only this query's
                ' rows.
                dtb.Clear()
                ' Fill returns the number of rows added, so 0 means no match.
                Return New OracleDataAdapter(cmdMate).Fill(dtb)
            Catch ex As Exception
                ' Errors are logged through gobjCommDB with gstrPGMID and reported as -1, which
                ' callers tell apart from 0.
                gobjCommDB.psbログ出力ERR(gstrPGMID, strSQL, ex)
                Return -1
            End Try
        End Function

    End Class

End Namespace
