''' <summary>
''' 数値の端数処理（mintInType は 端数区分）
''' </summary>
Public Class cls共通4Out5in

    Public mdecInData As Decimal
    Public mintInType As Integer
    Public mintInKETA As Integer        '残す小数桁数
    Public mdecOutData As Decimal

    Public Sub sub4Out5In()
        ' Scaling makes the kept digits whole: mintInKETA 2 gives 100, and -1 gives 0.1, which
        ' rounds to tens.
        Dim decScale As Decimal = CDec(10 ^ mintInKETA)
        Dim decValue As Decimal = mdecInData * decScale

        ' Any other mintInType leaves the value unrounded.
        Select Case mintInType
            Case 端数区分.切捨
                ' Truncation goes toward zero: -1.239 with 2 digits becomes -123.9, then -123,
                ' then -1.23.
                decValue = Decimal.Truncate(decValue)
            Case 端数区分.四捨五入
                ' 1.235 with 2 digits becomes 123.5, then 124, then 1.24; because rounding is away
                ' from zero, -1.235 gives -1.24.
                decValue = Math.Round(decValue, MidpointRounding.AwayFromZero)
            Case 端数区分.切上
                ' 0 から離れる方向へ
                decValue = If(decValue < 0, Decimal.Floor(decValue), Decimal.Ceiling(decValue))
        End Select
        mdecOutData = decValue / decScale
    End Sub

End Class
