' Drives a slip-entry screen for order records in the HACYU table: eight header key fields and a
' GrapeCity MultiRow detail grid. Grid row r is mirrored in the shared gudtMeisai array at index
' r+1. Load reads an XML layout that sets which header fields show, their tab order and defaults;
' Shown opens the database and fills the master lists. Function keys then switch genmMode between
' new, change and delete, search for slots and masters, and F12 runs fnc実行処理, which checks the
' input, packs the array into gobjHACY and calls its insert, update or delete. mblnFkeyUse only
' reaches the button panel when subFkey_Function runs, and mblnChk_Cancel silences validation
' while the code moves focus itself.
Imports GrapeCity

Public Class frmH0239DK

#Region "  定数宣言  "

    ''' <summary>
    ''' Joined to gstrAPL_PATH both when the layout is read and when F17 overwrites it, with
    ''' Encoding.Default on both sides, so the reader and writer must keep this same relative path
    ''' and encoding.
    ''' </summary>
    Private Const C_FILE_MyXML As String = "\INI\H0239DK_発注入力.xml"

#End Region

#Region "  変数宣言  "

    ''' <summary>
    ''' Entries 1 to 24 match function keys F1 to F24 one for one; the values take effect on the
    ''' panel only after subFkey_Function copies them into CntFP.mcntFPintF_FUNC.
    ''' </summary>
    Private mblnFkeyUse(24) As Boolean                  'FUNC有効フラグエリア
    ''' <summary>
    ''' While True, subTANTO_Get does nothing, the detail validation shows no message boxes and
    ''' CellValidating does not cancel; routines that move focus or open dialogs themselves raise it
    ''' first and lower it when done.
    ''' </summary>
    Private mblnChk_Cancel As Boolean           'キャンセル判定用。
    ''' <summary>
    ''' Set True on entry to subTANTO_Get and cleared again by subTANTO_OK once a staff code is
    ''' accepted.
    ''' </summary>
    Private mblnERR_On As Boolean               'エラーが有る場合、TRUE。
    Private mblnFlgUpKey As Boolean             '↑キー判定

    ''' <summary>
    ''' Filled in subInit_HeadPanel with the header text boxes, indexed by the KeyCtrl values; loops
    ''' from KeyCtrl.担当者 to KeyCtrl.伝票番号 walk this array in that index order.
    ''' </summary>
    Private mctrlKey(9) As Windows.Forms.Control    '明細項目情報数

    ''' <summary>
    ''' Holds the deserialized layout; each item field is one comma-joined definition line, written
    ''' by fncMake1Line and split again by sub各項目定義変換処理.
    ''' </summary>
    Private mXml画面定義 As XmlData            'XMLデータセット
    '入力データワーク
    Private mblnDoubleAction As Boolean = False
    ''' <summary>
    ''' Connection state captured at load; FormClosed closes the connection only when it was Closed
    ''' at that moment, so a connection already open when the form started is left open.
    ''' </summary>
    Private mIniCnnState As ConnectionState                 'DB接続状況

    Private mblnModeASP As Boolean = False          'ASPモードの時、True
    ''' <summary>
    ''' Cell name to jump to on the next CellEnter within the entered row; CellEnter clears it after
    ''' one use.
    ''' </summary>
    Private mstrNextFocus As String = ""
    ''' <summary>
    ''' Set when a detail cell fails validation and the edit is cancelled; cleared on every
    ''' CellEnter, and fnc実行処理 refuses to run while it is True.
    ''' </summary>
    Private mblnFlgMrsNG As Boolean  'MultiRowで値が不正の時True
    Private mblnAction実行 As Boolean = False

#End Region

#Region "  構造体宣言  "

    ''' <summary> 事前情報の取得基本クラス XMLリード用 </summary>
    Public Structure XmlData
        ''' <summary>
        ''' XmlSerializer matches each public field to an XML element of the same name, so renaming
        ''' a field leaves it Nothing when an existing layout file is read.
        ''' </summary>
        Public Xml名称 As String        'PGID
        Public XmlTitle As String       'タイトル
        Public XmlMyPrinter As String   '印刷指定

        ''' <summary>
        ''' Each of these eight fields carries one nine-part line: name, level, init, tab index, tab
        ''' stop, focus flag, default text, memo 1 and memo 2.
        ''' </summary>
        Public Xml担当者 As String
        Public Xml店舗 As String
        Public Xml仕入先 As String
        Public Xml備考 As String
        Public Xml掛率 As String

        Public Xml発注区分 As String
        Public Xml処理日付 As String
        Public Xml伝票番号 As String
    End Structure

#End Region

    'コンストラクタ
    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub New(ByVal strArg As String)
        Call Me.New()
    End Sub

    ''' <summary>
    ''' Passing an existing DB object makes Load reuse it instead of creating one, and its
    ''' connection state at load then decides whether FormClosed closes it.
    ''' </summary>
    Public Sub New(ByVal objCommDB As clsCommDB.mclsCommDB)
        Call Me.New()
        gobjCommDB = objCommDB
    End Sub

    Public Sub New(ByVal objCommDB As clsCommDB.mclsCommDB, ByVal strArg As String)
        Call Me.New()
        gobjCommDB = objCommDB
    End Sub

#Region "  単機能メソッド群（サブルーチン）  "

#Region "  フォームロードイベント（全体処理）  Begin ==================== "

    ''' <summary>
    ''' フォームロードイベント　初期処理
    ''' </summary>
    Private Sub frmH0239DK_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' DBが開かれていない時は、DBオブジェクトを生成
        If gobjCommDB Is Nothing = True Then
            ' Load creates the shared DB object only when no constructor supplied one.
            gobjCommDB = New clsCommDB.mclsCommDB
        End If

        ' Read before any of the following start-up steps, so mIniCnnState reflects the caller's
        ' connection rather than anything opened later.
        mIniCnnState = gobjCommDB.mcnnMate.State

        ' genmMode is shared with every handler below; sub画面初期化, the F11 handler and txtDenp Enter
        ' all branch on it.
        genmMode = 処理Mode.新規       '初期値

        ' A failed start aborts the whole application with End. The steps after it read the XML
        ' layout (filling gudt項目 and the title), build the header and function panels, set up the
        ' grid, and only then run sub画面初期化(True), whose defaults come from that layout, so this
        ' order has to be kept.
        If fncStartMain() = False Then
            End
        End If

        ' XMLデータセット  Begin
        subXml_画面定義_Read()

        ' 画面ヘッダー初期設定処理
        subInit_HeadPanel()

        'key初期化処理
        subInit_FuncPanel(mblnFkeyUse)

        ' MultiRow プロパティ設定
        subSet_MrsPropaty()
        '項目の初期設定処理
        sub画面初期化(True)
        ' Only a gintSYS_TYPE of 1 turns this mode on; every other value leaves it False.
        mblnModeASP = False
        If gobjCommDB.gintSYS_TYPE = 1 Then
            mblnModeASP = True
        End If

    End Sub

    ''' <summary>
    ''' フォームShownイベント　初期処理
    ''' </summary>
    Private Sub frmH0239DK_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' 機能ボタン名の設定  初期表示
        subFkey_Function()
        ' The button names and header are painted and the form refreshed before subInitDB starts,
        ' so its wait message appears on a form that is already visible.
        CntHP.mcntHP_Disp()
        '画面の再描画
        Me.Refresh()

        ' DB情報の設定処理
        subInitDB()

    End Sub

    ''' <summary>
    ''' フォームクローズイベント　終了処理
    ''' </summary>
    Private Sub frmH0239DK_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

        ' The staff code, its level and the CSV path from this session are copied into Xml初期設定
        ' before psb共通終了 is called, the order the code keeps.
        gobjCommDB.Xml初期設定.Xml担当者 = glngIni担当者.ToString
        ' Format with "0" gives the level as a plain digit string, e.g. 3 becomes "3".
        gobjCommDB.Xml初期設定.Xml担当Level = Format(gintIni担当Level, "0")
        gobjCommDB.Xml初期設定.XmlCSV_WRITE_PATHLast = gstrIniCSV_WRITE_PATHLast

        gobjCommDB.psb共通終了()

        ' DBが開かれていない時は、DBオブジェクトを閉じる
        If mIniCnnState = ConnectionState.Closed Then
            ' Closes the connection only when it was closed at load, leaving a caller's open
            ' connection untouched.
            gobjCommDB.mcnnMate.Close()
        End If

    End Sub

    ''' <summary>
    ''' DBオープン処理
    ''' </summary>
    Private Sub subInitDB()
        ' Shows a wait message, opens the DB, fills the master lists, forces a valid staff code,
        ' then unlocks the header; it runs from Shown so the form is painted first.
        Dim strMsg As String
        Dim intIndex As Integer
        '-----------------------------------------------------------------------------
        'WaitMsgを表示
        '-----------------------------------------------------------------------------
        CntFP.mcntFPstrMsg = " 初期情報を取得中・・・  しばらくお待ち下さい"
        CntFP.cntsubFP_Disp(5)
        CntFP.Refresh()

        ' DB初期化処理
        strMsg = fncInitDB()
        ' Any non-empty text from fncInitDB is treated as an error: it is shown and the form
        ' closes, which also runs FormClosed.
        If strMsg <> "" Then
            MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.Close()
            Exit Sub
        End If

        ' The SelectionChangeCommitted handlers below read gdtbTANTO, gdtbTENPO and gdtbSIIRE by
        ' the combo's SelectedIndex, so they rely on each list matching its table row for row.
        Call subMF_Index_Get_Tanto(cboTanto)                        '担当者情報 
        Call subMF_Index_Get_Tenpo(cboTenpo)                        '店舗情報 
        Call subMF_Index_Get_Siire(cboSiire)                        '仕入情報

        Call subMF_Index_Get_Bumon(Nothing)
        ' The season table filled here is gdtb季節, which the KISETU cell check looks up later.
        intIndex = 3    '3:季節
        Call subMF_Index_Get_その他名(gdtb季節, intIndex, Nothing)

        '-----------------------------------------------------------------------------
        '担当者情報の取得
        '-----------------------------------------------------------------------------
        Call subTANTO_Get(False)
        ' The header slot for the staff code is reloaded from glngIni担当者 and the loop repeats
        ' subTANTO_Get until it holds a positive number; with a stored code of 0 the user stays
        ' here until a registered staff member is picked through the search that subTANTO_Get
        ' opens.
        CntHP.mcntHP_NAME(8) = glngIni担当者.ToString
        Do While CLng(CntHP.mcntHP_NAME(8)) <= 0
            Call subTANTO_Get(False)
        Loop
        CntHP.mcntHP_Disp()
        ' Called with False so the header fields are unlocked, the function keys set for input and
        ' the grid emptied now that master data is loaded.
        Call sub画面初期化(False)

        '------------------------------------------------------------------------------------------------------------------
        '店舗初期設定　店舗変更無し
        '------------------------------------------------------------------------------------------------------------------
        If gintIni処理店舗 <> 99999 Then
            txtTenpo.Text = gintIni処理店舗.ToString
            '入力対象に関わらず固定させる
            txtTenpo.Enabled = False
            lblTenpoNM.Text = fncGetNM_MyTable(gdtbTENPO, gintIni処理店舗)
            cboTenpo.Enabled = False
            lblTenpoCD.Enabled = False              'Tenpo
        End If

        ' The store field then shows gintIni店舗 and its name, whether or not the lock above
        ' applied.
        txtTenpo.Text = gintIni店舗.ToString
        lblTenpoNM.Text = fncGetNM_MyTable(gdtbTENPO, gintIni店舗)

        '処理の開始
        mblnChk_Cancel = False
        ' Input starts only here: the key panel is enabled and focus goes to the staff field.
        pnlKey.Enabled = True
        Me.ActiveControl = txtTanto

        '画面の再描画
        Me.Refresh()
    End Sub

#End Region

    ''' <summary>
    ''' ファンクション使用設定処理
    ''' </summary>
    Private Sub subFkey_Function()

        ' Copies every flag F1 to F24 into the panel and redraws the normal button names with
        ' cntsubFP_Disp(1); any change to mblnFkeyUse needs this call to show.
        For intI As Integer = 1 To 24
            '-----------------------------------------------------------------------------
            ' 初期情報ＦＵＮＣＫＥＹ情報設定
            '-----------------------------------------------------------------------------
            CntFP.mcntFPintF_FUNC(intI) = mblnFkeyUse(intI)
        Next

        ' ファンクションパネル ボタン名表示
        CntFP.cntsubFP_Disp(1)

    End Sub


    ''' <summary> 画面初期化処理  </summary>
    Private Sub sub画面初期化(blnKeyInit As Boolean)
        ' With blnKeyInit True only the key controls are reset (all of them); with False only
        ' those whose intInit is above 0 are reset, and the header is unlocked, the function keys
        ' reset and the grid emptied. mblnChk_Cancel stays True throughout so validation raised by
        ' these changes stays silent.
        mblnChk_Cancel = True

        ' KeyControl初期化処理
        subInit_KeyControl(blnKeyInit)

        With Me
            '件数初期化処理
            .lblTkosu.Text = "0"
            .lblTDkei.Text = "0"
            .lblTUkei.Text = "0"

            ' 処理区分画面設定
            Call sub処理区分画面設定(genmMode)

            ' Reached from Shown, F3 and after a successful F12; Load and F17 pass True and leave
            ' the grid and the function keys as they are.
            If blnKeyInit = False Then
                '処理の開始
                If .pnlKey.Enabled = False Then
                    .pnlKey.Enabled = True
                End If
                ' The store inputs are unlocked again only when no fixed store (99999) is
                ' configured.
                If gintIni処理店舗 = 99999 Then
                    If .txtTenpo.Enabled = False Then
                        .txtTenpo.Enabled = True
                    End If
                    If .cboTenpo.Enabled = False Then
                        .cboTenpo.Enabled = True
                    End If
                End If
                If .txtSiire.Enabled = False Then
                    .txtSiire.Enabled = True
                End If
                If .cboSiire.Enabled = False Then
                    .cboSiire.Enabled = True
                End If

                If .txtSDate.Enabled = False Then
                    .txtSDate.Enabled = True
                End If
                If .txtDenp.Enabled = False Then
                    .txtDenp.Enabled = True
                End If


                ' Restores the light cyan name backgrounds, the same colour as the grid's
                ' alternating rows; sub表示_1伝票 can turn the supplier name red and this undoes it.
                .lblTenpoNM.BackColor = Color.FromArgb(192, 255, 255)
                .lblSiireNM.BackColor = Color.FromArgb(192, 255, 255)
                .lblTantoNM.BackColor = Color.FromArgb(192, 255, 255)

                ' 機能ボタンの設定
                mblnFkeyUse(1) = True
                mblnFkeyUse(3) = True
                mblnFkeyUse(6) = True
                mblnFkeyUse(7) = True
                mblnFkeyUse(8) = True
                mblnFkeyUse(9) = False
                If genmMode = 処理Mode.新規 Then
                    mblnFkeyUse(11) = False
                Else
                    mblnFkeyUse(11) = True  '検索
                End If
                mblnFkeyUse(12) = False
                mblnFkeyUse(13) = True
                mblnFkeyUse(17) = True      '設定
                mblnFkeyUse(5) = True     '     伝票コピー

                ' ファンクション使用設定処理
                Call subFkey_Function()

                'MRSクリアー
                If 0 < mrsMeisai.RowCount Then
                    ' Moving to the first cell first can fire CellValidating for the cell being
                    ' edited; mblnChk_Cancel is True here, so a bad value neither shows a message
                    ' nor blocks the move before the rows are dropped.
                    Win.MultiRow.SelectionActions.MoveToFirstCell.Execute(mrsMeisai)
                    mrsMeisai.RowCount = 0
                    ' 移動時の検証で集計し直した件数・金額を空の明細で戻す
                    subTotal_Mrs()
                End If
                ' Throws away all detail data and leaves six slots (0 to 5); slot 0 is never used
                ' because grid row r lives at r+1, and fncCheckSet_MrsValue grows the array as
                ' rows are added.
                ReDim gudtMeisai(5)
            End If
        End With


        mstrNextFocus = ""
        mblnChk_Cancel = False
    End Sub

    ''' <summary> キーダウン処理  </summary>
    Private Sub frmH0239DK_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown

        ' Receives keys before the focused control because subInit_HeadPanel sets KeyPreview to
        ' True.
        Select Case e.KeyCode
            Case Keys.ShiftKey                                  ' SHIFTキー（ＦＵＮＣパネル）
                CntFP.cntsubFP_Disp(2)

            Case Keys.F1 To Keys.F24                            ' F1キー〜F24キー
                ' Converts the key to a function number, e.g. F5 gives Keys.F5 - Keys.F1 + 1 = 5,
                ' which is the number CntFP_cntFkey_Down later receives.
                CntFP.cntFkey_Down_Chk(e.KeyCode - Keys.F1 + 1)

            Case Keys.Up                                        ' ↑キー
                ' Up moves focus backwards through the tab order, except inside the grid, which
                ' handles its own arrows, and on txtTanto, which acts as the top stop.
                If Me.ActiveControl Is mrsMeisai Then
                    '特別処理の無し
                Else
                    If Me.ActiveControl Is txtTanto Then
                        '特別処理の無し
                    Else
                        mblnFlgUpKey = True
                        Me.SelectNextControl(Me.ActiveControl, False, True, True, True)
                    End If
                End If
                mblnFlgUpKey = False

            Case Keys.Down                                      ' ↓キー
                ' Down moves forward, except inside the grid and on txtDenp, which acts as the
                ' bottom stop and is left with Enter.
                If Me.ActiveControl Is mrsMeisai Then
                    '特別処理の無し
                Else
                    If Me.ActiveControl Is txtDenp Then
                        '特別処理の無し
                    Else
                        Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
                    End If

                End If

            Case Keys.Prior                                     ' PageUpキー
                'none

            Case Keys.Next                                      ' PageDwonキー
                'none

        End Select

    End Sub

