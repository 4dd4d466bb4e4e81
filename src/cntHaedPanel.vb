Namespace cntHaedPanel

    ''' <summary>
    ''' ヘッダーパネル（画面上部）。mcntHP_NAME の内容を mcntHP_Disp でラベルに表示する。
    ''' 0:タイトル 1:プログラムID 2:バージョン 3,4:店舗 5,6:端末 7,8,9:担当者（見出し、コード、名前）
    ''' 左下（処理区分ラベルが重なる位置）は空けておく。
    ''' </summary>
    Public Class cntHeadPanel
        Inherits UserControl

#Region "  変数宣言  "

        ''' <summary>
        ''' Label slots 0 to 9, matching the numbering in the class summary.
        ''' </summary>
        Private Const C_NAME_MAX As Integer = 9

        Public mcntHP_NAME(C_NAME_MAX) As String            ' 表示内容

        Private mlblName(C_NAME_MAX) As Label

#End Region

        Public Sub New()
            ' One font object is shared by labels 1 to 9.
            Dim fntSmall As New Font("ＭＳ ゴシック", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(128, Byte))

            Me.SuspendLayout()
            ' The title spans x 140 to 680; labels 3 to 9 stand in three rows 24 px apart (y 10,
            ' 34, 58) from x 700, and on the left labels 1 and 2 end at y 52 with nothing placed
            ' below them.
            Me.Size = New Size(1012, 96)

            '                              番号  X    Y   幅   高  文字位置
            subAddLabel(0, 140, 10, 540, 48, ContentAlignment.MiddleCenter,
                        New Font("ＭＳ ゴシック", 20.25!, FontStyle.Bold, GraphicsUnit.Point, CType(128, Byte)))
            subAddLabel(1, 8, 10, 120, 20, ContentAlignment.MiddleLeft, fntSmall)      ' プログラムID
            subAddLabel(2, 8, 32, 120, 20, ContentAlignment.MiddleLeft, fntSmall)      ' バージョン
            subAddLabel(3, 700, 10, 96, 22, ContentAlignment.MiddleRight, fntSmall)    ' 店舗番号:
            subAddLabel(4, 800, 10, 80, 22, ContentAlignment.MiddleLeft, fntSmall)
            subAddLabel(5, 700, 34, 96, 22, ContentAlignment.MiddleRight, fntSmall)    ' 端末番号:
            subAddLabel(6, 800, 34, 80, 22, ContentAlignment.MiddleLeft, fntSmall)
            subAddLabel(7, 700, 58, 96, 22, ContentAlignment.MiddleRight, fntSmall)    ' 担当者:
            subAddLabel(8, 800, 58, 56, 22, ContentAlignment.MiddleLeft, fntSmall)
            ' Starts at 856, where the code label (800 + 56) ends, and reaches 1008 within the
            ' 1012-wide panel.
            subAddLabel(9, 856, 58, 152, 22, ContentAlignment.MiddleLeft, fntSmall)

            Me.ResumeLayout(False)
            ' Clears the texts only; the labels show nothing until mcntHP_Disp is called.
            mcntHP_Init()
        End Sub

        ''' <summary>表示内容の初期化</summary>
        Public Sub mcntHP_Init()
            ' Resets the array alone; labels keep their old text until mcntHP_Disp runs.
            For intI As Integer = 0 To C_NAME_MAX
                mcntHP_NAME(intI) = ""
            Next
        End Sub

        ''' <summary>mcntHP_NAME をラベルに表示</summary>
        Public Sub mcntHP_Disp()
            For intI As Integer = 0 To C_NAME_MAX
                ' Joining with "" shows a Nothing entry as blank instead of failing.
                mlblName(intI).Text = "" & mcntHP_NAME(intI)
            Next
            ' Repaints at once rather than waiting for the next paint message.
            Me.Refresh()
        End Sub

        Private Sub subAddLabel(ByVal intI As Integer, ByVal intX As Integer, ByVal intY As Integer,
                                ByVal intW As Integer, ByVal intH As Integer,
                                ByVal enmAlign As ContentAlignment, ByVal fnt As Font)
            mlblName(intI) = New Label
            With mlblName(intI)
                .Location = New Point(intX, intY)
                .Size = New Size(intW, intH)
                .TextAlign = enmAlign
                .Font = fnt
                ' With AutoSize off, the label keeps the given box, so TextAlign places the text
                ' inside it.
                .AutoSize = False
            End With
            Me.Controls.Add(mlblName(intI))
        End Sub

    End Class

End Namespace
