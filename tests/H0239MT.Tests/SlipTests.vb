Imports GrapeCity.Win.MultiRow

''' <summary> Jobs 2 (new slip), 3 (change), 4 (delete), 5 (search), 6 (copy), 12 (delete tick). </summary>
Public Class SlipTests

    ''' <summary> HACYU の有効な明細（行順） </summary>
    Friend Shared Function fncLines(ByVal intDENP As Integer) As DataTable
        ' A new connection is opened and closed on each call, so the rows read are those the form
        ' has written. DELDATE = 0 drops deleted lines, and a number with no lines gives an empty
        ' table.
        Dim dtb As New DataTable
        Dim cnn As Oracle.DataAccess.Client.OracleConnection = fncOpen()
        clsCommDB.mclsCommDB.pfcSelect(cnn, dtb, "select * from HACYU where DENP = :DENP and DELDATE = 0 order by S_DATE, LINE", "DENP", intDENP)
        cnn.Close()
        Return dtb
    End Function

    ''' <summary> 設定の DB に接続する（呼出し側で Close） </summary>
    Private Shared Function fncOpen() As Oracle.DataAccess.Client.OracleConnection
        ' Uses the program's own XmlDB接続 setting, so the test reads and writes the same database
        ' as the form.
        Dim cnn As New Oracle.DataAccess.Client.OracleConnection With {.ConnectionString = gobjCommDB.Xml初期設定.XmlDB接続}
        cnn.Open()
        Return cnn
    End Function

    ''' <summary> 新規：ブランド 1001、処理日付 2026/12/01、空白の伝票番号で Enter（採番）して明細へ </summary>
    Friend Shared Function fncNewSlipKeys(ByVal frm As frmH0239DK) As Integer
        ' Each field gets the focus before its text, so its Enter handler runs as it would after
        ' typing. The blank number draws the next slip number, which is read back, and CInt throws
        ' if it stays blank.
        frm.txtSiire.Focus()
        frm.txtSiire.Text = "1001"
        Ui.Key(frm.txtSiire, Keys.Enter)
        frm.txtSDate.Focus()
        frm.txtSDate.Text = "20261201"
        Ui.Key(frm.txtSDate, Keys.Enter)
        frm.txtDenp.Text = ""
        Ui.Key(frm.txtDenp, Keys.Enter)
        Return CInt(frm.txtDenp.Text)
    End Function

    ''' <summary> ２行の伝票を入力して F12 </summary>
    Friend Shared Function fncSaveTwoLines(ByVal frm As frmH0239DK) As Integer
        Dim intDENP As Integer = fncNewSlipKeys(frm)
        ' 部門, 品番, カラー, サイズ, 季節, 数量, 売単価, 原単価（売単価×掛率）, 納期日
        Ui.TypeCells(frm, "10", "A-100", "赤", "M", "1", "3", "2000", Nothing, "1220")
        ' Season 0 and no delivery date on the second line make the form carry both over from the
        ' line above, as NewSlip_TwoLinesFromTheMasters_AreSaved checks.
        Ui.TypeCells(frm, "20", "B-200", "青", "L", "0", "2", "1000", Nothing, Nothing)
        frm.CntFP.cntFkey_Down_Chk(12)
        Return intDENP
    End Function

    ''' <summary>
    ''' objParam alternates name and value, for example "S_DATE", 20261101, and psbAddParam binds
    ''' the pairs. The connection is opened for this one statement and closed after it.
    ''' </summary>
    Friend Shared Sub subExec(ByVal strSQL As String, ByVal ParamArray objParam() As Object)
        Dim cmd As New Oracle.DataAccess.Client.OracleCommand With {.CommandText = strSQL, .Connection = fncOpen()}
        clsCommDB.mclsCommDB.psbAddParam(cmd, objParam)
        cmd.ExecuteNonQuery()
        cmd.Connection.Close()
    End Sub

    <Fact>
    Public Sub NewSlip_TwoLinesFromTheMasters_AreSaved()
        Ui.Run(Sub()
                   Using frm As frmH0239DK = Ui.StartForm()
                       Dim intDENP As Integer = fncNewSlipKeys(frm)
                       Assert.Equal("ブランドＡ", frm.lblSiireNM.Text)
                       ' The rate 55 comes with brand 1001 once the brand is entered.
                       Assert.Equal("55", frm.txt掛率.Text)
                       Assert.Equal("2026/12/01", frm.txtSDate.Text)
                       Assert.Equal(1, frm.mrsMeisai.RowCount)

                       Ui.TypeCells(frm, "10", "A-100", "赤", "M", "1", "3", "2000", Nothing, "1220")
                       Ui.TypeCells(frm, "20", "B-200", "青", "L", "0", "2", "1000", Nothing, Nothing)
                       Assert.Equal("婦人服", frm.mrsMeisai(0, "BUMON_NM").Value)
                       ' DKEI is quantity × cost price: 3 × 1100 = 3300.
                       Assert.Equal(3300D, CDec(frm.mrsMeisai(0, "DKEI").Value))
                       ' Three rows are the two typed lines plus the empty row the grid keeps at
                       ' the end; before typing, that empty row was the only one.
                       Assert.Equal(3, frm.mrsMeisai.RowCount)
                       ' The totals are 3 + 2 = 5 pieces, 6000 + 2000 = 8,000 at sale price and
                       ' 3300 + 1100 = 4,400 at cost.
                       Assert.Equal("5", frm.lblTkosu.Text)
                       Assert.Equal("8,000", frm.lblTUkei.Text)
                       Assert.Equal("4,400", frm.lblTDkei.Text)

                       frm.CntFP.cntFkey_Down_Chk(12)
                       Assert.Equal("", frm.txtDenp.Text)
                       Assert.Equal(0, frm.mrsMeisai.RowCount)
                       ' the next Enter on the empty number draws a new one
                       Ui.Key(frm.txtDenp, Keys.Enter)
                       Assert.True(CInt(frm.txtDenp.Text) > intDENP)

                       Dim dtb As DataTable = fncLines(intDENP)
                       Assert.Equal(2, dtb.Rows.Count)
                       ' 婦人服 外税, 2026/12/01 は切替日（2019/10/01）から 10%, 切捨
                       Assert.Equal({"A-100", "赤", "M", "1", "3.00", "2000.00", "2200.00", "1100.00", "1210.00", "20261220", "0", "1", "101", "1001"},
                                    {"HINBAN", "COLONAME", "SIZENAME", "KISETU", "KOSU", "UKIN", "UKINS", "DKIN", "DKINS", "NDATE", "TAXKUBN", "TANTO", "TENPO", "SIIRE"}.Select(Function(c) dtb.Rows(0)(c).ToString))
                       ' 紳士服 内税、季節と納期日は前の行から
                       Assert.Equal({"B-200", "1", "1000.00", "1100.00", "550.00", "605.00", "20261220", "1"},
                                    {"HINBAN", "KISETU", "UKIN", "UKINS", "DKIN", "DKINS", "NDATE", "TAXKUBN"}.Select(Function(c) dtb.Rows(1)(c).ToString))
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub NewSlip_TickedLineIsLeftOut_AndAnExistingSlipIsRefused()
        Ui.Run(Sub()
                   Using frm As frmH0239DK = Ui.StartForm()
                       Dim intDENP As Integer = fncNewSlipKeys(frm)
                       Ui.TypeCells(frm, "10", "A-100", "赤", "M", "1", "3", "2000", Nothing, "1220")
                       Ui.TypeCells(frm, "20", "B-200", "青", "L", "1", "2", "1000", Nothing, Nothing)
                       Ui.ClickCell(frm, 1, "chkDelete")
                       Assert.Equal(1, CInt(frm.mrsMeisai(1, "chkDelete").Value))
                       Assert.Equal("3", frm.lblTkosu.Text)
                       Ui.ClickCell(frm, 1, "chkDelete")
                       Assert.Equal("5", frm.lblTkosu.Text)
                       Ui.ClickCell(frm, 1, "chkDelete")
                       frm.CntFP.cntFkey_Down_Chk(12)
                       Assert.Equal({"A-100"}, fncLines(intDENP).Rows.Cast(Of DataRow).Select(Function(r) r("HINBAN").ToString))

                       ' In new-slip mode, giving the saved slip's date and number again is
                       ' refused with a message, and the grid stays empty.
                       frm.txtSDate.Text = "2026/12/01"
                       frm.txtDenp.Text = intDENP.ToString
                       Dim sbMsg = Ui.AnswerMessage(DialogResult.OK)
                       Ui.Key(frm.txtDenp, Keys.Enter)
                       Assert.Equal("既にこの伝票はあります。 処理を中止します。", sbMsg.ToString)
                       Assert.Equal(0, frm.mrsMeisai.RowCount)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub Save_LineLimitCharacterCheckAndConfirmation()
        Ui.Run(Sub()
                   Using frm As frmH0239DK = Ui.StartForm()
                       ' With the limit at one line, the next Enter after the first line reaches
                       ' the limit.
                       gintMAX発注伝票行 = 1
                       Dim intDENP As Integer = fncNewSlipKeys(frm)
                       ' The comma in A,1 is refused only later, by the save check. Eight values
                       ' stop the typing at the delivery-date cell.
                       Ui.TypeCells(frm, "10", "A,1", "", "", "1", "1", "100", Nothing)
                       ' a delivery date that is no number is refused and the cell kept
                       Dim sbDate = Ui.AnswerMessage(DialogResult.OK)
                       ' A date with hyphens is no number. The message is answered, and the
                       ' current cell stays NDATE.
                       Ui.TypeCells(frm, "2026-12-20")
                       Assert.Equal("日付の値が不正です", sbDate.ToString)
                       Assert.Equal("NDATE", frm.mrsMeisai.CurrentCell.Name)
                       Dim sbLimit = Ui.AnswerMessage(DialogResult.OK)
                       ' A valid date in the last cell would start a second line, which the limit
                       ' refuses, so the current row stays 0.
                       Ui.TypeCells(frm, "1220")
                       Assert.Equal("登録は最大 1行までです。  追加出来ません。", sbLimit.ToString)
                       Assert.Equal(0, frm.mrsMeisai.CurrentRow.Index)

                       Dim sbChar = Ui.AnswerMessage(DialogResult.OK)
                       ' The save stops at the character check, and the message names the line
                       ' (1行目) and the column.
                       frm.CntFP.cntFkey_Down_Chk(12)
                       Assert.StartsWith("1行目の［ 品番 ］に使用出来ない文字", sbChar.ToString)

                       Ui.ClickCell(frm, 0, "HINBAN")
                       Ui.TypeCells(frm, "A-1")
                       ' With gblnIni実行chk True, F12 asks for confirmation first. No saves
                       ' nothing; Yes saves the corrected A-1 with the date typed earlier.
                       gblnIni実行chk = True
                       Dim sbAsk = Ui.AnswerMessage(DialogResult.No)
                       frm.CntFP.cntFkey_Down_Chk(12)
                       Assert.StartsWith("　新規登録処理　を実行", sbAsk.ToString)
                       Assert.Equal(0, fncLines(intDENP).Rows.Count)
                       Ui.AnswerMessage(DialogResult.Yes)
                       frm.CntFP.cntFkey_Down_Chk(12)
                       Assert.Equal({"A-1 20261220"}, fncLines(intDENP).Rows.Cast(Of DataRow).Select(Function(r) r("HINBAN").ToString & " " & r("NDATE").ToString))
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub Change_BehindItsPassword_UpdatesAndRemovesTickedLines()
        Ui.Run(Sub()
                   Using frm As frmH0239DK = Ui.StartForm()
                       Dim intDENP As Integer = fncSaveTwoLines(frm)
                       ' Password 1 is refused with a message and the mode stays 新規. 1234 then
                       ' switches F7 into change mode.
                       Ui.AnswerPassword("1")
                       Ui.AnswerMessage(DialogResult.OK)
                       frm.CntFP.cntFkey_Down_Chk(7)
                       Assert.Equal(処理Mode.新規, genmMode)
                       Ui.AnswerPassword("1234")
                       frm.CntFP.cntFkey_Down_Chk(7)
                       Assert.Equal(処理Mode.変更, genmMode)

                       frm.txtSDate.Text = "2026/12/01"
                       frm.txtDenp.Text = intDENP.ToString
                       ' Loading the saved slip shows its two lines plus the empty row, and
                       ' disables the number field while the slip is being changed.
                       Ui.Key(frm.txtDenp, Keys.Enter)
                       Assert.Equal(3, frm.mrsMeisai.RowCount)
                       Assert.Equal("B-200", frm.mrsMeisai(1, "HINBAN").Value)
                       Assert.False(frm.txtDenp.Enabled)

                       frm.mrsMeisai.CurrentCellPosition = New CellPosition(0, "KOSU")
                       Ui.TypeCells(frm, "5")
                       Ui.ClickCell(frm, 1, "chkDelete")
                       frm.CntFP.cntFkey_Down_Chk(12)
                       Dim dtb As DataTable = fncLines(intDENP)
                       Assert.Equal(1, dtb.Rows.Count)
                       Assert.Equal(5D, CDec(dtb.Rows(0)("KOSU")))
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub SearchAndDelete_BehindItsPassword_TheSlipIsNoLongerFound()
        Ui.Run(Sub()
                   Using frm As frmH0239DK = Ui.StartForm()
                       Dim intDENP As Integer = fncSaveTwoLines(frm)
                       ' Password 5678 puts F8 into delete mode.
                       Ui.AnswerPassword("5678")
                       frm.CntFP.cntFkey_Down_Chk(8)
                       Assert.Equal(処理Mode.削除, genmMode)

                       ' F11: the slip search lists the brand's slips, newest first; choose ours
                       Ui.Answer(Of frmDENP_Get)(Sub(f)
                                                     ' Column 3 of the search grid holds the slip number.
                                                     ' The row for intDENP is made current before OK,
                                                     ' wherever it sits in the list.
                                                     For Each row As DataGridViewRow In f.dgvList.Rows
                                                         If CInt(row.Cells(3).Value) = intDENP Then f.dgvList.CurrentCell = row.Cells(0)
                                                     Next
                                                     f.btnOK.PerformClick()
                                                 End Sub)
                       frm.CntFP.cntFkey_Down_Chk(11)
                       Assert.Equal(intDENP.ToString, frm.txtDenp.Text)
                       Assert.Equal("2026/12/01", frm.txtSDate.Text)
                       Assert.Equal(3, frm.mrsMeisai.RowCount)
                       ' In delete mode the loaded slip is read-only, and F12 deletes it, so none
                       ' of its lines remain live.
                       Assert.True(frm.mrsMeisai.ReadOnly)

                       frm.CntFP.cntFkey_Down_Chk(12)
                       Assert.Equal(0, fncLines(intDENP).Rows.Count)
                       Assert.Equal(0, gobjHACY.FncHACYU_Check(False))
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub Copy_MakesTheNewSlip_AndRefusesAnExistingTarget()
        Ui.Run(Sub()
                   Using frm As frmH0239DK = Ui.StartForm()
                       Dim intDENP As Integer = fncSaveTwoLines(frm)
                       ' pfcGetHacyuSEQ_999 fills mintHacyuSEQ_999, which is used here as the
                       ' copy's target slip number.
                       gobjCommDB.pfcGetHacyuSEQ_999()
                       Dim intTo As Integer = gobjCommDB.mintHacyuSEQ_999
                       frm.txtSDate.Text = "2026/12/01"
                       frm.txtDenp.Text = intDENP.ToString
                       Dim strCount As String = "", strDone As String = ""
                       Dim sbMsg As Text.StringBuilder = Nothing
                       Ui.Answer(Of frmCopyDenp)(Sub(f)
                                                     For Each ctl As Control In {f.txtTenpo, f.txtSiire, f.txtSDate, f.txtDenp}
                                                         ctl.Focus()         ' leaving a source key copies it to the target
                                                     Next
                                                     ' Enter on the source number loads the source slip,
                                                     ' whose line count then shows in lblDenpCount.
                                                     Ui.Key(f.txtDenp, Keys.Enter)
                                                     strCount = f.lblDenpCount.Text
                                                     f.txtToSDate.Text = "2026/12/02"
                                                     f.txtToDenp.Text = intTo.ToString
                                                     Ui.Key(f.txtToDenp, Keys.Enter)
                                                     ' The first btn12 copies the slip to the target date
                                                     ' and number. The second, with the same target, is
                                                     ' refused with a message that the armed answer
                                                     ' takes. btn01 comes last, before F5 returns.
                                                     f.btn12.PerformClick()
                                                     strDone = f.lblMessage.Text
                                                     sbMsg = Ui.AnswerMessage(DialogResult.OK)
                                                     f.btn12.PerformClick()
                                                     f.btn01.PerformClick()
                                                 End Sub)
                       frm.CntFP.cntFkey_Down_Chk(5)
                       Assert.Equal("伝票明細数：2行", strCount)
                       Assert.Equal("発注伝票のコピーを作成しました", strDone)
                       Assert.Equal("既にコピー先の発注伝票は在ります。", sbMsg.ToString)
                       Dim dtb As DataTable = fncLines(intTo)
                       Assert.Equal({"A-100", "B-200"}, dtb.Rows.Cast(Of DataRow).Select(Function(r) r("HINBAN").ToString))
                       ' The copied lines keep store 101 and brand 1001 but take the target date
                       ' as S_DATE.
                       Assert.Equal({"20261202", "101", "1001"}, {"S_DATE", "TENPO", "SIIRE"}.Select(Function(c) dtb.Rows(1)(c).ToString))
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub ItemNumber_TakesTheNewestLiveEarlierOrderOfTheBrand()
        Ui.Run(Sub()
                   Using frm As frmH0239DK = Ui.StartForm()
                       ' The item number is built from the clock's ticks, so each run's rows
                       ' differ from rows that earlier runs left in HACYU.
                       Dim strHINBAN As String = "P" & Now.Ticks.ToString.Substring(8)
                       Const strSQL As String = "insert into HACYU (KAISYA, KUBN, S_DATE, TENPO, SIIRE, DENP, LINE, HINBAN, KISETU, UKIN, DKIN, NDATE, DELDATE)" &
                           " values (1, 1, :S_DATE, 101, :SIIRE, 0, 1, :HINBAN, :KISETU, :UKIN, 1, 20261231, :DELDATE)"
                       ' Of these five rows, brand 1001's live row dated 20261115 is the one
                       ' expected to be chosen. The 20261120 row has a DELDATE, the 20261210 row
                       ' is after the slip's 2026/12/01, and the 20261116 row belongs to brand
                       ' 1002. That gives UKIN 3200 and season 2.
                       subExec(strSQL, "S_DATE", 20261101, "SIIRE", 1001, "HINBAN", strHINBAN, "KISETU", 1, "UKIN", 3000D, "DELDATE", 0)
                       subExec(strSQL, "S_DATE", 20261115, "SIIRE", 1001, "HINBAN", strHINBAN, "KISETU", 2, "UKIN", 3200D, "DELDATE", 0)
                       subExec(strSQL, "S_DATE", 20261120, "SIIRE", 1001, "HINBAN", strHINBAN, "KISETU", 3, "UKIN", 9999D, "DELDATE", 20261121)
                       subExec(strSQL, "S_DATE", 20261210, "SIIRE", 1001, "HINBAN", strHINBAN, "KISETU", 3, "UKIN", 8888D, "DELDATE", 0)
                       subExec(strSQL, "S_DATE", 20261116, "SIIRE", 1002, "HINBAN", strHINBAN, "KISETU", 3, "UKIN", 7777D, "DELDATE", 0)

                       fncNewSlipKeys(frm)
                       Ui.TypeCells(frm, "10", strHINBAN)
                       Assert.Equal(3200D, CDec(frm.mrsMeisai(0, "UKIN").Value))
                       Assert.Equal(2D, CDec(frm.mrsMeisai(0, "KISETU").Value))
                       ' The delivery date comes from the chosen row's NDATE 20261231 and is shown
                       ' with slashes.
                       Assert.Equal("2026/12/31", frm.mrsMeisai(0, "NDATE").Value)
                   End Using
               End Sub)
    End Sub

End Class
