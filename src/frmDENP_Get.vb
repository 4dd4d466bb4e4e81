Imports Oracle.DataAccess.Client

''' <summary>
''' 発注伝票検索：条件に合う有効な伝票を新しい順に一覧し、選んだ伝票のキーを返す
''' </summary>
Public Class frmDENP_Get
    Inherits Form

    ''' <summary>
    ''' The list query runs on this connection, which the caller sets before showing the form.
    ''' </summary>
    Public mcnnMate As OracleConnection
    Public gintInMode As Integer
    Public gintInDenpNo As Integer
    Public gintInIKaisya As Integer
    Public gintIn区分 As Integer
    ''' <summary>
    ''' For each of these conditions 0 turns it off, because the SQL tests (:X = 0 or column = :X).
    ''' </summary>
    Public gintIn処理日付 As Integer        '以下 0:条件なし
    Public gintIn伝票日付 As Integer
    Public gintIn店舗 As Integer
    Public glngIn担当者 As Long
    Public gintIn伝票番号 As Integer
    Public gintIn仕入先 As Integer

    Public gblnOutFlag As Boolean
    Public gintOut処理日付 As Integer
    Public gintOut店舗 As Integer
    Public gintOut伝票番号 As Integer
    Public gintOut仕入先 As Integer

    Friend dgvList As New DataGridView
    Friend WithEvents btnOK As New Button
    Private ReadOnly btnCancel As New Button

    Public Sub New()
        frmMs_Get.subInitList(dgvList, btnOK)
        frmMs_Get.subInitDialog(Me, "発注伝票検索", New Size(560, 420), btnOK, btnCancel, DialogResult.Cancel, dgvList)
    End Sub

    ''' <summary> 表示の都度、前回の選択を消して一覧を読む </summary>
    Protected Overrides Sub OnVisibleChanged(ByVal e As EventArgs)
        MyBase.OnVisibleChanged(e)
        If Not Me.Visible Then Exit Sub

        ' One row per voucher (date, store, supplier, voucher), counting its lines; only lines
        ' with DELDATE = 0 are included, newest date and voucher first.
        Const strSQL As String = "select S_DATE as 処理日付, TENPO as 店舗, SIIRE as ブランド, DENP as 伝票番号, count(*) as 行数, max(TANTO) as 担当者" &
            " from HACYU where KAISYA = :KAISYA and KUBN = :KUBN and DELDATE = 0" &
            " and (:S_DATE = 0 or S_DATE = :S_DATE) and (:D_DATE = 0 or S_DATE = :D_DATE)" &
            " and (:TENPO = 0 or TENPO = :TENPO) and (:TANTO = 0 or TANTO = :TANTO)" &
            " and (:DENP = 0 or DENP = :DENP) and (:SIIRE = 0 or SIIRE = :SIIRE)" &
            " group by S_DATE, TENPO, SIIRE, DENP order by S_DATE desc, DENP desc"

        ' Cleared before reading, so closing with Cancel leaves it False.
        gblnOutFlag = False
        Dim dtbList As New DataTable
        ' Parameters are passed as alternating name and value.
        clsCommDB.mclsCommDB.pfcSelect(mcnnMate, dtbList, strSQL, "KAISYA", gintInIKaisya, "KUBN", gintIn区分,
            "S_DATE", gintIn処理日付, "D_DATE", gintIn伝票日付, "TENPO", gintIn店舗, "TANTO", glngIn担当者,
            "DENP", gintIn伝票番号, "SIIRE", gintIn仕入先)
        dgvList.DataSource = dtbList
        dgvList.Focus()
    End Sub

    ''' <summary> 選択した伝票のキーを返す </summary>
    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        If dgvList.CurrentRow Is Nothing Then Exit Sub
        With dgvList.CurrentRow
            ' Cells 0 to 3 follow the SELECT column order (date, store, SIIRE shown as ブランド,
            ' voucher); reordering the SELECT moves these values.
            gintOut処理日付 = .Cells(0).Value
            gintOut店舗 = .Cells(1).Value
            gintOut仕入先 = .Cells(2).Value
            gintOut伝票番号 = .Cells(3).Value
        End With
        gblnOutFlag = True
        ' Setting DialogResult closes the modal form with OK.
        Me.DialogResult = DialogResult.OK
    End Sub

End Class
