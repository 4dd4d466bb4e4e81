<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCopyDenp
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblDenpCount = New System.Windows.Forms.Label()
        Me.lblTantoNM = New System.Windows.Forms.Label()
        Me.lblSiireNM = New System.Windows.Forms.Label()
        Me.lblTenpoNM = New System.Windows.Forms.Label()
        Me.txtDenp = New NnsTextBox.NnsTextBox()
        Me.txtSDate = New NnsTextBox.NnsTextBox()
        Me.lblDenp = New System.Windows.Forms.Label()
        Me.lblSDate = New System.Windows.Forms.Label()
        Me.txtSiire = New NnsTextBox.NnsTextBox()
        Me.lblSiireCD = New System.Windows.Forms.Label()
        Me.txtTenpo = New NnsTextBox.NnsTextBox()
        Me.lblTenpoCD = New System.Windows.Forms.Label()
        Me.txtTanto = New NnsTextBox.NnsTextBox()
        Me.lblTantoCD = New System.Windows.Forms.Label()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.pnlFooter = New System.Windows.Forms.Panel()
        Me.btn03 = New System.Windows.Forms.Button()
        Me.lbl03 = New System.Windows.Forms.Label()
        Me.lblMessage = New System.Windows.Forms.Label()
        Me.lbl12 = New System.Windows.Forms.Label()
        Me.btn12 = New System.Windows.Forms.Button()
        Me.btn01 = New System.Windows.Forms.Button()
        Me.lbl01 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lblToTantoNM = New System.Windows.Forms.Label()
        Me.lblToSiireNM = New System.Windows.Forms.Label()
        Me.lblToTenpoNM = New System.Windows.Forms.Label()
        Me.txtToDenp = New NnsTextBox.NnsTextBox()
        Me.txtToSDate = New NnsTextBox.NnsTextBox()
        Me.lblToDenp = New System.Windows.Forms.Label()
        Me.lblToSDate = New System.Windows.Forms.Label()
        Me.txtToSiire = New NnsTextBox.NnsTextBox()
        Me.lblToSiireCD = New System.Windows.Forms.Label()
        Me.txtToTenpo = New NnsTextBox.NnsTextBox()
        Me.lblToTenpoCD = New System.Windows.Forms.Label()
        Me.txtToTanto = New NnsTextBox.NnsTextBox()
        Me.lblToTantoCD = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.pnlFooter.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.GroupBox1.Controls.Add(Me.lblDenpCount)
        Me.GroupBox1.Controls.Add(Me.lblTantoNM)
        Me.GroupBox1.Controls.Add(Me.lblSiireNM)
        Me.GroupBox1.Controls.Add(Me.lblTenpoNM)
        Me.GroupBox1.Controls.Add(Me.txtDenp)
        Me.GroupBox1.Controls.Add(Me.txtSDate)
        Me.GroupBox1.Controls.Add(Me.lblDenp)
        Me.GroupBox1.Controls.Add(Me.lblSDate)
        Me.GroupBox1.Controls.Add(Me.txtSiire)
        Me.GroupBox1.Controls.Add(Me.lblSiireCD)
        Me.GroupBox1.Controls.Add(Me.txtTenpo)
        Me.GroupBox1.Controls.Add(Me.lblTenpoCD)
        Me.GroupBox1.Controls.Add(Me.txtTanto)
        Me.GroupBox1.Controls.Add(Me.lblTantoCD)
        Me.GroupBox1.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(12, 44)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(396, 356)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "コピー元"
        '
        'lblDenpCount
        '
        Me.lblDenpCount.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblDenpCount.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDenpCount.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDenpCount.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblDenpCount.Location = New System.Drawing.Point(128, 324)
        Me.lblDenpCount.Name = "lblDenpCount"
        Me.lblDenpCount.Size = New System.Drawing.Size(256, 21)
        Me.lblDenpCount.TabIndex = 38
        Me.lblDenpCount.Text = "123456789A123456789B123456789C123456789D"
        Me.lblDenpCount.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTantoNM
        '
        Me.lblTantoNM.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblTantoNM.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTantoNM.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTantoNM.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblTantoNM.Location = New System.Drawing.Point(128, 64)
        Me.lblTantoNM.Name = "lblTantoNM"
        Me.lblTantoNM.Size = New System.Drawing.Size(184, 21)
        Me.lblTantoNM.TabIndex = 37
        Me.lblTantoNM.Text = "123456789A123456789B"
        Me.lblTantoNM.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSiireNM
        '
        Me.lblSiireNM.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblSiireNM.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSiireNM.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSiireNM.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblSiireNM.Location = New System.Drawing.Point(128, 200)
        Me.lblSiireNM.Name = "lblSiireNM"
        Me.lblSiireNM.Size = New System.Drawing.Size(256, 21)
        Me.lblSiireNM.TabIndex = 36
        Me.lblSiireNM.Text = "123456789A123456789B123456789C123456789D"
        Me.lblSiireNM.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTenpoNM
        '
        Me.lblTenpoNM.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblTenpoNM.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTenpoNM.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTenpoNM.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblTenpoNM.Location = New System.Drawing.Point(128, 132)
        Me.lblTenpoNM.Name = "lblTenpoNM"
        Me.lblTenpoNM.Size = New System.Drawing.Size(184, 21)
        Me.lblTenpoNM.TabIndex = 35
        Me.lblTenpoNM.Text = "123456789A123456789B"
        Me.lblTenpoNM.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDenp
        '
        Me.txtDenp.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDenp.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDenp.Location = New System.Drawing.Point(128, 296)
        Me.txtDenp.MaxLength = 8
        Me.txtDenp.Name = "txtDenp"
        Me.txtDenp.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.全て
        Me.txtDenp.NnsDecimal = 0
        Me.txtDenp.NnsDefault = ""
        Me.txtDenp.NnsErrValue = False
        Me.txtDenp.NnsExitCheck = True
        Me.txtDenp.NnsFormat = ""
        Me.txtDenp.NnsMaxByte = 32767
        Me.txtDenp.NnsMaxValue = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.txtDenp.NnsMinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtDenp.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.ユーザー処理
        Me.txtDenp.NnsMsg = "伝票番号は １ ～ ９９９９９９９９ です"
        Me.txtDenp.NnsNextFocus = False
        Me.txtDenp.NnsOnlyChar = ""
        Me.txtDenp.NnsSelAll = True
        Me.txtDenp.Nnsﾏｲﾅｽ = False
        Me.txtDenp.Size = New System.Drawing.Size(120, 26)
        Me.txtDenp.TabIndex = 4
        Me.txtDenp.Tag = "11"
        Me.txtDenp.Text = "12345678"
        Me.txtDenp.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSDate
        '
        Me.txtSDate.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSDate.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtSDate.Location = New System.Drawing.Point(128, 244)
        Me.txtSDate.MaxLength = 10
        Me.txtSDate.Name = "txtSDate"
        Me.txtSDate.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.全て
        Me.txtSDate.NnsDecimal = 0
        Me.txtSDate.NnsDefault = ""
        Me.txtSDate.NnsErrValue = False
        Me.txtSDate.NnsExitCheck = True
        Me.txtSDate.NnsFormat = "0000/00/00"
        Me.txtSDate.NnsMaxByte = 32767
        Me.txtSDate.NnsMaxValue = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.txtSDate.NnsMinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtSDate.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.日付
        Me.txtSDate.NnsMsg = "入力の日付が正しくありません"
        Me.txtSDate.NnsNextFocus = True
        Me.txtSDate.NnsOnlyChar = ""
        Me.txtSDate.NnsSelAll = True
        Me.txtSDate.Nnsﾏｲﾅｽ = False
        Me.txtSDate.Size = New System.Drawing.Size(120, 26)
        Me.txtSDate.TabIndex = 3
        Me.txtSDate.Tag = "9"
        Me.txtSDate.Text = "9999/99/99"
        Me.txtSDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblDenp
        '
        Me.lblDenp.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDenp.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDenp.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblDenp.Location = New System.Drawing.Point(16, 296)
        Me.lblDenp.Name = "lblDenp"
        Me.lblDenp.Size = New System.Drawing.Size(112, 22)
        Me.lblDenp.TabIndex = 30
        Me.lblDenp.Text = "伝票番号 :"
        Me.lblDenp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSDate
        '
        Me.lblSDate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSDate.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSDate.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblSDate.Location = New System.Drawing.Point(16, 244)
        Me.lblSDate.Name = "lblSDate"
        Me.lblSDate.Size = New System.Drawing.Size(112, 22)
        Me.lblSDate.TabIndex = 29
        Me.lblSDate.Text = "処理日付*:"
        Me.lblSDate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSiire
        '
        Me.txtSiire.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSiire.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtSiire.Location = New System.Drawing.Point(128, 176)
        Me.txtSiire.MaxLength = 6
        Me.txtSiire.Name = "txtSiire"
        Me.txtSiire.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.全て
        Me.txtSiire.NnsDecimal = 0
        Me.txtSiire.NnsDefault = "0"
        Me.txtSiire.NnsErrValue = False
        Me.txtSiire.NnsExitCheck = True
        Me.txtSiire.NnsFormat = ""
        Me.txtSiire.NnsMaxByte = 32767
        Me.txtSiire.NnsMaxValue = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.txtSiire.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtSiire.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.ユーザー処理
        Me.txtSiire.NnsMsg = "入力の値が正しくありません"
        Me.txtSiire.NnsNextFocus = True
        Me.txtSiire.NnsOnlyChar = ""
        Me.txtSiire.NnsSelAll = True
        Me.txtSiire.Nnsﾏｲﾅｽ = False
        Me.txtSiire.Size = New System.Drawing.Size(76, 26)
        Me.txtSiire.TabIndex = 2
        Me.txtSiire.Tag = "5"
        Me.txtSiire.Text = "123456"
        Me.txtSiire.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblSiireCD
        '
        Me.lblSiireCD.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSiireCD.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSiireCD.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblSiireCD.Location = New System.Drawing.Point(16, 176)
        Me.lblSiireCD.Name = "lblSiireCD"
        Me.lblSiireCD.Size = New System.Drawing.Size(112, 22)
        Me.lblSiireCD.TabIndex = 26
        Me.lblSiireCD.Text = "ブランド*:"
        Me.lblSiireCD.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTenpo
        '
        Me.txtTenpo.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtTenpo.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtTenpo.Location = New System.Drawing.Point(128, 108)
        Me.txtTenpo.MaxLength = 5
        Me.txtTenpo.Name = "txtTenpo"
        Me.txtTenpo.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.全て
        Me.txtTenpo.NnsDecimal = 0
        Me.txtTenpo.NnsDefault = "0"
        Me.txtTenpo.NnsErrValue = False
        Me.txtTenpo.NnsExitCheck = True
        Me.txtTenpo.NnsFormat = ""
        Me.txtTenpo.NnsMaxByte = 32767
        Me.txtTenpo.NnsMaxValue = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.txtTenpo.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtTenpo.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.ユーザー処理
        Me.txtTenpo.NnsMsg = "入力の値が正しくありません"
        Me.txtTenpo.NnsNextFocus = True
        Me.txtTenpo.NnsOnlyChar = ""
        Me.txtTenpo.NnsSelAll = True
        Me.txtTenpo.Nnsﾏｲﾅｽ = False
        Me.txtTenpo.Size = New System.Drawing.Size(76, 26)
        Me.txtTenpo.TabIndex = 1
        Me.txtTenpo.Tag = "4"
        Me.txtTenpo.Text = "12345"
        Me.txtTenpo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTenpoCD
        '
        Me.lblTenpoCD.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTenpoCD.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTenpoCD.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblTenpoCD.Location = New System.Drawing.Point(16, 108)
        Me.lblTenpoCD.Name = "lblTenpoCD"
        Me.lblTenpoCD.Size = New System.Drawing.Size(112, 22)
        Me.lblTenpoCD.TabIndex = 24
        Me.lblTenpoCD.Text = "発注店ｺｰﾄﾞ*:"
        Me.lblTenpoCD.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTanto
        '
        Me.txtTanto.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtTanto.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtTanto.Location = New System.Drawing.Point(128, 40)
        Me.txtTanto.MaxLength = 5
        Me.txtTanto.Name = "txtTanto"
        Me.txtTanto.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.全て
        Me.txtTanto.NnsDecimal = 0
        Me.txtTanto.NnsDefault = "0"
        Me.txtTanto.NnsErrValue = False
        Me.txtTanto.NnsExitCheck = True
        Me.txtTanto.NnsFormat = ""
        Me.txtTanto.NnsMaxByte = 32767
        Me.txtTanto.NnsMaxValue = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.txtTanto.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtTanto.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.ユーザー処理
        Me.txtTanto.NnsMsg = "入力の値が正しくありません"
        Me.txtTanto.NnsNextFocus = True
        Me.txtTanto.NnsOnlyChar = ""
        Me.txtTanto.NnsSelAll = True
        Me.txtTanto.Nnsﾏｲﾅｽ = False
        Me.txtTanto.Size = New System.Drawing.Size(76, 26)
        Me.txtTanto.TabIndex = 0
        Me.txtTanto.Tag = "6"
        Me.txtTanto.Text = "12345"
        Me.txtTanto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTantoCD
        '
        Me.lblTantoCD.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTantoCD.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTantoCD.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblTantoCD.Location = New System.Drawing.Point(16, 40)
        Me.lblTantoCD.Name = "lblTantoCD"
        Me.lblTantoCD.Size = New System.Drawing.Size(112, 24)
        Me.lblTantoCD.TabIndex = 22
        Me.lblTantoCD.Text = "担当者ｺｰﾄﾞ*:"
        Me.lblTantoCD.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTitle
        '
        Me.lblTitle.BackColor = System.Drawing.Color.ForestGreen
        Me.lblTitle.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTitle.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.White
        Me.lblTitle.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblTitle.Location = New System.Drawing.Point(0, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(872, 28)
        Me.lblTitle.TabIndex = 563
        Me.lblTitle.Text = "伝票のコピー"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlFooter
        '
        Me.pnlFooter.BackColor = System.Drawing.Color.PaleGreen
        Me.pnlFooter.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlFooter.Controls.Add(Me.btn03)
        Me.pnlFooter.Controls.Add(Me.lbl03)
        Me.pnlFooter.Controls.Add(Me.lblMessage)
        Me.pnlFooter.Controls.Add(Me.lbl12)
        Me.pnlFooter.Controls.Add(Me.btn12)
        Me.pnlFooter.Controls.Add(Me.btn01)
        Me.pnlFooter.Controls.Add(Me.lbl01)
        Me.pnlFooter.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlFooter.Location = New System.Drawing.Point(0, 433)
        Me.pnlFooter.Name = "pnlFooter"
        Me.pnlFooter.Size = New System.Drawing.Size(872, 50)
        Me.pnlFooter.TabIndex = 592
        '
        'btn03
        '
        Me.btn03.BackColor = System.Drawing.Color.Pink
        Me.btn03.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn03.ForeColor = System.Drawing.Color.Red
        Me.btn03.Location = New System.Drawing.Point(200, 12)
        Me.btn03.Name = "btn03"
        Me.btn03.Size = New System.Drawing.Size(68, 26)
        Me.btn03.TabIndex = 1
        Me.btn03.TabStop = False
        Me.btn03.Tag = "1"
        Me.btn03.Text = "中止"
        Me.btn03.UseVisualStyleBackColor = False
        '
        'lbl03
        '
        Me.lbl03.AccessibleRole = System.Windows.Forms.AccessibleRole.TitleBar
        Me.lbl03.BackColor = System.Drawing.Color.Transparent
        Me.lbl03.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl03.Location = New System.Drawing.Point(164, 16)
        Me.lbl03.Name = "lbl03"
        Me.lbl03.Size = New System.Drawing.Size(36, 20)
        Me.lbl03.TabIndex = 598
        Me.lbl03.Text = "F3"
        Me.lbl03.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblMessage
        '
        Me.lblMessage.BackColor = System.Drawing.Color.Transparent
        Me.lblMessage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMessage.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMessage.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMessage.Location = New System.Drawing.Point(280, 16)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(424, 20)
        Me.lblMessage.TabIndex = 596
        Me.lblMessage.Text = "処理中です"
        Me.lblMessage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl12
        '
        Me.lbl12.AccessibleRole = System.Windows.Forms.AccessibleRole.TitleBar
        Me.lbl12.BackColor = System.Drawing.Color.Transparent
        Me.lbl12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl12.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl12.Location = New System.Drawing.Point(748, 16)
        Me.lbl12.Name = "lbl12"
        Me.lbl12.Size = New System.Drawing.Size(36, 20)
        Me.lbl12.TabIndex = 595
        Me.lbl12.Text = "F12"
        Me.lbl12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btn12
        '
        Me.btn12.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn12.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn12.ForeColor = System.Drawing.Color.DarkGreen
        Me.btn12.Location = New System.Drawing.Point(784, 12)
        Me.btn12.Name = "btn12"
        Me.btn12.Size = New System.Drawing.Size(68, 28)
        Me.btn12.TabIndex = 0
        Me.btn12.Tag = "3"
        Me.btn12.Text = "実 行"
        Me.btn12.UseVisualStyleBackColor = False
        '
        'btn01
        '
        Me.btn01.BackColor = System.Drawing.SystemColors.ControlLight
        Me.btn01.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn01.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn01.Location = New System.Drawing.Point(56, 12)
        Me.btn01.Name = "btn01"
        Me.btn01.Size = New System.Drawing.Size(68, 26)
        Me.btn01.TabIndex = 2
        Me.btn01.TabStop = False
        Me.btn01.Tag = "1"
        Me.btn01.Text = "終了"
        Me.btn01.UseVisualStyleBackColor = True
        '
        'lbl01
        '
        Me.lbl01.AccessibleRole = System.Windows.Forms.AccessibleRole.TitleBar
        Me.lbl01.BackColor = System.Drawing.Color.Transparent
        Me.lbl01.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl01.Location = New System.Drawing.Point(20, 16)
        Me.lbl01.Name = "lbl01"
        Me.lbl01.Size = New System.Drawing.Size(36, 20)
        Me.lbl01.TabIndex = 594
        Me.lbl01.Text = "F1"
        Me.lbl01.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.GroupBox2.Controls.Add(Me.lblToTantoNM)
        Me.GroupBox2.Controls.Add(Me.lblToSiireNM)
        Me.GroupBox2.Controls.Add(Me.lblToTenpoNM)
        Me.GroupBox2.Controls.Add(Me.txtToDenp)
        Me.GroupBox2.Controls.Add(Me.txtToSDate)
        Me.GroupBox2.Controls.Add(Me.lblToDenp)
        Me.GroupBox2.Controls.Add(Me.lblToSDate)
        Me.GroupBox2.Controls.Add(Me.txtToSiire)
        Me.GroupBox2.Controls.Add(Me.lblToSiireCD)
        Me.GroupBox2.Controls.Add(Me.txtToTenpo)
        Me.GroupBox2.Controls.Add(Me.lblToTenpoCD)
        Me.GroupBox2.Controls.Add(Me.txtToTanto)
        Me.GroupBox2.Controls.Add(Me.lblToTantoCD)
        Me.GroupBox2.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox2.Location = New System.Drawing.Point(464, 44)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(396, 356)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "コピー先"
        '
        'lblToTantoNM
        '
        Me.lblToTantoNM.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblToTantoNM.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblToTantoNM.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblToTantoNM.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblToTantoNM.Location = New System.Drawing.Point(128, 64)
        Me.lblToTantoNM.Name = "lblToTantoNM"
        Me.lblToTantoNM.Size = New System.Drawing.Size(184, 21)
        Me.lblToTantoNM.TabIndex = 37
        Me.lblToTantoNM.Text = "123456789A123456789B"
        Me.lblToTantoNM.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblToSiireNM
        '
        Me.lblToSiireNM.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblToSiireNM.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblToSiireNM.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblToSiireNM.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblToSiireNM.Location = New System.Drawing.Point(128, 200)
        Me.lblToSiireNM.Name = "lblToSiireNM"
        Me.lblToSiireNM.Size = New System.Drawing.Size(256, 21)
        Me.lblToSiireNM.TabIndex = 36
        Me.lblToSiireNM.Text = "123456789A123456789B123456789C123456789D"
        Me.lblToSiireNM.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblToTenpoNM
        '
        Me.lblToTenpoNM.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblToTenpoNM.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblToTenpoNM.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblToTenpoNM.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblToTenpoNM.Location = New System.Drawing.Point(128, 132)
        Me.lblToTenpoNM.Name = "lblToTenpoNM"
        Me.lblToTenpoNM.Size = New System.Drawing.Size(184, 21)
        Me.lblToTenpoNM.TabIndex = 35
        Me.lblToTenpoNM.Text = "123456789A123456789B"
        Me.lblToTenpoNM.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtToDenp
        '
        Me.txtToDenp.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtToDenp.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtToDenp.Location = New System.Drawing.Point(128, 296)
        Me.txtToDenp.MaxLength = 8
        Me.txtToDenp.Name = "txtToDenp"
        Me.txtToDenp.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.全て
        Me.txtToDenp.NnsDecimal = 0
        Me.txtToDenp.NnsDefault = ""
        Me.txtToDenp.NnsErrValue = False
        Me.txtToDenp.NnsExitCheck = True
        Me.txtToDenp.NnsFormat = ""
        Me.txtToDenp.NnsMaxByte = 32767
        Me.txtToDenp.NnsMaxValue = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.txtToDenp.NnsMinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtToDenp.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.ユーザー処理
        Me.txtToDenp.NnsMsg = "伝票番号は １ ～ ９９９９９９９９ です"
        Me.txtToDenp.NnsNextFocus = False
        Me.txtToDenp.NnsOnlyChar = ""
        Me.txtToDenp.NnsSelAll = True
        Me.txtToDenp.Nnsﾏｲﾅｽ = False
        Me.txtToDenp.Size = New System.Drawing.Size(120, 26)
        Me.txtToDenp.TabIndex = 4
        Me.txtToDenp.Tag = "11"
        Me.txtToDenp.Text = "12345678"
        Me.txtToDenp.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtToSDate
        '
        Me.txtToSDate.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtToSDate.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtToSDate.Location = New System.Drawing.Point(128, 244)
        Me.txtToSDate.MaxLength = 10
        Me.txtToSDate.Name = "txtToSDate"
        Me.txtToSDate.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.全て
        Me.txtToSDate.NnsDecimal = 0
        Me.txtToSDate.NnsDefault = ""
        Me.txtToSDate.NnsErrValue = False
        Me.txtToSDate.NnsExitCheck = True
        Me.txtToSDate.NnsFormat = "0000/00/00"
        Me.txtToSDate.NnsMaxByte = 32767
        Me.txtToSDate.NnsMaxValue = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.txtToSDate.NnsMinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtToSDate.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.日付
        Me.txtToSDate.NnsMsg = "入力の日付が正しくありません"
        Me.txtToSDate.NnsNextFocus = True
        Me.txtToSDate.NnsOnlyChar = ""
        Me.txtToSDate.NnsSelAll = True
        Me.txtToSDate.Nnsﾏｲﾅｽ = False
        Me.txtToSDate.Size = New System.Drawing.Size(120, 26)
        Me.txtToSDate.TabIndex = 3
        Me.txtToSDate.Tag = "9"
        Me.txtToSDate.Text = "9999/99/99"
        Me.txtToSDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblToDenp
        '
        Me.lblToDenp.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblToDenp.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblToDenp.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblToDenp.Location = New System.Drawing.Point(16, 296)
        Me.lblToDenp.Name = "lblToDenp"
        Me.lblToDenp.Size = New System.Drawing.Size(112, 22)
        Me.lblToDenp.TabIndex = 30
        Me.lblToDenp.Text = "伝票番号 :"
        Me.lblToDenp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblToSDate
        '
        Me.lblToSDate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblToSDate.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblToSDate.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblToSDate.Location = New System.Drawing.Point(16, 244)
        Me.lblToSDate.Name = "lblToSDate"
        Me.lblToSDate.Size = New System.Drawing.Size(112, 22)
        Me.lblToSDate.TabIndex = 29
        Me.lblToSDate.Text = "処理日付*:"
        Me.lblToSDate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtToSiire
        '
        Me.txtToSiire.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtToSiire.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtToSiire.Location = New System.Drawing.Point(128, 176)
        Me.txtToSiire.MaxLength = 6
        Me.txtToSiire.Name = "txtToSiire"
        Me.txtToSiire.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.全て
        Me.txtToSiire.NnsDecimal = 0
        Me.txtToSiire.NnsDefault = "0"
        Me.txtToSiire.NnsErrValue = False
        Me.txtToSiire.NnsExitCheck = True
        Me.txtToSiire.NnsFormat = ""
        Me.txtToSiire.NnsMaxByte = 32767
        Me.txtToSiire.NnsMaxValue = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.txtToSiire.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtToSiire.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.ユーザー処理
        Me.txtToSiire.NnsMsg = "入力の値が正しくありません"
        Me.txtToSiire.NnsNextFocus = True
        Me.txtToSiire.NnsOnlyChar = ""
        Me.txtToSiire.NnsSelAll = True
        Me.txtToSiire.Nnsﾏｲﾅｽ = False
        Me.txtToSiire.Size = New System.Drawing.Size(76, 26)
        Me.txtToSiire.TabIndex = 2
        Me.txtToSiire.Tag = "5"
        Me.txtToSiire.Text = "123456"
        Me.txtToSiire.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblToSiireCD
        '
        Me.lblToSiireCD.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblToSiireCD.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblToSiireCD.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblToSiireCD.Location = New System.Drawing.Point(16, 176)
        Me.lblToSiireCD.Name = "lblToSiireCD"
        Me.lblToSiireCD.Size = New System.Drawing.Size(112, 22)
        Me.lblToSiireCD.TabIndex = 26
        Me.lblToSiireCD.Text = "ブランド*:"
        Me.lblToSiireCD.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtToTenpo
        '
        Me.txtToTenpo.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtToTenpo.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtToTenpo.Location = New System.Drawing.Point(128, 108)
        Me.txtToTenpo.MaxLength = 5
        Me.txtToTenpo.Name = "txtToTenpo"
        Me.txtToTenpo.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.全て
        Me.txtToTenpo.NnsDecimal = 0
        Me.txtToTenpo.NnsDefault = "0"
        Me.txtToTenpo.NnsErrValue = False
        Me.txtToTenpo.NnsExitCheck = True
        Me.txtToTenpo.NnsFormat = ""
        Me.txtToTenpo.NnsMaxByte = 32767
        Me.txtToTenpo.NnsMaxValue = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.txtToTenpo.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtToTenpo.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.ユーザー処理
        Me.txtToTenpo.NnsMsg = "入力の値が正しくありません"
        Me.txtToTenpo.NnsNextFocus = True
        Me.txtToTenpo.NnsOnlyChar = ""
        Me.txtToTenpo.NnsSelAll = True
        Me.txtToTenpo.Nnsﾏｲﾅｽ = False
        Me.txtToTenpo.Size = New System.Drawing.Size(76, 26)
        Me.txtToTenpo.TabIndex = 1
        Me.txtToTenpo.Tag = "4"
        Me.txtToTenpo.Text = "12345"
        Me.txtToTenpo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblToTenpoCD
        '
        Me.lblToTenpoCD.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblToTenpoCD.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblToTenpoCD.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblToTenpoCD.Location = New System.Drawing.Point(16, 108)
        Me.lblToTenpoCD.Name = "lblToTenpoCD"
        Me.lblToTenpoCD.Size = New System.Drawing.Size(112, 22)
        Me.lblToTenpoCD.TabIndex = 24
        Me.lblToTenpoCD.Text = "発注店ｺｰﾄﾞ*:"
        Me.lblToTenpoCD.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtToTanto
        '
        Me.txtToTanto.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtToTanto.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtToTanto.Location = New System.Drawing.Point(128, 40)
        Me.txtToTanto.MaxLength = 5
        Me.txtToTanto.Name = "txtToTanto"
        Me.txtToTanto.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.全て
        Me.txtToTanto.NnsDecimal = 0
        Me.txtToTanto.NnsDefault = "0"
        Me.txtToTanto.NnsErrValue = False
        Me.txtToTanto.NnsExitCheck = True
        Me.txtToTanto.NnsFormat = ""
        Me.txtToTanto.NnsMaxByte = 32767
        Me.txtToTanto.NnsMaxValue = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.txtToTanto.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtToTanto.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.ユーザー処理
        Me.txtToTanto.NnsMsg = "入力の値が正しくありません"
        Me.txtToTanto.NnsNextFocus = True
        Me.txtToTanto.NnsOnlyChar = ""
        Me.txtToTanto.NnsSelAll = True
        Me.txtToTanto.Nnsﾏｲﾅｽ = False
        Me.txtToTanto.Size = New System.Drawing.Size(76, 26)
        Me.txtToTanto.TabIndex = 0
        Me.txtToTanto.Tag = "6"
        Me.txtToTanto.Text = "12345"
        Me.txtToTanto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblToTantoCD
        '
        Me.lblToTantoCD.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblToTantoCD.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblToTantoCD.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblToTantoCD.Location = New System.Drawing.Point(16, 40)
        Me.lblToTantoCD.Name = "lblToTantoCD"
        Me.lblToTantoCD.Size = New System.Drawing.Size(112, 24)
        Me.lblToTantoCD.TabIndex = 22
        Me.lblToTantoCD.Text = "担当者ｺｰﾄﾞ*:"
        Me.lblToTantoCD.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(416, 212)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(42, 29)
        Me.Label1.TabIndex = 593
        Me.Label1.Text = "➡"
        '
        'frmCopyDenp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(872, 483)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.pnlFooter)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "frmCopyDenp"
        Me.Text = "frmCopyDenp"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.pnlFooter.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtTanto As NnsTextBox.NnsTextBox
    Friend WithEvents lblTantoCD As System.Windows.Forms.Label
    Friend WithEvents txtTenpo As NnsTextBox.NnsTextBox
    Friend WithEvents lblTenpoCD As System.Windows.Forms.Label
    Friend WithEvents txtSiire As NnsTextBox.NnsTextBox
    Friend WithEvents lblSiireCD As System.Windows.Forms.Label
    Friend WithEvents txtDenp As NnsTextBox.NnsTextBox
    Friend WithEvents txtSDate As NnsTextBox.NnsTextBox
    Friend WithEvents lblDenp As System.Windows.Forms.Label
    Friend WithEvents lblSDate As System.Windows.Forms.Label
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents lblTantoNM As System.Windows.Forms.Label
    Friend WithEvents lblSiireNM As System.Windows.Forms.Label
    Friend WithEvents lblTenpoNM As System.Windows.Forms.Label
    Friend WithEvents pnlFooter As System.Windows.Forms.Panel
    Friend WithEvents btn03 As System.Windows.Forms.Button
    Friend WithEvents lbl03 As System.Windows.Forms.Label
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents lbl12 As System.Windows.Forms.Label
    Friend WithEvents btn12 As System.Windows.Forms.Button
    Friend WithEvents btn01 As System.Windows.Forms.Button
    Friend WithEvents lbl01 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lblToTantoNM As System.Windows.Forms.Label
    Friend WithEvents lblToSiireNM As System.Windows.Forms.Label
    Friend WithEvents lblToTenpoNM As System.Windows.Forms.Label
    Friend WithEvents txtToDenp As NnsTextBox.NnsTextBox
    Friend WithEvents txtToSDate As NnsTextBox.NnsTextBox
    Friend WithEvents lblToDenp As System.Windows.Forms.Label
    Friend WithEvents lblToSDate As System.Windows.Forms.Label
    Friend WithEvents txtToSiire As NnsTextBox.NnsTextBox
    Friend WithEvents lblToSiireCD As System.Windows.Forms.Label
    Friend WithEvents txtToTenpo As NnsTextBox.NnsTextBox
    Friend WithEvents lblToTenpoCD As System.Windows.Forms.Label
    Friend WithEvents txtToTanto As NnsTextBox.NnsTextBox
    Friend WithEvents lblToTantoCD As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblDenpCount As System.Windows.Forms.Label
End Class
