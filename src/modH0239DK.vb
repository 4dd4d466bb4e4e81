''' <summary>
''' 発注伝票入力の開始処理と、画面・クラスが共有する情報
''' </summary>
Module modH0239DK

#Region "  列挙・構造体  "

    ''' <summary> 処理区分 </summary>
    Public Enum 処理Mode
        新規
        変更
        削除
    End Enum

    ''' <summary> キー項目（値は frmH0239DK の mctrlKey と gudt項目 の位置）</summary>
    Public Enum KeyCtrl
        担当者 = 2
        店舗 = 3
        仕入先 = 4
        備考 = 5
        掛率 = 6
        発注区分 = 7
        処理日付 = 8
        伝票番号 = 9
    End Enum

    ''' <summary> 端数処理区分（gint端数処理・gint小数端数計算） </summary>
    Public Enum 端数区分
        切捨 = 0
        四捨五入 = 1
        切上 = 2
    End Enum

    ''' <summary> 画面項目の定義（H0239DK_発注入力.xml の1行） </summary>
    Public Structure 項目
        Public strName As String        '項目名
        ''' <summary>
        ''' 0 means the item is not shown.
        ''' </summary>
        Public intLevel As Integer      'レベル（0:非表示）
        Public intInit As Integer       '初期値区分
        Public intIndex As Integer      'タブインデックス
        Public intTabStop As Integer    'タブストップ
        Public intFocus As Integer      '開始時フォーカス
        Public strNewSet As String      '初期値
        Public strMemo1 As String       'メモ（ヒント）
        Public strMemo2 As String       'メモ
    End Structure

#End Region

#Region "  共通情報  "

    Public Const gstrPGMID As String = "H0239DK"
    Public gstrAPL_PATH As String = ""

    '共通設定（fncStartMain）
    Public gintIni会社 As Integer
    Public gintIni端末 As Integer
    Public gintIni店舗 As Integer
    ''' <summary>
    ''' Holds 99999 only until fncStartMain overwrites it from the settings.
    ''' </summary>
    Public gintIni処理店舗 As Integer = 99999
    Public glngIni担当者 As Long
    Public gintIni担当Level As Integer
    Public gstrIniプリンター As String = ""
    Public gintIni週開始曜日 As Integer
    ''' <summary>
    ''' A date as an eight-digit yyyyMMdd number.
    ''' </summary>
    Public gintSTART_Date As Integer
    Public gintIni伝票変更Pass As Integer
    Public gintIni伝票削除Pass As Integer
    Public gblnIni実行chk As Boolean
    Public gint端数処理 As Integer
    Public gint小数端数計算 As Integer
    Public gint発注方法 As Integer
    Public gintMAX発注伝票行 As Integer
    Public gstrIniCSV_WRITE_PATHLast As String = ""

    '画面の状態
    Public genmMode As 処理Mode = 処理Mode.新規
    ''' <summary>
    ''' Slots 0 to 9; the KeyCtrl values 2 to 9 index into it.
    ''' </summary>
    Public gudt項目(9) As 項目
    ''' <summary>
    ''' Slots 0 to 5.
    ''' </summary>
    Public gudtMeisai(5) As clsHACY.ClsHACY.Data
    Public gintReadMax As Integer
    Public gblnFlgGuidMsg残す As Boolean

    '表示
    Public ReadOnly gcolB新規 As Color = Color.FromArgb(224, 255, 224)
    Public ReadOnly gcolF新規 As Color = Color.DarkGreen
    Public ReadOnly gcolB変更 As Color = Color.FromArgb(255, 255, 200)
    Public ReadOnly gcolF変更 As Color = Color.Blue
    Public ReadOnly gcolB削除 As Color = Color.FromArgb(255, 224, 224)
    Public ReadOnly gcolF削除 As Color = Color.Red
    Public ReadOnly gcolB印字 As Color = Color.LightSteelBlue
    Public ReadOnly gcolF印字 As Color = Color.Black
    Public ReadOnly gcolBフリー As Color = Color.LightGray
    Public ReadOnly gcolFフリー As Color = Color.Black
    Public Const gstr新規処理 As String = "新規処理"
    Public Const gstr変更処理 As String = "変更処理"
    Public Const gstr削除処理 As String = "削除処理"
    Public Const gstrMsg部門未登録 As String = "この部門コードは登録にありません。"

    'ＤＢ・マスタ・計算
    Public gobjCommDB As clsCommDB.mclsCommDB
    Public gobjHACY As New clsHACY.ClsHACY
    Public gobjTanto As New clsTANTO
    Public gobjSiire As New clsSIIRE.mclsSIIRE
    Public gobjBumon As New clsBUMON.mclsBUMON
    Public gobjTaxmf As New clsTAXMF
    Public gobj共通TAX As New cls共通TAX
    Public gobj共通4Out5in As New cls共通4Out5in
    Public gobj共通JAN As New cls共通JAN

    'マスタ一覧（列 CD, NM）
    Public gdtbTANTO As New DataTable
    Public gdtbTENPO As New DataTable
    Public gdtbSIIRE As New DataTable
    Public gdtbBUMON As New DataTable
    Public gdtb季節 As New DataTable

    'ダイアログ
    Public gFrmMs_Get As New frmMs_Get
    Public mobjDENP_Get As New frmDENP_Get
    Public gobjPassWord As New FrmPassWard.frmPassW

