Imports System.ComponentModel
Imports System.Globalization

Namespace NnsTextBox

    ''' <summary>
    ''' 入力チェック付きテキストボックス。
    ''' 項目を離れる時（Validating）に NnsMode に従って値を検査し、誤りなら NnsMsg を表示して
    ''' NnsErrValue を True にし、フォーカスを留める。Enter キーでの次項目移動、入場時の全選択も行う。
    ''' </summary>
    Public Class NnsTextBox
        Inherits TextBox

#Region "  列挙型  "

        ''' <summary>文字種（保持のみ）</summary>
        Public Enum CHAR_MODE
            [Nothing]
            全て
        End Enum

        ''' <summary>入力チェックの種類</summary>
        Public Enum USE_MODE
            [STRING]            ' 文字列：NnsMaxByte（SJIS バイト数）と NnsOnlyChar
            NUM_SIGN            ' 数値：NnsMinValue～NnsMaxValue、NnsDecimal 桁、Nnsﾏｲﾅｽ
            ユーザー処理        ' チェック無し（フォーム側で処理）
            日付                ' 日付：yyyyMMdd 又は yyyy/MM/dd、NnsFormat で表示
            DateString          ' 日付と同じ
        End Enum

#End Region

#Region "  プロパティ  "

        ''' <summary>離脱チェックの全体スイッチ（全 NnsTextBox 共通）。フォームが F1,F3,F13 上で False にする。</summary>
        Public Shared Property NnsExitCheckSh As Boolean = True

        Public Property NnsCharMode As CHAR_MODE = CHAR_MODE.[Nothing]  ' 文字種（保持のみ）
        Public Property NnsMode As USE_MODE = USE_MODE.[STRING]         ' チェックの種類
        Public Property NnsDecimal As Integer = 0                       ' 小数部の最大桁数（NUM_SIGN）
        Public Property NnsDefault As String = ""                       ' 空白で離れた時の値（チェックしない）
        ''' <summary>
        ''' Left unchanged when a check is skipped (NnsExitCheck or NnsExitCheckSh off, or mode
        ''' ユーザー処理), so it reflects the last check actually run.
        ''' </summary>
        Public Property NnsErrValue As Boolean = False                  ' 直前のチェックが誤りの時 True
        Public Property NnsExitCheck As Boolean = True                  ' この項目の離脱チェック可否
        Public Property NnsFormat As String = ""                        ' 日付の表示書式（"0000/00/00"）
        Public Property NnsMaxByte As Integer = 32767                   ' 最大バイト数（Shift_JIS、STRING）
        Public Property NnsMaxValue As Decimal = 99999999D              ' 最大値（NUM_SIGN）
        Public Property NnsMinValue As Decimal = 0D                     ' 最小値（NUM_SIGN）
        Public Property NnsMsg As String = ""                           ' 誤り時のメッセージ（空白は表示しない）
        Public Property NnsNextFocus As Boolean = True                  ' Enter キーで次の項目へ移動
        Public Property NnsOnlyChar As String = ""                      ' 使用可能文字（空白は制限無し、STRING）
        Public Property NnsSelAll As Boolean = True                     ' 入った時に全選択
        Public Property Nnsﾏｲﾅｽ As Boolean = False                      ' マイナス値を許す（NUM_SIGN）

#End Region

#Region "  変数宣言  "

        ''' <summary>
        ''' Set in OnEnter and used and cleared by the first OnMouseUp that follows.
        ''' </summary>
        Private mblnMouseEnter As Boolean = False   ' マウスクリックで入った時 True
        ' 入ってからチェックが済むまで True。Mono は Form.Close 時や、フォーカス移動の間にある
        ' 項目にも Validating を発生させるため、入っていない（フォーカスも無い）項目は検証しない
        ' （.NET と同じ）
        Private mblnEntered As Boolean = False
        ''' <summary>
        ''' Also gates OnValidated, so the Validated event is raised only for a box whose Validating
        ''' passed the entered-or-focused test.
        ''' </summary>
        Private mblnValidate As Boolean = False     ' 今回の Validating で検証した時 True

#End Region

#Region "  イベント処理  "

        ''' <summary>離脱チェック。誤りならメッセージを出してフォーカスを留める。</summary>
        Protected Overrides Sub OnValidating(ByVal e As CancelEventArgs)
            ' A box that was entered and has not yet passed, or that still holds focus, is
            ' checked; any other box returns without raising the Validating event and leaves
            ' e.Cancel untouched.
            mblnValidate = mblnEntered OrElse Me.Focused
            If Not mblnValidate Then Exit Sub
            ' With either switch off or mode ユーザー処理, nothing is checked and NnsErrValue keeps its
            ' earlier value.
            If NnsExitCheck AndAlso NnsExitCheckSh AndAlso NnsMode <> USE_MODE.ユーザー処理 Then
                If fncCheckValue() Then
                    NnsErrValue = False
                Else
                    NnsErrValue = True
                    If NnsMsg <> "" Then
                        MessageBox.Show(NnsMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                    ' Cancel keeps focus here; mblnEntered then stays True, so the next Validating
                    ' checks again.
                    e.Cancel = True
                End If
            End If
            ' Reset only on success; if a form Validating handler cancels afterwards, focus stays
            ' here and Me.Focused still lets the next attempt be checked.
            If Not e.Cancel Then mblnEntered = False
            ' フォームの Validating は NnsErrValue 確定後に発生させる
            MyBase.OnValidating(e)
        End Sub

        ''' <summary>Validated も入った項目だけ（Mono は間の項目も検証するため）</summary>
        Protected Overrides Sub OnValidated(ByVal e As EventArgs)
            If mblnValidate Then MyBase.OnValidated(e)
        End Sub

        Protected Overrides Sub OnEnter(ByVal e As EventArgs)
            ' クリックで入った時は MouseUp でキャレットが置かれるので、そこで選択し直す
            mblnMouseEnter = (Control.MouseButtons <> MouseButtons.None)
            mblnEntered = True
            MyBase.OnEnter(e)
        End Sub

        Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
            ' Keyboard entry ends with all text selected; on a click entry the caret placed by
            ' MouseUp clears the selection, and OnMouseUp then restores it.
            If NnsSelAll Then Me.SelectAll()
            MyBase.OnGotFocus(e)
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            ' Only the first MouseUp after a click entry reselects everything, and only when the
            ' user did not drag out a selection.
            If mblnMouseEnter AndAlso NnsSelAll AndAlso Me.SelectionLength = 0 Then
                Me.SelectAll()
            End If
            mblnMouseEnter = False
            MyBase.OnMouseUp(e)
        End Sub

        ''' <summary>Enter キー：先に KeyDown イベント（フォームの処理）、その後 次項目へ移動</summary>
        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            ' The base call comes first so that form KeyDown handlers run and can set Handled or
            ' move focus before the move to the next field.
            MyBase.OnKeyDown(e)
            If e.KeyCode = Keys.Enter Then
                ' KeyDown の処理で Handled にした時、フォーカスを移した時は移動しない
                If NnsNextFocus AndAlso Not e.Handled AndAlso Me.Focused Then
                    Dim frm As Form = Me.FindForm()
                    If frm IsNot Nothing Then
                        ' Moves forward over tab stops only, includes nested controls, and wraps
                        ' to the first control after the last.
                        frm.SelectNextControl(Me, True, True, True, True)
                    End If
                End If
                e.SuppressKeyPress = True                   ' ビープ音・改行文字の抑止（Handled も True になる）
            End If
        End Sub

        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            ' Keys.Enter is 13, the carriage-return character; Handled is set before the base
            ' call, so KeyPress handlers see it already handled.
            If e.KeyChar = ChrW(Keys.Enter) Then
                e.Handled = True                            ' ビープ音の抑止
            End If
            MyBase.OnKeyPress(e)
        End Sub

#End Region

#Region "  チェック処理  "

        ''' <summary>入力値のチェック。空白は NnsDefault を入れて正常とする。</summary>
        ''' <returns>True:正常  False:誤り</returns>
        Private Function fncCheckValue() As Boolean
            ' Concatenating with "" turns a Nothing Text into "".
            Dim strText As String = "" & Me.Text

            ' STRING keeps spaces, so they count toward NnsMaxByte and must appear in NnsOnlyChar;
            ' other modes check the trimmed text, and only the date check rewrites Me.Text.
            If NnsMode <> USE_MODE.[STRING] Then strText = strText.Trim()
            If strText = "" Then
                ' Only an empty entry (or an all-blank one outside STRING) takes NnsDefault, which
                ' is never checked itself; assigning only on a change avoids a needless
                ' TextChanged.
                If Me.Text <> NnsDefault Then Me.Text = NnsDefault
                Return True
            End If

            Select Case NnsMode
                Case USE_MODE.NUM_SIGN
                    Return fncCheckNum(strText)
                Case USE_MODE.日付, USE_MODE.DateString
                    Return fncCheckDate(strText)
                ' STRING and any other unlisted mode use the string check.
                Case Else
                    Return fncCheckString(strText)
            End Select
        End Function

        ''' <summary>数値チェック（範囲、小数桁、マイナス）</summary>
        Private Function fncCheckNum(ByVal strText As String) As Boolean
            Dim decValue As Decimal
            Dim intPos As Integer

            ' Invariant culture with only a sign and a point allowed: "1,000", "1e3" and a comma
            ' decimal fail, while "-1.5" and "+2" pass.
            If Not Decimal.TryParse(strText, NumberStyles.AllowLeadingSign Or NumberStyles.AllowDecimalPoint,
                                    CultureInfo.InvariantCulture, decValue) Then
                Return False
            End If
            ' Negative values need Nnsﾏｲﾅｽ even when NnsMinValue is below zero; "-0" parses to 0
            ' and is allowed.
            If decValue < 0 AndAlso Not Nnsﾏｲﾅｽ Then Return False
            ' 小数部の桁数（末尾の 0 は数えない）
            intPos = strText.IndexOf("."c)
            ' With NnsDecimal = 1, "12.50" leaves "5", one digit, and passes; "12.55" has two
            ' digits and fails; "12." has none and passes.
            If intPos >= 0 AndAlso strText.Substring(intPos + 1).TrimEnd("0"c).Length > NnsDecimal Then
                Return False
            End If
            ' The range is inclusive at both ends.
            If decValue < NnsMinValue OrElse NnsMaxValue < decValue Then Return False

            Return True
        End Function

        ''' <summary>日付チェック（yyyyMMdd 又は yyyy/MM/dd）。正しければ NnsFormat で表示し直す。</summary>
        Private Function fncCheckDate(ByVal strText As String) As Boolean
            Dim dtmValue As Date
            Dim strYMD As String

            ' Only exact forms are accepted: eight digits, or slashes with a two-digit month and
            ' day; forms with a single-digit month or day fail.
            If Not Date.TryParseExact(strText, New String() {"yyyyMMdd", "yyyy/MM/dd"},
                                      CultureInfo.InvariantCulture, DateTimeStyles.None, dtmValue) Then
                Return False
            End If

            ' Both input forms are normalised to eight digits; with NnsFormat "0000/00/00" the
            ' integer is printed digit by digit and the slashes return as literals, so either
            ' input ends up as the same text.
            strYMD = dtmValue.ToString("yyyyMMdd", CultureInfo.InvariantCulture)
            If NnsFormat <> "" Then
                Me.Text = CInt(strYMD).ToString(NnsFormat, CultureInfo.InvariantCulture)
            Else
                Me.Text = strYMD
            End If
            Return True
        End Function

        ''' <summary>文字列チェック（Shift_JIS バイト数、使用可能文字）</summary>
        Private Function fncCheckString(ByVal strText As String) As Boolean
            ' Shift_JIS counts ASCII characters as 1 byte and full-width characters as 2: with
            ' NnsMaxByte 4, "ab" or two kanji pass, while three kanji (6 bytes) fail.
            If System.Text.Encoding.GetEncoding("Shift_JIS").GetByteCount(strText) > NnsMaxByte Then
                Return False
            End If
            If NnsOnlyChar <> "" Then
                For Each chr As Char In strText
                    ' Char IndexOf is ordinal and case-sensitive; every character must appear in
                    ' NnsOnlyChar.
                    If NnsOnlyChar.IndexOf(chr) < 0 Then Return False
                Next
            End If
            Return True
        End Function

#End Region

    End Class

End Namespace