#End Region

#Region "  メニューファンクションクリック／キーダウン（ファンクション処理）  Begin ==================== "

    ''' <summary>
    ''' キーアップ時の処理　イベントプロシージャ
    ''' </summary>
    ''' <param name="e">KeyEventArgs - キーが離された時に実行する処理を含むイベントデータ。</param>
    ''' <remarks></remarks>
    Private Sub frmH0239DK_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        ' Releasing Shift puts back the normal button names after Shift KeyDown showed the
        ' alternate set with cntsubFP_Disp(2).
        If e.KeyCode = Keys.ShiftKey Then                                       ' SHIFTキー
            ' ファンクションパネル ボタン名表示
            CntFP.cntsubFP_Disp(1)
        End If
    End Sub

    ''' <summary>
    ''' マウスクリックにより実行するファンクション処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CntFP_cntFkey_Mouse(ByVal e As Boolean, ByVal intI As Integer) Handles CntFP.cntFkey_Mouse
        ' Only F1, F3 and F13 are handled when e is True: NnsExitCheckSh is cleared and
        ' mblnChk_Cancel raised, so the form's own checks skip their messages and cancels while
        ' the pointer is on those buttons; e False sets both back.
        If e = False Then
            mblnChk_Cancel = False
            NnsTextBox.NnsTextBox.NnsExitCheckSh = True        ' Mouse Down（ボタン上で）（キャンセルボタン）
            mblnAction実行 = False

        Else
            If intI = 1 Or intI = 3 Or intI = 13 Then  'F1 F3 F13　時
                NnsTextBox.NnsTextBox.NnsExitCheckSh = False       ' Mouse Enter（ボタンへ）
                mblnChk_Cancel = True
                If intI = 12 Then
                    mblnAction実行 = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' キーボードのファンクションキーにより実行する処理
    ''' </summary>
    ''' <param name="e">押されたファンクションキーの番号</param>
    ''' <remarks></remarks>
    Private Sub CntFP_cntFkey_Down(ByVal e As Integer) Handles CntFP.cntFkey_Down

        ' e is the function number from the panel or from the KeyDown conversion above; numbers
        ' with no case here do nothing.
        Select Case e
            Case 1                                   '         
                Me.Close()
            Case 3                                   '         
                ' F3 drops the slot being edited: the header returns to its idle state, the grid
                ' is emptied, the message line is cleared and focus goes to the layout's first
                ' focus field.
                sub画面初期化(False)
                CntFP.mcntFPstrMsg = ""
                CntFP.cntsubFP_Disp(5)
                subSetFocus_KeyControl()

            Case 5                                   '         伝票コピー

                ' The copy form is shown modally with this form passed to its constructor; this
                ' form repaints after it closes.
                Dim frmNew As New frmCopyDenp(Me)
                'サブフォームを表示する
                frmNew.ShowDialog()
                '画面の再描画
                Me.Refresh()
            Case 6                                   '       
                ' F6 returns to new mode: every key control is reset (True), the slot number
                ' cleared and F11 search turned off.
                subInit_KeyControl(True)
                genmMode = 処理Mode.新規
                sub処理区分画面設定(genmMode)
                txtDenp.Text = ""
                mblnFkeyUse(11) = False             'Funcボタンの設定（検索）無し
                subFkey_Function()
                subSetFocus_KeyControl()
            Case 7                                   '        
                ' A password dialog is shown only when a change password above 0 is configured.
                Dim frmNew As FrmPassWard.frmPassW = Nothing
                If 0 < gintIni伝票変更Pass Then
                    frmNew = New FrmPassWard.frmPassW(gintIni伝票変更Pass)
                    'サブフォームを表示する
                    frmNew.ShowDialog()
                End If
                ' With no password set (0) the mode switches at once; OrElse keeps frmNew, which
                ' stays Nothing in that case, from being read.
                If 0 = gintIni伝票変更Pass OrElse frmNew.DialogResult = DialogResult.Yes Then
                    genmMode = 処理Mode.変更
                    sub処理区分画面設定(genmMode)
                    mblnFkeyUse(11) = True              'Funcボタンの設定
                    subFkey_Function()
                    '画面の再描画
                    subSetFocus_KeyControl()
                End If


            Case 8                                   '        
                Dim frmNew As FrmPassWard.frmPassW = Nothing
                If 0 < gintIni伝票削除Pass Then
                    frmNew = New FrmPassWard.frmPassW(gintIni伝票削除Pass)
                    'サブフォームを表示する
                    frmNew.ShowDialog()
                End If
                ' Same gate as F7, using the delete password instead.
                If 0 = gintIni伝票削除Pass OrElse frmNew.DialogResult = DialogResult.Yes Then
                    genmMode = 処理Mode.削除
                    sub処理区分画面設定(genmMode)
                    mblnFkeyUse(11) = True              'Funcボタンの設定
                    subFkey_Function()
                    '画面の再描画
                    subSetFocus_KeyControl()
                End If

            Case 9                                  '
            Case 11                                 '
                Select Case genmMode
                    Case 処理Mode.変更, 処理Mode.削除
                        ' All three steps must succeed in turn: the slot list returns a chosen
                        ' slot into the header, that slot is read, and only then is it displayed.
                        If fnc検索_FrmDENP_GET() Then
                            If fncGet_1伝票() Then
                                '画面に伝票データを表示
                                sub表示_1伝票()
                            End If
                        End If
                End Select

            Case 12                                 '   
                'ダブルクリックで処理が2度行われるのを抑止
                If mblnDoubleAction Then
                    Exit Sub
                End If
                ' Moving focus to the button panel makes the field or cell being edited lose focus
                ' and be validated before fnc実行処理 reads the data.
                mblnAction実行 = True
                CntFP.Focus()
                If fnc実行処理(genmMode) Then
                    'True時
                    If genmMode = 処理Mode.新規 Then
                        ' After a new registration the slot number is blanked, so the next Enter
                        ' on txtDenp fetches a fresh sequence number.
                        txtDenp.Text = ""
                        txtDenp.Refresh()
                    End If
                    Call sub画面初期化(False)
                    ' Keeps the completion message on the hint line: the next header GotFocus sees
                    ' this flag, clears it and leaves the message alone.
                    gblnFlgGuidMsg残す = True
                    subSetFocus_KeyControl()
                End If
                'ダブルクリックで処理が2度行われるのを抑止解除
                mblnDoubleAction = False
                mblnAction実行 = False
            Case 13                                 '   検索
                ' -14 makes fnc検索ByMasterGet put the chosen code in the header and call
                ' subTANTO_Get(True), which asks for a password when the staff record has one.
                mblnChk_Cancel = False
                'マスター検索処理
                Call fnc検索ByMasterGet(Me, -14)

                CntFP.cntsubFP_Disp(1)
                subSetFocus_KeyControl()
            Case 17                                 '     　

                ' On Yes the current gudt項目 definitions are written to the layout file, read back,
                ' applied to the header controls, and every key control is reset with
                ' sub画面初期化(True).
                Dim frmNew As New frmH0239DK_設定
                'サブフォームを表示する
                frmNew.ShowDialog()
                If frmNew.DialogResult = DialogResult.Yes Then
                    Call subSaveMyXML()
                    ' XMLデータセット  Begin
                    subXml_画面定義_Read()
                    Call subXml_to_項目Data()
                    Call sub画面項目セット処理()
                    Call sub画面初期化(True)
                End If
                frmNew = Nothing
                ' 機能ボタンの設定処理
                CntFP.cntsubFP_Disp(1)
                subSetFocus_KeyControl()
            Case Else

        End Select
    End Sub

    ''' <summary>
    ''' Overwrites the layout file (append False) with the same encoding the reader uses; the title
    ''' and printer fields are written as they were loaded, and only the eight item lines are
    ''' rebuilt from gudt項目.
    ''' </summary>
    Private Sub subSaveMyXML()
        ' ファイルを上書き保存する
        Dim strFilePath As String = gstrAPL_PATH & C_FILE_MyXML
        Dim objStreamWriter As New System.IO.StreamWriter(strFilePath, False, System.Text.Encoding.Default)

        ' XMLシリアライザを作成する
        Dim objSerializer As New System.Xml.Serialization.XmlSerializer(GetType(XmlData))
        '特別の場合、変換
        mXml画面定義.Xml担当者 = fncMake1Line(gudt項目(KeyCtrl.担当者))
        mXml画面定義.Xml店舗 = fncMake1Line(gudt項目(KeyCtrl.店舗))
        mXml画面定義.Xml仕入先 = fncMake1Line(gudt項目(KeyCtrl.仕入先))
        mXml画面定義.Xml備考 = fncMake1Line(gudt項目(KeyCtrl.備考))
        mXml画面定義.Xml掛率 = fncMake1Line(gudt項目(KeyCtrl.掛率))
        mXml画面定義.Xml発注区分 = fncMake1Line(gudt項目(KeyCtrl.発注区分))
        mXml画面定義.Xml処理日付 = fncMake1Line(gudt項目(KeyCtrl.処理日付))
        mXml画面定義.Xml伝票番号 = fncMake1Line(gudt項目(KeyCtrl.伝票番号))

        ' シリアル化し、XMLファイルに保存する
        objSerializer.Serialize(objStreamWriter, mXml画面定義)

        '閉じる
        objStreamWriter.Close()
    End Sub


    Private Sub sub処理区分画面設定(ByVal enmMode As 処理Mode)

        ' Colours the form, the key panel and the tail panel and sets the mode label for the mode;
        ' the grid becomes read-only only in delete mode.
        Select Case enmMode
            Case 処理Mode.新規
                '画面の色
                Me.BackColor = gcolB新規
                Me.pnlKey.BackColor = gcolB新規
                Me.pnlTAIL.BackColor = gcolB新規
                '処理区分画面色
                Me.lbl処理区分.Text = gstr新規処理
                Me.lbl処理区分.ForeColor = gcolF新規
                Me.lbl処理区分.Text = gstr新規処理
                'MRS読込専用
                mrsMeisai.ReadOnly = False
            Case 処理Mode.変更
                '画面の色
                Me.BackColor = gcolB変更
                Me.pnlKey.BackColor = gcolB変更
                Me.pnlTAIL.BackColor = gcolB変更
                '処理区分画面色
                Me.lbl処理区分.Text = gstr新規処理
                Me.lbl処理区分.ForeColor = gcolF変更
                Me.lbl処理区分.Text = gstr変更処理
                'MRS読込専用
                mrsMeisai.ReadOnly = False
            Case 処理Mode.削除

                '画面の色
                Me.BackColor = gcolB削除
                Me.pnlKey.BackColor = gcolB削除
                Me.pnlTAIL.BackColor = gcolB削除
                '処理区分画面色
                Me.lbl処理区分.Text = gstr新規処理
                Me.lbl処理区分.ForeColor = gcolF削除
                Me.lbl処理区分.Text = gstr削除処理
                'MRS読込専用
                mrsMeisai.ReadOnly = True
        End Select
    End Sub

    '処理区分によるFkeyファンクション設定処理
    Private Sub sub処理区分Fkey設定(ByVal enmMode As 処理Mode)

        ' Function keys once the slot key is confirmed: F12 on, F1 and the mode keys off, F3 on;
        ' change and delete also turn on F5 and F11.
        Select Case enmMode
            Case 処理Mode.新規

                mblnFkeyUse(1) = False  '終了
                mblnFkeyUse(3) = True   '　クリア
                mblnFkeyUse(5) = False  '　コピー
                mblnFkeyUse(6) = False  '　新規
                mblnFkeyUse(7) = False  '　変更
                mblnFkeyUse(8) = False  '　削除
                mblnFkeyUse(9) = False  '　印刷
                mblnFkeyUse(11) = False  '　検索
                mblnFkeyUse(12) = True  '　実行
                mblnFkeyUse(13) = False '警告 マスター一覧（F13）未使用
                mblnFkeyUse(17) = False '設定 未使用

            Case 処理Mode.変更, 処理Mode.削除

                mblnFkeyUse(1) = False  '終了
                mblnFkeyUse(3) = True   '　クリア
                mblnFkeyUse(5) = True  '　コピー
                mblnFkeyUse(6) = False  '　新規
                mblnFkeyUse(7) = False  '　変更
                mblnFkeyUse(8) = False  '　削除
                mblnFkeyUse(9) = False  '　印刷    
                mblnFkeyUse(11) = True  '　検索
                mblnFkeyUse(12) = True  '　実行
                mblnFkeyUse(13) = False '警告 マスター一覧（F13）未使用
                mblnFkeyUse(17) = False '設定 未使用
        End Select

        ' ファンクションパネル ボタン名表示
        Call subFkey_Function()
    End Sub
#End Region

#Region "  サブルーチン  "

    ''' <summary> 
    ''' 担当者情報のＤＢ取得処理
    ''' </summary>
    Private Sub subTANTO_Get(ByVal blnCheck As Boolean)
        ' Works on the code in header slot 8, not on txtTanto. blnCheck False accepts any
        ' registered staff; True also checks the password when the record has one. While
        ' mblnChk_Cancel is True nothing is checked and the header is only redrawn. Each failure
        ' opens the -14 search, whose pick calls this routine again with True, so the user stays
        ' in the loop until a valid pick or a cancel.
        Dim blnNum As Boolean
        mblnERR_On = True
        If mblnChk_Cancel = False Then

            Dim lng担当者CD As Long
            ' CLng reads the header slot as a number, e.g. "00012" gives 12.
            lng担当者CD = CLng(CntHP.mcntHP_NAME(8))
            gobjTanto.mintKAISYA = gintIni会社
            gobjTanto.mlngCD = lng担当者CD
            blnNum = gobjTanto.fncTANTO_Check()
            If blnNum Then
                If blnCheck = False Then
                    Call subTANTO_OK(lng担当者CD)
                Else
                    ' A stored password of 0 counts as none and skips the dialog.
                    If gobjTanto.mintPassWord = 0 Then
                        Call subTANTO_OK(lng担当者CD)
                    Else
                        'Password入力の場合
                        Call gobjPassWord.ShowDialog()
                        If gobjTanto.mintPassWord = gobjPassWord.mintPassWord Then
                            Call subTANTO_OK(lng担当者CD)
                        Else
                            'PassWordが違う
                            Dim strMsg As String

                            strMsg = "パスワードが違います。担当者入力できません"
                            MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            mblnERR_On = True
                            ' Wrong password: after the message the staff search opens again, so
                            ' another staff member can be picked straight away.
                            Call fnc検索ByMasterGet(Me, -14)

                        End If
                    End If
                End If
            Else                                            ' Nothing
                ' An unregistered code only writes the text into the name slot and opens the staff
                ' search; glngIni担当者 keeps its old value.
                CntHP.mcntHP_NAME(9) = "担当者未登録"
                mblnERR_On = True
                Call fnc検索ByMasterGet(Me, -14)

            End If
        End If
        CntHP.mcntHP_Disp()

        ' The flag is lowered on every exit, including the path where mblnChk_Cancel was True on
        ' entry.
        mblnChk_Cancel = False
    End Sub

    ''' <summary> 担当者情報の設定処理   </summary>
    Private Sub subTANTO_OK(ByVal lngTANTO As Long)

        ' The header shows the code padded to five digits, e.g. 12 becomes "00012", while
        ' glngIni担当者 keeps the plain number.
        CntHP.mcntHP_NAME(8) = Format(lngTANTO, "00000")
        CntHP.mcntHP_NAME(9) = gobjTanto.mstrTANTO_Name

        glngIni担当者 = lngTANTO
        gintIni担当Level = gobjTanto.mintLevel
        mblnERR_On = False
    End Sub

    'True:実行処理 False：未実行
    '新規、変更、削除処理
    Private Function fnc実行処理(ByVal enmMode As 処理Mode) As Boolean
        ' Checks run in this order: no failed grid cell, at least one detail line, the header keys
        ' and forbidden characters (skipped in delete mode), an optional Yes/No confirmation, then
        ' fncMake発注Data packs the rows and gobjHACY runs the insert, update or delete. Returns
        ' True only when that last call succeeds.
        Dim blnRet As Boolean
        Dim strMsg As String = ""
        Dim str処理名 As String = ""

        Dim DR As DialogResult
        mblnDoubleAction = True
        If mblnFlgMrsNG = True Then
            strMsg = "正しくない入力値があります。 処理を中止します。"
            MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        ' The last grid row is the empty entry row (loops stop at RowCount - 2), so a count of 1
        ' means no detail lines at all.
        If mrsMeisai.RowCount = 1 Then                                               ' ヘッダー部のエラー
            strMsg = "データが完全に入力されていません。 処理を中止します。"
            MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        ' Delete mode needs no header or character checks because the slot was already read and is
        ' sent as it stands.
        If enmMode <> 処理Mode.削除 Then
            If Not fncCheck_HeddaKeyValue() Then Return False                       ' Keyデータのチェック
            If 0 < CheckErrChar() Then Exit Function
        End If
        ' The Yes/No question appears only when gblnIni実行chk is set; without it the run starts
        ' with no confirmation.
        If gblnIni実行chk Then
            '確認メッセージを表示する
            Select Case enmMode
                Case 処理Mode.新規
                    str処理名 = "　新規登録処理　"
                Case 処理Mode.変更
                    str処理名 = "　変更登録処理　"
                Case 処理Mode.削除
                    str処理名 = "　削除処理　"
            End Select
            strMsg = str処理名 & "を実行してもいよろしいですか？　"
            DR = MessageBox.Show(strMsg, "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If DR = DialogResult.No Then Return False    ' NO時終了
        End If
        'OK時処理
        CntFP.mcntFPstrMsg = str処理名 & " 実行中・・・"
        CntFP.cntsubFP_Disp(5)
        CntFP.Refresh()
        ' 発注の情報を作るプログラムへ
        If 0 > fncMake発注Data(genmMode) Then
            strMsg = "実行時のデータチェックで失敗しました。 処理を中止します。"
            MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            CntFP.mcntFPstrMsg = ""
            CntFP.cntsubFP_Disp(5)
            Return False
        End If
        ' 本処理へ
        With gobjHACY
            .mintTNMTNO = gintIni端末
            .mlngTANTO = fncCheck_CLng(txtTanto.Text)
            .mintKaisya = gintIni会社
            .mstrPGMID = gstrPGMID
            ' RowCount - 1 leaves out the trailing entry row, e.g. a grid of 4 rows sends 3 detail
            ' lines.
            .mintM_udt_Max = mrsMeisai.RowCount - 1
            .mintM_Raed_Max = gintReadMax
        End With

        Select Case enmMode
            Case 処理Mode.新規
                blnRet = gobjHACY.FncHACYU_Insert_Syori()
                strMsg = "連続番号 :    " & txtDenp.Text & " を新規登録しました。"
            Case 処理Mode.変更
                blnRet = gobjHACY.FncHACYU_Update_Syori()       '実行
                strMsg = "連続番号 :    " & txtDenp.Text & " を変更登録しました。"
            Case 処理Mode.削除
                blnRet = gobjHACY.FncHACYU_Delete_Syori()       '実行
                strMsg = "連続番号 :    " & txtDenp.Text & " を削除しました。"
        End Select
        ' Success leaves the slot message on the status line; failure shows a message box and
        ' clears it.
        If blnRet Then
            CntFP.mcntFPstrMsg = strMsg
            CntFP.cntsubFP_Disp(5)
        Else
            strMsg = "連続番号 :    " & txtDenp.Text & " の登録(削除)に失敗しました。"
            MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            CntFP.mcntFPstrMsg = ""
            CntFP.cntsubFP_Disp(5)
        End If
        Return blnRet
    End Function

    ''' <summary>
    ''' Builds one layout line with the numeric parts zero-padded and the default text right-aligned
    ''' in 8 characters, e.g. name "担当者", level 1, init 2, index 3, tab stop 1, focus 1 and default
    ''' "5" give "担当者,0001,0002,0003,0001,00001,       5,memo1,memo2". A comma inside the name or a
    ''' memo adds parts and shifts the fields when the line is split again.
    ''' </summary>
    Private Function fncMake1Line(udt項目Data As 項目) As String
        Dim strOut As String
        strOut = udt項目Data.strName       '名称
        strOut &= "," & Format(udt項目Data.intLevel, "0000")       'レベル
        strOut = strOut & "," & Format(udt項目Data.intInit, "0000")   '初期値 0：初期値なし 1:初期値 2:前回入力値 3:前回入力値(F12なし)
        strOut = strOut & "," & Format(udt項目Data.intIndex, "0000")   'インデックス
        strOut = strOut & "," & Format(udt項目Data.intTabStop, "0000")   'タブストップFlag
        strOut = strOut & "," & Format(udt項目Data.intFocus, "00000")   'フォーカス時上部表示
        strOut = strOut & "," & udt項目Data.strNewSet.PadLeft(8)   '初期値
        strOut = strOut & "," & udt項目Data.strMemo1                    'メモ
        strOut = strOut & "," & udt項目Data.strMemo2                    'メモ
        Return strOut
    End Function

    Private Sub SetLayoutFiles(ByVal strDirLabel As String, ByVal lst As List(Of String))
        Dim fs As System.IO.FileInfo
        If My.Computer.FileSystem.DirectoryExists(strDirLabel) = False Then                                 'フォルダー存在チェック
            Exit Sub
        End If


        For Each target As String In My.Computer.FileSystem.GetFiles(strDirLabel, FileIO.SearchOption.SearchTopLevelOnly, "*.mllay")  'ファイル数取り出し
            fs = My.Computer.FileSystem.GetFileInfo(target)
            lst.Add("  " & fs.Name)  'ファイル名を追加
        Next
    End Sub

    ''' <summary>
    ''' ユーザのフォルダーを調べる
    ''' </summary>
    ''' <param name="strAddMsg">追加メッセージ</param>
    ''' <returns>フォルダーが有る時 True</returns>
    Private Function CheckClientDir(ByVal strAddMsg As String) As Boolean
        Dim strMsg As String = ""
        Dim strDirLabel As String
        strDirLabel = "\\tsclient\c\MATE\Label"

        CheckClientDir = My.Computer.FileSystem.DirectoryExists(strDirLabel)

        If CheckClientDir = False Then
            strMsg = "ご使用のＰＣに、必要なフォルダー(C:\MATE\LABEL)が見つかりません。" & vbCrLf & _
          "                " & strAddMsg
            MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

    End Function
