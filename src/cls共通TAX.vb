''' <summary>
''' 税込額・税抜額の計算（税額を mintInType（端数区分）で mintInKeta 桁に丸める）
''' </summary>
Public Class cls共通TAX

    Public mdecTAXOutData As Decimal    '税抜額
    Public mdecTAXInData As Decimal     '税込額
    Public mintInType As Integer
    Public mintInKeta As Integer
    Public mintTAX As Integer           '税率（％）

    Private ReadOnly mobj端数 As New cls共通4Out5in

    ''' <summary> 税抜額 → 税込額 </summary>
    Public Sub subTAXIN()
        ' Tax is worked out on the pre-tax amount and rounded before it is added; e.g. 1000 at 8%
        ' gives 80, so 1080.
        mdecTAXInData = mdecTAXOutData + fnc税額(mdecTAXOutData * mintTAX / 100)
    End Sub

    ''' <summary> 税込額 → 税抜額 </summary>
    Public Sub subTAXOut()
        ' The tax inside a tax-inclusive amount is amount × rate / (100 + rate); e.g. 1080 at 8%
        ' gives 80 tax, leaving 1000.
        mdecTAXOutData = mdecTAXInData - fnc税額(mdecTAXInData * mintTAX / (100 + mintTAX))
    End Sub

    ''' <summary>
    ''' Both conversions round through the one cls共通4Out5in instance, using this object's mintInType
    ''' and mintInKeta, so set those before calling either.
    ''' </summary>
    Private Function fnc税額(ByVal dec税額 As Decimal) As Decimal
        With mobj端数
            .mdecInData = dec税額
            .mintInType = mintInType
            .mintInKETA = mintInKeta
            .sub4Out5In()
            Return .mdecOutData
        End With
    End Function

End Class
