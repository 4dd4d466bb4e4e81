Namespace cntFkeyPanel

    ''' <summary>
    ''' ファンクションキーパネル（画面下部）。
    ''' 上段にメッセージ行、下段に F1～F12 の 12 個のボタンを並べる。Shift 中は同じボタンに
    ''' F13～F24 を表示する。キー（cntFkey_Down_Chk）又はクリックで cntFkey_Down を発生させる。
    ''' </summary>
    Public Class cntFkeyPanel
        Inherits UserControl

#Region "  イベント  "

        ''' <summary>有効なファンクションが押された（e = 1～24）</summary>
        Public Event cntFkey_Down(ByVal e As Integer)
        ''' <summary>ボタン上にマウスが入った（True）／出た（False）。intI は表示中の F 番号</summary>
        Public Event cntFkey_Mouse(ByVal e As Boolean, ByVal intI As Integer)

#End Region

#Region "  変数宣言  "

        ''' <summary>
        ''' Arrays are declared up to this bound, so each has slots 0 to 24; slot 0 is never a key,
        ''' and F1 to F24 map directly to indexes 1 to 24.
        ''' </summary>
        Private Const C_KEY_MAX As Integer = 24             ' F1～F24
        Private Const C_BTN_MAX As Integer = 12             ' ボタン数

        ''' <summary>
        ''' A key counts as usable only when its flag here is True and its button name in
        ''' mcntFPstrB_NAME is not empty (see fncFkeyEnabled).
        ''' </summary>
        Public mcntFPintF_FUNC(C_KEY_MAX) As Boolean        ' 有効フラグ
        Public mcntFPstrL_NAME(C_KEY_MAX) As String         ' キー名（"F1" 等）
        Public mcntFPstrB_NAME(C_KEY_MAX) As String         ' ボタン名（"終了" 等）
        Public mcntFPcolBColor(C_KEY_MAX) As Color          ' 背景色
        Public mcntFPcolFColor(C_KEY_MAX) As Color          ' 文字色
        Public mcntFPstrMsg As String = ""                  ' メッセージ行

        ''' <summary>
        ''' Indexed by button position 1 to 12; slot 0 stays Nothing.
        ''' </summary>
        Private mbtnFkey(C_BTN_MAX) As Button               ' 1～12 を使用
        Private mlblMsg As Label
        ''' <summary>
        ''' Added to a button's position (1 to 12) to get the F number it stands for, so it only
        ''' ever holds 0 or 12.
        ''' </summary>
        Private mintShift As Integer = 0                    ' 0:F1～F12 表示  12:F13～F24 表示

#End Region

        Public Sub New()
            Dim intI As Integer
            Dim intX As Integer

            Me.SuspendLayout()
            Me.Size = New Size(1012, 100)

            ' メッセージ行
            mlblMsg = New Label
            With mlblMsg
                .Location = New Point(4, 4)
                .Size = New Size(1004, 26)
                .BorderStyle = BorderStyle.Fixed3D
                .BackColor = Color.White
                .Font = New Font("ＭＳ ゴシック", 12.0!, FontStyle.Regular, GraphicsUnit.Point, CType(128, Byte))
                .TextAlign = ContentAlignment.MiddleLeft
            End With
            Me.Controls.Add(mlblMsg)

            ' ボタン（4 個ずつ間を空ける）
            For intI = 1 To C_BTN_MAX
                ' Buttons sit 82 px apart, with 8 px more after each group of four; e.g. button 5
                ' is at 4 + 4*82 + 1*8 = 340, and button 12 at 922, ending at 1002 inside the
                ' 1012-wide panel.
                intX = 4 + (intI - 1) * 82 + ((intI - 1) \ 4) * 8
                mbtnFkey(intI) = New Button
                With mbtnFkey(intI)
                    .Name = "btnF" & intI.ToString
                    ' The position 1 to 12 kept here is read back by the click and mouse handlers,
                    ' which add mintShift to it.
                    .Tag = intI
                    .Location = New Point(intX, 34)
                    .Size = New Size(80, 62)
                    .Font = New Font("ＭＳ ゴシック", 11.25!, FontStyle.Regular, GraphicsUnit.Point, CType(128, Byte))
                    .TabStop = False                        ' フォームの Enter／Tab 移動に含めない
                    .UseVisualStyleBackColor = False
                    ' Buttons stay disabled until cntsubFP_Disp mode 1 or 2 runs subDispButton.
                    .Enabled = False
                End With
                AddHandler mbtnFkey(intI).Click, AddressOf btnFkey_Click
                AddHandler mbtnFkey(intI).MouseEnter, AddressOf btnFkey_MouseEnter
                AddHandler mbtnFkey(intI).MouseLeave, AddressOf btnFkey_MouseLeave
                Me.Controls.Add(mbtnFkey(intI))
            Next

            Me.ResumeLayout(False)
            ' Runs last, so the arrays are cleared but nothing is shown yet; callers fill the
            ' arrays and then call cntsubFP_Disp.
            mcntFP_Init()
        End Sub