#End Region


#Region "  単機能メソッド群（ロジック）  Begin ==================== "

#Region "  画面初期設定  Begin ==================== "


    ''' <summary>
    ''' 画面の初期設定処理　ヘッダーパネル
    ''' </summary>
    Private Sub subInit_HeadPanel()

        ' Fills header slots 0 to 8; slot 8 holds the staff code that subTANTO_Get reads and slot
        ' 9 its name. It also fixes the form frame and wires each header text box to its KeyCtrl
        ' index.
        With CntHP
            .mcntHP_Init()

            .mcntHP_NAME(0) = mXml画面定義.XmlTitle
            .mcntHP_NAME(1) = gstrPGMID
            .mcntHP_NAME(2) = "Ver " & Me.ProductVersion

            .mcntHP_NAME(3) = "店舗番号:"
            .mcntHP_NAME(4) = gintIni店舗.ToString
            .mcntHP_NAME(5) = "端末番号:"
            .mcntHP_NAME(6) = gintIni端末.ToString

            .mcntHP_NAME(7) = "担当者:"
            .mcntHP_NAME(8) = glngIni担当者.ToString

        End With

        With Me                                             ' Formの設定
            .MaximizeBox = False                            '　最大化ボタン
            .MinimizeBox = False                            '　最小化ボタン
            .ControlBox = False                             '　コントロールボックス
            .StartPosition = FormStartPosition.CenterScreen '
            ' Needed for the form's KeyDown and KeyUp handlers to see function keys and arrows
            ' before the focused control does.
            .KeyPreview = True                              ' キーイベントをフォームで処理する
            .Text = " "                                             ' フォームタイトル表示
            .lbl処理区分.BorderStyle = BorderStyle.None

        End With
        With Me                                             ' Formの設定
            ' HeddaControl_GotFocus converts this Tag back to an index to pick the item's hint
            ' text, so every handled control needs one.
            .txtTanto.Tag = KeyCtrl.担当者
            .txtTenpo.Tag = KeyCtrl.店舗
            .txtSiire.Tag = KeyCtrl.仕入先
            .txtBiko.Tag = KeyCtrl.備考

            .txt掛率.Tag = KeyCtrl.掛率

            .txt発注区分.Tag = KeyCtrl.発注区分
            .txtSDate.Tag = KeyCtrl.処理日付
            .txtDenp.Tag = KeyCtrl.伝票番号

            ' subInit_KeyControl, subSetFocus_KeyControl and fncCheck_HeddaKeyValue all reach the
            ' header controls through this array.
            mctrlKey(KeyCtrl.担当者) = .txtTanto             '担当者ｺｰﾄﾞ
            mctrlKey(KeyCtrl.店舗) = .txtTenpo             '発注店ｺｰﾄﾞ
            mctrlKey(KeyCtrl.仕入先) = .txtSiire             'ブランド
            mctrlKey(KeyCtrl.備考) = .txtBiko          '備考
            mctrlKey(KeyCtrl.掛率) = .txt掛率          '掛率
            mctrlKey(KeyCtrl.発注区分) = .txt発注区分          '発注区分
            mctrlKey(KeyCtrl.処理日付) = .txtSDate          '処理日付
            mctrlKey(KeyCtrl.伝票番号) = .txtDenp         '伝票番号
        End With

    End Sub

    ''' <summary>
    ''' 画面の初期設定処理　ファンクションパネル
    ''' </summary>
    Private Sub subInit_FuncPanel(ByRef blnFkeyUse() As Boolean)
        ' Sets the label, caption, colours and starting enable flag for each button used, then
        ' copies flags 1 to 24 back into the ByRef array, so the form's flags start equal to the
        ' panel's.
        Dim intI As Integer
        With CntFP
            .mcntFP_Init()    'パラメータの初期化

            .mcntFPintF_FUNC(0) = True                          'F0 戻る （未使用時　False)
            .mcntFPintF_FUNC(1) = True                          'F1 終了
            .mcntFPstrL_NAME(1) = "F1"
            .mcntFPstrB_NAME(1) = "終了"
            .mcntFPcolBColor(1) = Color.LightCoral
            .mcntFPcolFColor(1) = Color.Black
            .mcntFPintF_FUNC(3) = False                          'F3 中止
            'データをクリアして最初からやり直す
            .mcntFPstrL_NAME(3) = "F3"
            .mcntFPstrB_NAME(3) = "中止"
            .mcntFPcolBColor(3) = Color.LightPink
            .mcntFPcolFColor(3) = Color.Red
            .mcntFPintF_FUNC(5) = False                 ' F5 伝票ｺﾋﾟｰ
            .mcntFPstrL_NAME(5) = "F5"
            .mcntFPstrB_NAME(5) = "伝票ｺﾋﾟｰ"
            .mcntFPcolBColor(5) = gcolBフリー
            .mcntFPcolFColor(5) = gcolFフリー
            .mcntFPintF_FUNC(6) = False                 ' F6 新規
            .mcntFPstrL_NAME(6) = "F6"
            .mcntFPstrB_NAME(6) = "新規"
            .mcntFPcolBColor(6) = gcolB新規
            .mcntFPcolFColor(6) = gcolF新規
            .mcntFPintF_FUNC(7) = False                 ' F7 変更
            .mcntFPstrL_NAME(7) = "F7"
            .mcntFPstrB_NAME(7) = "変更"
            .mcntFPcolBColor(7) = gcolB変更
            .mcntFPcolFColor(7) = gcolF変更
            .mcntFPintF_FUNC(8) = False                 ' F8 削除
            .mcntFPstrL_NAME(8) = "F8"
            .mcntFPstrB_NAME(8) = "削除"
            .mcntFPcolBColor(8) = gcolB削除
            .mcntFPcolFColor(8) = gcolF削除

            .mcntFPintF_FUNC(9) = False                 ' F9 印刷
            .mcntFPstrL_NAME(9) = "F9"
            .mcntFPstrB_NAME(9) = "印刷"
            .mcntFPcolBColor(9) = gcolB印字
            .mcntFPcolFColor(9) = gcolF印字
            .mcntFPintF_FUNC(11) = False                 ' F11 検索
            .mcntFPstrL_NAME(11) = "F11"
            .mcntFPstrB_NAME(11) = "検索"
            .mcntFPcolBColor(11) = Color.LightGray
            .mcntFPcolFColor(11) = Color.Black
            .mcntFPintF_FUNC(12) = False                 'F12 実行
            .mcntFPstrL_NAME(12) = "F12"
            .mcntFPstrB_NAME(12) = "実行"
            .mcntFPcolBColor(12) = Color.WhiteSmoke
            .mcntFPcolFColor(12) = Color.DarkGreen

            .mcntFPintF_FUNC(13) = True                 ' F13　マスター一覧
            .mcntFPstrL_NAME(13) = "F1 "
            .mcntFPstrB_NAME(13) = "担当者"
            .mcntFPcolBColor(13) = Color.LightGray
            .mcntFPcolFColor(13) = Color.Black

            .mcntFPintF_FUNC(17) = True                 ' F17　設定
            .mcntFPstrL_NAME(17) = "F5 "
            .mcntFPstrB_NAME(17) = "設定"
            .mcntFPcolBColor(17) = Color.LightGray
            .mcntFPcolFColor(17) = Color.Black

            ' After this copy F1, F13 and F17 start on and F3 to F12 off; numbers not set above
            ' keep whatever mcntFP_Init left.
            For intI = 1 To 24
                blnFkeyUse(intI) = .mcntFPintF_FUNC(intI)
            Next intI
        End With

    End Sub

    ''' <summary>
    ''' MultiRowのプロパティを設定
    ''' </summary>
    Private Sub subSet_MrsPropaty()
        ' Gives alternating rows a flat light cyan fill (both gradient colours are the same) and
        ' makes Return move to the next cell.
        With Me.mrsMeisai
            .AlternatingRowsDefaultCellStyle.GradientColors = New Color() {Color.FromArgb(192, 255, 255), Color.FromArgb(192, 255, 255)}
            .AlternatingRowsDefaultCellStyle.GradientDirection = Win.MultiRow.GradientDirection.Center
            .AlternatingRowsDefaultCellStyle.GradientStyle = Win.MultiRow.GradientStyle.Vertical
            .ShortcutKeyManager.Register(Win.MultiRow.SelectionActions.MoveToNextCell, Keys.Return)
            .EditMode = Win.MultiRow.EditMode.EditOnKeystrokeOrShortcutKey
            ' Rows never appear on their own: txtDenp Enter, the DKIN check and subDisp_MrsGrid
            ' set RowCount in code.
            .AllowUserToAddRows = False
        End With

    End Sub

#End Region

#Region "  XMLデータセット  Begin ==================== "

    ''' <summary> 項目定義のＸＭＬリードデータセット  </summary>
    Private Sub subXml_画面定義_Read()

        ' On success the layout is converted into gudt項目 and applied to the header controls; if
        ' reading or conversion throws inside the Try, the reader is closed, a message shown and
        ' the whole application ends with End.
        Dim strFilePath As String = gstrAPL_PATH & C_FILE_MyXML

        ' XMLシリアライザを作成する
        Dim objSerializer As New System.Xml.Serialization.XmlSerializer(GetType(XmlData))
        ' XMLファイルを開く
        Dim objStreamReader As New System.IO.StreamReader(strFilePath, System.Text.Encoding.Default)

        ' A line with fewer than nine comma parts makes the indexing in sub各項目定義変換処理 throw, which
        ' lands in this Catch and ends the program.
        Try
            ' XMLファイルから読み込み、逆シリアル化する
            mXml画面定義 = CType(objSerializer.Deserialize(objStreamReader), XmlData)
            ' ファイルを閉じる
            objStreamReader.Close()

            Call subXml_to_項目Data()
            Call sub画面項目セット処理()

        Catch oExcept As Exception
            ' ファイルを閉じる
            objStreamReader.Close()

            'エラーメッセージの表示
            Dim strMsg As String = "運用設定情報の取得エラー" & vbCrLf & "プログラムを終了します"
            MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            '終了
            End

        End Try

    End Sub

    ''' <summary> 項目定義のＸＭＬリードデータ変換処理  </summary>
    Private Sub subXml_to_項目Data()

        ' Slots 0 and 1 receive only the title and printer strings; the item definitions go to
        ' their KeyCtrl indexes.
        gudt項目(0).strName = mXml画面定義.XmlTitle
        gudt項目(1).strName = mXml画面定義.XmlMyPrinter

        Dim strSplit() As String

        ' Each layout line is split on commas and handed over by its KeyCtrl index, so the
        ' position of every value in the line decides which property it fills.
        strSplit = Split(mXml画面定義.Xml担当者, ",")
        Call sub各項目定義変換処理(strSplit, KeyCtrl.担当者)  '
        strSplit = Split(mXml画面定義.Xml店舗, ",")
        Call sub各項目定義変換処理(strSplit, KeyCtrl.店舗)  '
        strSplit = Split(mXml画面定義.Xml仕入先, ",")
        Call sub各項目定義変換処理(strSplit, KeyCtrl.仕入先)  '
        strSplit = Split(mXml画面定義.Xml備考, ",")
        Call sub各項目定義変換処理(strSplit, KeyCtrl.備考)  '
        strSplit = Split(mXml画面定義.Xml掛率, ",")
        Call sub各項目定義変換処理(strSplit, KeyCtrl.掛率)  '
        strSplit = Split(mXml画面定義.Xml発注区分, ",")
        Call sub各項目定義変換処理(strSplit, KeyCtrl.発注区分)  '
        strSplit = Split(mXml画面定義.Xml処理日付, ",")
        Call sub各項目定義変換処理(strSplit, KeyCtrl.処理日付)  '
        strSplit = Split(mXml画面定義.Xml伝票番号, ",")
        Call sub各項目定義変換処理(strSplit, KeyCtrl.伝票番号)  '

    End Sub

    ''' <summary> 項目定義のＸＭＬリードデータ変換処理  </summary>
    Private Sub sub各項目定義変換処理(ByVal strData() As String, ByVal intI As Integer)

        ' The numeric parts are assigned from text through implicit conversion, e.g. "0003"
        ' becomes 3 and "00001" becomes 1.
        With gudt項目(intI)
            .strName = strData(0)           ' 項目名
            .intLevel = strData(1)          ' レベル(0:無条件使用)
            .intInit = strData(2)           ' 初期値　 0:初期値なし 1:初期設定
            .intIndex = strData(3)          ' インデックス
            .intTabStop = strData(4)        ' タブストップ
            .intFocus = strData(5)          ' フォーカス時見出し表示(0:コメントなしF2-4:対応コメント)

            ' The default is trimmed here because fncMake1Line pads it to 8 characters on save,
            ' e.g. "       5" reads back as "5".
            .strNewSet = strData(6).Trim
            .strMemo1 = strData(7).Trim.TrimEnd()                                'メモ（リスト出力用）
            .strMemo2 = strData(8).TrimEnd()                              'メモ（リスト出力用）
        End With

    End Sub

    ''' <summary> 画面項目のセット処理    </summary>
    Private Sub sub画面項目セット処理()

        ' Applies level, tab index and tab stop to each header label, text box and name label, in
        ' the same KeyCtrl order as the layout lines.
        With Me
            Call subSet画面項目属性(KeyCtrl.担当者, .lblTantoCD, .txtTanto, .lblTantoNM)
            Call subSet画面項目属性(KeyCtrl.店舗, .lblTenpoCD, .txtTenpo, .lblTenpoNM)
            Call subSet画面項目属性(KeyCtrl.仕入先, .lblSiireCD, .txtSiire, .lblSiireNM)
            Call subSet画面項目属性(KeyCtrl.備考, .lblBiko, .txtBiko)
            Call subSet画面項目属性(KeyCtrl.掛率, .lbl掛率, .txt掛率)
            Call subSet画面項目属性(KeyCtrl.発注区分, .lbl発注区分, .txt発注区分)
            Call subSet画面項目属性(KeyCtrl.処理日付, .lblSDate, .txtSDate)
            Call subSet画面項目属性(KeyCtrl.伝票番号, .lblDenp, .txtDenp)

        End With
    End Sub

    ''' <summary> 画面項目の属性処理    </summary>
    Private Sub subSet画面項目属性(ByVal intI As Integer, ByVal lbl項目名 As Label, ByVal NnsTxt As Windows.Forms.Control, Optional ByVal lblコメント As Label = Nothing)
        ' Everything for the item is hidden first and shown again only when its level is above 0,
        ' so a level of 0 or less keeps the field off screen and skips its tab settings.
        If lbl項目名 IsNot Nothing Then
            lbl項目名.Visible = False
        End If
        NnsTxt.Visible = False
        If lblコメント IsNot Nothing Then
            lblコメント.Visible = False
        End If

        With gudt項目(intI)

            If .intLevel > 0 Then
                If lbl項目名 IsNot Nothing Then
                    lbl項目名.Visible = True
                End If
                NnsTxt.Visible = True
                If lbl項目名 IsNot Nothing Then
                    lbl項目名.Text = Trim(.strName)
                End If
                ' The numeric tab stop turns into a Boolean: 0 gives False and any other value
                ' True.
                NnsTxt.TabIndex = .intIndex     ' インデックス番号
                NnsTxt.TabStop = .intTabStop    ' タブストップ設定
                If lblコメント IsNot Nothing Then
                    lblコメント.Visible = True
                End If
            End If
        End With
    End Sub
