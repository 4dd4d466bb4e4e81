Namespace FrmPassWard

    ''' <summary>
    ''' パスワード入力
    ''' 照合するパスワードを渡した時は、一致で Yes、不一致・キャンセルで No。
    ''' 渡さない時は、入力値（mintPassWord）を呼出し側が照合する。
    ''' </summary>
    Public Class frmPassW
        Inherits Form

        ''' <summary>
        ''' Holds the parsed entry after OK; it is 0 when the text was not a number, and it is reset
        ''' to 0 each time the form is shown.
        ''' </summary>
        Public mintPassWord As Integer          '入力されたパスワード

        Private ReadOnly mintCheckPass As Integer
        Private ReadOnly mblnCheck As Boolean
        Private ReadOnly txtPass As New TextBox
        Private WithEvents btnOK As New Button
        Private ReadOnly btnCancel As New Button

        Public Sub New()
            txtPass.Dock = DockStyle.Top
            txtPass.PasswordChar = "*"c
            ' Nine characters always fit in Integer (999999999 is below Integer.MaxValue), so a
            ' digit-only entry never fails on size.
            txtPass.MaxLength = 9
            frmMs_Get.subInitDialog(Me, "パスワード", New Size(240, 70), btnOK, btnCancel, DialogResult.No, txtPass)
            Me.AcceptButton = btnOK
        End Sub

        ''' <param name="intCheckPass">照合するパスワード</param>
        Public Sub New(ByVal intCheckPass As Integer)
            Me.New()
            mintCheckPass = intCheckPass
            mblnCheck = True
        End Sub

        ''' <summary>
        ''' Clears the entry and the previous result each time the form becomes visible, so one
        ''' instance can be shown repeatedly.
        ''' </summary>
        Protected Overrides Sub OnVisibleChanged(ByVal e As EventArgs)
            MyBase.OnVisibleChanged(e)
            If Me.Visible Then
                txtPass.Text = ""
                mintPassWord = 0
                txtPass.Focus()
            End If
        End Sub

        Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
            ' TryParse sets mintPassWord to 0 on non-numeric input; with no check password the
            ' result is still Yes, and the caller sees 0.
            Dim blnNum As Boolean = Integer.TryParse(txtPass.Text, mintPassWord)
            ' With a check password of 1234, the entry "1234" or "01234" parses to 1234 and gives
            ' Yes, while "abc" or "1235" shows the message and gives No.
            If mblnCheck AndAlso Not (blnNum AndAlso mintPassWord = mintCheckPass) Then
                MessageBox.Show("パスワードが違います。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Me.DialogResult = DialogResult.No
            Else
                Me.DialogResult = DialogResult.Yes
            End If
        End Sub

    End Class

End Namespace
