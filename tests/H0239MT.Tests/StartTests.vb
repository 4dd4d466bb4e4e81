''' <summary> Job 1 (start), 9 (staff change), 11 (cancel, close) and the database opening. </summary>
Public Class StartTests

    Private Shared ReadOnly mstr共通設定 As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "INI", "共通設定.xml")

    <Fact>
    Public Sub Start_ShowsHeaderAndPanelAgainstTheDatabase()
        Ui.Run(Sub()
                   ' Ui.StartForm returns only after start-up has enabled the key panel, so every
                   ' assertion below sees the state loaded from the database at start.
                   Using frm As frmH0239DK = Ui.StartForm()
                       Assert.Equal("発注伝票入力", frm.CntHP.mcntHP_NAME(0))
                       Assert.Equal("H0239DK", frm.CntHP.mcntHP_NAME(1))
                       Assert.Equal("101", frm.CntHP.mcntHP_NAME(4))
                       Assert.Equal("山田 太郎", frm.CntHP.mcntHP_NAME(9))
                       Assert.Equal("本店", frm.lblTenpoNM.Text)
                       Assert.Equal(Format(Today, "yyyy/MM/dd"), frm.txtSDate.Text)
                       ' Start-up fills the shared table gdtb季節, and the test database is expected
                       ' to give it exactly three rows.
                       Assert.Equal(3, gdtb季節.Rows.Count)
                       ' Once start-up finishes, focus is expected on the staff field and the mode
                       ' label is expected to show new entry.
                       Assert.Same(frm.txtTanto, frm.ActiveControl)
                       Assert.Equal(gstr新規処理, frm.lbl処理区分.Text)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub StaffChange_WithPassword_ThenCloseSavesStaff()
        ' The original settings text is kept so that the Finally block can restore it, even when
        ' an assertion fails or the UI thread times out.
        Dim str元 As String = IO.File.ReadAllText(mstr共通設定)
        Try
            ' Changing the saved staff from 1 to 99 makes the saved staff unregistered. The list
            ' answer therefore has to be queued through StartForm's argument, before the form is
            ' shown.
            IO.File.WriteAllText(mstr共通設定, str元.Replace("<Xml担当者>1<", "<Xml担当者>99<"))
            Ui.Run(Sub()
                       ' an unregistered staff at start opens the staff list, and the choice is taken
                       Dim frm As frmH0239DK = Ui.StartForm(Sub() Ui.AnswerList(1))
                       Assert.Equal(1L, glngIni担当者)
                       Assert.Equal("山田 太郎", frm.CntHP.mcntHP_NAME(9))

                       ' Shift+F1: staff 2 from the list, then its password 4321
                       Ui.AnswerList(2)
                       Ui.AnswerPassword("4321")
                       ' Selecting function-key set 2 makes key 1 act as the shifted key. Both
                       ' answers are already queued because the dialogs open modally inside this
                       ' call.
                       frm.CntFP.cntsubFP_Disp(2)
                       frm.CntFP.cntFkey_Down_Chk(1)
                       Assert.Equal("00002", frm.CntHP.mcntHP_NAME(8))
                       Assert.Equal("鈴木 花子", frm.CntHP.mcntHP_NAME(9))
                       Assert.Equal(2, gintIni担当Level)

                       ' a wrong password keeps staff 2 and opens the list again (cancelled here)
                       Ui.AnswerList(2)
                       Ui.AnswerPassword("1")
                       ' Answers are used strictly in queue order: list, password, error message,
                       ' then the list cancelled with -1. The returned builder is filled only when
                       ' the message box is answered, so it is read after the key call.
                       Dim sbMsg = Ui.AnswerMessage(DialogResult.OK)
                       Ui.AnswerList(-1)
                       frm.CntFP.cntsubFP_Disp(2)
                       frm.CntFP.cntFkey_Down_Chk(1)
                       Assert.Contains("パスワードが違います", sbMsg.ToString)
                       Assert.Equal(2L, glngIni担当者)

                       ' Switching back to function-key set 1 makes key 1 the close key.
                       frm.CntFP.cntsubFP_Disp(1)
                       frm.CntFP.cntFkey_Down_Chk(1)       ' F1 close
                       ' Pumping lets the close finish before the form's state is checked.
                       Ui.Pump()
                       Assert.True(frm.IsDisposed OrElse Not frm.Visible)
                   End Sub)
            ' The settings file is read only after Run has returned, by which time closing has
            ' written the chosen staff 2 and its level 2.
            Assert.Contains("<Xml担当者>2</Xml担当者>", IO.File.ReadAllText(mstr共通設定))
            Assert.Contains("<Xml担当Level>2</Xml担当Level>", IO.File.ReadAllText(mstr共通設定))
        Finally
            IO.File.WriteAllText(mstr共通設定, str元)
        End Try
    End Sub

    <Fact>
    Public Sub Cancel_ClearsTheSlipAndStartsOver()
        Ui.Run(Sub()
                   Using frm As frmH0239DK = Ui.StartForm()
                       frm.txtBiko.Text = "メモ"
                       ' In the typed values, Nothing moves past a cell without typing. The count
                       ' label then shows 3, matching the "3" typed in the sixth cell.
                       SlipTests.fncNewSlipKeys(frm)
                       Ui.TypeCells(frm, "10", "A-100", "赤", "M", "1", "3", "2000", Nothing, "1220")
                       Assert.Equal("3", frm.lblTkosu.Text)
                       ' Function key 3 must clear the slip number, the detail rows, the count and
                       ' the note, and return input to the supplier field.
                       frm.CntFP.cntFkey_Down_Chk(3)
                       Assert.Equal("", frm.txtDenp.Text)
                       Assert.Equal(0, frm.mrsMeisai.RowCount)
                       Assert.Equal("0", frm.lblTkosu.Text)
                       Assert.Equal("", frm.txtBiko.Text)
                       Assert.True(frm.txtSiire.Enabled)
                       Assert.Same(frm.txtSiire, frm.ActiveControl)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub InitDB_UnreachableDatabase_GivesItsMessage()
        Ui.Run(Sub()
                   Dim objSave As clsCommDB.mclsCommDB = gobjCommDB
                   Try
                       ' A fresh mclsCommDB replaces the shared one, so the bad connection string
                       ' never reaches the object the other tests use. Finally puts the saved
                       ' object back.
                       gobjCommDB = New clsCommDB.mclsCommDB
                       Assert.True(fncStartMain())
                       ' The connection goes to port 1 on the local host with a 3-second timeout,
                       ' so that fncInitDB fails quickly and returns its message text rather than
                       ' throwing.
                       gobjCommDB.mcnnMate.ConnectionString = "Host=127.0.0.1;Port=1;Username=h0239;Password=h0239;Database=h0239;Timeout=3"
                       Assert.StartsWith("データベースに接続できません。", fncInitDB())
                   Finally
                       gobjCommDB = objSave
                   End Try
               End Sub)
    End Sub

End Class
