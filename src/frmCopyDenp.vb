''' <summary>
''' Copies one existing order slip, identified by staff, store, supplier, date and slip number, to a
''' new key and reports the outcome. The form is opened over the owner form frmH0239DK, which
''' supplies its captions, its position and its starting source key. A single mobjHACY object holds
''' the lookup key and is reused for the source check, the check that the destination is free, the
''' read and the insert, so the order in which its key fields are set matters. The user first
''' presses Enter on the source slip number to count its detail lines, then presses Enter on the
''' destination slip number to enable F12, and F12 runs the copy. Code lookups through the Home key
''' or a double-click go to the owner form's search function, and name labels are filled from global
''' lookup tables.
''' </summary>
Public Class frmCopyDenp

    'モジュール変数定義
    Dim mfrm As frmH0239DK     'コピー元 伝票クラス
    ''' <summary>
    ''' The connection is attached in Load before any check call can run, and the object is released
    ''' to Nothing when the form closes.
    ''' </summary>
    Dim mobjHACY As New clsHACY.ClsHACY      'パラメータクラス

    ''' <summary>
    ''' Sets window chrome only; the overload taking the owner form calls this first and then places
    ''' and fills the form.
    ''' </summary>
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        With Me
            .MaximizeBox = False '最大化
            .MinimizeBox = False '最小化
            .ControlBox = True
            ' Manual is required so that the Top and Left values set in the overloaded constructor
            ' take effect instead of a default placement.
            .StartPosition = FormStartPosition.Manual '上で指定した位置情報を表示
            ' KeyPreview routes keys to frmCopyDenp_KeyDown before the focused text box, so F1, F3
            ' and F12 work from any field.
            .KeyPreview = True
            .Text = "  "
            .FormBorderStyle = FormBorderStyle.FixedToolWindow
            ' The destination supplier cannot be typed; it is filled only by txtSiire_Validated,
            ' so a copy always keeps the source supplier.
            .txtToSiire.Enabled = False '全半未定 仮対応 2017/11/28
        End With

    End Sub

    ''' <summary>フォーム生成処理</summary>
    Public Sub New(ByVal frm As frmH0239DK)

        ' Me.New() must run first so InitializeComponent has created the controls and set
        ' Me.Height before they are read.
        Me.New()
        mfrm = frm

        ' Aligns the bottom edges of the two forms; for example, an owner 600 high and this form
        ' 200 high give an offset of 400 below the owner's top.
        Dim topPosision As Integer = frm.Height - Me.Height

        With Me
            .Top = frm.Top + topPosision
            .Left = frm.Left

            ' Source and destination captions both come from the owner's labels, so the two groups
            ' show the same field names.
            .lblTantoCD.Text = frm.lblTantoCD.Text
            .lblTenpoCD.Text = frm.lblTenpoCD.Text
            .lblSiireCD.Text = frm.lblSiireCD.Text
            .lblSDate.Text = frm.lblSDate.Text
            .lblDenp.Text = frm.lblDenp.Text
            .lblToTantoCD.Text = frm.lblTantoCD.Text
            .lblToTenpoCD.Text = frm.lblTenpoCD.Text
            .lblToSiireCD.Text = frm.lblSiireCD.Text
            .lblToSDate.Text = frm.lblSDate.Text
            .lblToDenp.Text = frm.lblDenp.Text
        End With


    End Sub

