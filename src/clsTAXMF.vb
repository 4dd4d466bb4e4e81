Imports Oracle.DataAccess.Client

''' <summary>
''' 税率マスタ（TAXMF）の取得
''' </summary>
Public Class clsTAXMF

    Public Structure Data
        Public mdecRITU1 As Decimal     '切替日前の税率（％）
        Public mdecRITU2 As Decimal     '切替日からの税率（％）
        Public mintZDATE As Integer     '切替日 yyyyMMdd（0:切替なし）
    End Structure

    Public mcnnMate As OracleConnection
    Public mintKAISYA As Integer
    Public mintCD As Integer
    Public mudtTAXMF() As Data

    ''' <summary>
    ''' These properties read mudtTAXMF(0), so fncTAXMF_Check must have succeeded once first; until
    ''' then the array is Nothing.
    ''' </summary>
    Public ReadOnly Property mdecRITU1() As Decimal
        Get
            Return mudtTAXMF(0).mdecRITU1
        End Get
    End Property

    Public ReadOnly Property mdecRITU2() As Decimal
        Get
            Return mudtTAXMF(0).mdecRITU2
        End Get
    End Property

    Public ReadOnly Property mintZDATE() As Integer
        Get
            Return mudtTAXMF(0).mintZDATE
        End Get
    End Property

    ''' <summary> mintKAISYA, mintCD の税率を mudtTAXMF(0) に読む </summary>
    ''' <returns>登録が無い時 False</returns>
    Public Function fncTAXMF_Check() As Boolean
        Dim dtb As New DataTable
        Const strSQL As String = "select RITU1, RITU2, ZDATE from TAXMF where KAISYA = :KAISYA and CD = :CD"
        ' On no row or a query error the array is not touched, so an earlier successful result
        ' stays.
        If clsCommDB.mclsCommDB.pfcSelect(mcnnMate, dtb, strSQL, "KAISYA", mintKAISYA, "CD", mintCD) <= 0 Then Return False
        ' Each success creates a fresh one-element array that replaces any earlier rate.
        ReDim mudtTAXMF(0)
        With mudtTAXMF(0)
            .mdecRITU1 = dtb.Rows(0)("RITU1")
            .mdecRITU2 = dtb.Rows(0)("RITU2")
            .mintZDATE = dtb.Rows(0)("ZDATE")
        End With
        Return True
    End Function

End Class