#End Region

    ''' <summary> 開始処理 </summary>
    Public Sub Main()
        ' Visual styles must be switched on before any window is created.
        Application.EnableVisualStyles()
        Application.SetCompatibleTextRenderingDefault(False)
        Application.Run(New frmH0239DK)
    End Sub

    ''' <summary>
    ''' 共通設定の取得
    ''' </summary>
    ''' <returns>取得できない時 False</returns>
    Public Function fncStartMain() As Boolean
        ' Trailing separators are removed so the stored path never ends in one.
        gstrAPL_PATH = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("\"c, "/"c)

        ' On failure the message is shown and the globals keep their defaults.
        If Not gobjCommDB.pfcXml初期設定_Read() Then
            MessageBox.Show("共通設定の取得エラー" & vbCrLf & "プログラムを終了します", "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        With gobjCommDB.Xml初期設定
            ' Val takes the leading number, so a missing or non-numeric setting becomes 0.
            gintIni会社 = Val(.Xml会社)
            gintIni端末 = Val(.Xml端末)
            gintIni店舗 = Val(.Xml店舗)
            gintIni処理店舗 = Val(.Xml処理店舗)
            glngIni担当者 = Val(.Xml担当者)
            gintIni担当Level = Val(.Xml担当Level)
            gstrIniプリンター = "" & .Xmlプリンター
            gintIni週開始曜日 = Val(.Xml週開始曜日)
            gintSTART_Date = Val(.XmlSTART_Date)
            ' 0 の時は本日
            If gintSTART_Date = 0 Then gintSTART_Date = CInt(Format(Today, "yyyyMMdd"))
            gintIni伝票変更Pass = Val(.Xml伝票変更Pass)
            gintIni伝票削除Pass = Val(.Xml伝票削除Pass)
            ' Any nonzero number switches the check on.
            gblnIni実行chk = (Val(.Xml実行chk) <> 0)
            gint端数処理 = Val(.Xml端数処理)
            gint小数端数計算 = Val(.Xml小数端数計算)
            gint発注方法 = Val(.Xml発注方法)
            gintMAX発注伝票行 = Val(.XmlMAX発注伝票行)
            gstrIniCSV_WRITE_PATHLast = "" & .XmlCSV_WRITE_PATHLast
        End With
        Return True
    End Function

    ''' <summary>
    ''' ＤＢの接続と、接続を使うオブジェクトへの受け渡し
    ''' </summary>
    ''' <returns>正常時 ""、異常時 メッセージ</returns>
    Public Function fncInitDB() As String
        Try
            ' The connection is opened only when it is not already open, so a second call just
            ' hands it out again.
            If gobjCommDB.mcnnMate.State <> ConnectionState.Open Then
                gobjCommDB.mcnnMate.Open()
            End If
        Catch ex As Exception
            ' The error is logged and its message returned; the objects below then keep whatever
            ' connection they had before.
            gobjCommDB.psbログ出力ERR(gstrPGMID, "DB OPEN", ex)
            Return "データベースに接続できません。" & vbCrLf & ex.Message
        End Try

        ' All the data objects share this one connection, assigned only after it has opened.
        gobjHACY.mcnnMate = gobjCommDB.mcnnMate
        gobjHACY.mobjcommDB = gobjCommDB
        gobjTanto.mcnnMate = gobjCommDB.mcnnMate
        gobjSiire.mcnnMate = gobjCommDB.mcnnMate
        gobjBumon.mcnnMate = gobjCommDB.mcnnMate
        gobjTaxmf.mcnnMate = gobjCommDB.mcnnMate
        Return ""
    End Function

#Region "  マスタ一覧  "

    Public Sub subMF_Index_Get_Tanto(ByVal cbo As ComboBox)
        subMF_Index_Get(gdtbTANTO, "select CD, NM from TANTO where KAISYA = :KAISYA order by CD", cbo)
    End Sub

    Public Sub subMF_Index_Get_Tenpo(ByVal cbo As ComboBox)
        subMF_Index_Get(gdtbTENPO, "select CD, NM from TENPO where KAISYA = :KAISYA order by CD", cbo)
    End Sub

    Public Sub subMF_Index_Get_Siire(ByVal cbo As ComboBox)
        subMF_Index_Get(gdtbSIIRE, "select CD, NM from SIIRE where KAISYA = :KAISYA order by CD", cbo)
    End Sub

    Public Sub subMF_Index_Get_Bumon(ByVal cbo As ComboBox)
        subMF_Index_Get(gdtbBUMON, "select CD, NM from BUMON where KAISYA = :KAISYA order by CD", cbo)
    End Sub

    ''' <summary> その他名称（intKBN 3:季節） </summary>
    Public Sub subMF_Index_Get_その他名(ByVal dtb As DataTable, ByVal intKBN As Integer, ByVal cbo As ComboBox)
        subMF_Index_Get(dtb, "select CD, NM from SONOTA where KAISYA = :KAISYA and KBN = :KBN order by CD", cbo, "KBN", intKBN)
    End Sub

    ''' <summary> 一覧をテーブルに読み、コンボの項目をテーブルの行順に置き換える </summary>
    Private Sub subMF_Index_Get(ByVal dtb As DataTable, ByVal strSQL As String, ByVal cbo As ComboBox, ByVal ParamArray objParam() As Object)
        ' The company parameter always comes first, followed by any extra name and value pairs.
        Dim objAll As New List(Of Object) From {"KAISYA", gintIni会社}
        objAll.AddRange(objParam)
        clsCommDB.mclsCommDB.pfcSelect(gobjCommDB.mcnnMate, dtb, strSQL, objAll.ToArray)

        ' With no combo given, only the table is loaded.
        If cbo Is Nothing Then Exit Sub
        cbo.Items.Clear()
        For Each row As DataRow In dtb.Rows
            ' Codes are right-aligned to six characters, e.g. 12 gives "    12 " before the name;
            ' item order matches row order, so a combo index is also the table's row index.
            cbo.Items.Add(row("CD").ToString.PadLeft(6) & " " & row("NM").ToString)
        Next
    End Sub

    ''' <summary> 一覧テーブルの名称（無い時 "未登録"） </summary>
    Public Function fncGetNM_MyTable(ByVal dtb As DataTable, ByVal objCD As Object) As String
        ' Compared as numbers, so "012" matches code 12; the first matching row is returned, and
        ' no match gives "未登録".
        Dim lngCD As Long = CLng(Val(fncCheckNothing(objCD)))
        For Each row As DataRow In dtb.Rows
            If CLng(row("CD")) = lngCD Then Return row("NM").ToString
        Next
        Return "未登録"
    End Function

#End Region

End Module
