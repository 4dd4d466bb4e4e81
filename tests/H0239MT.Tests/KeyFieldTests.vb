''' <summary> The key fields' checks and the function keys (the input controls). </summary>
Public Class KeyFieldTests

    ''' <summary> 項目に入れて Enter。誤りのメッセージが出る時はそれを閉じて、その文を返す </summary>
    Private Shared Function fncEnter(ByVal txt As NnsTextBox.NnsTextBox, ByVal strText As String, Optional ByVal blnMsg As Boolean = False) As String
        ' The focus is set before the text so the key reaches this field. When blnMsg is True, the
        ' answer is armed before the Enter, so the message box is closed with OK and its text is
        ' collected; otherwise an empty string comes back.
        txt.Focus()
        txt.Text = strText
        Dim sbMsg As New Text.StringBuilder
        If blnMsg Then sbMsg = Ui.AnswerMessage(DialogResult.OK)
        Ui.Key(txt, Keys.Enter)
        Ui.Pump()
        Return sbMsg.ToString
    End Function

    <Fact>
    Public Sub KeyFields_RefuseWrongValues_AndTakeRightOnes()
        Ui.Run(Sub()
                   Using frm As frmH0239DK = Ui.StartForm()
                       ' number 0..99
                       Assert.Equal("入力の値が正しくありません", fncEnter(frm.txt掛率, "100", True))
                       ' A refused value also sets NnsErrValue and keeps the focus in the field.
                       ' The accepted 55 clears the flag and moves the focus to txt発注区分.
                       Assert.True(frm.txt掛率.NnsErrValue)
                       Assert.Same(frm.txt掛率, frm.ActiveControl)
                       fncEnter(frm.txt掛率, "55")
                       Assert.False(frm.txt掛率.NnsErrValue)
                       Assert.Same(frm.txt発注区分, frm.ActiveControl)

                       ' only the characters 1, 2, 3
                       Assert.Equal("入力の値が正しくありません", fncEnter(frm.txt発注区分, "4", True))
                       fncEnter(frm.txt発注区分, "2")
                       Assert.Same(frm.txtSDate, frm.ActiveControl)

                       ' a real date, shown as yyyy/MM/dd
                       Assert.Equal("入力の日付が正しくありません", fncEnter(frm.txtSDate, "20260230", True))
                       ' 20260230 is refused because February has no 30th. The accepted 20261224
                       ' is written back with slashes, and the focus then skips to txtDenp.
                       fncEnter(frm.txtSDate, "20261224")
                       Assert.Equal("2026/12/24", frm.txtSDate.Text)
                       Assert.Same(frm.txtDenp, frm.ActiveControl)

                       ' at most 50 Shift_JIS bytes (no message set for this field)
                       fncEnter(frm.txtBiko, New String("あ"c, 26))
                       ' A full-width あ takes two Shift_JIS bytes, so 26 of them make 52 bytes,
                       ' over the limit: the flag is set with no message and the focus stays. 25
                       ' of them make exactly 50 bytes and pass.
                       Assert.True(frm.txtBiko.NnsErrValue)
                       Assert.Same(frm.txtBiko, frm.ActiveControl)
                       fncEnter(frm.txtBiko, New String("あ"c, 25))
                       Assert.False(frm.txtBiko.NnsErrValue)

                       ' not a number
                       Assert.Equal("入力の値が正しくありません", fncEnter(frm.txtTenpo, "12a", True))
                       fncEnter(frm.txtTenpo, "101")
                       Assert.False(frm.txtTenpo.NnsErrValue)

                       ' a blank staff code is asked for before the slip number is taken
                       frm.txtTanto.Text = ""
                       ' With txtTanto emptied, Enter on the slip number stops at the staff check
                       ' and sends the focus back to txtTanto.
                       Assert.Equal("担当者の入力がありません", fncEnter(frm.txtDenp, "1", True))
                       Assert.Same(frm.txtTanto, frm.ActiveControl)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub FunctionKeys_WithAndWithoutShift_AndADisabledKey()
        Ui.Run(Sub()
                   Using frm As frmH0239DK = Ui.StartForm()
                       Dim strOpened As String = ""
                       ' Each answer is armed before the key that opens its screen. The handler
                       ' appends the form's type name and closes the form, so strOpened records
                       ' the screens in the order they opened.
                       Ui.Answer(Of Form)(Sub(f)
                                              strOpened &= f.GetType.Name & " "
                                              f.Close()
                                          End Sub, "frmH0239DK_設定")
                       ' Shift is sent as its own key-down and key-up around F5. The form sees
                       ' Shift+F5 first, which opens the settings screen, and after the key-up,
                       ' plain F5 opens the copy screen.
                       Ui.Key(frm, Keys.ShiftKey)
                       Ui.Key(frm, Keys.F5 Or Keys.Shift)
                       Ui.Key(frm, Keys.ShiftKey, "OnKeyUp")
                       Ui.Answer(Of Form)(Sub(f)
                                              strOpened &= f.GetType.Name & " "
                                              f.Close()
                                          End Sub, "frmCopyDenp")
                       Ui.Key(frm, Keys.F5)
                       Assert.Equal("frmH0239DK_設定 frmCopyDenp ", strOpened)

                       ' F12 is off until the slip's keys are in: nothing happens
                       Ui.Key(frm, Keys.F12)
                       ' An empty grid and a single open form show that F12 neither started a save
                       ' nor opened a dialog.
                       Assert.Equal(0, frm.mrsMeisai.RowCount)
                       Assert.Equal(1, Application.OpenForms.Count)
                   End Using
               End Sub)
    End Sub

End Class