#Region "  公開メソッド  "

        ''' <summary>パラメータの初期化</summary>
        Public Sub mcntFP_Init()
            ' ReDim without Preserve makes new arrays, so every flag goes back to False and any
            ' array a caller held from before is no longer the one the panel reads.
            ReDim mcntFPintF_FUNC(C_KEY_MAX)
            ReDim mcntFPstrL_NAME(C_KEY_MAX)
            ReDim mcntFPstrB_NAME(C_KEY_MAX)
            ReDim mcntFPcolBColor(C_KEY_MAX)
            ReDim mcntFPcolFColor(C_KEY_MAX)
            For intI As Integer = 0 To C_KEY_MAX
                mcntFPstrL_NAME(intI) = ""
                mcntFPstrB_NAME(intI) = ""
                mcntFPcolBColor(intI) = SystemColors.Control
                mcntFPcolFColor(intI) = SystemColors.ControlText
            Next
            mcntFPstrMsg = ""
        End Sub

        ''' <summary>
        ''' 表示処理  1:F1～F12 を表示  2:F13～F24 を表示（Shift 中）  5:メッセージ行を表示
        ''' </summary>
        Public Sub cntsubFP_Disp(ByVal intMode As Integer)
            ' Any other mode does nothing; mode 5 touches only the message row, leaving the
            ' buttons on whatever set was last shown.
            Select Case intMode
                Case 1
                    mintShift = 0
                    subDispButton()
                Case 2
                    mintShift = C_BTN_MAX
                    subDispButton()
                Case 5
                    ' Joining with "" shows a Nothing message as blank text.
                    mlblMsg.Text = "" & mcntFPstrMsg
                    mlblMsg.Refresh()
            End Select
        End Sub

        ''' <summary>ファンクションキー押下（intKey = 1～24）。Shift 表示中の 1～12 は 13～24 とする。</summary>
        Public Sub cntFkey_Down_Chk(ByVal intKey As Integer)
            ' Only 1 to 12 are shifted: with F13 to F24 shown, key 3 becomes 15, while 13 to 24
            ' pass unchanged whichever set is shown; values outside 1 to 24 are dropped by
            ' fncFkeyEnabled.
            If 1 <= intKey AndAlso intKey <= C_BTN_MAX Then intKey += mintShift
            If fncFkeyEnabled(intKey) Then
                RaiseEvent cntFkey_Down(intKey)
            End If
        End Sub

        ''' <summary>ボタンにフォーカスを移す（intKey = 1～24）</summary>
        Public Sub cntsubFP_Focus(ByVal intKey As Integer)
            ' Keys 13 to 24 land on the same button as 1 to 12, e.g. 15 goes to button 3, whatever
            ' set is shown; 0, negatives and values above 24 are ignored.
            If C_BTN_MAX < intKey Then intKey -= C_BTN_MAX
            If 1 <= intKey AndAlso intKey <= C_BTN_MAX Then
                mbtnFkey(intKey).Focus()
            End If
        End Sub

#End Region

#Region "  内部処理  "

        ''' <summary>有効なキー（有効フラグ On で、ボタン名が有る）</summary>
        Private Function fncFkeyEnabled(ByVal intKey As Integer) As Boolean
            ' Keeps out 0, negatives and values above 24 before the arrays are indexed.
            If intKey < 1 OrElse C_KEY_MAX < intKey Then Return False
            Return mcntFPintF_FUNC(intKey) AndAlso ("" & mcntFPstrB_NAME(intKey)) <> ""
        End Function

        ''' <summary>現在の表示セット（mintShift）でボタンを設定する</summary>
        Private Sub subDispButton()
            Dim intKey As Integer

            For intI As Integer = 1 To C_BTN_MAX
                ' Gives the F number for this position, 1 to 12 or 13 to 24.
                intKey = intI + mintShift
                With mbtnFkey(intI)
                    ' A blank name also leaves the button disabled below, since fncFkeyEnabled
                    ' needs a name.
                    If ("" & mcntFPstrB_NAME(intKey)) = "" Then
                        ' ボタン名の無い位置は空白で使用不可
                        .Text = ""
                        .BackColor = SystemColors.Control
                        .ForeColor = SystemColors.ControlText
                    Else
                        .Text = mcntFPstrL_NAME(intKey) & vbCrLf & mcntFPstrB_NAME(intKey)
                        .BackColor = mcntFPcolBColor(intKey)
                        .ForeColor = mcntFPcolFColor(intKey)
                    End If
                    ' Uses the same rule as cntFkey_Down_Chk, so a key that is ignored always
                    ' shows a disabled button.
                    .Enabled = fncFkeyEnabled(intKey)
                End With
            Next
        End Sub

        Private Sub btnFkey_Click(ByVal sender As Object, ByVal e As EventArgs)
            ' Clicks go through the same check and shift as the keyboard, so a button fires the F
            ' number it currently shows.
            cntFkey_Down_Chk(CInt(CType(sender, Button).Tag))
        End Sub

        Private Sub btnFkey_MouseEnter(ByVal sender As Object, ByVal e As EventArgs)
            ' Reports the F number shown, e.g. button 3 while shifted gives 15.
            RaiseEvent cntFkey_Mouse(True, CInt(CType(sender, Button).Tag) + mintShift)
        End Sub

        Private Sub btnFkey_MouseLeave(ByVal sender As Object, ByVal e As EventArgs)
            RaiseEvent cntFkey_Mouse(False, CInt(CType(sender, Button).Tag) + mintShift)
        End Sub

#End Region

    End Class

End Namespace
