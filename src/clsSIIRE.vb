Imports Oracle.DataAccess.Client

Namespace clsSIIRE

    ''' <summary>
    ''' ブランド（仕入先）マスタ（SIIRE）の取得
    ''' </summary>
    Public Class mclsSIIRE

        Public Structure Data
            Public mintKAISYA As Integer
            Public mintCD As Integer
            Public mstrNM As String
            Public mdecBUBIK As Decimal     '掛率（％）
        End Structure

        Public mcnnMate As OracleConnection
        ''' <summary>
        ''' Index 0 carries the key set by the caller and receives the result, so the array must be
        ''' allocated first.
        ''' </summary>
        Public mudtSIIRE() As Data

        ''' <summary> mudtSIIRE(0) のキーのブランドを mudtSIIRE(0) に読む </summary>
        ''' <returns>登録が無い時 False</returns>
        Public Function fnc仕入先_get() As Boolean
            Dim dtb As New DataTable
            Const strSQL As String = "select NM, BUBIK from SIIRE where KAISYA = :KAISYA and CD = :CD"
            With mudtSIIRE(0)
                ' False for no row or a query error, and NM and BUBIK then keep their previous
                ' values; only the first row is read.
                If clsCommDB.mclsCommDB.pfcSelect(mcnnMate, dtb, strSQL, "KAISYA", .mintKAISYA, "CD", .mintCD) <= 0 Then Return False
                .mstrNM = dtb.Rows(0)("NM").ToString
                .mdecBUBIK = dtb.Rows(0)("BUBIK")
            End With
            Return True
        End Function

    End Class

End Namespace
