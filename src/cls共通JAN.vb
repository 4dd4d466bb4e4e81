''' <summary>
''' 商品コード（JAN 13桁・8桁）のチェックディジット確認
''' </summary>
Public Class cls共通JAN

    Public mlngInJAN As Long
    Public mintMaker As Integer     'メーカーコード（13桁は先頭7桁、8桁は先頭6桁）

    ''' <returns>チェックディジットが正しい時 True</returns>
    Public Function fncＪＡＮ_Chk() As Boolean
        Dim strJAN As String = mlngInJAN.ToString
        Dim intSum As Integer

        mintMaker = 0
        ' Zero, negative values and values over 13 digits fail, with mintMaker left at 0.
        If strJAN.Length > 13 OrElse mlngInJAN <= 0 Then Return False
        ' Values of 1 to 8 digits pad to the 8-digit form and 9 to 13 digits pad to 13, so 17
        ' becomes "00000017".
        strJAN = strJAN.PadLeft(If(strJAN.Length > 8, 13, 8), "0"c)

        ' チェックディジットの左の桁から右→左へ 3,1,3,1… の重み
        For intI As Integer = 0 To strJAN.Length - 2
            intSum += Val(strJAN(strJAN.Length - 2 - intI)) * If(intI Mod 2 = 0, 3, 1)
        Next
        ' The check digit is (10 - sum Mod 10) Mod 10: for "00000017" the sum is 1×3 = 3, which
        ' gives 7 and matches the last digit.
        If (10 - intSum Mod 10) Mod 10 <> Val(strJAN(strJAN.Length - 1)) Then Return False

        ' Set only when the check digit is right; the 8-digit example "00000017" gives 0.
        mintMaker = CInt(strJAN.Substring(0, If(strJAN.Length = 13, 7, 6)))
        Return True
    End Function

End Class