#Region " フォームイベント処理 "

    Private Sub frmCopyDenp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The connection must be handed over here because every later check, read and insert runs
        ' through mobjHACY.
        mobjHACY.mcnnMate = modH0239DK.gobjCommDB.mcnnMate
        mobjHACY.mobjcommDB = gobjCommDB
        'クリア
        btn03_Click(sender, e)

        'キー情報設定
        With Me
            ' The source key is copied after the clear call, because clearing empties every
            ' NnsTextBox in the groups. Assigning Text does not raise Validated, so the name
            ' labels stay empty until the user leaves each field.
            .txtTanto.Text = mfrm.txtTanto.Text
            .txtTenpo.Text = mfrm.txtTenpo.Text
            .txtSiire.Text = mfrm.txtSiire.Text
            .txtSDate.Text = mfrm.txtSDate.Text
            .txtDenp.Text = mfrm.txtDenp.Text
        End With
    End Sub

    Private Sub frmCopyDenp_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown

    End Sub

    Private Sub frmCopyDenp_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        mobjHACY = Nothing
    End Sub

    ''' <summary>
    ''' A function key runs its button handler only when that button is visible and enabled, so F12
    ''' does nothing until txtToDenp_KeyDown enables btn12.
    ''' </summary>
    Private Sub frmCopyDenp_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        'フォーム共通キー押下時処理
        Select Case e.KeyCode
            Case Keys.Up
            Case Keys.Down
            Case Keys.F1 : If btn01.Visible = True AndAlso btn01.Enabled Then btn01_Click(sender, e)
            Case Keys.F3 : If btn03.Visible = True AndAlso btn03.Enabled Then btn03_Click(sender, e)
            Case Keys.F12 : If btn12.Visible = True AndAlso btn12.Enabled Then btn12_Click(sender, e)
        End Select
    End Sub
#End Region