#End Region

#Region "  KEYコントロール操作処理"

    ''' <summary>
    ''' KEY項目でEnter時処理
    ''' </summary>
    Private Sub txtDenp_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDenp.KeyDown
        ' Only Enter is handled. It supplies a slot number when blank, checks the header keys,
        ' refuses an existing slot in new mode, then either opens the grid for entry (new) or
        ' loads and shows the slot (change, delete).
        Dim strMsg As String = ""

        If e.KeyCode <> Keys.Enter Then Exit Sub

        ' A blank slot number is filled from the sequence counter so new mode can go on without
        ' typing one.
        If txtDenp.Text = "" Then

            gobjCommDB.pfcGetHacyuSEQ_999()
            txtDenp.Text = gobjCommDB.mintHacyuSEQ_999.ToString
            txtDenp.Refresh()
        End If

        If Not fncCheck_HeddaKeyValue() Then
            Exit Sub
        End If

        '新規発注チェック処理
        If genmMode = 処理Mode.新規 Then
            ' A count above 0 means a slot with the same company, date, store, kind, supplier and
            ' number already exists.
            If 0 < fncGetDenpCount() Then
                strMsg = "既にこの伝票はあります。 処理を中止します。"
                MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        End If

        ' 処理区分によるFkeyファンクション設定処理
        Select Case genmMode
            ' From here the store and supplier are locked, so every detail line of the slot
            ' belongs to one store and one supplier.
            Case 処理Mode.新規
                Call sub処理区分Fkey設定(genmMode)
                '２画面目以降　店舗、仕入先を触らせない
                With Me
                    .txtTenpo.Enabled = False
                    .cboTenpo.Enabled = False
                    .txtSiire.Enabled = False
                    .cboSiire.Enabled = False

                End With

                ' Creates the first entry row so the grid has a cell to enter; further rows come
                ' from the DKIN check.
                If mrsMeisai.RowCount = 0 Then
                    mrsMeisai.RowCount = 1
                End If
                mrsMeisai.Focus()
            ' The slot is read using the header key values and shown only when the read finds it.
            Case 処理Mode.変更, 処理Mode.削除
                If Not fncCheck_HeddaKeyValue() Then
                    Exit Sub
                End If
                If Not fncGet_1伝票() Then
                    Exit Sub
                End If
                sub表示_1伝票()
        End Select

    End Sub

#End Region

#Region "  マスタ連動処理"

    ''' <summary>
    ''' The name labels follow the code after each validated edit; the store and staff lookups go
    ''' through fncCheck_CInt on the text.
    ''' </summary>
    Private Sub txtTenpo_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTenpo.Validated
        lblTenpoNM.Text = fncGetNM_MyTable(gdtbTENPO, fncCheck_CInt(txtTenpo.Text))
        lblTenpoNM.Refresh()
    End Sub

    Private Sub txtTanto_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTanto.Validated
        lblTantoNM.Text = fncGetNM_MyTable(gdtbTANTO, fncCheck_CInt(txtTanto.Text))
        lblTantoNM.Refresh()
    End Sub

    Private Sub txtSiire_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSiire.Validated
        ' When the supplier is not found the name shows the not-registered text; when found,
        ' fncGetSiireInfo has already set the name and the rate.
        If fncGetSiireInfo(fncCheck_CInt(txtSiire.Text)) = False Then
            lblSiireNM.Text = "未登録"
        End If
    End Sub

    ''' <summary>
    ''' Looks up one supplier by company and code. On success it sets the name label and the rate
    ''' field, which the UKIN check later uses to derive a cost from the selling price.
    ''' </summary>
    Private Function fncGetSiireInfo(ByVal intSiire As Integer) As Boolean
        Dim blnRet As Boolean = False
        Dim strNM As String = ""
        Dim strMsg As String = ""

        gobjSiire.mudtSIIRE = New clsSIIRE.mclsSIIRE.Data(0) {}
        gobjSiire.mudtSIIRE(0).mintKAISYA = gintIni会社
        gobjSiire.mudtSIIRE(0).mintCD = intSiire

        blnRet = gobjSiire.fnc仕入先_get()

        If blnRet Then
            lblSiireNM.Text = gobjSiire.mudtSIIRE(0).mstrNM
            ' Int cuts the rate to a whole number, e.g. 62.5 becomes "62".
            txt掛率.Text = Int(gobjSiire.mudtSIIRE(0).mdecBUBIK).ToString
        End If
        Return blnRet
    End Function

    ''' <summary>
    ''' マスター名称の取得
    ''' </summary>
    ''' <param name="bln未登録_許可">未登録を許可する時 True</param>
    ''' <param name="sender">入力テキストボックス</param>
    ''' <param name="strNM">取得した名称</param>
    ''' <param name="dtb">検索するテーブル</param>
    ''' <returns>-1:未登録  0:無し、空白 1:マスター登録済み</returns>
    ''' <remarks></remarks>
    Private Function fncGetNM(bln未登録_許可 As Boolean, ByVal sender As Object, ByRef strNM As String, ByVal dtb As DataTable) As Integer
        Dim NnsTxt As NnsTextBox.NnsTextBox
        Dim objInput As Object
        Dim strMsg As String
        NnsTxt = DirectCast(sender, NnsTextBox.NnsTextBox)

        '----------------------
        strMsg = ""                                         ' 初期化
        fncGetNM = 0
        mblnERR_On = True                                   ' エラー
        '----------------------
        If mblnChk_Cancel = True Or NnsTxt.NnsErrValue = True Then
        ElseIf NnsTxt.Text = "" Then
            NnsTxt.Focus()
            mblnERR_On = True                               ' エラー有り
        Else
            objInput = NnsTxt.Text
            strMsg = fncGetNM_MyTable(dtb, objInput)
            If strMsg <> "未登録" Then
                NnsTxt.Text = objInput.ToString
                mblnERR_On = False
                strNM = strMsg
                fncGetNM = 1
            Else
                fncGetNM = -1
                If bln未登録_許可 Then
                    mblnERR_On = False  '許可する
                Else
                    NnsTxt.SelectAll()
                    NnsTxt.Focus()
                    mblnERR_On = True
                End If
            End If
        End If

        mblnChk_Cancel = False
    End Function

#End Region

