Imports System.Reflection

''' <summary> Jobs 7 (master look-ups), 8 (calendar), 10 (settings), 13 (the module's helpers). </summary>
Public Class MasterTests

    ''' <summary>
    ''' Raises an event by calling its protected On... method through reflection; a control's
    ''' OnClick, for example, is found with NonPublic Or Instance. A wrong name makes GetMethod
    ''' return Nothing, and Invoke then throws. Ui.Pump(2) runs before the caller checks anything.
    ''' </summary>
    Private Shared Sub subInvoke(ByVal ctl As Control, ByVal strMethod As String, ByVal e As EventArgs)
        ctl.GetType.GetMethod(strMethod, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(ctl, {e})
        Ui.Pump(2)
    End Sub

    <Fact>
    Public Sub TaxAndRounding_FollowTheRateSwitchDateAndTheRoundingType()
        Ui.Run(Sub()
                   Using Ui.StartForm()
                       ' department 10 and department 0 use tax code 1: 8% before 2019/10/01, 10% from it
                       Assert.Equal(1081D, fncGet税込額(1001, 端数区分.切捨, 10, 20190930))
                       Assert.Equal(1101D, fncGet税込額(1001, 端数区分.四捨五入, 10, 20191001))
                       ' 1005 × 1.10 = 1105.5 becomes 1106 with half-up rounding and 1105 when
                       ' cut. 1001 × 1.10 = 1101.1 rounds up to 1102.
                       Assert.Equal(1106D, fncGet税込額(1005, 端数区分.四捨五入, 0, 20261201))
                       Assert.Equal(1105D, fncGet税込額(1005, 端数区分.切捨, 0, 20261201))
                       Assert.Equal(1102D, fncGet税込額(1001, 端数区分.切上, 0, 20261201))
                       Assert.Equal(1000D, fncGet税込額(1000, 端数区分.切上, 30, 20261201))      ' tax code 2: 0%
                       ' The expected net amounts fit rounding the tax part rather than the net.
                       ' 1101 holds 1101 × 10/110 = 100.09 of tax: cut to 100, that leaves 1001;
                       ' rounded up to 101, it leaves 1000. At 8%, 1080 holds exactly 80, leaving
                       ' 1000.
                       Assert.Equal(1001D, fncGet税抜額(1101, 端数区分.切捨, 10, 20261201))
                       Assert.Equal(1000D, fncGet税抜額(1101, 端数区分.切上, 10, 20261201))
                       Assert.Equal(1000D, fncGet税抜額(1080, 端数区分.四捨五入, 0, 20190930))

                       ' Half-up rounding goes away from zero on both sides, so -1234.5 becomes
                       ' -1235. The second argument is the number of decimals kept.
                       Assert.Equal(1235D, fncRound(1234.5D, 0, 端数区分.四捨五入))
                       Assert.Equal(-1235D, fncRound(-1234.5D, 0, 端数区分.四捨五入))
                       Assert.Equal(1234.5D, fncRound(1234.56D, 1, 端数区分.切捨))
                       Assert.Equal(1234.6D, fncRound(1234.51D, 1, 端数区分.切上))
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub ModuleHelpers_GiveWhatTheirNamesPromise()
        ' Both codes carry a correct JAN check digit. The 13-digit code is expected to give its
        ' first seven digits and the 8-digit code its first six. A wrong last digit, or a
        ' one-digit input, gives -1.
        Assert.Equal(4901234, fncCheckJAN_Tool("4901234567894", True))
        Assert.Equal(491234, fncCheckJAN_Tool("49123456", True))
        Assert.Equal(-1, fncCheckJAN_Tool("4901234567895", True))
        Assert.Equal(-1, fncCheckJAN_Tool("0", True))
        Assert.Equal("内税", fncGetTaxName(1))
        ' Half-width ｱ and ｲ are one Shift_JIS byte each, so padding to 4 bytes adds two spaces.
        ' あいう is six bytes, and cutting it to 5 keeps あい (4 bytes) rather than half of う.
        Assert.Equal("ｱｲ  ", fncPadRightByte("ｱｲ", 4))
        Assert.Equal("あい", fncTrimByteSize("あいう", 5))
        Assert.True(fncCheck_2ByteStr("A-あ"))
        Assert.False(fncCheck_2ByteStr("ｱｲｳ-1"))
        ' Three digits are read as month and day in the current year, six as a two-digit year with
        ' month and day, and eight as a full date. Month 13 and letters give "".
        Assert.Equal(Format(Today, "yyyy") & "/03/15", fcCheckDate("315"))
        Assert.Equal("2026/12/24", fcCheckDate("261224"))
        Assert.Equal("", fcCheckDate("20261301"))
        Assert.Equal("", fcCheckDate("abc"))
        Assert.Equal("", fncCheckPrinter("no such printer"))
        Assert.Equal("未登録", fncGetNM_MyTable(New DataTable, 1))
    End Sub

    <Fact>
    Public Sub Lookups_FillCodeAndName_OnBothScreensAndInTheGrid()
        Ui.Run(Sub()
                   Using frm As frmH0239DK = Ui.StartForm()
                       ' Home on the store field, then a store chosen from the list
                       Ui.AnswerList(102)
                       ' The list that Home opens is answered with code 102, and its name fills
                       ' the label. 999 is not in gdtbTENPO, so the look-up falls back to 未登録.
                       Ui.Key(frm.txtTenpo, Keys.Home)
                       Assert.Equal("102", frm.txtTenpo.Text)
                       Assert.Equal("駅前店", frm.lblTenpoNM.Text)
                       Assert.Equal("未登録", fncGetNM_MyTable(gdtbTENPO, 999))

                       ' a click on the brand caption; cancel leaves the field as it was
                       Ui.AnswerList(-1)
                       ' An answer of -1 cancels the list that the caption click opens.
                       subInvoke(frm.lblSiireCD, "OnClick", EventArgs.Empty)
                       Assert.Equal("", frm.txtSiire.Text)

                       ' the brand combo holds the brand master in code order, and opens again after a choice
                       Assert.Equal(3, frm.cboSiire.Items.Count)
                       Dim strExpected() As String = {"", "1002 ブランドＢ", "1003 ブランドＣ"}
                       Dim intWidth As Integer = frm.cboSiire.Width      ' the designer's 20, scaled with the form
                       ' Choosing index 1 and then index 2 checks that the combo can be dropped
                       ' again after a choice has closed it twice. Each pass must still fill the
                       ' code and name and leave the width unchanged.
                       For Each intIdx As Integer In {1, 2}
                           ' as a click does under Mono: the choice moves the focus, which closes the
                           ' list, and the mouse-up closes it a second time
                           frm.cboSiire.Focus()
                           frm.cboSiire.DroppedDown = True
                           Ui.Pump(2)
                           frm.cboSiire.SelectedIndex = intIdx
                           subInvoke(frm.cboSiire, "OnSelectionChangeCommitted", EventArgs.Empty)
                           subInvoke(frm.cboSiire, "OnDropDownClosed", EventArgs.Empty)
                           Assert.Equal(strExpected(intIdx), frm.txtSiire.Text & " " & frm.lblSiireNM.Text)
                           Assert.Equal(intWidth, frm.cboSiire.Width)
                       Next

                       ' the copy screen's staff field
                       Dim strName As String = ""
                       ' The copy screen's checks run inside the answer handler while that screen
                       ' is open. What it reads is kept in strName and asserted after F5 returns.
                       Ui.Answer(Of frmCopyDenp)(Sub(f)
                                                     Ui.AnswerList(3)
                                                     f.txtTanto.Focus()
                                                     Ui.Key(f.txtTanto, Keys.Home)
                                                     strName = f.txtTanto.Text & " " & f.lblTantoNM.Text
                                                     f.btn01.PerformClick()
                                                 End Sub)
                       frm.CntFP.cntFkey_Down_Chk(5)
                       Assert.Equal("3 佐藤 次郎", strName)

                       ' Home in the grid's department and season cells
                       SlipTests.fncNewSlipKeys(frm)
                       ' gudtMeisai is indexed from 1, so the grid's row 0 is gudtMeisai(1).
                       ' Choosing department 20 fills its name and sets the line's tax type to 1.
                       Ui.AnswerList(20)
                       Ui.Key(frm.mrsMeisai.EditingControl, Keys.Home)
                       Assert.Equal("紳士服", frm.mrsMeisai(0, "BUMON_NM").Value)
                       Assert.Equal(1, gudtMeisai(1).intTAXKUBN)
                       ' The item number and two blanks move the editing on to the season cell,
                       ' where Home chooses season 2.
                       Ui.TypeCells(frm, "X-1", "", "")
                       Ui.AnswerList(2)
                       Ui.Key(frm.mrsMeisai.EditingControl, Keys.Home)
                       Assert.Equal(2, gudtMeisai(1).intKISETU)

                   End Using
               End Sub)
    End Sub

    ''' <summary> 次のカレンダーで dtm を選ぶ </summary>
    Private Shared Sub subAnswerCalendar(ByVal dtm As Date)
        ' Sets the month calendar to dtm and presses the form's AcceptButton. It must be armed
        ' before the key or click that opens the calendar.
        Ui.Answer(Of FrmMCalendar.mFrmMCalendar)(Sub(f)
                                                     f.mclMCalender1.SetDate(dtm)
                                                     DirectCast(f.AcceptButton, Button).PerformClick()
                                                 End Sub)
    End Sub

    <Fact>
    Public Sub Calendar_FillsTheDateField_FromKeyAndCaption()
        Ui.Run(Sub()
                   Using frm As frmH0239DK = Ui.StartForm()
                       subAnswerCalendar(#12/24/2026#)
                       Ui.Key(frm.txtSDate, Keys.Home)
                       Assert.Equal("2026/12/24", frm.txtSDate.Text)
                       Assert.Same(frm.txtDenp, frm.ActiveControl)

                       ' the copy screen's caption fills its date field, not the caption
                       Dim strDate As String = ""
                       ' The calendar answer is armed inside the copy screen's handler. The
                       ' expected caption text equals the main form's lblSDate, so the click
                       ' leaves the copy screen's caption as it was.
                       Ui.Answer(Of frmCopyDenp)(Sub(f)
                                                     subAnswerCalendar(#1/5/2027#)
                                                     subInvoke(f.lblSDate, "OnClick", EventArgs.Empty)
                                                     strDate = f.txtSDate.Text & " " & f.lblSDate.Text
                                                     f.btn01.PerformClick()
                                                 End Sub)
                       frm.CntFP.cntFkey_Down_Chk(5)
                       Assert.Equal("2027/01/05 " & frm.lblSDate.Text, strDate)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub Settings_RenamedCaptionAndHiddenField_AreSavedAndLaidOut()
        Dim strXML As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "INI", "H0239DK_発注入力.xml")
        ' The test changes the real settings file beside the test binaries, so its text is read
        ' first and written back in Finally, even when an assertion fails.
        Dim str元 As String = IO.File.ReadAllText(strXML)
        Try
            Ui.Run(Sub()
                       Using frm As frmH0239DK = Ui.StartForm()
                           Ui.Answer(Of frmH0239DK_設定)(Sub(f)
                                                            ' Row 3 renames the 備考 caption and row 4 sets the
                                                            ' level of 掛率 to 0. With level 0 the 掛率 field is
                                                            ' hidden, while 備考 stays shown.
                                                            f.dgv項目.Rows(3).Cells("strName").Value = "メモ欄:"
                                                            f.dgv項目.Rows(4).Cells("intLevel").Value = "0"
                                                            f.btnOK.PerformClick()
                                                        End Sub)
                           frm.CntFP.cntsubFP_Disp(2)
                           frm.CntFP.cntFkey_Down_Chk(5)
                           Assert.Equal("メモ欄:", frm.lblBiko.Text)
                           Assert.False(frm.txt掛率.Visible)
                           Assert.True(frm.txtBiko.Visible)
                       End Using
                   End Sub)
            ' The saved entry is the caption followed by comma-separated four-digit values. For 掛率
            ' the first value reads 0000 after its level was set to 0.
            Assert.Contains("<Xml備考>メモ欄:,0001,0001,0004,", IO.File.ReadAllText(strXML))
            Assert.Contains("<Xml掛率>掛率 :,0000,", IO.File.ReadAllText(strXML))
        Finally
            IO.File.WriteAllText(strXML, str元)
        End Try
    End Sub

End Class