#Region "押下イベント"
    ''' <summary>F1 終了ボタン押下処理</summary>
    Private Sub btn01_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn01.Click

        '明細部画面を閉じる
        Me.Close()

    End Sub

    'F3 '中止ボタン押下処理
    Private Sub btn03_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn03.Click

        'グループボックス１配下
        Dim ctl As Control
        ' Controls are cleared when their type is exactly NnsTextBox (GetType Is does not match
        ' subclasses) or when their background is this colour. Only direct children of the two
        ' group boxes are visited.
        Dim BackColorNM As Color = Color.FromArgb(192, 255, 255)
        For Each ctl In Me.GroupBox1.Controls
            If ctl.GetType Is GetType(NnsTextBox.NnsTextBox) _
                Or ctl.BackColor = BackColorNM Then
                ctl.Text = ""
            End If
        Next ctl

        'グループボックス2配下
        For Each ctl In Me.GroupBox2.Controls
            If ctl.GetType Is GetType(NnsTextBox.NnsTextBox) _
                Or ctl.BackColor = BackColorNM Then
                ctl.Text = ""
            End If
        Next ctl

        lblMessage.Text = ""
        ' Clearing disables btn12, so the user must press Enter on the destination slip number
        ' again before F12 can copy.
        btn12.Enabled = False

    End Sub

    'F12 実行ボタン押下処理
    Private Sub btn12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn12.Click

        Dim strMsg As String = ""

        ' The Yes/No confirmation appears only while the global flag is set; otherwise the copy
        ' starts at once.
        If gblnIni実行chk Then
            strMsg = "指定の伝票をコピー作成します" _
                           & vbNewLine _
                           & "    　よろしいですか？　"
            If MessageBox.Show(strMsg, "確認", _
                       MessageBoxButtons.YesNo, _
                       MessageBoxIcon.Question) <> Windows.Forms.DialogResult.Yes Then
                Exit Sub
            End If
        End If

        ' ExecuteCopy returns an empty string on success and a message on failure, and the success
        ' label is set only in the first case.
        strMsg = ExecuteCopy()
        If strMsg <> "" Then
            MessageBox.Show(strMsg, "確認", _
                       MessageBoxButtons.OK, _
                       MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Me.lblMessage.Text = "発注伝票のコピーを作成しました"
        ' Refresh repaints the label at once instead of waiting for the next paint cycle.
        Me.lblMessage.Refresh()
    End Sub
#End Region

#Region "Leave、Validated、KeyDown、DoubleClickイベント"

    ''' <summary>発注伝票データ存在チェック</summary>
    Private Sub txtDenp_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
          Handles txtDenp.KeyDown

        Dim strMsg As String = ""
        Dim intReturn As Integer

        ' Builds the source key from the source fields, with the company from the global setting
        ' and the division fixed at 1, then asks mobjHACY to check it.
        If e.KeyCode = Keys.Enter Then

            mobjHACY.mintKaisya = gintIni会社
            With mobjHACY.mudtKey
                .intKAISYA = gintIni会社
                .intS_DATE = fncCheck_CInt(Me.txtSDate.Text)
                .intTENPO = fncCheck_CInt(Me.txtTenpo.Text)
                .intKUBN = 1
                .intSIIRE = fncCheck_CInt(Me.txtSiire.Text)
                .intDENP = fncCheck_CInt(Me.txtDenp.Text)
            End With

            'データチェック
            intReturn = mobjHACY.FncHACYU_Check(False)

            ' A positive result is shown as the number of detail lines, and focus moves to the
            ' destination staff field. Zero and negative results give different messages. None of
            ' these branches touches btn12, and ExecuteCopy reads the source again.
            If intReturn > 0 Then
                lblDenpCount.Text = "伝票明細数：" & intReturn & "行"
                Me.ActiveControl = txtToTanto
            ElseIf intReturn = 0 Then
                strMsg = "このコピー元の発注伝票には有効な明細行がありません。"
            Else
                strMsg = "このコピー元の発注伝票のチェックに失敗しました。"
            End If

            If strMsg <> "" Then
                MessageBox.Show(strMsg, "確認", _
                           MessageBoxButtons.OK, _
                           MessageBoxIcon.Exclamation)
                Exit Sub
            End If

        End If

    End Sub

    ''' <summary>"コピー先伝票番号" KeyDownイベント</summary>
    Private Sub txtToDenp_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
          Handles txtToDenp.KeyDown

        Dim strMsg As String = ""

        If e.KeyCode = Keys.Enter Then
            ' Enter alone enables F12 without checking the destination key; all checks happen
            ' inside ExecuteCopy.
            btn12.Enabled = True
            Me.ActiveControl = btn12
        End If

    End Sub

    ''' <summary>
    ''' Sets the shared key three times: to the destination to make sure it is free, to the source
    ''' to read its lines, and to the destination again to insert them. Each switch must happen
    ''' before the matching call, or the call would act on the wrong slip.
    ''' </summary>
    Private Function ExecuteCopy() As String
        Dim blnRet As Boolean
        Dim intReturn As Integer
        Dim strMsg As String = ""

        mobjHACY.mintKaisya = gintIni会社
        With mobjHACY.mudtKey
            .intKAISYA = gintIni会社
            .intS_DATE = fncCheck_CInt(Me.txtToSDate.Text)
            .intTENPO = fncCheck_CInt(Me.txtToTenpo.Text)
            .intKUBN = 1
            .intSIIRE = fncCheck_CInt(Me.txtToSiire.Text)
            .intDENP = fncCheck_CInt(Me.txtToDenp.Text)
        End With

        intReturn = mobjHACY.FncHACYU_Check(False)

        ' A positive count means the destination slip already has lines, so the copy stops before
        ' anything is read or written.
        If intReturn > 0 Then
            Return "既にコピー先の発注伝票は在ります。"
        End If

        With mobjHACY.mudtKey
            .intS_DATE = fncCheck_CInt(Me.txtSDate.Text)
            .intTENPO = fncCheck_CInt(Me.txtTenpo.Text)
            .intKUBN = 1
            .intSIIRE = fncCheck_CInt(Me.txtSiire.Text)
            .intDENP = fncCheck_CInt(Me.txtDenp.Text)
        End With

        ' Reads the source slip into mobjHACY with the argument 0 as given. A failed read, or a
        ' read that loads zero lines, stops the copy.
        blnRet = mobjHACY.FncHACYU_DATA_Get(0)
        If blnRet = False OrElse mobjHACY.mintM_Raed_Max = 0 Then
            Return "このコピー元の発注伝票はありません。"
        End If

        With mobjHACY
            ' Terminal number, program ID and the destination staff code are set for the insert.
            ' The number of lines to insert is taken from the number read; for example, 5 source
            ' lines give an insert count of 5.
            .mintTNMTNO = gintIni端末
            .mlngTANTO = fncCheck_CLng(Me.txtToTanto.Text)
            .mintKaisya = gintIni会社
            .mstrPGMID = gstrPGMID
            .mintM_udt_Max = mobjHACY.mintM_Raed_Max    '通しNO列分
        End With

        ' The key is switched back to the destination so that the lines loaded from the source are
        ' written under the new key.
        With mobjHACY.mudtKey
            .intS_DATE = fncCheck_CInt(Me.txtToSDate.Text)
            .intTENPO = fncCheck_CInt(Me.txtToTenpo.Text)
            .intKUBN = 1
            .intSIIRE = fncCheck_CInt(Me.txtToSiire.Text)
            .intDENP = fncCheck_CInt(Me.txtToDenp.Text)
        End With

        ' The insert uses the lines loaded by the read and the settings above; a False result
        ' becomes an error message.
        blnRet = mobjHACY.FncHACYU_Insert_Syori()
        If blnRet = False Then
            Return "コピー先 伝票の作成に失敗しました。"
        End If

        Return ""

    End Function

    ''' <summary>"取得元担当者CD" Validatedイベント</summary>
    Private Sub txtTanto_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles txtTanto.Validated

        '担当者名称表示
        lblTantoNM.Text = fncGetNM_MyTable(gdtbTANTO, fncCheck_CInt(Me.txtTanto.Text))
        lblTantoNM.Refresh()
        ' The lookup gives "未登録" for an unknown code. A known staff code is mirrored into the
        ' destination staff field and its name label; an unknown one sends focus back to the
        ' field.
        If lblTantoNM.Text <> "未登録" Then
            Me.txtToTanto.Text = Me.txtTanto.Text
            Me.lblToTantoNM.Text = Me.lblTantoNM.Text
        Else
            Me.ActiveControl = CType(sender, Control)
            Exit Sub
        End If
    End Sub
    ''' <summary>"取得元発注店CD" Validatedイベント</summary>
    Private Sub txtTenpo_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles txtTenpo.Validated

        '発注店名称表示
        lblTenpoNM.Text = fncGetNM_MyTable(gdtbTENPO, fncCheck_CInt(Me.txtTenpo.Text))
        lblTenpoNM.Refresh()
        If lblTenpoNM.Text <> "未登録" Then
            Me.txtToTenpo.Text = Me.txtTenpo.Text
            Me.lblToTenpoNM.Text = Me.lblTenpoNM.Text
        Else
            Me.ActiveControl = CType(sender, Control)
            Exit Sub
        End If

    End Sub
    ''' <summary>"取得元仕入先CD" Validatedイベント</summary>
    Private Sub txtSiire_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles txtSiire.Validated

        ' gobjSiire is shared, and ReDim without Preserve replaces its array with a single fresh
        ' element holding only company and code.
        ReDim gobjSiire.mudtSIIRE(0)
        gobjSiire.mudtSIIRE(0).mintKAISYA = gintIni会社
        gobjSiire.mudtSIIRE(0).mintCD = fncCheck_CInt(Me.txtSiire.Text)

        '仕入先名称表示
        Dim blnret As Boolean
        blnret = gobjSiire.fnc仕入先_get()
        ' On success the supplier name is shown and copied to the destination, which is the only
        ' way txtToSiire gets a value. On failure this handler sets "未登録" itself and refocuses the
        ' field.
        If blnret = True Then
            lblSiireNM.Text = gobjSiire.mudtSIIRE(0).mstrNM
            Me.txtToSiire.Text = Me.txtSiire.Text
            Me.lblToSiireNM.Text = Me.lblSiireNM.Text
        Else
            lblSiireNM.Text = "未登録"
            Me.ActiveControl = CType(sender, Control)
            Exit Sub
        End If

    End Sub

    ''' <summary>"取得元担当者CD" KeyDownイベント</summary>
    Private Sub txtTanto_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
            Handles txtTanto.KeyDown
        Dim lngRetGet As Long

        ' Home opens the owner's master search with the given number and this form's name label. A
        ' result above -1 is taken as the chosen code and focus moves on; otherwise the name is
        ' looked up again from the current text.
        If e.KeyCode = Keys.Home Then
            'マスタ検索
            lngRetGet = mfrm.fnc検索ByMasterGet(Me, 14, lblTantoNM)

            If lngRetGet > -1 Then
                Me.txtTanto.Text = lngRetGet.ToString
                Me.txtTenpo.Focus()
            Else
                '担当者名称表示
                lblTantoNM.Text = fncGetNM_MyTable(gdtbTANTO, fncCheck_CInt(Me.txtTanto.Text))

            End If
            lblTantoNM.Refresh()
        End If

    End Sub
    ''' <summary>"取得元担当者CD" DoubleClickイベント</summary>
    Private Sub txtTanto_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles txtTanto.DoubleClick, lblTantoCD.Click

        Dim lngRetGet As Long

        ' The label click shares this handler, so the Enabled check keeps the search from opening
        ' for a disabled field. Unlike the Home key path, a search that returns no code puts focus
        ' back on the field.
        If txtTanto.Enabled = True Then
            'マスタ検索
            lngRetGet = mfrm.fnc検索ByMasterGet(Me, 14, lblTantoNM)

            If lngRetGet > -1 Then
                Me.txtTanto.Text = lngRetGet.ToString
                Me.txtTenpo.Focus()
            Else
                '担当者名称表示
                lblTantoNM.Text = fncGetNM_MyTable(gdtbTANTO, fncCheck_CInt(Me.txtTanto.Text))
                Me.txtTanto.Focus()
            End If
            lblTantoNM.Refresh()
        End If

    End Sub

    ''' <summary>"取得元発注店CD" KeyDownイベント</summary>
    Private Sub txtTenpo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
            Handles txtTenpo.KeyDown
        Dim lngRetGet As Long

        If e.KeyCode = Keys.Home Then
            'マスタ検索
            lngRetGet = mfrm.fnc検索ByMasterGet(Me, 3, lblTenpoNM)

            If lngRetGet > -1 Then
                Me.txtTenpo.Text = lngRetGet.ToString
                Me.txtSiire.Focus()
            Else
                '発注店名称表示
                lblTenpoNM.Text = fncGetNM_MyTable(gdtbTENPO, fncCheck_CInt(Me.txtTenpo.Text))

            End If
        End If
        ' This Refresh sits outside the Home check, so the label repaints on every key press in
        ' the field.
        lblTenpoNM.Refresh()
    End Sub


    ''' <summary>"取得元発注店CD" DoubleClickイベント</summary>
    Private Sub txtTenpo_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles txtTenpo.DoubleClick, lblTenpoCD.Click

        Dim lngRetGet As Long

        If txtTenpo.Enabled = True Then
            'マスタ検索
            lngRetGet = mfrm.fnc検索ByMasterGet(Me, 3, lblTenpoNM)

            If lngRetGet > -1 Then
                Me.txtTenpo.Text = lngRetGet.ToString
                Me.txtSiire.Focus()
            Else
                '発注店名称表示
                lblTenpoNM.Text = fncGetNM_MyTable(gdtbTENPO, fncCheck_CInt(Me.txtTenpo.Text))
                Me.txtTenpo.Focus()
            End If
            lblTenpoNM.Refresh()
        End If

    End Sub

    ''' <summary>"取得元仕入先CD" KeyDownイベント</summary>
    Private Sub txtSiire_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
            Handles txtSiire.KeyDown
        Dim lngRetGet As Long

        ' When no code is picked, the name comes from the gdtbSIIRE table rather than from
        ' gobjSiire as in txtSiire_Validated.
        If e.KeyCode = Keys.Home Then
            'マスタ検索
            lngRetGet = mfrm.fnc検索ByMasterGet(Me, 9, lblSiireNM)

            If lngRetGet > -1 Then
                Me.txtSiire.Text = lngRetGet.ToString
                Me.txtSDate.Focus()
            Else
                lblSiireNM.Text = fncGetNM_MyTable(gdtbSIIRE, fncCheck_CInt(Me.txtSiire.Text))
            End If
        End If
        ' Like the store field, this repaints on every key press, not only on Home.
        lblSiireNM.Refresh()
    End Sub
    ''' <summary>"取得元仕入先CD" DoubleClickイベント</summary>
    Private Sub txtSiire_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles txtSiire.DoubleClick, lblSiireCD.Click

        Dim lngRetGet As Long

        ' The supplier code label's click shares this handler, so the Enabled check applies to
        ' both the field and the label.
        If txtSiire.Enabled = True Then
            'マスタ検索
            lngRetGet = mfrm.fnc検索ByMasterGet(Me, 9, lblSiireNM)

            If lngRetGet > -1 Then
                Me.txtSiire.Text = lngRetGet.ToString
                Me.txtSDate.Focus()
            Else
                lblSiireNM.Text = fncGetNM_MyTable(gdtbSIIRE, fncCheck_CInt(Me.txtSiire.Text))
                Me.txtSiire.Focus()
            End If
            lblSiireNM.Refresh()
        End If
    End Sub
    ''' <summary>"取得元処理日付" DoubleClick, HomeKeyDownイベント</summary>
    Private Sub txtSDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
          Handles txtSDate.KeyDown

        ' The calendar receives the text box as sender. A True result is taken as a chosen date,
        ' and focus moves to the source slip number.
        If e.KeyCode = Keys.Home Then
            If subShowCalendar(sender, Me) Then
                Me.txtDenp.Focus()
            End If
        End If

    End Sub
    ''' <summary>
    ''' txtSDate is passed directly because the sender may be the date label, which also triggers
    ''' this handler.
    ''' </summary>
    Private Sub txtSDate_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) _
          Handles txtSDate.DoubleClick, lblSDate.Click

        If subShowCalendar(txtSDate, Me) Then
            Me.txtDenp.Focus()
        End If

    End Sub

    ''' <summary>"コピー先担当者CD" Validatedイベント</summary>
    Private Sub txtToTanto_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles txtToTanto.Validated

        '担当者名称表示
        lblToTantoNM.Text = fncGetNM_MyTable(gdtbTANTO, fncCheck_CInt(Me.txtToTanto.Text))
        lblToTantoNM.Refresh()
        ' Unlike the source staff field, a valid destination staff code is not copied anywhere;
        ' only an unknown code sends focus back.
        If lblToTantoNM.Text <> "未登録" Then

        Else
            Me.ActiveControl = CType(sender, Control)
            Exit Sub
        End If
    End Sub
    ''' <summary>"コピー先発注店CD" Validatedイベント</summary>
    Private Sub txtToTenpo_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles txtToTenpo.Validated

        '発注店名称表示
        lblToTenpoNM.Text = fncGetNM_MyTable(gdtbTENPO, fncCheck_CInt(Me.txtToTenpo.Text))
        lblToTenpoNM.Refresh()
        ' Follows the same rule as the destination staff field: a known store code is only named,
        ' and an unknown one keeps focus here.
        If lblToTenpoNM.Text <> "未登録" Then
        Else
            Me.ActiveControl = CType(sender, Control)
            Exit Sub
        End If

    End Sub

    ''' <summary>"コピー先担当者CD" KeyDownイベント</summary>
    Private Sub txtToTanto_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
            Handles txtToTanto.KeyDown
        Dim lngRetGet As Long

        ' Uses the same search number as the source staff field. A picked code moves focus to the
        ' destination store field.
        If e.KeyCode = Keys.Home Then
            'マスタ検索
            lngRetGet = mfrm.fnc検索ByMasterGet(Me, 14, lblToTantoNM)

            If lngRetGet > -1 Then
                Me.txtToTanto.Text = lngRetGet.ToString
                Me.txtToTenpo.Focus()
            Else
                '担当者名称表示
                lblToTantoNM.Text = fncGetNM_MyTable(gdtbTANTO, fncCheck_CInt(Me.txtToTanto.Text))

            End If
            lblToTantoNM.Refresh()
        End If

    End Sub
    ''' <summary>"コピー先担当者CD" DoubleClickイベント</summary>
    Private Sub txtToTanto_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles txtToTanto.DoubleClick, lblToTantoCD.Click

        Dim lngRetGet As Long

        ' The destination staff code label's click shares this handler; focus returns to the field
        ' when the search gives no code.
        If txtToTanto.Enabled = True Then
            'マスタ検索
            lngRetGet = mfrm.fnc検索ByMasterGet(Me, 14, lblToTantoNM)

            If lngRetGet > -1 Then
                Me.txtToTanto.Text = lngRetGet.ToString
                Me.txtToTenpo.Focus()
            Else
                '担当者名称表示
                lblToTantoNM.Text = fncGetNM_MyTable(gdtbTANTO, fncCheck_CInt(Me.txtToTanto.Text))
                Me.txtToTanto.Focus()
            End If
            lblToTantoNM.Refresh()
        End If

    End Sub

    ''' <summary>"コピー先発注店CD" KeyDownイベント</summary>
    Private Sub txtToTenpo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
            Handles txtToTenpo.KeyDown
        Dim lngRetGet As Long

        ' A picked store code moves focus to the destination supplier field, which is disabled.
        If e.KeyCode = Keys.Home Then
            'マスタ検索
            lngRetGet = mfrm.fnc検索ByMasterGet(Me, 3, lblToTenpoNM)

            If lngRetGet > -1 Then
                Me.txtToTenpo.Text = lngRetGet.ToString
                Me.txtToSiire.Focus()
            Else
                '発注店名称表示
                lblToTenpoNM.Text = fncGetNM_MyTable(gdtbTENPO, fncCheck_CInt(Me.txtToTenpo.Text))

            End If
        End If
        ' This repaints on every key press in the field, as on the source side.
        lblToTenpoNM.Refresh()
    End Sub


    ''' <summary>"コピー先発注店CD" DoubleClickイベント</summary>
    Private Sub txtToTenpo_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles txtToTenpo.DoubleClick, lblToTenpoCD.Click

        Dim lngRetGet As Long

        ' The Enabled check covers both the text box and the destination store label that shares
        ' this handler.
        If txtToTenpo.Enabled = True Then
            'マスタ検索
            lngRetGet = mfrm.fnc検索ByMasterGet(Me, 3, lblToTenpoNM)

            If lngRetGet > -1 Then
                Me.txtToTenpo.Text = lngRetGet.ToString
                Me.txtToSiire.Focus()
            Else
                '発注店名称表示
                lblToTenpoNM.Text = fncGetNM_MyTable(gdtbTENPO, fncCheck_CInt(Me.txtToTenpo.Text))
                Me.txtToTenpo.Focus()
            End If
            lblToTenpoNM.Refresh()
        End If

    End Sub

    ''' <summary>"コピー先処理日付" DoubleClick, HomeKeyDownイベント</summary>
    Private Sub txtToSDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
          Handles txtToSDate.KeyDown

        ' A date chosen from the calendar moves focus to the destination slip number, where Enter
        ' then enables F12.
        If e.KeyCode = Keys.Home Then
            If subShowCalendar(sender, Me) Then
                Me.txtToDenp.Focus()
            End If
        End If

    End Sub
    ''' <summary>
    ''' txtToSDate is passed directly because the destination date label's click also comes through
    ''' here.
    ''' </summary>
    Private Sub txtToSDate_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) _
          Handles txtToSDate.DoubleClick, lblToSDate.Click

        If subShowCalendar(txtToSDate, Me) Then
            Me.txtToDenp.Focus()
        End If

    End Sub
#End Region

End Class