#Region "  項目有効・無効処理  "

    ''' <summary> 項目初期化処理    </summary>
    Private Sub subInit_KeyControl(ByVal bln初期化 As Boolean)
        ' Walks the key fields in KeyCtrl order and resets each one whose intInit is above 0, or
        ' every one when bln初期化 is True. mblnChk_Cancel is raised whenever a field is reset and
        ' lowered at the end.
        Dim intI As Integer

        For intI = KeyCtrl.担当者 To KeyCtrl.伝票番号
            ' e.g. with bln初期化 False, an item whose init value is 0 keeps whatever the user last
            ' typed.
            If gudt項目(intI).intInit > 0 Or bln初期化 Then
                mblnChk_Cancel = True
                Select Case intI
                    Case KeyCtrl.店舗  '店舗
                        If gintIni処理店舗 <> 99999 Then
                            mctrlKey(intI).Text = gintIni処理店舗.ToString
                            lblTenpoNM.Text = fncGetNM_MyTable(gdtbTENPO, gintIni処理店舗)
                        Else
                            mctrlKey(intI).Text = ""
                            lblTenpoNM.Text = ""
                        End If

                        ' The store field ends with gintIni店舗 and its name, after either branch
                        ' above has run.
                        mctrlKey(intI).Text = gintIni店舗.ToString
                        lblTenpoNM.Text = fncGetNM_MyTable(gdtbTENPO, gintIni店舗)
                    Case KeyCtrl.仕入先  ' ブランド

                        mctrlKey(intI).Text = gudt項目(intI).strNewSet
                        lblSiireNM.Text = ""
                    Case KeyCtrl.担当者  '担当者 
                        mctrlKey(intI).Text = glngIni担当者.ToString
                        lblTantoNM.Text = fncGetNM_MyTable(gdtbTANTO, glngIni担当者)
                    ' A default that reads as 0 leaves the date blank; anything else puts today's
                    ' date, e.g. a default of "1" shows today as yyyy/MM/dd.
                    Case KeyCtrl.処理日付
                        If 0 = fncCheck_CInt(gudt項目(intI).strNewSet) Then
                            mctrlKey(intI).Text = ""
                        Else
                            mctrlKey(intI).Text = Format(Today, "yyyy/MM/dd")
                        End If
                    Case Else
                        mctrlKey(intI).Text = gudt項目(intI).strNewSet
                End Select
            End If
        Next intI
        mblnChk_Cancel = False

    End Sub

    ''' <summary> 項目位置移動処理    </summary>
    Private Sub subSetFocus_KeyControl()

        ' Focuses the first key field, in KeyCtrl order, whose focus flag is above 0; if that
        ' field is disabled, or no field has the flag, focus goes to the store field.
        ' mblnChk_Cancel is held True while focus moves.
        mblnChk_Cancel = True
        Dim intI As Integer


        ' e.g. staff and store flags 0 and supplier flag 1 with the supplier enabled put focus on
        ' txtSiire.
        For intI = KeyCtrl.担当者 To KeyCtrl.伝票番号
            If gudt項目(intI).intFocus > 0 Then
                If mctrlKey(intI).Enabled = True Then
                    mctrlKey(intI).Focus()
                Else
                    mctrlKey(KeyCtrl.店舗).Focus()
                End If
                mblnChk_Cancel = False
                Exit Sub
            End If
        Next intI
        mctrlKey(KeyCtrl.店舗).Focus() '発注店
        mblnChk_Cancel = False

    End Sub
    ''' <summary>
    ''' Keyコントロールの空白チェック処理
    ''' </summary>
    ''' <returns>正しい時 True</returns>
    Private Function fncCheck_HeddaKeyValue() As Boolean
        ' Returns True only when every key field except the remark is filled, the staff, store and
        ' supplier codes are found in their tables, and the slot number is not 0; the first
        ' failure shows a message and focuses that field.
        Dim strMsg As String = ""
        Dim intI As Integer

        For intI = KeyCtrl.担当者 To KeyCtrl.伝票番号
            Select Case intI
                Case KeyCtrl.備考  '備考
                    Continue For
            End Select

            ' The first blank field in KeyCtrl order ends the scan, and intI keeps its index so
            ' the focus call below lands on that field.
            If mctrlKey(intI).Text = "" Then
                ' =============================
                '     データの確認
                ' =============================
                Select Case intI
                    Case KeyCtrl.店舗  '発注店
                        strMsg = "発注店 番号の入力がありません"
                        Exit For
                    Case KeyCtrl.仕入先  '取引先
                        strMsg = "ブランドの入力がありません"
                        Exit For
                    Case KeyCtrl.担当者  '担当者 
                        strMsg = "担当者の入力がありません"
                        Exit For

                    Case KeyCtrl.処理日付  '
                        strMsg = "発注日付の入力がありません"
                        Exit For

                    Case KeyCtrl.発注区分  '
                        strMsg = "発注区分の入力がありません"
                        Exit For

                    Case KeyCtrl.伝票番号  '
                        strMsg = "連続番号の入力がありません"
                        Exit For

                End Select
                Exit For
            End If
        Next intI

        'Key項目の型チェック処理（処理区分無関係）
        If strMsg <> "" Then
            'Key項目が未入力
            MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' intI still points at the blank field the scan stopped on.
            mctrlKey(intI).Focus()
            Return False
        End If

        '担当者
        If strMsg = "" AndAlso fncGetNM_MyTable(gdtbTANTO, CInt(txtTanto.Text)) = "未登録" Then
            strMsg = "担当者番号の登録がありません"
            intI = KeyCtrl.担当者
        End If
        '発注店
        If fncGetNM_MyTable(gdtbTENPO, CInt(txtTenpo.Text)) = "未登録" Then
            strMsg = "発注店 番号の登録がありません"
            intI = KeyCtrl.店舗
        End If

        If strMsg = "" AndAlso fncGetNM_MyTable(gdtbSIIRE, CInt(txtSiire.Text)) = "未登録" Then
            strMsg = "ブランドの登録がありません"
            intI = KeyCtrl.仕入先

        End If
        If strMsg <> "" Then
            MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            mctrlKey(intI).Focus()
            Return False
        Else
            ' A slot number that reads as 0, e.g. "000", fails here without a message.
            If CInt(mctrlKey(KeyCtrl.伝票番号).Text.Trim) = 0 Then
                Return False
            End If
        End If


        Return True

    End Function

    Private Function fncCheckHeddaRed(ByVal lbl As Label) As Boolean
        If lbl.Name <> NameOf(lblTenpoNM) And lblTenpoNM.BackColor = Color.Red Then
            Return False
        ElseIf lbl.Name <> NameOf(lblSiireNM) And lblSiireNM.BackColor = Color.Red Then
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' 画面ヘッダー項目にフォーカスがある時、ヒント欄にメッセージを表示</summary>
    ''' <param name="sender">オブジェクトの設定</param>
    ''' <param name="e">Eventの設定</param>
    ''' <remarks></remarks>
    Private Sub HeddaControl_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBiko.GotFocus, txtSDate.GotFocus, txt発注区分.GotFocus, txtDenp.GotFocus, txt掛率.GotFocus, txtTanto.GotFocus, txtSiire.GotFocus, txtTenpo.GotFocus
        ' Right after a successful F12 the flag lets one GotFocus pass without replacing the
        ' completion message; from the next focus on, the field's memo 1 text from the layout is
        ' shown.
        If gblnFlgGuidMsg残す = True Then
            gblnFlgGuidMsg残す = False
            Exit Sub
        End If
        ' The Tag set in subInit_HeadPanel picks the item definition whose memo is shown.
        Dim intI As Integer = CInt(CType(sender, Control).Tag)
        CntFP.mcntFPstrMsg = gudt項目(intI).strMemo1
        CntFP.cntsubFP_Disp(5)

        If CType(sender, Control).GetType Is GetType(CheckBox) Then
            CType(sender, Control).BackColor = Color.Orange
        End If

    End Sub

    ''' <summary>
    ''' ヒント欄に表示するメッセージの初期設定処理　ファンクションパネル
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subSetMsgPanel()
        With Me.CntFP
            .mcntFPstrMsg = ""          '　表示メッセージを初期化
            .cntsubFP_Disp(5)
        End With

    End Sub


#End Region

#Region "  データ選択コンボックス初期設定処理"

    ''' <summary>
    ''' Home opens the staff list; a pick (code 0 or above) fills the code and moves to the store
    ''' field, while a cancel (-1) only refreshes the name from the current text.
    ''' </summary>
    Private Sub txtTanto_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTanto.KeyDown
        Dim lngCD As Long
        If e.KeyCode = Keys.Home Then  'Home'
            lngCD = fnc検索ByMasterGet(Me, 14, lblTantoNM)
            ' Because 14 is positive, fnc検索ByMasterGet also advances focus itself on a pick before
            ' this handler sets focus to the store field.
            If 0 <= lngCD Then
                txtTanto.Text = lngCD.ToString
                txtTenpo.Focus()
            Else
                lblTantoNM.Text = fncGetNM_MyTable(gdtbTANTO, fncCheck_CInt(txtTanto.Text))
            End If
            lblTantoNM.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Shared by a click on the code label and a double-click in the field; it does nothing while
    ''' the staff field is disabled, so a locked field cannot be changed through the list.
    ''' </summary>
    Private Sub txtTanto_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblTantoCD.Click, txtTanto.DoubleClick
        Dim lngCD As Long
        Dim intMaster As Integer = 14
        If txtTanto.Enabled Then
            lngCD = fnc検索ByMasterGet(Me, intMaster, lblTantoNM)
            If 0 <= lngCD Then
                txtTanto.Text = lngCD.ToString
                txtTenpo.Focus()
            Else
                lblTantoNM.Text = fncGetNM_MyTable(gdtbTANTO, fncCheck_CInt(txtTanto.Text))
                txtTanto.Focus()
            End If
            lblTantoNM.Refresh()
        End If

    End Sub

    ''' <summary>
    ''' Store version of the Home lookup; a pick moves on to the supplier field.
    ''' </summary>
    Private Sub txtTenpo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTenpo.KeyDown
        Dim lngCD As Long
        Dim intMaster As Integer = 3
        If e.KeyCode = Keys.Home Then  'Home'
            lngCD = fnc検索ByMasterGet(Me, intMaster, lblTenpoNM)
            If 0 <= lngCD Then
                txtTenpo.Text = lngCD.ToString
                txtSiire.Focus()
            Else
                lblTenpoNM.Text = fncGetNM_MyTable(gdtbTENPO, fncCheck_CInt(txtTenpo.Text))
            End If
        End If
        lblTenpoNM.Refresh()
    End Sub

    Private Sub txtTenpo_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblTenpoCD.Click, txtTenpo.DoubleClick
        Dim lngCD As Long
        Dim intMaster As Integer = 3
        If txtTenpo.Enabled Then
            lngCD = fnc検索ByMasterGet(Me, intMaster, lblTenpoNM)
            If 0 <= lngCD Then
                txtTenpo.Text = lngCD.ToString
                txtSiire.Focus()
            Else
                lblTenpoNM.Text = fncGetNM_MyTable(gdtbTENPO, fncCheck_CInt(txtTenpo.Text))
                txtTenpo.Focus()
            End If
            lblTenpoNM.Refresh()
        End If
    End Sub
    ''' <summary>
    ''' Supplier version of the Home lookup; a pick moves on to the remark field.
    ''' </summary>
    Private Sub txtSiire_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSiire.KeyDown
        Dim lngCD As Long
        Dim intMaster As Integer = 9
        If e.KeyCode = Keys.Home Then  'Home'
            lngCD = fnc検索ByMasterGet(Me, intMaster, lblSiireNM)
            If 0 <= lngCD Then
                txtSiire.Text = lngCD.ToString
                txtBiko.Focus()
            Else
                lblSiireNM.Text = fncGetNM_MyTable(gdtbSIIRE, fncCheck_CInt(txtSiire.Text))
            End If
        End If
        lblSiireNM.Refresh()
    End Sub

    Private Sub txtSiire_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblSiireCD.Click, txtSiire.DoubleClick
        Dim lngCD As Long
        Dim intMaster As Integer = 9
        If txtSiire.Enabled Then
            lngCD = fnc検索ByMasterGet(Me, intMaster, lblSiireNM)
            If 0 <= lngCD Then
                txtSiire.Text = lngCD.ToString
                txtBiko.Focus()
            Else
                lblSiireNM.Text = fncGetNM_MyTable(gdtbSIIRE, fncCheck_CInt(txtSiire.Text))
                txtSiire.Focus()
            End If
            lblSiireNM.Refresh()
        End If
    End Sub

    '担当者
    Private Sub cboTanto_DropDown(sender As Object, e As EventArgs) Handles cboTanto.DropDown
        ' While the list is open the combo is widened by the name label's width so longer entries
        ' fit; DropDownClosed narrows it again.
        With cboTanto
            .Width += lblTantoNM.Width
        End With
    End Sub
    Private Sub cboTanto_DropDownClosed(sender As Object, e As EventArgs) Handles cboTanto.DropDownClosed
        With cboTanto
            ' Mono raises DropDownClosed again after a choice has moved the focus: narrow once
            If lblTantoNM.Width < .Width Then .Width -= lblTantoNM.Width
        End With
        txtTenpo.Focus()
    End Sub
    Private Sub cboTanto_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cboTanto.SelectionChangeCommitted
        ' The chosen index is used as a row number in gdtbTANTO, and its CD and NM columns fill
        ' the code and the name.
        txtTanto.Text = gdtbTANTO.Rows(cboTanto.SelectedIndex).Item("CD").ToString
        lblTantoNM.Text = gdtbTANTO.Rows(cboTanto.SelectedIndex).Item("NM").ToString
        txtTenpo.Focus()
    End Sub

    '店舗

    Private Sub cboTenpo_DropDown(sender As Object, e As EventArgs) Handles cboTenpo.DropDown
        With cboTenpo
            .Width += lblTenpoNM.Width
        End With
    End Sub
    Private Sub cboTenpo_DropDownClosed(sender As Object, e As EventArgs) Handles cboTenpo.DropDownClosed
        With cboTenpo
            If lblTenpoNM.Width < .Width Then .Width -= lblTenpoNM.Width
        End With
        txtSiire.Focus()
    End Sub
    Private Sub cboTenpo_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cboTenpo.SelectionChangeCommitted
        ' Same index-to-row mapping for stores, reading gdtbTENPO.
        txtTenpo.Text = gdtbTENPO.Rows(cboTenpo.SelectedIndex).Item("CD").ToString
        lblTenpoNM.Text = gdtbTENPO.Rows(cboTenpo.SelectedIndex).Item("NM").ToString
        txtSiire.Focus()
    End Sub

    'ブランド 
    Private Sub cboSiire_DropDown(sender As Object, e As EventArgs) Handles cboSiire.DropDown
        With cboSiire
            .Width += lblSiireNM.Width
        End With
    End Sub
    Private Sub cboSiire_DropDownClosed(sender As Object, e As EventArgs) Handles cboSiire.DropDownClosed
        With cboSiire
            If lblSiireNM.Width < .Width Then .Width -= lblSiireNM.Width
        End With
        txtBiko.Focus()
    End Sub
    Private Sub cboSiire_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cboSiire.SelectionChangeCommitted
        ' Same index-to-row mapping for suppliers, reading gdtbSIIRE.
        txtSiire.Text = gdtbSIIRE.Rows(cboSiire.SelectedIndex).Item("CD").ToString
        lblSiireNM.Text = gdtbSIIRE.Rows(cboSiire.SelectedIndex).Item("NM").ToString
        txtBiko.Focus()
    End Sub

#End Region

#Region "  CALENDAR処理  "

    Private Sub txtSDate_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSDate.DoubleClick
        ' Focus moves to the slot number only when subShowCalendar reports that a date was chosen.
        If subShowCalendar(sender, Me) Then
            txtDenp.Focus()
        End If

    End Sub
    Private Sub lblSDate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblSDate.Click
        If subShowCalendar(txtSDate, Me) Then
            txtDenp.Focus()
        End If

    End Sub

    Private Sub txtSDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSDate.KeyDown
        If e.KeyCode = Keys.Home Then  'Home'
            If subShowCalendar(sender, Me) Then
                txtDenp.Focus()
            End If
        End If
    End Sub
#End Region

#Region "  MultiRow処理  "
    ''' <summary>
    ''' 編集コントロールが表示されている時、最初に発生するイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub mrsMeisai_EditingControlShowing(sender As Object, e As Win.MultiRow.EditingControlShowingEventArgs) Handles mrsMeisai.EditingControlShowing
        ' Removing each handler before adding it keeps one subscription even when the same editing
        ' control is shown again, so a Home press or double-click runs the lookup once.
        If e.Control IsNot Nothing Then
            RemoveHandler e.Control.KeyDown, AddressOf Control_KeyDown
            AddHandler e.Control.KeyDown, AddressOf Control_KeyDown

            RemoveHandler e.Control.DoubleClick, AddressOf Control_DoubleClick
            AddHandler e.Control.DoubleClick, AddressOf Control_DoubleClick
        End If
    End Sub

    Private Sub mrsMeisai_CellContentClick(sender As Object, e As Win.MultiRow.CellEventArgs) Handles mrsMeisai.CellContentClick
        Dim strName As String
        Dim intI As Integer
        ' The tick is toggled both in the cell and in the array row, because subTotal_Mrs and
        ' fncCheckSameHINBAN2 read the array flag, not the cell.
        intI = e.RowIndex
        strName = e.CellName
        If strName = "chkDelete" Then
            If CType(mrsMeisai(intI, "chkDelete").Value, Integer) = 0 Then
                mrsMeisai(intI, "chkDelete").Value = 1
                gudtMeisai(intI + 1).intchkDelete = 1
            Else
                mrsMeisai(intI, "chkDelete").Value = 0
                gudtMeisai(intI + 1).intchkDelete = 0
            End If
            '件数・金額の再計算
            subTotal_Mrs()
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' セルに入った時の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub mrsMeisai_CellEnter(sender As Object, e As Win.MultiRow.CellEventArgs) Handles mrsMeisai.CellEnter
        Dim IXtxt数量 As NumericUpDown
        Dim strMSG As String

        ' Rows at index gintMAX発注伝票行 or beyond are refused, e.g. with a limit of 30 entering the
        ' 31st row (index 30) shows the message and moves back one row.
        If gintMAX発注伝票行 <= e.RowIndex Then

            strMSG = "登録は最大 " & gintMAX発注伝票行 & "行までです。  追加出来ません。"
            MessageBox.Show(strMSG, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Win.MultiRow.SelectionActions.MoveToPreviousRow.Execute(mrsMeisai)
            Exit Sub
        End If
        ' When the editor is a NumericUpDown its text is selected (start 0, length 100) so typing
        ' replaces the old quantity.
        IXtxt数量 = TryCast(mrsMeisai.EditingControl, NumericUpDown)
        If IXtxt数量 IsNot Nothing Then
            IXtxt数量.Select(0, 100)    '0～100までを選択する
        End If
        ' Entering any cell clears the failed-cell flag, so fnc実行処理 only blocks while a cell is
        ' still rejected.
        mblnFlgMrsNG = False
        ' A pending jump is used once: the current cell moves to the named cell in this row and
        ' the name is cleared.
        If mstrNextFocus <> "" Then
            mrsMeisai.CurrentCellPosition = New Win.MultiRow.CellPosition(e.RowIndex, mstrNextFocus)
            mstrNextFocus = ""
        End If

        ' Shows a hint for the cell; the text for the delete tick differs between new mode (the
        ' line is not registered) and change mode (the line is deleted).
        Select Case mrsMeisai.CurrentCell.Name
            Case "BUMON"
                CntFP.mcntFPstrMsg = "部門コードを入力して下さい。 Homeｷｰ 又は ﾀﾞﾌﾞﾙｸﾘｯｸ で部門一覧"
            Case "HINBAN"
                CntFP.mcntFPstrMsg = "品番コードを入力して下さい。 Homeｷｰ 又は ﾀﾞﾌﾞﾙｸﾘｯｸ で同一品番の一覧"
            Case "COLOR"
                CntFP.mcntFPstrMsg = "カラー名称を入力して下さい。"
            Case "SIZE"
                CntFP.mcntFPstrMsg = "サイズ名称を入力して下さい。"
            Case "KISETU"
                CntFP.mcntFPstrMsg = "季節コードを入力して下さい。 Homeｷｰ 又は ﾀﾞﾌﾞﾙｸﾘｯｸ で一覧"
            Case "KOSU"
                CntFP.mcntFPstrMsg = "数量を入力して下さい。"
            Case "DKIN"
                CntFP.mcntFPstrMsg = "税抜の原単価を確認、入力して下さい。"
            Case "UKIN"
                CntFP.mcntFPstrMsg = "税抜の売単価を確認、入力して下さい。"
            Case "NDATE"
                CntFP.mcntFPstrMsg = "納品日を確認、入力して下さい。"
            Case "chkDelete"
                If genmMode = 処理Mode.新規 Then
                    CntFP.mcntFPstrMsg = "この行を取り消す（登録しない）場合、チェックして下さい"
                Else
                    CntFP.mcntFPstrMsg = "この行を削除する場合、チェックして下さい"
                End If

        End Select
        CntFP.cntsubFP_Disp(5)

    End Sub

    ''' <summary>
    ''' Only Home does anything: when fncShowMaster reports a pick, the key is marked handled and
    ''' the row and totals are refreshed from the array.
    ''' </summary>
    Private Sub Control_KeyDown(sender As Object, e As KeyEventArgs)
        If mrsMeisai.CurrentRow Is Nothing Then Exit Sub
        Select Case e.KeyCode
            Case Keys.Left          'LeftArrow

            Case Keys.Right         'RightArrow

            Case Keys.Up            'UpArrow

            Case Keys.Down          'DownArrow

            Case Keys.Home
                '
                If -1 < fncShowMaster(sender, False) Then
                    e.Handled = True
                    subDisp_MeisaiArray(mrsMeisai.CurrentRow.Index)
                    subTotal_Mrs()
                End If

        End Select
    End Sub

    Private Sub Control_DoubleClick(sender As Object, e As EventArgs)

        ' Same as Home: a pick refreshes the row and the totals.
        If -1 < fncShowMaster(sender, True) Then
            subDisp_MeisaiArray(mrsMeisai.CurrentRow.Index)
            subTotal_Mrs()
        End If
    End Sub
    ''' <summary>
    ''' KEYマスタ一覧による、データ引用処理(明細項目)
    ''' </summary>
    ''' <param name="sender">オブジェクト</param>
    ''' <param name="blnDoubleClick">True:ﾀﾞﾌﾞﾙｸﾘｯｸ時  False:Home Key処理</param>
    ''' <returns>-1:対象無し -1以外：一覧選択コード</returns>
    ''' <remarks></remarks>
    Private Function fncShowMaster(ByRef sender As Object, blnDoubleClick As Boolean) As Integer
        ' Only BUMON and KISETU have lists (5 and 133); every other cell returns -1 and nothing
        ' opens. A pick writes the code into the editor and moves to the next cell, which sends
        ' the new value through CellValidating.
        Dim intMasterCode As Integer
        Dim intReturn As Integer = -1
        Dim intRow As Integer

        If mrsMeisai.RowCount <= 0 Then Return 0
        intRow = mrsMeisai.CurrentRow.Index
        Select Case mrsMeisai.CurrentCell.Name
            Case "BUMON"
                intMasterCode = 5
            Case "KISETU"
                intMasterCode = 133
            Case Else
                Return -1

        End Select
        intReturn = fnc検索ByMasterGet(Me, intMasterCode)

        ' fnc検索ByMasterGet returns -1 on cancel, so any value from 0 up counts as a pick.
        If -1 < intReturn Then
            CType(sender, Control).Text = intReturn.ToString()
            Win.MultiRow.SelectionActions.MoveToNextCell.Execute(mrsMeisai)
        End If
        Return intReturn

    End Function

    ''' <summary>
    ''' A 0 result commits the edit, rewrites the row from the array (so derived values such as
    ''' dates and line totals show) and recomputes the totals; any other result cancels the move and
    ''' sets the failed-cell flag, unless mblnChk_Cancel is up.
    ''' </summary>
    Private Sub mrsMeisai_CellValidating(sender As Object, e As Win.MultiRow.CellValidatingEventArgs) Handles mrsMeisai.CellValidating
        Dim intRow As Integer
        intRow = mrsMeisai.CurrentRow.Index
        Dim intResult As Integer
        intResult = fncCheckSet_MrsValue(sender, e)
        If intResult = 0 Then
            mrsMeisai.EndEdit()

            subDisp_MeisaiArray(intRow)     '関連する項目を表示する。
            '件数・金額の再計算
            subTotal_Mrs()
        Else
            If Not mblnChk_Cancel Then
                e.Cancel = True
                mrsMeisai.Focus()
                mblnFlgMrsNG = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' 明細入力値のチェックと格納処理
    ''' </summary>
    ''' <param name="sender">オブジェクト</param>
    ''' <param name="e">イベントパラメータ</param>
    ''' <returns>-1:エラー  0:設定完了</returns>
    Private Function fncCheckSet_MrsValue(sender As Object, e As Win.MultiRow.CellValidatingEventArgs) As Integer
        ' Checks the value being committed for the current cell and stores it in gudtMeisai at row
        ' + 1; returns 0 when the value is accepted and -1 when it is rejected.
        Dim intRow As Integer
        intRow = mrsMeisai.CurrentRow.Index
        Dim strInput As String = Trim(CType(e.FormattedValue, String))     '入力値
        Dim strMsg As String = ""
        Dim intInput As Integer
        Dim decInput As Decimal     '量
        Dim decDKIN As Decimal      '単価
        Dim strDate As String       '日付をNnsで処理後の戻り値

        ' Keeps the array ahead of the grid, e.g. at RowCount 6 with a six-slot array it grows to
        ' twelve slots (0 to 11), keeping existing rows.
        If gudtMeisai.Length <= mrsMeisai.RowCount Then ReDim Preserve gudtMeisai(mrsMeisai.RowCount + 5)

        Select Case mrsMeisai.CurrentCell.Name
            ' The item code needs its own checks and may copy prices from another row or from past
            ' orders.
            Case "HINBAN"
                If 0 <> fncCell_HINBAN(intRow, Trim(strInput)) Then Return -1
            Case "BUMON"

                ' Val reads leading digits only, e.g. "12a" gives 12; a 0 or blank department is
                ' accepted without any lookup.
                intInput = Val(strInput)
                If intInput = 0 Then Return 0
                ' A department equal to the stored one is accepted without asking the master
                ' again.
                If gudtMeisai(intRow + 1).intBUMON = intInput And 0 < intInput Then Return 0

                If intInput = 0 And 0 < intRow Then intInput = gudtMeisai(intRow).intBUMON

                Return fncCell_ITEM(intRow, intInput)

            Case "COLOR"
                gudtMeisai(intRow + 1).strCOLONAME = Trim(strInput)
            Case "SIZE"
                gudtMeisai(intRow + 1).strSIZENAME = Trim(strInput)
            Case "KISETU"
                ' A blank or 0 season on a later row copies the season from the line above, e.g.
                ' grid row 2 takes gudtMeisai(2).intKISETU into gudtMeisai(3); on the first row
                ' the typed text goes through the season table check.
                intInput = Val(strInput)
                If intInput = 0 And 0 < intRow Then
                    gudtMeisai(intRow + 1).intKISETU = gudtMeisai(intRow).intKISETU
                    Return 0
                ElseIf fncGetNM_MyTable(gdtb季節, strInput) = "未登録" Then
                    strMsg = "この季節コードは登録にありません。"
                    If mblnChk_Cancel = False Then
                        MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                    Return -1

                End If
                gudtMeisai(intRow + 1).intKISETU = intInput
            Case "KOSU"
                ' Val gives 0 for text with no leading digits and keeps decimals, e.g. "3.5" gives
                ' 3.5.
                decInput = Val(strInput)
                gudtMeisai(intRow + 1).decKOSU = decInput

            Case "UKIN"
                ' The selling price is stored through subCell_UKIN; when the row has no cost yet,
                ' one is derived from the supplier rate.
                decInput = Val(strInput)
                subCell_UKIN(intRow, decInput)
                If gudtMeisai(intRow + 1).decDKIN = 0 Then
                    Dim decS率 As Decimal
                    decS率 = fncCheck_CInt(txt掛率.Text)
                    ' e.g. selling price 1999 with rate 62 gives Int(1999 × 62 / 100) =
                    ' Int(1239.38) = 1239 as the cost.
                    decDKIN = Int(gudtMeisai(intRow + 1).decUKIN * decS率 / 100)
                    subCell_DKIN(intRow, decDKIN)
                End If

            Case "DKIN"
                ' Committing a cost on the last row adds one new entry row, but only when that
                ' line has an item code and a non-zero quantity and the row limit is not yet
                ' passed.
                decInput = Val(strInput)
                subCell_DKIN(intRow, decInput)
                '行の増加処理
                If intRow + 1 = mrsMeisai.RowCount And mrsMeisai.RowCount <= gintMAX発注伝票行 Then
                    If mrsMeisai.RowCount <= gintMAX発注伝票行 _
                        And Trim(gudtMeisai(intRow + 1).strHINBAN) <> "" _
                        And gudtMeisai(intRow + 1).decKOSU <> 0 Then
                        mrsMeisai.RowCount += 1
                    End If
                End If
            Case "NDATE"
                strDate = ""
                ' A blank or 0 delivery date (Val of text without leading digits) on a later row copies
                ' the date of the line above.
                ' Dates are stored as eight-digit integers and shown through the 0000/00/00 mask,
                ' so 12345678 appears as 1234/56/78.
                If Val(strInput) = 0 And 0 < intRow Then
                    strInput = gudtMeisai(intRow).intNDATE.ToString
                End If

                ' An empty result from fcCheckDate counts as an invalid date; the message appears
                ' only while mblnChk_Cancel is down.
                strDate = fcCheckDate(strInput)
                If strDate = "" Then
                    If mblnChk_Cancel = False Then
                        strMsg = "日付の値が不正です"
                        MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                    Return -1
                Else
                    ' The checked date is stored as an integer, the form that subDisp_MeisaiArray
                    ' shows through its date mask.
                    gudtMeisai(intRow + 1).intNDATE = fncCheck_CInt(strDate)
                End If

        End Select

        Return 0
    End Function

    Private Sub EnableMRow(intMRow As Integer, blnEnable As Boolean)

    End Sub

    ''' <summary>
    ''' 品番の入力処理
    ''' </summary>
    ''' <param name="intMRow">明細行</param>
    ''' <param name="strHINBAN">品番</param>
    ''' <returns>0:正常 -1:エラー</returns>
    ''' <remarks></remarks>
    Private Function fncCell_HINBAN(intMRow As Integer, strHINBAN As String) As Integer
        ' Rejects double-byte text, stores the trimmed code and, for a line with no quantity and
        ' no cost yet, fills cost, selling price, season and delivery date from an earlier line
        ' with the same code or, failing that, from past orders.
        Dim strMsg As String = ""

        '英数字チェック
        If fncCheck_2ByteStr(strHINBAN) Then
            strMsg = "全角文字は使用出来ません。"
            MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return -1
        End If

        gudtMeisai(intMRow + 1).strHINBAN = Trim(strHINBAN)

        ' A quantity or cost already present means the line was worked on, and its prices are
        ' kept.
        If gudtMeisai(intMRow + 1).decKOSU = 0 And gudtMeisai(intMRow + 1).decDKIN = 0 Then
            '新規入力と判断した場合
            Dim i商品一致 As Integer
            '今回入力の行以外に同じ品番が存在するか
            i商品一致 = fncCheckSameHINBAN2(strHINBAN, intMRow)
            ' e.g. entering "A100" on grid row 4 when row 1 already has "A100" copies the values
            ' from gudtMeisai(2) into gudtMeisai(5).
            If i商品一致 >= 0 Then
                'データ移送する
                gudtMeisai(intMRow + 1).decDKIN = gudtMeisai(i商品一致 + 1).decDKIN
                gudtMeisai(intMRow + 1).decDKINS = gudtMeisai(i商品一致 + 1).decDKINS
                gudtMeisai(intMRow + 1).decUKIN = gudtMeisai(i商品一致 + 1).decUKIN
                gudtMeisai(intMRow + 1).decUKINS = gudtMeisai(i商品一致 + 1).decUKINS
                gudtMeisai(intMRow + 1).intKISETU = gudtMeisai(i商品一致 + 1).intKISETU
                gudtMeisai(intMRow + 1).intNDATE = gudtMeisai(i商品一致 + 1).intNDATE
            Else
                ' Its return value is not checked; with no past order the line keeps zero prices.
                CheckHinban(strHINBAN, intMRow) '過去の発注データチェック
            End If

        End If

        Return 0

    End Function

    ''' <summary>
    ''' 部門の入力処理
    ''' </summary>
    ''' <param name="intMRow">明細行</param>
    ''' <param name="intBUMON">部門コード</param>
    ''' <returns>0:設定完了 -1:error</returns>
    ''' <remarks></remarks>
    Private Function fncCell_ITEM(intMRow As Integer, intBUMON As Integer) As Integer
        ' Looks up one department; on success stores its code, its tax kind and its name in the
        ' BUMON_NM cell and returns 0, otherwise returns -1 with the not-registered message (shown
        ' only while mblnChk_Cancel is down).
        Dim intReturn As Integer = -1
        Dim strMsg As String = ""
        gobjBumon.mudtBUMON = New clsBUMON.mclsBUMON.Data(0) {}
        gobjBumon.mudtBUMON(0).mintKAISYA = gintIni会社
        gobjBumon.mudtBUMON(0).mintCD = intBUMON


        If gobjBumon.fnc部門_get Then  '
            gudtMeisai(intMRow + 1).intBUMON = intBUMON
            ' The department's tax kind goes into intTAXKUBN, which decides in subCell_DKIN and
            ' subCell_UKIN whether a tax-included price is computed.
            gudtMeisai(intMRow + 1).intTAXKUBN = gobjBumon.mudtBUMON(0).mintSIRTAX
            mrsMeisai(intMRow, "BUMON_NM").Value = gobjBumon.mudtBUMON(0).mstrNM
            intReturn = 0
        Else
            strMsg = gstrMsg部門未登録
        End If
        If strMsg <> "" Then
            If mblnChk_Cancel = False Then
                MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            intReturn = -1
        End If
        Return intReturn
    End Function

    ''' <summary>
    ''' Stores the cost and its tax-included value for the row: kinds 0 and 1 compute the included
    ''' value with fncGet税込額 using the rounding setting, the department and the slip date; kind 2
    ''' stores the same value twice; any other kind shows a message and stores nothing.
    ''' </summary>
    Private Sub subCell_DKIN(ByVal intMRow As Integer, ByVal decDKINN As Decimal)
        Dim intDate As Integer = fncCheck_CInt(txtSDate.Text)
        Dim strMsg As String
        With gudtMeisai(intMRow + 1)

            Select Case .intTAXKUBN
                Case 0, 1
                    ' An unchanged cost leaves at once, so the included value is computed only
                    ' when the cost changes.
                    If .decDKIN = decDKINN Then Exit Sub
                    .decDKIN = decDKINN
                    .decDKINS = (fncGet税込額(.decDKIN, gint端数処理, .intBUMON, intDate))
                ' Kind 2 has no tax calculation, e.g. a cost of 500 stores 500 in both fields.
                Case 2  '非課税(明細のない伝票)
                    .decDKINS = decDKINN
                    .decDKIN = decDKINN
                Case Else   'エラー
                    strMsg = "税区分データが不正です。  TAXKUBN = " & .intTAXKUBN.ToString
                    MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
            End Select

        End With

    End Sub


    ''' <summary>
    ''' Selling-price counterpart of subCell_DKIN, with the same tax-kind rules applied to UKIN and
    ''' UKINS.
    ''' </summary>
    Private Sub subCell_UKIN(ByVal intMRow As Integer, ByVal decUKINN As Decimal)

        Dim intDate As Integer = fncCheck_CInt(txtSDate.Text)
        Dim strMsg As String
        With gudtMeisai(intMRow + 1)
            Select Case .intTAXKUBN
                Case 0, 1
                    If .decUKIN = decUKINN Then Exit Sub
                    .decUKIN = decUKINN
                    .decUKINS = (fncGet税込額(.decUKIN, gint端数処理, .intBUMON, intDate))

                Case 2  '非課税(明細のない伝票)
                    .decUKIN = decUKINN
                    .decUKINS = decUKINN
                Case Else   'エラー
                    strMsg = "税区分データが不正です。  TAXKUBN = " & .intTAXKUBN.ToString
                    MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
            End Select
        End With
    End Sub
    ''' <summary>
    ''' 明細データを1行表示する
    ''' </summary>
    ''' <param name="intMRow">intMRow+1 = 行No</param>
    ''' <remarks></remarks>
    Private Sub subDisp_MeisaiArray(intMRow As Integer)
        ' Writes one array row back into grid row intMRow, so values derived or copied during
        ' validation become visible.
        Dim strMsg As String = ""

        With gudtMeisai(intMRow + 1)
            mrsMeisai(intMRow, "BUMON").Value = .intBUMON

            mrsMeisai(intMRow, "HINBAN").Value = .strHINBAN
            mrsMeisai(intMRow, "COLOR").Value = .strCOLONAME

            mrsMeisai(intMRow, "SIZE").Value = .strSIZENAME
            mrsMeisai(intMRow, "KISETU").Value = .intKISETU
            mrsMeisai(intMRow, "KOSU").Value = .decKOSU
            mrsMeisai(intMRow, "UKIN").Value = .decUKIN
            mrsMeisai(intMRow, "DKIN").Value = .decDKIN
            ' The line total is cost × quantity rounded to 0 places by the setting gint小数端数計算,
            ' e.g. 1239 × 3 = 3717 and 100 × 2.5 = 250.
            mrsMeisai(intMRow, "DKEI").Value = fncRound(.decDKIN * .decKOSU, 0, gint小数端数計算)
            ' The stored integer date is shown through the 0000/00/00 mask.
            mrsMeisai(intMRow, "NDATE").Value = .intNDATE.ToString("0000/00/00")

        End With
    End Sub

    ''' <summary>
    ''' 読み込んだ明細データをグリッドに表示する
    ''' </summary>
    ''' <param name="intReadMax">gudt表示データの数</param>
    ''' <remarks></remarks>
    Private Sub subDisp_MrsGrid(ByVal intReadMax As Integer)
        ' Fills the grid from gudtMeisai(1) to gudtMeisai(intReadMax), numbering each line from 1,
        ' and marks lines whose intSIENDDATE is above 0 with a red "済" in the row header.
        Dim intI As Integer
        Dim intRow As Integer
        Dim strMsg As String = ""

        ' One row more than the lines read, so the empty entry row is still at the end.
        mrsMeisai.RowCount = intReadMax + 1             'mrsMeisaiの行割当

        For intI = 1 To intReadMax
            '明細情報表示処理（1行の処理）
            intRow = intI - 1
            With gudtMeisai(intI)
                .intLine = intI
                mrsMeisai(intRow, "BUMON").Value = .intBUMON
                mrsMeisai(intRow, "BUMON_NM").Value = fncGetNM_MyTable(gdtbBUMON, .intBUMON)

                mrsMeisai(intRow, "HINBAN").Value = .strHINBAN
                mrsMeisai(intRow, "COLOR").Value = .strCOLONAME

                mrsMeisai(intRow, "SIZE").Value = .strSIZENAME
                mrsMeisai(intRow, "KISETU").Value = .intKISETU
                mrsMeisai(intRow, "KOSU").Value = .decKOSU
                mrsMeisai(intRow, "UKIN").Value = .decUKIN
                mrsMeisai(intRow, "DKIN").Value = .decDKIN
                mrsMeisai(intRow, "DKEI").Value = fncRound(.decDKIN * .decKOSU, 0, gint小数端数計算)
                mrsMeisai(intRow, "NDATE").Value = .intNDATE.ToString("0000/00/00")
                ' Written on every line, so the header shows the order kind of the last line.
                txt発注区分.Text = .intHAKUBN.ToString
                If .intSIENDDATE > 0 Then
                    mrsMeisai(intRow, "RowHeaderCell1").Value = "済"
                    mrsMeisai(intRow, "RowHeaderCell1").Style.ForeColor = Color.Red

                End If
            End With
        Next intI
        mstrNextFocus = ""
    End Sub

    ''' <summary>
    ''' 画面の件数（スクリーン上の仮の件数）と金額の再計算
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subTotal_Mrs()
        ' Adds quantity, cost total and selling total over the data rows (0 to RowCount - 2),
        ' skipping lines ticked for delete; prices come from the grid cells and quantities from
        ' the array.
        Dim decDKIN合計 As Decimal = 0
        Dim dec数量 As Decimal = 0
        Dim decUKIN合計 As Decimal = 0
        Dim intI As Integer
        Dim intpt As Integer
        ' e.g. lines (cost 1000, qty 2) and (cost 500, qty 4, ticked) give quantity 2 and cost
        ' total 2000; with no rows the loop does not run and every total shows 0.
        For intI = 0 To mrsMeisai.RowCount - 2
            intpt = intI + 1
            With gudtMeisai(intpt)
                If .intchkDelete = 0 Then       '削除チェック以外
                    dec数量 = dec数量 + .decKOSU
                    decDKIN合計 += CType(mrsMeisai(intI, "DKIN").Value, Decimal) * .decKOSU
                    decUKIN合計 += CType(mrsMeisai(intI, "UKIN").Value, Decimal) * .decKOSU
                End If
            End With
        Next intI

        ' The format keeps a single 0 for zero and groups thousands, e.g. 1234567 shows as
        ' "1,234,567".
        lblTkosu.Text = Format(dec数量, "##,###,###,##0")
        lblTDkei.Text = Format(decDKIN合計, "##,###,###,##0")
        lblTUkei.Text = Format(decUKIN合計, "##,###,###,##0")
    End Sub
#End Region

#Region "  データ格納処理  "
    ''' <summary>
    ''' 発注データの作成
    ''' </summary>
    ''' <param name="enmMode">処理MODE</param>
    ''' <returns>０：終了　-1：エラー中断</returns>
    ''' <remarks></remarks>
    Private Function fncMake発注Data(ByVal enmMode As 処理Mode) As Integer
        ' Copies the header keys into gobjHACY and stamps each data row with line number,
        ' supplier, staff, tax kind, cost, order kind and order method before the whole array is
        ' handed over; as written it returns 0.
        Dim intRow As Integer
        Dim intReturn As Integer = 0
        Dim strMsg As String
        intRow = 0
        With gobjHACY
            .mudtKey.intTENPO = fncCheck_CInt(txtTenpo.Text)
            .mudtKey.intS_DATE = fncCheck_CInt(txtSDate.Text)
            ' Kind 1 is fixed here and also in fncGet_1伝票, fncGetDenpCount and the CheckHinban
            ' query, so all of them work on the same kind of record.
            .mudtKey.intKUBN = 1
            .mudtKey.intSIIRE = fncCheck_CInt(txtSiire.Text)
            .mudtKey.intDENP = fncCheck_CInt(txtDenp.Text)

            ' The remark is kept only on the first line; sub表示_1伝票 reads it back from there.
            gudtMeisai(1).strMEMO1 = Trim(txtBiko.Text)


            ' Stops at RowCount - 2, so the empty entry row is never stamped.
            For intRow = 0 To mrsMeisai.RowCount - 2
                With gudtMeisai(intRow + 1)
                    .intLine = intRow + 1
                    .intMAKER = gobjHACY.mudtKey.intSIIRE
                    .lngTANTO = fncCheck_CInt(txtTanto.Text)
                    .intSIRTAX = .intTAXKUBN
                    .intGENKA = .decDKIN
                    '発注区分は現在は見出しだけ
                    .intHAKUBN = fncCheck_CInt(txt発注区分.Text)
                    .intHAHOU = gint発注方法
                    .strNAME = ""
                    .intJAN_Flag = 0
                    .intTAG_Flag = 0
                    .intHINBAN_Flag = 0

                End With
            Next intRow
            ' mudtM receives the whole array, including slot 0 and any spare slots past the last
            ' line; the row count comes separately from mintM_udt_Max, set afterwards in fnc実行処理.
            ReDim .mudtM(gudtMeisai.Length)
            .mudtM = gudtMeisai

        End With


        Return intReturn
    End Function

    ''' <summary>
    ''' 同じ品番の行を探す
    ''' </summary>
    ''' <param name="strHINBAN">品番</param>
    ''' <param name="intIn_MRow">除外する行</param>
    ''' <returns>0以上:比較する行  -1：無し</returns>
    ''' <remarks></remarks>
    Private Function fncCheckSameHINBAN(strHINBAN As String, intIn_MRow As Integer) As Integer
        Dim row As Integer
        Dim intRow As Integer
        For row = 0 To mrsMeisai.RowCount - 2
            intRow = row + 1
            With gudtMeisai(intRow)
                If .intchkDelete = 0 Then
                    If intIn_MRow <> row AndAlso strHINBAN = .strHINBAN Then
                        Return row
                    End If
                End If
            End With
        Next row
        Return -1
    End Function


    ''' <summary>
    ''' 指定行より前に同じ品番の行を探す
    ''' </summary>
    ''' <param name="strHINBAN">品番</param>
    ''' <param name="intCneckMRow">チェックする行</param>
    ''' <returns>0以上:比較する行  -1：無し</returns>
    ''' <remarks></remarks>
    Private Function fncCheckSameHINBAN2(strHINBAN As String, intCneckMRow As Integer) As Integer
        ' Looks only at rows above the given row and skips lines ticked for delete; the first
        ' match wins. With a row of 0 the loop does not run and the result is -1.
        Dim row As Integer
        Dim intRow As Integer
        For row = 0 To intCneckMRow - 1
            intRow = row + 1
            With gudtMeisai(intRow)
                If strHINBAN = .strHINBAN AndAlso .intchkDelete = 0 Then
                    Return row
                End If
            End With
        Next row
        Return -1
    End Function

    ''' <summary>
    ''' 過去の発注データから品番の情報を取得します
    ''' </summary>
    ''' <param name="strHinban">品番</param>
    ''' <param name="intMRow">明細行</param>
    ''' <returns>0：なし 1：有り -1：エラー(処理中止）</returns>
    ''' <remarks></remarks>
    Function CheckHinban(ByVal strHinban As String, ByVal intMRow As Integer) As Integer
        ' Reads the latest earlier order line for the same item code and supplier, no later than
        ' the slip date and not deleted, and copies its prices, season and delivery date into the
        ' row. Returns 1 when found, 0 when not, and -1 after logging a failure.
        Dim cmdMate As Oracle.DataAccess.Client.OracleCommand   'SQLコマンドオブジェクト

        Dim rcdMate As Oracle.DataAccess.Client.OracleDataReader    'レコードセット

        Dim intReturn As Integer
        Dim strSQL As String
        intReturn = 0
        strSQL = ""
        rcdMate = Nothing

        cmdMate = New Oracle.DataAccess.Client.OracleCommand


        ' nvl turns missing columns into 0, so the assignments below never receive DBNull.
        strSQL = " select "
        strSQL += "   nvl(A.DKIN    ,0  ) as DKIN  "
        strSQL += "  ,nvl(A.DKINS   ,0  ) as DKINS "
        strSQL += "  ,nvl(A.UKIN    ,0  ) as UKIN  "
        strSQL += "  ,nvl(A.UKINS   ,0  ) as UKINS "
        strSQL += "  ,nvl(A.KISETU  ,0  ) as KISETU "
        strSQL += "  ,nvl(A.NDATE   ,0  ) as NDATE "
        strSQL += " from HACYU A "
        '
        strSQL += " where "
        strSQL += "       A.KAISYA  = " & gintIni会社      ' 会社コード
        strSQL += "   and A.KUBN    = 1 "                               ' 処理区分　1:発注　2:返品
        strSQL += "   and A.S_DATE <= " & fncCheck_CInt(txtSDate.Text) ' 処理日付<=今回伝票日付

        strSQL += "   and A.DELDATE = 0 "                             ' 抹消日付は含まない

        ' データ検索条件を設定する
        strSQL += "   and A.HINBAN = :HINBAN"
        strSQL += "   and A.SIIRE = :SIIRE"        ' 取引先
        ' Newest first by date and then by time, so the first row read is the most recent order.
        strSQL += " order by S_DATE desc, KOSTIME desc"
        Try
            ' DBコマンドオブジェクトの生成

            With cmdMate
                .CommandText = strSQL
                .Connection = gobjCommDB.mcnnMate
                ' BindByName lets the :HINBAN and :SIIRE placeholders be matched by name, not by
                ' the order the parameters are added.
                .BindByName = True
                .Parameters.Add("HINBAN", Oracle.DataAccess.Client.OracleDbType.Varchar2).Value = strHinban
                .Parameters.Add("SIIRE", Oracle.DataAccess.Client.OracleDbType.Int32).Value = fncCheck_CInt(txtSiire.Text)
            End With

            ' レコードセットを取得
            rcdMate = cmdMate.ExecuteReader()
            ' Only the first row is used.
            If rcdMate.Read Then
                intReturn = 1
                With gudtMeisai(intMRow + 1)
                    .decDKIN = rcdMate("DKIN")
                    .decDKINS = rcdMate("DKINS")
                    .decUKIN = rcdMate("UKIN")
                    .decUKINS = rcdMate("UKINS")
                    .intKISETU = rcdMate("KISETU")
                    .intNDATE = rcdMate("NDATE")
                End With

            End If

        Catch oExcept As Exception
            ' エラーログ出力
            gobjCommDB.psbログ出力ERR(gstrPGMID, strSQL, Nothing)
            ' Any exception is logged with the SQL text and reported as -1; the row keeps whatever
            ' values it had.
            intReturn = -1
        Finally
            ' レコードセットを閉じる
            If rcdMate IsNot Nothing AndAlso rcdMate.IsClosed = False Then
                rcdMate.Close()
            End If
            cmdMate.Dispose()
        End Try
        Return intReturn

    End Function

    ''' <summary>
    ''' Scans the item code, name, colour and size of each data row for a comma or an apostrophe,
    ''' turning Nothing into an empty string on the way; returns the 1-based line number of the
    ''' first offending line, or 0 when none is found.
    ''' </summary>
    Private Function CheckErrChar() As Integer
        Dim ErrChars() As Char = {","c, "'"c}

        Dim intRow As Integer
        Dim strMsg As String = ""
        For intI As Integer = 0 To mrsMeisai.RowCount - 2
            intRow = intI + 1
            If gudtMeisai(intRow).strHINBAN Is Nothing Then
                gudtMeisai(intRow).strHINBAN = ""
            Else
                If -1 < gudtMeisai(intRow).strHINBAN.IndexOfAny(ErrChars) Then
                    strMsg = intRow.ToString() & "行目の［ 品番 ］に使用出来ない文字（ , や ' ）が含まれています。　処理を中止します。"
                    MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return intRow
                End If
            End If
            If gudtMeisai(intRow).strNAME Is Nothing Then
                gudtMeisai(intRow).strNAME = ""
            Else
                If -1 < gudtMeisai(intRow).strNAME.IndexOfAny(ErrChars) Then
                    strMsg = intRow.ToString() & "行目の［ 商品名称 ］に使用出来ない文字（ , や ' ）が含まれています。　処理を中止します。"
                    MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return intRow
                End If
            End If
            If gudtMeisai(intRow).strCOLONAME Is Nothing Then
                gudtMeisai(intRow).strCOLONAME = ""
            Else
                If -1 < gudtMeisai(intRow).strCOLONAME.IndexOfAny(ErrChars) Then
                    strMsg = intRow.ToString() & "行目の［ カラー ］に使用出来ない文字（ , や ' ）が含まれています。　処理を中止します。"
                    MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return intRow
                End If
            End If
            If gudtMeisai(intRow).strSIZENAME Is Nothing Then
                gudtMeisai(intRow).strSIZENAME = ""
            Else
                If -1 < gudtMeisai(intRow).strSIZENAME.IndexOfAny(ErrChars) Then
                    strMsg = intRow.ToString() & "行目の［ サイズ ］に使用出来ない文字（ , や ' ）が含まれています。　処理を中止します。"
                    MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return intRow
                End If
            End If
        Next intI
        Return 0
    End Function

#End Region

#Region "  DB読込処理（明細）  "

    ''' <summary>
    ''' Reads one slot by the header keys with kind 1; a read that succeeds but finds no lines shows
    ''' a message and returns False.
    ''' </summary>
    Private Function fncGet_1伝票() As Boolean
        Dim strMsg As String = ""
        Dim blnRet As Boolean = False

        ' 検索パラメータを設定する
        gobjHACY.mintKaisya = gintIni会社
        With gobjHACY.mudtKey
            .intKAISYA = gintIni会社
            .intS_DATE = fncCheck_CInt(txtSDate.Text)
            .intTENPO = fncCheck_CInt(txtTenpo.Text)
            .intKUBN = 1
            .intSIIRE = fncCheck_CInt(txtSiire.Text)
            .intDENP = fncCheck_CInt(txtDenp.Text)

        End With
        '
        '  データ取得より表示処理 Start -------------------------------------------------
        blnRet = gobjHACY.FncHACYU_DATA_Get(0)
        ' mintM_Raed_Max is the number of lines read; 0 or less with a successful read means the
        ' slot does not exist.
        If blnRet AndAlso gobjHACY.mintM_Raed_Max <= 0 Then
            strMsg = "この発注伝票はありません。" & vbCrLf & "    処理を中止します"
            MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        Return blnRet
    End Function

    Private Sub sub表示_1伝票()

        gintReadMax = gobjHACY.mintM_Raed_Max
        ' Five spare slots past the last line leave room for the entry row and the rows added
        ' while editing.
        ReDim gudtMeisai(gintReadMax + 5)
        gobjHACY.mudtM.CopyTo(gudtMeisai, 0)
        With Me
            .txtBiko.Text = gudtMeisai(1).strMEMO1
            .txtSDate.Text = Format(gobjHACY.mudtKey.intS_DATE, "0000/00/00")
            .txtTanto.Text = gudtMeisai(1).lngTANTO.ToString
            .lblTantoNM.Text = fncGetNM_MyTable(gdtbTANTO, gudtMeisai(1).lngTANTO)

            .txtSiire.Text = gobjHACY.mudtKey.intSIIRE.ToString
            ' fncGetSiireInfo also refreshes the rate from the supplier master; a missing supplier
            ' turns the name red, which sub画面初期化 later resets.
            If fncGetSiireInfo(gobjHACY.mudtKey.intSIIRE) = False Then
                .lblSiireNM.Text = "未登録"
                .lblSiireNM.BackColor = Color.Red
            End If

        End With
        ' The grid is filled before the totals are computed, because subTotal_Mrs reads the prices
        ' from the grid cells.
        Call subDisp_MrsGrid(gintReadMax)
        '件数集計
        Call subTotal_Mrs()

        With Me
            ' Locking the key fields keeps an update or delete on the same slot that was read.
            .txtTenpo.Enabled = False
            .cboTenpo.Enabled = False
            .txtSiire.Enabled = False
            .cboSiire.Enabled = False
            .txtSDate.Enabled = False
            .txtDenp.Enabled = False
        End With

        ' 処理区分によるFkeyファンクション設定処理
        Call sub処理区分Fkey設定(genmMode)

        ' In delete mode the grid is read-only (sub処理区分画面設定), so focus goes straight to the F12
        ' button with a prompt.
        If genmMode = 処理Mode.変更 Then
            mrsMeisai.Focus()
        ElseIf genmMode = 処理Mode.削除 Then
            txtDenp.Enabled = False
            CntFP.mcntFPstrMsg = " F12実行で、この伝票を削除します。"
            CntFP.cntsubFP_Disp(5)
            CntFP.cntsubFP_Focus(12)

        End If


    End Sub

#End Region

#Region "   DB読込処理（検索窓）"

    ''' <summary>
    ''' Opens the slot list with fixed settings, filtered by the current store and supplier; when a
    ''' slot is chosen, its date, store, number and supplier are written into the header and True is
    ''' returned.
    ''' </summary>
    Private Function fnc検索_FrmDENP_GET() As Boolean
        fnc検索_FrmDENP_GET = False

        With mobjDENP_Get
            .mcnnMate = gobjCommDB.mcnnMate

            '受け渡し　処理モード
            .gintInMode = 1
            .gintInDenpNo = 33
            '受け渡し　会社コード
            .gintInIKaisya = gintIni会社

            .gintIn区分 = 1
            .gintIn処理日付 = 0
            .gintIn伝票日付 = 0
            .gintIn店舗 = fncCheck_CInt(txtTenpo.Text)
            .glngIn担当者 = 0
            .gintIn伝票番号 = 0
            .gintIn仕入先 = fncCheck_CInt(txtSiire.Text)

        End With

        ' The dialog is modal, so the output flags are read only after it closes.
        Call mobjDENP_Get.ShowDialog()
        'サブフォーム終了後
        '画面の再描画
        Me.Refresh()

        If mobjDENP_Get.gblnOutFlag Then

            With mobjDENP_Get

                '表示項目を再設定
                txtSDate.Text = Format(.gintOut処理日付, "0000/00/00")
                txtTenpo.Text = .gintOut店舗.ToString
                txtDenp.Text = .gintOut伝票番号.ToString
                txtSiire.Text = .gintOut仕入先.ToString
            End With
            Return True
        End If

        Return False
    End Function

    ''' <summary>
    ''' Configures the shared list form for the requested master and shows it modally; returns the
    ''' chosen code, or -1 when nothing was chosen, and puts the chosen name into lblNM when one is
    ''' given.
    ''' </summary>
    Public Function fnc検索ByMasterGet(frm As Form, intMaster As Integer, Optional lblNM As Label = Nothing) As Long

        ' The -1 stays as the result unless the list reports a pick.
        fnc検索ByMasterGet = -1
        ' 汎用リストフォームオブジェクトの生成
        With gFrmMs_Get

            '最初に条件をクリア
            .mblnInCond1_Flag = False
            .mstrInCond1_Name = ""
            .mlngInCond1_From = 0
            .mlngInCond1_To = 0

            .mblnInCond2_Flag = False
            .mstrInCond2_Name = ""
            .mlngInCond2_From = 0
            .mlngInCond2_To = 0

            ' 検索処理モード
            If intMaster < 0 Then
                ' A negative code only changes what happens after the pick (see -14 below); the
                ' list itself is opened with the positive value, e.g. -14 opens 14.
                .mintInMaster = intMaster * -1
            Else
                .mintInMaster = intMaster
            End If
            ' 会社コード
            .mintInKaisya = gintIni会社
            ' Some codes add a range filter and others are remapped to list 13 with a sub code,
            ' e.g. 133 opens list 13 with sub code 3.
            Select Case .mintInMaster

                Case 3      '店舗
                    .mblnInCond1_Flag = True
                    .mstrInCond1_Name = "店舗:"
                    .mlngInCond1_From = 0
                    .mlngInCond1_To = 999
                Case 5      '部門
                    .mblnInCond1_Flag = True
                    .mstrInCond1_Name = "部門:"
                    .mlngInCond1_From = 0
                    .mlngInCond1_To = 9999
                Case 8      '仕入先
                    .mblnInCond1_Flag = True
                    .mstrInCond1_Name = "仕入先:"
                    .mlngInCond1_From = 1
                    .mlngInCond1_To = 999999
                Case 131
                    .mintInMaster = 13
                    .mintInMasterSub = 0
                    .mlngInCond1_From = 100
                    .mlngInCond1_To = 199
                    .mlngInCond2_From = 0
                    .mlngInCond2_To = 0
                Case 136
                    .mintInMaster = 13
                    .mintInMasterSub = 6
                Case 133    '季節
                    .mintInMaster = 13
                    .mintInMasterSub = 3
                Case 138
                    .mintInMaster = 13
                    .mintInMasterSub = 8

            End Select

            ' The list form is given a height of 500 when a filter row is used, plus 25 when a
            ' second filter is also on.
            If .mblnInCond1_Flag Then

                ' 検索画面の表示条件を設定する
                .Height = 500
                If .mblnInCond2_Flag Then
                    .Height = 500 + 25
                End If

            End If

        End With
        ' Raised while the modal list is open, so validation fired by the focus leaving the
        ' current field stays silent.
        mblnChk_Cancel = True

        '受け渡し　MasterCode
        Call gFrmMs_Get.ShowDialog()


        mblnChk_Cancel = False

        'サブフォーム終了後
        With gFrmMs_Get
            If .mblnOutFlag Then

                ' The original, unremapped code decides the follow-up: -14 loads the chosen staff
                ' code into the header and runs subTANTO_Get(True), codes 9, 5, 133, 136 and 138
                ' leave focus where it is, and every other code moves focus to the next control.
                Select Case intMaster
                    Case -14
                        CntHP.mcntHP_NAME(8) = .mlngOutCD.ToString
                        Call subTANTO_Get(True) ' 担当者直接入力
                    Case 9, 5, 133, 136, 138

                    Case Else
                        frm.SelectNextControl(frm.ActiveControl, True, True, True, True)

                End Select
                ' The result is the list's chosen code, e.g. a chosen department 120 returns 120,
                ' which fncShowMaster writes into the cell.
                fnc検索ByMasterGet = .mlngOutCD
                If lblNM IsNot Nothing Then
                    lblNM.Text = .mstrOutNM.TrimEnd()
                End If
            End If
        End With

    End Function

    ''' <summary>
    ''' Fills the same search key as fncGet_1伝票 and returns FncHACYU_Check's result; txtDenp_KeyDown
    ''' treats any value above 0 as an existing slot.
    ''' </summary>
    Private Function fncGetDenpCount() As Integer
        Dim intReturn As Integer

        ' 検索パラメータを設定する
        gobjHACY.mintKaisya = gintIni会社


        With gobjHACY.mudtKey
            .intKAISYA = gintIni会社
            .intS_DATE = fncCheck_CInt(txtSDate.Text)
            .intTENPO = fncCheck_CInt(txtTenpo.Text)
            .intKUBN = 1
            .intSIIRE = fncCheck_CInt(txtSiire.Text)
            .intDENP = fncCheck_CInt(txtDenp.Text)
        End With
        '  データ取得より表示処理 Start -------------------------------------------------
        intReturn = gobjHACY.FncHACYU_Check(False)

        ' The count is passed on unchanged.
        Return intReturn

    End Function

#End Region

#End Region
End Class
