Imports Oracle.DataAccess.Client

Namespace clsBUMON

    ''' <summary>
    ''' 部門マスタ（BUMON）の取得
    ''' </summary>
    Public Class mclsBUMON

        Public Structure Data
            Public mintKAISYA As Integer
            Public mintCD As Integer
            Public mstrNM As String
            Public mintTAXNO As Integer     '税率コード（TAXMF）
            Public mintSIRTAX As Integer    '仕入税区分 0:外税 1:内税 2:非課税
        End Structure

        Public mcnnMate As OracleConnection
        ''' <summary>
        ''' Index 0 carries the key (mintKAISYA, mintCD) set by the caller and also receives the
        ''' result, so the array must be allocated before fnc部門_get.
        ''' </summary>
        Public mudtBUMON() As Data

        ''' <summary> mudtBUMON(0) のキーの部門を mudtBUMON(0) に読む </summary>
        ''' <returns>登録が無い時 False</returns>
        Public Function fnc部門_get() As Boolean
            Dim dtb As New DataTable
            Const strSQL As String = "select NM, TAXNO, SIRTAX from BUMON where KAISYA = :KAISYA and CD = :CD"
            With mudtBUMON(0)
                ' False covers both no row (0) and a query error (-1); in either case NM, TAXNO
                ' and SIRTAX keep their previous values.
                If clsCommDB.mclsCommDB.pfcSelect(mcnnMate, dtb, strSQL, "KAISYA", .mintKAISYA, "CD", .mintCD) <= 0 Then Return False
                ' Only the first row is read.
                .mstrNM = dtb.Rows(0)("NM").ToString
                .mintTAXNO = dtb.Rows(0)("TAXNO")
                .mintSIRTAX = dtb.Rows(0)("SIRTAX")
            End With
            Return True
        End Function

    End Class

End Namespace
