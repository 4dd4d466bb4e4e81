Namespace FrmMCalendar

    ''' <summary>
    ''' 年月日の選択（カレンダー）
    ''' </summary>
    Public Class mFrmMCalendar
        Inherits Form

        Public WithEvents mclMCalender1 As New MonthCalendar
        ''' <summary>
        ''' Set True only when a date is chosen; Cancel leaves this flag and mdtmOutDate as they
        ''' were.
        ''' </summary>
        Public mblnOutFlag As Boolean
        Public mdtmOutDate As Date

        Private WithEvents btnOK As New Button
        Private ReadOnly btnCancel As New Button

        Public Sub New()
            ' Only one day can be selected, so SelectionStart and SelectionEnd are the same day,
            ' which btnOK_Click reads.
            mclMCalender1.MaxSelectionCount = 1
            mclMCalender1.Dock = DockStyle.Top
            frmMs_Get.subInitDialog(Me, "", New Size(mclMCalender1.Width + 10, mclMCalender1.Height + 40), btnOK, btnCancel, DialogResult.Cancel, mclMCalender1)
            ' With a manual start position, the form opens at Location, so the caller sets
            ' Location before showing it.
            Me.StartPosition = FormStartPosition.Manual
            Me.FormBorderStyle = FormBorderStyle.FixedToolWindow
            Me.AcceptButton = btnOK
        End Sub

        ''' <summary> 週の開始曜日（1:日曜 ～ 7:土曜、0:既定） </summary>
        Public WriteOnly Property Ini週開始曜日() As Integer
            Set(ByVal value As Integer)
                If value >= 1 And value <= 7 Then
                    ' The Day enum starts with Monday = 0, so (value + 5) Mod 7 maps 1 (Sunday) to
                    ' 6 = Day.Sunday and 7 (Saturday) to 5 = Day.Saturday; 0 or any out-of-range
                    ' value keeps the current first day.
                    mclMCalender1.FirstDayOfWeek = CType((value + 5) Mod 7, Day)
                End If
            End Set
        End Property

        ''' <summary> 日付の決定（OK、または日付のクリック） </summary>
        Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click, mclMCalender1.DateSelected
            ' This also runs on DateSelected, so clicking a date closes the dialog at once; .Date
            ' drops any time part, and setting DialogResult closes a modally shown form.
            mdtmOutDate = mclMCalender1.SelectionEnd.Date
            mblnOutFlag = True
            Me.DialogResult = DialogResult.OK
        End Sub

    End Class

End Namespace
