''' <summary>
''' マスター一覧：マスターのコードと名称を一覧から選ぶ
''' </summary>
Public Class frmMs_Get
    Inherits Form

    ''' <summary>
    ''' Any value not listed, 0 and 14 included, falls to Case Else and reads TANTO.
    ''' </summary>
    Public mintInMaster As Integer          '0,14:担当者 3:店舗 5:部門 8,9:ブランド 13:その他名称
    Public mintInMasterSub As Integer       'その他名称の区分（3:季節）
    Public mintInKaisya As Integer
    ''' <summary>
    ''' Each enabled range adds CD between From and To, with both ends included.
    ''' </summary>
    Public mblnInCond1_Flag As Boolean      'コード範囲１
    Public mstrInCond1_Name As String = ""
    Public mlngInCond1_From As Long
    Public mlngInCond1_To As Long
    Public mblnInCond2_Flag As Boolean      'コード範囲２
    Public mstrInCond2_Name As String = ""
    Public mlngInCond2_From As Long
    Public mlngInCond2_To As Long

    Public mblnOutFlag As Boolean
    Public mlngOutCD As Long
    Public mstrOutNM As String = ""

    Friend dgvList As New DataGridView
    Friend WithEvents btnOK As New Button
    Private ReadOnly lblCond As New Label
    Private ReadOnly btnCancel As New Button

    Public Sub New()
        ' A strip docked above the grid that shows the active code ranges.
        lblCond.Dock = DockStyle.Top
        lblCond.Height = 24
        subInitList(dgvList, btnOK)
        ' Docking lays controls out from the last added to the first, so the button panel and
        ' label take their edges and the grid, passed first, fills the rest.
        subInitDialog(Me, "マスター一覧", New Size(400, 420), btnOK, btnCancel, DialogResult.Cancel, dgvList, lblCond)
    End Sub

    ''' <summary> ダイアログの共通設定：主な項目と、下に OK・キャンセル </summary>
    Friend Shared Sub subInitDialog(ByVal frm As Form, ByVal strText As String, ByVal sizClient As Size, ByVal btnOK As Button, ByVal btnCancel As Button,
                                    ByVal enmCancel As DialogResult, ByVal ParamArray ctlMain() As Control)
        Dim pnlButton As New FlowLayoutPanel
        frm.Text = strText
        frm.StartPosition = FormStartPosition.CenterParent
        frm.FormBorderStyle = FormBorderStyle.FixedDialog
        frm.MaximizeBox = False
        frm.MinimizeBox = False
        frm.ShowInTaskbar = False
        frm.ClientSize = sizClient
        btnOK.Text = "OK"
        btnCancel.Text = "ｷｬﾝｾﾙ"
        ' Cancel closes with enmCancel, and Escape presses it through CancelButton; OK has no
        ' DialogResult, so its Click handler decides whether to close.
        btnCancel.DialogResult = enmCancel
        frm.CancelButton = btnCancel
        pnlButton.Dock = DockStyle.Bottom
        pnlButton.Height = 36
        ' Right-to-left flow with Cancel added first puts Cancel at the right edge and OK to its
        ' left.
        pnlButton.FlowDirection = FlowDirection.RightToLeft
        pnlButton.Controls.AddRange(New Control() {btnCancel, btnOK})
        frm.Controls.AddRange(ctlMain)
        frm.Controls.Add(pnlButton)
    End Sub

    ''' <summary> 一覧の共通設定（読取専用・行選択、Enter・ダブルクリックで OK） </summary>
    Friend Shared Sub subInitList(ByVal dgv As DataGridView, ByVal btnOK As Button)
        dgv.Dock = DockStyle.Fill
        dgv.ReadOnly = True
        dgv.AllowUserToAddRows = False
        dgv.AllowUserToDeleteRows = False
        dgv.RowHeadersVisible = False
        dgv.MultiSelect = False
        dgv.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        dgv.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        AddHandler dgv.CellDoubleClick, Sub() btnOK.PerformClick()
        AddHandler dgv.KeyDown, Sub(sender As Object, e As KeyEventArgs)
                                    ' Marking Enter handled stops the grid from moving to the next
                                    ' row first, so OK reads the row that was highlighted.
                                    If e.KeyCode <> Keys.Enter Then Exit Sub
                                    e.Handled = True
                                    btnOK.PerformClick()
                                End Sub
    End Sub

    ''' <summary> 表示の都度、前回の選択を消して一覧を読む </summary>
    Protected Overrides Sub OnVisibleChanged(ByVal e As EventArgs)
        MyBase.OnVisibleChanged(e)
        If Not Me.Visible Then Exit Sub

        Dim strSQL As String
        ' Name and value pairs for pfcSelect, starting with the company.
        Dim objParam As New List(Of Object) From {"KAISYA", mintInKaisya}

        ' Reset on each showing, so a Cancel never returns an earlier choice.
        mblnOutFlag = False
        Select Case mintInMaster
            Case 3 : strSQL = "select CD as コード, NM as 名称 from TENPO where KAISYA = :KAISYA"
            Case 5 : strSQL = "select CD as コード, NM as 名称 from BUMON where KAISYA = :KAISYA"
            Case 8, 9 : strSQL = "select CD as コード, NM as 名称 from SIIRE where KAISYA = :KAISYA"
            Case 13
                strSQL = "select CD as コード, NM as 名称 from SONOTA where KAISYA = :KAISYA and KBN = :KBN"
                ' Only the SONOTA query has a KBN parameter.
                objParam.AddRange({"KBN", mintInMasterSub})
            Case Else : strSQL = "select CD as コード, NM as 名称 from TANTO where KAISYA = :KAISYA"
        End Select
        ' Cleared first, so a range from an earlier showing does not linger on the label.
        lblCond.Text = ""
        If mblnInCond1_Flag Then
            strSQL &= " and CD between :FROM1 and :TO1"
            objParam.AddRange({"FROM1", mlngInCond1_From, "TO1", mlngInCond1_To})
            lblCond.Text = mstrInCond1_Name & " " & mlngInCond1_From & " ～ " & mlngInCond1_To
        End If
        If mblnInCond2_Flag Then
            strSQL &= " and CD between :FROM2 and :TO2"
            objParam.AddRange({"FROM2", mlngInCond2_From, "TO2", mlngInCond2_To})
            lblCond.Text &= "  " & mstrInCond2_Name & " " & mlngInCond2_From & " ～ " & mlngInCond2_To
        End If

        Dim dtbList As New DataTable
        ' order by is added after the range conditions so the WHERE clause stays whole.
        clsCommDB.mclsCommDB.pfcSelect(gobjCommDB.mcnnMate, dtbList, strSQL & " order by CD", objParam.ToArray)
        dgvList.DataSource = dtbList
        dgvList.Focus()
    End Sub

    ''' <summary> 選択行を返す </summary>
    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        If dgvList.CurrentRow Is Nothing Then Exit Sub
        ' Column 0 is the code and column 1 the name, as aliased in every query above.
        mlngOutCD = CLng(dgvList.CurrentRow.Cells(0).Value)
        mstrOutNM = dgvList.CurrentRow.Cells(1).Value.ToString
        mblnOutFlag = True
        Me.DialogResult = DialogResult.OK
    End Sub

End Class
