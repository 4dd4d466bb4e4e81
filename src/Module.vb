' Shared helper functions for a Windows Forms program: tax-inclusive and tax-exclusive amounts,
' printer choice, a date-picker popup, text-to-number and date normalization, JAN code checks,
' Shift_JIS byte-width padding and trimming, and rounding. Most calculations do no arithmetic
' here. They load input fields into module-level shared objects, call one method, and read a
' result field back, so those objects carry state between calls and each call overwrites it. Both
' tax functions take the same path: department record, then tax number, then a rate from the tax
' master chosen by date, then the tax object. Lookup and check failures show a warning dialog and
' fall back to a value such as rate 0 or maker -1. The file ends with a resource manager created
' on first use and a settings class that, in Windows Forms builds, registers a save on application
' shutdown once.
Option Explicit On

Module modMyTool
    '--- 税込額取得（引数有り）
    Public Function fncGet税込額(ByVal dec税抜額 As Decimal,
                             ByVal int端数処理 As Integer,
                             ByVal intBumon As Integer,
                             ByVal intDate As Integer) As Decimal

        ' Tax number 1 is used whenever no positive department code is given, so the tax master is
        ' still queried.
        Dim intTaxNO As Integer = 1
        Dim dec税率 As Decimal = 0
        Dim blnRtn As Boolean = True     '戻り値
        Dim strMsg As String

        ' The department buffer is reset to one element keyed by company and code, and on success
        ' the tax number is read back from that same element.
        If 0 < intBumon Then
            '部門の税制区分取得
            ReDim gobjBumon.mudtBUMON(0)
            gobjBumon.mudtBUMON(0).mintKAISYA = gintIni会社
            gobjBumon.mudtBUMON(0).mintCD = intBumon
            blnRtn = gobjBumon.fnc部門_get()
            If blnRtn = True Then
                intTaxNO = gobjBumon.mudtBUMON(0).mintTAXNO
            End If
        End If

        ' If the department lookup failed, the tax master is never queried and the rate stays 0.
        If blnRtn = True Then
            '税率取得
            ReDim gobjTaxmf.mudtTAXMF(0)
            With gobjTaxmf
                .mintKAISYA = gintIni会社
                .mintCD = intTaxNO
                blnRtn = .fncTAXMF_Check()
                If blnRtn = True Then
                    ' With a switch date Z in mintZDATE, dates before Z take RITU1 and dates on or
                    ' after Z take RITU2; Z = 0 means RITU1 for every date.
                    If .mintZDATE = 0 Or .mintZDATE > intDate Then
                        dec税率 = .mdecRITU1
                    Else
                        dec税率 = .mdecRITU2
                    End If
                End If
            End With
        End If

        ' The calculation still runs after the warning, using rate 0.
        If blnRtn = False Then
            strMsg = "税率の取得失敗。 税率 = 0"
            MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

        ' The amount goes into mdecTAXOutData with rounding mode and zero digits, subTAXIN runs,
        ' and the result is read from mdecTAXInData at once; any other use of this shared object
        ' in between would replace it.
        With gobj共通TAX
            .mdecTAXOutData = dec税抜額
            .mintInType = int端数処理
            .mintInKeta = 0
            ' The rate is passed as a whole number; CInt rounds away any fraction.
            .mintTAX = CInt(dec税率)
            .subTAXIN()
        End With

        Return gobj共通TAX.mdecTAXInData

    End Function

    '--- 税抜額取得（引数有り）
    Public Function fncGet税抜額(ByVal dec税込額 As Decimal,
                             ByVal int端数処理 As Integer,
                             ByVal intBumon As Integer,
                             ByVal intDate As Integer) As Decimal

        Dim intTaxNO As Integer = 1
        Dim dec税率 As Decimal = 0
        Dim blnRtn As Boolean = True     '戻り値
        Dim strMsg As String

        ' Same department and tax-master lookup as in fncGet税込額, with the same default tax number
        ' 1 and the same fallback to rate 0.
        If 0 < intBumon Then
            '部門の税制区分取得
            ReDim gobjBumon.mudtBUMON(0)
            gobjBumon.mudtBUMON(0).mintKAISYA = gintIni会社
            gobjBumon.mudtBUMON(0).mintCD = intBumon
            blnRtn = gobjBumon.fnc部門_get()
            If blnRtn = True Then
                intTaxNO = gobjBumon.mudtBUMON(0).mintTAXNO
            End If
        End If

        If blnRtn = True Then
            '税率取得
            ReDim gobjTaxmf.mudtTAXMF(0)
            With gobjTaxmf
                .mintKAISYA = gintIni会社
                .mintCD = intTaxNO
                blnRtn = .fncTAXMF_Check()
                If blnRtn = True Then
                    If .mintZDATE = 0 Or .mintZDATE > intDate Then
                        dec税率 = .mdecRITU1
                    Else
                        dec税率 = .mdecRITU2
                    End If
                End If
            End With
        End If

        If blnRtn = False Then
            strMsg = "税率の取得失敗。 税率 = 0"
            MessageBox.Show(strMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

        ' Here the hand-off runs the other way: the amount goes into mdecTAXInData, subTAXOut
        ' runs, and mdecTAXOutData is returned.
        With gobj共通TAX
            .mdecTAXInData = dec税込額
            .mintInType = int端数処理
            .mintInKeta = 0
            .mintTAX = CInt(dec税率)
            .subTAXOut()
        End With

        Return gobj共通TAX.mdecTAXOutData

    End Function

    '--- プリンターチェック
    '--- IN:MyPrinter  OUT:既定のプリンター名
    Public Function fncCheckPrinter(ByVal strMyPrinter As String) As String
        Dim objItem As String
        Dim objPrinter As New Printing.PrinterSettings
        Dim strDefaultPrinter As String = ""
        Dim blnFlg As Boolean = False


        ' Printers are visited in installed order, and the default printer name is recorded only
        ' among those visited before any early return.
        For Each objItem In Printing.PrinterSettings.InstalledPrinters
            objPrinter.PrinterName = objItem
            If objPrinter.IsDefaultPrinter = True Then strDefaultPrinter = objItem
            If objItem = gstrIniプリンター Then blnFlg = True
            ' A requested printer that is installed wins at once, ahead of the configured and
            ' default printers.
            If objItem = strMyPrinter Then
                Return strMyPrinter
            End If
        Next

        ' If the requested printer is missing, the configured printer is used when installed,
        ' otherwise the default; the result is "" when no installed printer is the default.
        If blnFlg = True Then
            Return gstrIniプリンター
        Else
            Return strDefaultPrinter
        End If

    End Function

    '--- カレンダー表示
    Public Function subShowCalendar(ByVal sender As System.Object, Optional ByVal owner As System.Windows.Forms.IWin32Window = Nothing) As Boolean
        Dim objFrmMCalendar As FrmMCalendar.mFrmMCalendar
        Dim objControl As Control

        ' sender must be a Control; any other object makes CType throw.
        objControl = CType(sender, Control)
        ' A disabled control gets no popup, and the caller sees False.
        If objControl.Enabled = False Then Return False

        objFrmMCalendar = New FrmMCalendar.mFrmMCalendar
        objFrmMCalendar.Text = "年月日の選択"
        ' The popup opens at the control's lower-left corner, converted to screen coordinates.
        objFrmMCalendar.Location = objControl.PointToScreen(New Point(0, objControl.Height))
        objFrmMCalendar.Ini週開始曜日 = gintIni週開始曜日

        ' Slashes are stripped and the digits re-formatted into the 0000/00/00 pattern; only text
        ' that becomes a valid date preselects that day, and anything else falls back to
        ' gintSTART_Date.
        If IsNumeric(Replace(objControl.Text, "/", "")) AndAlso IsDate(Format(CInt(Replace(objControl.Text, "/", "")), "0000/00/00")) Then
            objFrmMCalendar.mclMCalender1.SelectionEnd = Format(Format(CInt(Replace(objControl.Text, "/", "")), "0000/00/00"), "")
        Else
            objFrmMCalendar.mclMCalender1.SelectionEnd = Format(gintSTART_Date, "0000/00/00")
        End If

        ' ShowDialog blocks until the popup closes, so the out flag and date below are final.
        objFrmMCalendar.ShowDialog(owner)

        ' The control's text is rewritten as yyyy/MM/dd only on a confirmed pick; a cancelled
        ' popup leaves it untouched.
        If objFrmMCalendar.mblnOutFlag Then
            objControl.Text = Format(objFrmMCalendar.mdtmOutDate, "yyyy/MM/dd")
        End If

        Return objFrmMCalendar.mblnOutFlag

    End Function

    '--- 税区分名
    Public Function fncGetTaxName(ByVal intTax As Integer) As String
        Dim rtn As String = ""
        ' Codes other than 0, 1 and 2 give an empty string.
        Select Case intTax
            Case 0
                rtn = "外税"
            Case 1
                rtn = "内税"
            Case 2
                rtn = "非課税"
        End Select
        Return rtn

    End Function

    '--- ヌル以外取得
    Public Function fncCheckNothing(ByVal objValue As Object) As String
        Dim strValue As String = ""

        ' Nothing gives "0" so numeric conversions downstream see zero; an empty string stays "".
        If objValue Is Nothing Then Return "0"

        ' Commas and backslashes are removed, so "1,234" becomes "1234".
        strValue = Replace(objValue.ToString, ",", "")
        strValue = Replace(strValue, "\", "")

        Return strValue

    End Function

    '--- 文字列→数値変換
    Public Function fncCheck_CInt(ByVal strValue As String) As Integer
        Dim strCnvData As String

        ' Blank or all-space input gives 0 instead of a conversion error.
        If Trim(strValue) = "" Then Return 0

        ' Stripping "," "/" and ":" lets formatted values convert: "1,234" gives 1234, "12:30"
        ' gives 1230, and a yyyy/MM/dd date gives its eight digits; any other non-numeric text
        ' makes CInt throw.
        strCnvData = Replace(strValue, ",", "")
        strCnvData = Replace(strCnvData, "/", "")
        strCnvData = Replace(strCnvData, ":", "")

        Return CInt(strCnvData)

    End Function

    '--- 文字列→数値変換
    Public Function fncCheck_CLng(ByVal strValue As String) As Long
        Dim strCnvData As String

        ' Same rules as fncCheck_CInt, but with Long range for values beyond Integer.
        If Trim(strValue) = "" Then Return 0

        strCnvData = Replace(strValue, ",", "")
        strCnvData = Replace(strCnvData, "/", "")
        strCnvData = Replace(strCnvData, ":", "")

        Return CLng(strCnvData)

    End Function
    '---------------------------------------------------------------------------------------
    '   メソッド    ：  ＪＡＮコードのエラーチェック
    '               ：  ※伝票と商品マスタでのエラーチェックは共通
    '   引数        ：  strJanValue         -   入力値
    '               ：  blnChk_Cancel       -   取消時はTrue（メッセージ非表示）
    '   戻り値      ：  メーカーコード(エラーの場合-1)
    '---------------------------------------------------------------------------------------
    Public Function fncCheckJAN_Tool(ByVal strJanValue As String _
                                   , ByVal blnChk_Cancel As Boolean _
                                  ) As Integer
        Dim intMaker As Integer = -1
        Dim strErrMsg As String = ""

        With gobj共通JAN
            ' OrElse keeps CLng from running on an empty string; non-numeric text still throws
            ' from CLng.
            If (strJanValue = "") OrElse _
               (CLng(strJanValue) = 0) Then
                strErrMsg = "商品コードの入力がありません"
            Else

                .mlngInJAN = CLng(strJanValue)               '入力値をｾｯﾄ
                ' The maker code is taken only after the check digit passes; every other path
                ' keeps -1.
                If .fncＪＡＮ_Chk Then
                    intMaker = .mintMaker
                Else
                    strErrMsg = "商品コードのチェックディジット エラー"
                End If
            End If

            '取消時以外はエラーメッセージを表示
            If (strErrMsg <> "") AndAlso (blnChk_Cancel = False) Then
                MessageBox.Show(strErrMsg, "確認", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End With

        Return intMaker

    End Function

    '--- バイト計算（ＳＪＩＳ）
    Public Function fncPadRightByte(ByVal strSorce As String, ByVal intWidth As Integer) As String
        ' Padding counts Shift_JIS bytes, where full-width characters take 2 and ASCII 1: "あa" is
        ' 3 bytes, so width 5 adds 2 spaces.
        Dim intBS = 0 '--- バイト数
        Dim strWork As String = "" & strSorce

        '--- バイト数計算
        intBS = System.Text.Encoding.GetEncoding("Shift_JIS").GetByteCount(strWork)

        ' Text already at or over the width is returned unchanged, not cut.
        If intWidth > intBS Then
            strWork = "" & strSorce & Space(intWidth - intBS)
        End If
        Return strWork
    End Function

    ''' <summary>
    ''' Trims trailing characters until the Shift_JIS byte count fits the width, so a full-width
    ''' character is never split.
    ''' </summary>
    Public Function fncTrimByteSize(ByVal str As String, ByVal intWidth As Integer) As String
        Dim intBS = 0 '--- バイト数
        Dim strWork As String = "" & str
        Dim strReturn As String = ""
        Dim intIndex As Integer

        strReturn = strWork
        '--- 文字数だけシフトさせる
        For intIndex = strWork.Length To 1 Step -1
            strReturn = strWork.Substring(0, intIndex)
            '--- バイト数計算
            intBS = System.Text.Encoding.GetEncoding("Shift_JIS").GetByteCount(strReturn)
            If intBS <= intWidth Then
                Exit For
            End If
        Next
        Return strReturn
    End Function

    '--- 2BYTE文字を含んでいるか？
    Public Function fncCheck_2ByteStr(ByVal strStrIn As String) As Boolean
        Dim intBS = 0               '--- バイト数
        Dim strWork As String = ""  '--- ワーク

        'データ編集
        strWork = "" & strStrIn
        intBS = System.Text.Encoding.GetEncoding("Shift_JIS").GetByteCount(strWork)
        ' Equal character and byte counts mean every character took one byte; one full-width
        ' character makes the counts differ.
        If strWork.Length = intBS Then
            Return False
        End If
        Return True
    End Function

    '--- 日付チェック
    Public Function fcCheckDate(strValue As String) As String
        Dim intReturnDate As Integer
        Dim strNowDate As String
        Dim strCheckDate As String

        strCheckDate = ("" & strValue).Replace("/", "")
        strNowDate = Format(Now, "yyyyMMdd")
        ' Empty input gives today's date, and non-numeric input gives "".
        If strCheckDate = "" Then Return Format(Now, "yyyy/MM/dd")
        If Not IsNumeric(strCheckDate) Then Return ""
        ' Short input borrows leading digits from today's yyyyMMdd: 1–2 digits give the day in the
        ' current month, 3–4 give MMdd in the current year, 5–6 give yyMMdd in the current
        ' century, and 7 takes only the first year digit.
        Select Case Len(strCheckDate)
            Case 1, 2
                intReturnDate = CInt(strNowDate.Substring(0, 6)) * 100 + CInt(strCheckDate)
            Case 3, 4
                intReturnDate = CInt(strNowDate.Substring(0, 4)) * 10000 + CInt(strCheckDate)
            Case 5, 6
                intReturnDate = CInt(strNowDate.Substring(0, 2)) * 1000000 + CInt(strCheckDate)
            Case 7
                intReturnDate = CInt(strNowDate.Substring(0, 1)) * 10000000 + CInt(strCheckDate)
            Case 8
                intReturnDate = CInt(strCheckDate)
        End Select
        ' Lengths over 8 leave the value at 0, which fails IsDate, so "" is returned, as it is for
        ' non-numeric text above.
        If IsDate(Format(intReturnDate, "####/##/##")) Then Return Format(intReturnDate, "####/##/##")

        Return ""
    End Function

    '--- 数値端数処理
    Public Function fncRound(ByVal decValue As Decimal, ByVal intDigit As Integer, ByVal int小数端数計算 As Integer) As Decimal

        ' Rounding is delegated to a shared object: value, mode and digit count go in, sub4Out5In
        ' runs, and mdecOutData is read straight back.
        With gobj共通4Out5in
            .mdecInData = decValue
            .mintInType = int小数端数計算
            .mintInKETA = intDigit
            .sub4Out5In()
        End With
        Return gobj共通4Out5in.mdecOutData

    End Function
End Module
Namespace My.Resources

    '''<summary>
    '''  ローカライズされた文字列などを検索するための、厳密に型指定されたリソース クラスです。
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        ''' <summary>
        ''' Holds the resource manager once created, so later reads reuse it.
        ''' </summary>
        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        '''<summary>
        '''  このクラスで使用されているキャッシュされた ResourceManager インスタンスを返します。
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                ' The manager is built on first access for the H0239MT.Resources set in this
                ' assembly.
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("H0239MT.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  現在のスレッドの CurrentUICulture プロパティをオーバーライドします。
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property
    End Module
End Namespace
Namespace My

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "12.0.0.0"), _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        ''' <summary>
        ''' The single settings instance is wrapped by Synchronized for use from several threads.
        ''' </summary>
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)

#Region "My.Settings 自動保存機能"
#If _MyType = "WindowsForms" Then
        Private Shared addedHandler As Boolean

        Private Shared addedHandlerLockObject As New Object

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
            ' Saving on shutdown happens only when the application's save-on-exit option is set.
            If My.Application.SaveMySettingsOnExit Then
                My.Settings.Save()
            End If
        End Sub
#End If
#End Region

        Public Shared ReadOnly Property [Default]() As MySettings
            Get

#If _MyType = "WindowsForms" Then
                ' Checked again inside the lock so two threads reading Default together still
                ' attach the Shutdown handler once.
                If Not addedHandler Then
                    SyncLock addedHandlerLockObject
                        If Not addedHandler Then
                            AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                            addedHandler = True
                        End If
                    End SyncLock
                End If
#End If
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property Test1() As Decimal
            Get
                ' The indexer returns Object, so the stored user-scoped value is cast to Decimal.
                Return CType(Me("Test1"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("Test1") = value
            End Set
        End Property
    End Class
End Namespace

Namespace My

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")> _
        Friend ReadOnly Property Settings() As Global.H0239MT.My.MySettings
            Get
                ' Reading My.Settings goes through Default, which also performs the one-time
                ' shutdown-save registration.
                Return Global.H0239MT.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
