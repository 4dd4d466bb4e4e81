''' <summary>
''' 設定：キー項目の定義（gudt項目(2～9)）の編集
''' OK で gudt項目 に戻して DialogResult.Yes（XML への保存と画面の再設定は呼出し側）。
''' </summary>
Public Class frmH0239DK_設定
    Inherits Form

    Friend WithEvents dgv項目 As New DataGridView
    Friend WithEvents btnOK As New Button
    Private ReadOnly btnCancel As New Button

    Public Sub New()
        With dgv項目
            .Dock = DockStyle.Fill
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .RowHeadersVisible = False
            .Columns.Add("strName", "項目名")
            .Columns.Add("intLevel", "レベル")
            .Columns.Add("intInit", "初期値区分")
            .Columns.Add("intIndex", "ｲﾝﾃﾞｯｸｽ")
            .Columns.Add("intTabStop", "ﾀﾌﾞｽﾄｯﾌﾟ")
            .Columns.Add("intFocus", "ﾌｫｰｶｽ")
            .Columns.Add("strNewSet", "初期値")
            .Columns.Add("strMemo1", "メモ1")
            .Columns.Add("strMemo2", "メモ2")
            ' Items 2 to 9 become grid rows 0 to 7 in KeyCtrl order; slots 0 and 1 of gudt項目 are
            ' not edited here.
            For intI As Integer = KeyCtrl.担当者 To KeyCtrl.伝票番号
                With gudt項目(intI)
                    dgv項目.Rows.Add(.strName, .intLevel, .intInit, .intIndex, .intTabStop, .intFocus, .strNewSet, .strMemo1, .strMemo2)
                End With
            Next
        End With
        ' Cancel closes with DialogResult.Cancel and copies nothing back, so gudt項目 stays
        ' unchanged.
        frmMs_Get.subInitDialog(Me, "設定", New Size(900, 280), btnOK, btnCancel, DialogResult.Cancel, dgv項目)
    End Sub

    ''' <summary> 編集内容を gudt項目 に戻す </summary>
    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        ' Commits a cell still being edited so its new value is read below.
        dgv項目.EndEdit()
        For intI As Integer = KeyCtrl.担当者 To KeyCtrl.伝票番号
            ' Row index is the item number minus 2, e.g. 伝票番号 (9) is row 7; this holds because
            ' rows cannot be added or deleted.
            With dgv項目.Rows(intI - KeyCtrl.担当者)
                gudt項目(intI).strName = "" & .Cells("strName").Value
                ' Val reads the leading number, so blank or non-numeric text becomes 0.
                gudt項目(intI).intLevel = Val("" & .Cells("intLevel").Value)
                gudt項目(intI).intInit = Val("" & .Cells("intInit").Value)
                gudt項目(intI).intIndex = Val("" & .Cells("intIndex").Value)
                gudt項目(intI).intTabStop = Val("" & .Cells("intTabStop").Value)
                gudt項目(intI).intFocus = Val("" & .Cells("intFocus").Value)
                gudt項目(intI).strNewSet = "" & .Cells("strNewSet").Value
                gudt項目(intI).strMemo1 = "" & .Cells("strMemo1").Value
                gudt項目(intI).strMemo2 = "" & .Cells("strMemo2").Value
            End With
        Next
        ' Yes rather than OK tells the caller that the items changed and must be saved and
        ' applied.
        Me.DialogResult = DialogResult.Yes
    End Sub

End Class
