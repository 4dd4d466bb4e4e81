Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the tests' form work on one long-lived thread (Mono's Windows Forms ties a window to the
''' thread that made it, and the program's dialogs live in module fields), starts the program's
''' main screen, and answers modal dialogs from a timer on that thread.
''' </summary>
Public Module Ui

    ''' <summary>
    ''' Run adds work to this queue, and the single UI thread takes the items one at a time, in the
    ''' order they were added.
    ''' </summary>
    Private ReadOnly mQueue As New Concurrent.BlockingCollection(Of Action)
    ''' <summary>
    ''' The field initializer starts the thread the first time the module is used, before any Run
    ''' call.
    ''' </summary>
    Private ReadOnly mThread As Thread = fncStartThread()

    Private Function fncStartThread() As Thread
        Dim thr As New Thread(Sub()
                                  ' GetConsumingEnumerable blocks while the queue is empty, so
                                  ' this loop lasts for the life of the test process.
                                  For Each act As Action In mQueue.GetConsumingEnumerable()
                                      act()
                                  Next
                              End Sub)
        ' As a background thread it does not keep the process alive. STA apartment state is set
        ' before Start because Windows Forms dialogs need it.
        thr.IsBackground = True
        thr.SetApartmentState(ApartmentState.STA)
        thr.Start()
        Return thr
    End Function

    ''' <summary> act を UI スレッドで実行し、終わるまで待つ（例外はそのまま投げ直す） </summary>
    Public Sub Run(ByVal act As Action)
        Dim exAct As Exception = Nothing
        Using evtDone As New ManualResetEventSlim
            mQueue.Add(Sub()
                           Try
                               act()
                           Catch ex As Exception
                               ' Catching here keeps the UI thread's loop alive after a failing
                               ' test. The caller rethrows the captured exception instead.
                               exAct = ex
                           End Try
                           ' Set runs after both success and failure, so the waiting caller is
                           ' always released unless act hangs.
                           evtDone.Set()
                       End Sub)
            ' After 60 seconds the open forms are listed, and modal ones get Cancel through
            ' BeginInvoke so the stuck act can unwind. A further 10 seconds is allowed before the
            ' TimeoutException is raised, leaving the thread free for the next test.
            If Not evtDone.Wait(TimeSpan.FromSeconds(60)) Then
                ' 残ったダイアログを閉じて、次のテストが UI スレッドを使えるようにする
                Dim strForms As String = ""
                For Each frm As Form In Application.OpenForms.Cast(Of Form).ToList
                    strForms &= " [" & frm.GetType.Name & " " & frm.Text & " " & fncMessageText(frm) & "]"
                    If frm.Modal Then frm.BeginInvoke(Sub() frm.DialogResult = DialogResult.Cancel)
                Next
                evtDone.Wait(TimeSpan.FromSeconds(10))
                Throw New TimeoutException("UI thread: open forms" & strForms)
            End If
        End Using
        ' ExceptionDispatchInfo rethrows the original exception with its stack trace from the UI
        ' thread intact.
        If exAct IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(exAct).Throw()
    End Sub

    ''' <summary>
    ''' Each pass handles pending messages, then sleeps 5 ms. The default of 20 passes lets timers
    ''' such as the 30 ms answer timer fire at least once.
    ''' </summary>
    Public Sub Pump(Optional ByVal intTimes As Integer = 20)
        For intI As Integer = 1 To intTimes
            Application.DoEvents()
            Thread.Sleep(5)
        Next
    End Sub

    ''' <summary> ctl にキーを送る（KeyDown、又は strEvent の OnKeyUp） </summary>
    Public Sub Key(ByVal ctl As Control, ByVal keyData As Keys, Optional ByVal strEvent As String = "OnKeyDown")
        ' OnKeyDown and OnKeyUp are protected, so reflection is used. strEvent can name any
        ' non-public instance method on Control that takes a single KeyEventArgs.
        GetType(Control).GetMethod(strEvent, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(ctl, {New KeyEventArgs(keyData)})
        Pump(2)
    End Sub

    ''' <summary> 明細の現在セルから順に入力して Enter（Nothing は入力せずに Enter） </summary>
    Public Sub TypeCells(ByVal frm As frmH0239DK, ByVal ParamArray strTexts() As String)
        For Each strText As String In strTexts
            ' Text goes into the current editing control, so a cell must be in edit mode. Nothing
            ' leaves the cell as it is.
            If strText IsNot Nothing Then frm.mrsMeisai.EditingControl.Text = strText
            ' Moving to the next cell stands in for pressing Enter, which runs the program's
            ' cell-leave handling.
            GrapeCity.Win.MultiRow.SelectionActions.MoveToNextCell.Execute(frm.mrsMeisai)
            Pump(2)
        Next
    End Sub

    ''' <summary> 明細のセルをクリック </summary>
    Public Sub ClickCell(ByVal frm As frmH0239DK, ByVal intRow As Integer, ByVal strCell As String)
        Dim dgv As DataGridView = DirectCast(frm.mrsMeisai.Controls(0), DataGridView)
        ' The click lands at the centre of the cell's shown rectangle. For example, a cell at X
        ' 100 with width 60 is clicked at x 130.
        Dim rct As Rectangle = dgv.GetCellDisplayRectangle(dgv.Columns(strCell).Index, intRow, False)
        GetType(Control).GetMethod("OnMouseDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(dgv,
            {New MouseEventArgs(MouseButtons.Left, 1, rct.X + rct.Width \ 2, rct.Y + rct.Height \ 2, 0)})
        Pump(2)
    End Sub

    ''' <summary> 主画面を開き、開始処理（DB・一覧・担当者）が終わるまで待つ。actAnswers は開始中のダイアログへの答え </summary>
    Public Function StartForm(Optional ByVal actAnswers As Action = Nothing) As frmH0239DK
        ' Mono makes the main screen the owner of the module's dialogs, so closing the screen of an
        ' earlier test disposed them
        If gFrmMs_Get.IsDisposed Then gFrmMs_Get = New frmMs_Get
        If mobjDENP_Get.IsDisposed Then mobjDENP_Get = New frmDENP_Get
        If gobjPassWord.IsDisposed Then gobjPassWord = New FrmPassWard.frmPassW
        ' Answers left over from an earlier test are dropped before this test queues its own.
        mAnswers.Clear()
        mlstAnswered.Clear()
        ' actAnswers runs before Show because start-up can open modal dialogs before Show returns.
        If actAnswers IsNot Nothing Then actAnswers()
        Dim frm As New frmH0239DK
        frm.Show()
        ' Start-up is treated as finished once pnlKey is enabled. After 200 single pumps the
        ' method carries on regardless, and the test's assertions then report the failure.
        For intI As Integer = 1 To 200
            If frm.pnlKey.Enabled Then Exit For
            Pump(1)
        Next
        Pump()
        gblnIni実行chk = False
        Return frm
    End Function

    ''' <summary> 開いたダイアログへの答え（順に使う） </summary>
    Private ReadOnly mAnswers As New Queue(Of KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form)))
    Private mtmrAnswer As Windows.Forms.Timer
    ''' <summary>
    ''' A form stays in this list until it hides, so the timer cannot answer the same dialog again
    ''' while it is closing.
    ''' </summary>
    Private ReadOnly mlstAnswered As New List(Of Form)      '答えて閉じるのを待つフォーム

    ''' <summary> 次に開く T（strTypeName の時はその型名）のモーダルフォームを act で答える </summary>
    Public Sub Answer(Of T As Form)(ByVal act As Action(Of T), Optional ByVal strTypeName As String = Nothing)
        mAnswers.Enqueue(New KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))(
            Function(frm) TypeOf frm Is T AndAlso (strTypeName Is Nothing OrElse frm.GetType.Name = strTypeName),
            Sub(frm) act(DirectCast(frm, T))))
        ' The timer is made once, on the first Answer call. That call happens on the UI thread, so
        ' Tick also runs there.
        If mtmrAnswer Is Nothing Then
            mtmrAnswer = New Windows.Forms.Timer With {.Interval = 30}
            AddHandler mtmrAnswer.Tick, AddressOf subAnswer_Tick
            mtmrAnswer.Start()
        End If
    End Sub

    Private Sub subAnswer_Tick(ByVal sender As Object, ByVal e As EventArgs)
        ' With no answers queued, open dialogs are left alone.
        If mAnswers.Count = 0 Then Exit Sub
        For Each frm As Form In Application.OpenForms
            ' A form qualifies only if it is visible, modal, not already answered and accepted by
            ' the head entry's test.
            If frm.Visible AndAlso frm.Modal AndAlso Not mlstAnswered.Contains(frm) AndAlso mAnswers.Peek.Key(frm) Then
                mlstAnswered.Add(frm)
                Dim hndHide As EventHandler = Nothing
                hndHide = Sub()
                              If frm.Visible Then Exit Sub
                              mlstAnswered.Remove(frm)
                              RemoveHandler frm.VisibleChanged, hndHide
                          End Sub
                ' The handler removes itself once the form hides, so repeated dialog instances do
                ' not pile up handlers.
                AddHandler frm.VisibleChanged, hndHide
                ' 後で実行：答えの中で開くダイアログにも、このタイマーが答えられるように
                Dim act As Action(Of Form) = mAnswers.Dequeue().Value
                frm.BeginInvoke(Sub() act(frm))
                ' Only one dialog is answered per tick.
                Exit For
            End If
        Next
    End Sub

    ''' <summary> 次の MessageBox を result で閉じる。返す箱にその文が入る </summary>
    Public Function AnswerMessage(ByVal result As DialogResult) As Text.StringBuilder
        ' The builder is returned empty and filled only when the box is answered, so callers read
        ' it after the dialog has closed.
        Dim sbText As New Text.StringBuilder
        Answer(Of Form)(Sub(frm)
                            sbText.Append(fncMessageText(frm))
                            frm.DialogResult = result
                        End Sub, "MessageBoxForm")
        Return sbText
    End Function

    ''' <summary> 次のマスター一覧で コード lngCD の行を選ぶ（-1 の時はキャンセル） </summary>
    Public Sub AnswerList(ByVal lngCD As Long)
        Answer(Of frmMs_Get)(Sub(frm)
                                 ' Any negative code cancels the list.
                                 If lngCD < 0 Then
                                     frm.CancelButton.PerformClick()
                                     Exit Sub
                                 End If
                                 For Each row As DataGridViewRow In frm.dgvList.Rows
                                     ' The loop does not stop at a match, so the last matching row
                                     ' becomes current. If no row matches, OK is pressed with
                                     ' whatever row is already current.
                                     If CLng(row.Cells(0).Value) = lngCD Then frm.dgvList.CurrentCell = row.Cells(0)
                                 Next
                                 frm.btnOK.PerformClick()
                             End Sub)
    End Sub

    ''' <summary> 次のパスワード入力に strPass を入れて OK </summary>
    Public Sub AnswerPassword(ByVal strPass As String)
        Answer(Of FrmPassWard.frmPassW)(Sub(frm)
                                            ' The password text goes into the dialog's first
                                            ' control.
                                            frm.Controls(0).Text = strPass
                                            DirectCast(frm.AcceptButton, Button).PerformClick()
                                        End Sub)
    End Sub

    ''' <summary> MessageBox（Mono の MessageBoxForm）の文 </summary>
    Private Function fncMessageText(ByVal frm As Form) As String
        Dim fld As FieldInfo = frm.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        ' A form without the msgbox_text field gives an empty string, so timeout reports and
        ' message answers never fail on other forms.
        Return If(fld Is Nothing, "", CStr(fld.GetValue(frm)))
    End Function

End Module
