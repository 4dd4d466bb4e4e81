Imports Oracle.DataAccess.Client

''' <summary>
''' 担当者マスタ（TANTO）の取得
''' </summary>
Public Class clsTANTO

    Public mcnnMate As OracleConnection
    Public mintKAISYA As Integer
    Public mlngCD As Long
    Public mstrTANTO_Name As String = ""
    Public mintPassWord As Integer
    Public mintLevel As Integer

    ''' <summary> mintKAISYA, mlngCD の担当者を読む </summary>
    ''' <returns>登録が無い時 False</returns>
    Public Function fncTANTO_Check() As Boolean
        Dim dtb As New DataTable
        Const strSQL As String = "select NM, PASSWORD, TLEVEL from TANTO where KAISYA = :KAISYA and CD = :CD"
        ' False for no row or a query error; the name, password and level then keep their previous
        ' values.
        If clsCommDB.mclsCommDB.pfcSelect(mcnnMate, dtb, strSQL, "KAISYA", mintKAISYA, "CD", mlngCD) <= 0 Then Return False
        mstrTANTO_Name = dtb.Rows(0)("NM").ToString
        ' PASSWORD and TLEVEL are converted implicitly to Integer, and only the first row is read.
        mintPassWord = dtb.Rows(0)("PASSWORD")
        mintLevel = dtb.Rows(0)("TLEVEL")
        Return True
    End Function

End Class
