<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMT0891_問合せ
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.lbl年月 = New System.Windows.Forms.Label()
        Me.txt年月From = New NnsTextBox.NnsTextBox()
        Me.lbl店舗 = New System.Windows.Forms.Label()
        Me.txt店舗From = New NnsTextBox.NnsTextBox()
        Me.lbl店舗から = New System.Windows.Forms.Label()
        Me.txt店舗To = New NnsTextBox.NnsTextBox()
        Me.lbl店舗NmFrom = New System.Windows.Forms.Label()
        Me.lbl店舗NmTo = New System.Windows.Forms.Label()
        Me.CntHP = New cntHaedPanel.cntHeadPanel()
        Me.CntFP = New cntFkeyPanel.cntFkeyPanel()
        Me.lbl郵便 = New System.Windows.Forms.Label()
        Me.txtSiire = New NnsTextBox.NnsTextBox()
        Me.lblsiire_t = New System.Windows.Forms.Label()
        Me.lbl年月From = New System.Windows.Forms.Label()
        Me.lbl年月To = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblZan_S = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblZan_E = New System.Windows.Forms.Label()
        Me.lblHarai = New System.Windows.Forms.Label()
        Me.lblSonota = New System.Windows.Forms.Label()
        Me.lblTax = New System.Windows.Forms.Label()
        Me.lblHenpin = New System.Windows.Forms.Label()
        Me.lblSiire = New System.Windows.Forms.Label()
        Me.dgvMT0891 = New System.Windows.Forms.DataGridView()
        Me.lblSiireNm = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblSime6 = New System.Windows.Forms.Label()
        Me.lblSime5 = New System.Windows.Forms.Label()
        Me.lblSime4 = New System.Windows.Forms.Label()
        Me.lblSime3 = New System.Windows.Forms.Label()
        Me.lblSime2 = New System.Windows.Forms.Label()
        Me.lblSime1 = New System.Windows.Forms.Label()
        Me.lblZip = New System.Windows.Forms.Label()
        Me.lblAddr2 = New System.Windows.Forms.Label()
        Me.lblAddr1 = New System.Windows.Forms.Label()
        Me.SDATE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DENP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.仕入先 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.KUBN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.KUBNNM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SIIRE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HENPIN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TAX = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SONOTA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HARAI = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ZAN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.詳細 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.SEQ = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TENPO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SIIRECD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LINE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgvMT0891, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbl年月
        '
        Me.lbl年月.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl年月.Location = New System.Drawing.Point(8, 94)
        Me.lbl年月.Name = "lbl年月"
        Me.lbl年月.Size = New System.Drawing.Size(88, 20)
        Me.lbl年月.TabIndex = 2
        Me.lbl年月.Text = "対象年月 :"
        Me.lbl年月.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt年月From
        '
        Me.txt年月From.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt年月From.Location = New System.Drawing.Point(96, 92)
        Me.txt年月From.Name = "txt年月From"
        Me.txt年月From.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.WITHOUT_SPACE
        Me.txt年月From.NnsDecimal = 0
        Me.txt年月From.NnsDefault = ""
        Me.txt年月From.NnsErrValue = False
        Me.txt年月From.NnsExitCheck = True
        Me.txt年月From.NnsFormat = ""
        Me.txt年月From.NnsMaxByte = 32767
        Me.txt年月From.NnsMaxValue = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.txt年月From.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt年月From.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.NORMAL
        Me.txt年月From.NnsMsg = ""
        Me.txt年月From.NnsNextFocus = True
        Me.txt年月From.NnsOnlyChar = ""
        Me.txt年月From.NnsSelAll = True
        Me.txt年月From.Nnsﾏｲﾅｽ = False
        Me.txt年月From.ReadOnly = True
        Me.txt年月From.Size = New System.Drawing.Size(72, 22)
        Me.txt年月From.TabIndex = 3
        Me.txt年月From.TabStop = False
        Me.txt年月From.Text = "2007/04"
        Me.txt年月From.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl店舗
        '
        Me.lbl店舗.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl店舗.Location = New System.Drawing.Point(452, 94)
        Me.lbl店舗.Name = "lbl店舗"
        Me.lbl店舗.Size = New System.Drawing.Size(88, 20)
        Me.lbl店舗.TabIndex = 4
        Me.lbl店舗.Text = "店舗 :"
        Me.lbl店舗.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt店舗From
        '
        Me.txt店舗From.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt店舗From.Location = New System.Drawing.Point(540, 92)
        Me.txt店舗From.Name = "txt店舗From"
        Me.txt店舗From.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.WITHOUT_SPACE
        Me.txt店舗From.NnsDecimal = 0
        Me.txt店舗From.NnsDefault = ""
        Me.txt店舗From.NnsErrValue = False
        Me.txt店舗From.NnsExitCheck = True
        Me.txt店舗From.NnsFormat = ""
        Me.txt店舗From.NnsMaxByte = 32767
        Me.txt店舗From.NnsMaxValue = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.txt店舗From.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt店舗From.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.NORMAL
        Me.txt店舗From.NnsMsg = ""
        Me.txt店舗From.NnsNextFocus = True
        Me.txt店舗From.NnsOnlyChar = ""
        Me.txt店舗From.NnsSelAll = True
        Me.txt店舗From.Nnsﾏｲﾅｽ = False
        Me.txt店舗From.ReadOnly = True
        Me.txt店舗From.Size = New System.Drawing.Size(72, 22)
        Me.txt店舗From.TabIndex = 5
        Me.txt店舗From.TabStop = False
        Me.txt店舗From.Text = "2007/04"
        Me.txt店舗From.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbl店舗から
        '
        Me.lbl店舗から.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl店舗から.Location = New System.Drawing.Point(732, 94)
        Me.lbl店舗から.Name = "lbl店舗から"
        Me.lbl店舗から.Size = New System.Drawing.Size(24, 20)
        Me.lbl店舗から.TabIndex = 6
        Me.lbl店舗から.Text = "～"
        Me.lbl店舗から.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt店舗To
        '
        Me.txt店舗To.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt店舗To.Location = New System.Drawing.Point(756, 92)
        Me.txt店舗To.Name = "txt店舗To"
        Me.txt店舗To.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.WITHOUT_SPACE
        Me.txt店舗To.NnsDecimal = 0
        Me.txt店舗To.NnsDefault = ""
        Me.txt店舗To.NnsErrValue = False
        Me.txt店舗To.NnsExitCheck = True
        Me.txt店舗To.NnsFormat = ""
        Me.txt店舗To.NnsMaxByte = 32767
        Me.txt店舗To.NnsMaxValue = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.txt店舗To.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt店舗To.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.NORMAL
        Me.txt店舗To.NnsMsg = ""
        Me.txt店舗To.NnsNextFocus = True
        Me.txt店舗To.NnsOnlyChar = ""
        Me.txt店舗To.NnsSelAll = True
        Me.txt店舗To.Nnsﾏｲﾅｽ = False
        Me.txt店舗To.ReadOnly = True
        Me.txt店舗To.Size = New System.Drawing.Size(72, 22)
        Me.txt店舗To.TabIndex = 7
        Me.txt店舗To.TabStop = False
        Me.txt店舗To.Text = "2007/04"
        Me.txt店舗To.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbl店舗NmFrom
        '
        Me.lbl店舗NmFrom.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl店舗NmFrom.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl店舗NmFrom.Location = New System.Drawing.Point(612, 94)
        Me.lbl店舗NmFrom.Name = "lbl店舗NmFrom"
        Me.lbl店舗NmFrom.Size = New System.Drawing.Size(120, 20)
        Me.lbl店舗NmFrom.TabIndex = 8
        Me.lbl店舗NmFrom.Text = "対象年月 :"
        Me.lbl店舗NmFrom.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl店舗NmTo
        '
        Me.lbl店舗NmTo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl店舗NmTo.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl店舗NmTo.Location = New System.Drawing.Point(828, 94)
        Me.lbl店舗NmTo.Name = "lbl店舗NmTo"
        Me.lbl店舗NmTo.Size = New System.Drawing.Size(120, 20)
        Me.lbl店舗NmTo.TabIndex = 9
        Me.lbl店舗NmTo.Text = "対象年月 :"
        Me.lbl店舗NmTo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CntHP
        '
        Me.CntHP.Location = New System.Drawing.Point(0, 0)
        Me.CntHP.Name = "CntHP"
        Me.CntHP.Size = New System.Drawing.Size(1008, 88)
        Me.CntHP.TabIndex = 10
        '
        'CntFP
        '
        Me.CntFP.Location = New System.Drawing.Point(0, 620)
        Me.CntFP.Name = "CntFP"
        Me.CntFP.Size = New System.Drawing.Size(1016, 100)
        Me.CntFP.TabIndex = 11
        '
        'lbl郵便
        '
        Me.lbl郵便.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl郵便.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl郵便.Location = New System.Drawing.Point(500, 18)
        Me.lbl郵便.Name = "lbl郵便"
        Me.lbl郵便.Size = New System.Drawing.Size(64, 20)
        Me.lbl郵便.TabIndex = 12
        Me.lbl郵便.Text = "郵便番号 :"
        Me.lbl郵便.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSiire
        '
        Me.txtSiire.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSiire.Location = New System.Drawing.Point(84, 16)
        Me.txtSiire.Name = "txtSiire"
        Me.txtSiire.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.WITHOUT_SPACE
        Me.txtSiire.NnsDecimal = 0
        Me.txtSiire.NnsDefault = ""
        Me.txtSiire.NnsErrValue = False
        Me.txtSiire.NnsExitCheck = True
        Me.txtSiire.NnsFormat = ""
        Me.txtSiire.NnsMaxByte = 32767
        Me.txtSiire.NnsMaxValue = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.txtSiire.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtSiire.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.NORMAL
        Me.txtSiire.NnsMsg = ""
        Me.txtSiire.NnsNextFocus = True
        Me.txtSiire.NnsOnlyChar = ""
        Me.txtSiire.NnsSelAll = True
        Me.txtSiire.Nnsﾏｲﾅｽ = False
        Me.txtSiire.ReadOnly = True
        Me.txtSiire.Size = New System.Drawing.Size(126, 22)
        Me.txtSiire.TabIndex = 19
        Me.txtSiire.TabStop = False
        Me.txtSiire.Text = "1234567890123"
        Me.txtSiire.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblsiire_t
        '
        Me.lblsiire_t.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblsiire_t.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblsiire_t.Location = New System.Drawing.Point(8, 18)
        Me.lblsiire_t.Name = "lblsiire_t"
        Me.lblsiire_t.Size = New System.Drawing.Size(76, 20)
        Me.lblsiire_t.TabIndex = 18
        Me.lblsiire_t.Text = "仕入先 :"
        Me.lblsiire_t.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl年月From
        '
        Me.lbl年月From.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl年月From.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl年月From.Location = New System.Drawing.Point(168, 94)
        Me.lbl年月From.Name = "lbl年月From"
        Me.lbl年月From.Size = New System.Drawing.Size(120, 20)
        Me.lbl年月From.TabIndex = 22
        Me.lbl年月From.Text = "対象年月 :"
        Me.lbl年月From.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl年月To
        '
        Me.lbl年月To.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl年月To.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl年月To.Location = New System.Drawing.Point(312, 94)
        Me.lbl年月To.Name = "lbl年月To"
        Me.lbl年月To.Size = New System.Drawing.Size(120, 20)
        Me.lbl年月To.TabIndex = 23
        Me.lbl年月To.Text = "対象年月 :"
        Me.lbl年月To.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label13.Location = New System.Drawing.Point(288, 94)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(24, 20)
        Me.Label13.TabIndex = 24
        Me.Label13.Text = "～"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.lblZan_S)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.lblZan_E)
        Me.GroupBox1.Controls.Add(Me.lblHarai)
        Me.GroupBox1.Controls.Add(Me.lblSonota)
        Me.GroupBox1.Controls.Add(Me.lblTax)
        Me.GroupBox1.Controls.Add(Me.lblHenpin)
        Me.GroupBox1.Controls.Add(Me.lblSiire)
        Me.GroupBox1.Controls.Add(Me.dgvMT0891)
        Me.GroupBox1.Location = New System.Drawing.Point(14, 182)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(982, 434)
        Me.GroupBox1.TabIndex = 25
        Me.GroupBox1.TabStop = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(710, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(96, 25)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "前残 : "
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblZan_S
        '
        Me.lblZan_S.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblZan_S.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblZan_S.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblZan_S.Location = New System.Drawing.Point(806, 12)
        Me.lblZan_S.Name = "lblZan_S"
        Me.lblZan_S.Size = New System.Drawing.Size(100, 25)
        Me.lblZan_S.TabIndex = 10
        Me.lblZan_S.Text = "0"
        Me.lblZan_S.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label8.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.Location = New System.Drawing.Point(356, 402)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(72, 25)
        Me.Label8.TabIndex = 9
        Me.Label8.Text = "合計 : "
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblZan_E
        '
        Me.lblZan_E.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblZan_E.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblZan_E.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblZan_E.Location = New System.Drawing.Point(808, 402)
        Me.lblZan_E.Name = "lblZan_E"
        Me.lblZan_E.Size = New System.Drawing.Size(100, 25)
        Me.lblZan_E.TabIndex = 8
        Me.lblZan_E.Text = "3456,123"
        Me.lblZan_E.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblHarai
        '
        Me.lblHarai.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblHarai.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHarai.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHarai.Location = New System.Drawing.Point(728, 402)
        Me.lblHarai.Name = "lblHarai"
        Me.lblHarai.Size = New System.Drawing.Size(80, 25)
        Me.lblHarai.TabIndex = 7
        Me.lblHarai.Text = "3456,123"
        Me.lblHarai.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSonota
        '
        Me.lblSonota.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSonota.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSonota.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSonota.Location = New System.Drawing.Point(658, 402)
        Me.lblSonota.Name = "lblSonota"
        Me.lblSonota.Size = New System.Drawing.Size(70, 25)
        Me.lblSonota.TabIndex = 6
        Me.lblSonota.Text = "3456,123"
        Me.lblSonota.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTax
        '
        Me.lblTax.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblTax.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTax.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTax.Location = New System.Drawing.Point(588, 402)
        Me.lblTax.Name = "lblTax"
        Me.lblTax.Size = New System.Drawing.Size(70, 25)
        Me.lblTax.TabIndex = 5
        Me.lblTax.Text = "3456,123"
        Me.lblTax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblHenpin
        '
        Me.lblHenpin.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblHenpin.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHenpin.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHenpin.Location = New System.Drawing.Point(512, 402)
        Me.lblHenpin.Name = "lblHenpin"
        Me.lblHenpin.Size = New System.Drawing.Size(76, 25)
        Me.lblHenpin.TabIndex = 4
        Me.lblHenpin.Text = "3456,123"
        Me.lblHenpin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSiire
        '
        Me.lblSiire.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSiire.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSiire.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSiire.Location = New System.Drawing.Point(428, 402)
        Me.lblSiire.Name = "lblSiire"
        Me.lblSiire.Size = New System.Drawing.Size(86, 25)
        Me.lblSiire.TabIndex = 3
        Me.lblSiire.Text = "3456,123"
        Me.lblSiire.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dgvMT0891
        '
        Me.dgvMT0891.AllowUserToAddRows = False
        Me.dgvMT0891.AllowUserToDeleteRows = False
        Me.dgvMT0891.AllowUserToResizeColumns = False
        Me.dgvMT0891.AllowUserToResizeRows = False
        Me.dgvMT0891.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.Blue
        DataGridViewCellStyle1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvMT0891.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvMT0891.ColumnHeadersHeight = 25
        Me.dgvMT0891.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvMT0891.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SDATE, Me.DENP, Me.仕入先, Me.KUBN, Me.KUBNNM, Me.SIIRE, Me.HENPIN, Me.TAX, Me.SONOTA, Me.HARAI, Me.ZAN, Me.詳細, Me.SEQ, Me.TENPO, Me.SIIRECD, Me.LINE})
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle13.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvMT0891.DefaultCellStyle = DataGridViewCellStyle13
        Me.dgvMT0891.Location = New System.Drawing.Point(8, 36)
        Me.dgvMT0891.MultiSelect = False
        Me.dgvMT0891.Name = "dgvMT0891"
        Me.dgvMT0891.ReadOnly = True
        Me.dgvMT0891.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle18.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle18.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle18.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvMT0891.RowHeadersDefaultCellStyle = DataGridViewCellStyle18
        Me.dgvMT0891.RowHeadersVisible = False
        Me.dgvMT0891.RowHeadersWidth = 60
        Me.dgvMT0891.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvMT0891.RowTemplate.Height = 21
        Me.dgvMT0891.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvMT0891.Size = New System.Drawing.Size(950, 364)
        Me.dgvMT0891.TabIndex = 1
        '
        'lblSiireNm
        '
        Me.lblSiireNm.AutoEllipsis = True
        Me.lblSiireNm.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblSiireNm.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSiireNm.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSiireNm.Location = New System.Drawing.Point(210, 18)
        Me.lblSiireNm.Name = "lblSiireNm"
        Me.lblSiireNm.Size = New System.Drawing.Size(280, 20)
        Me.lblSiireNm.TabIndex = 20
        Me.lblSiireNm.Text = "対象年月 :"
        Me.lblSiireNm.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.lblSime6)
        Me.GroupBox2.Controls.Add(Me.lblSime5)
        Me.GroupBox2.Controls.Add(Me.lblSime4)
        Me.GroupBox2.Controls.Add(Me.lblSime3)
        Me.GroupBox2.Controls.Add(Me.lblSime2)
        Me.GroupBox2.Controls.Add(Me.lblSime1)
        Me.GroupBox2.Controls.Add(Me.lblZip)
        Me.GroupBox2.Controls.Add(Me.lblAddr2)
        Me.GroupBox2.Controls.Add(Me.lblAddr1)
        Me.GroupBox2.Controls.Add(Me.lblSiireNm)
        Me.GroupBox2.Controls.Add(Me.txtSiire)
        Me.GroupBox2.Controls.Add(Me.lblsiire_t)
        Me.GroupBox2.Controls.Add(Me.lbl郵便)
        Me.GroupBox2.Location = New System.Drawing.Point(14, 120)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(982, 64)
        Me.GroupBox2.TabIndex = 26
        Me.GroupBox2.TabStop = False
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(146, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 20)
        Me.Label1.TabIndex = 34
        Me.Label1.Text = "締日 :"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSime6
        '
        Me.lblSime6.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblSime6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSime6.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSime6.Location = New System.Drawing.Point(445, 40)
        Me.lblSime6.Name = "lblSime6"
        Me.lblSime6.Size = New System.Drawing.Size(45, 20)
        Me.lblSime6.TabIndex = 33
        Me.lblSime6.Text = "対象年月"
        Me.lblSime6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblSime6.Visible = False
        '
        'lblSime5
        '
        Me.lblSime5.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblSime5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSime5.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSime5.Location = New System.Drawing.Point(398, 40)
        Me.lblSime5.Name = "lblSime5"
        Me.lblSime5.Size = New System.Drawing.Size(45, 20)
        Me.lblSime5.TabIndex = 32
        Me.lblSime5.Text = "対象年月"
        Me.lblSime5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblSime5.Visible = False
        '
        'lblSime4
        '
        Me.lblSime4.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblSime4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSime4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSime4.Location = New System.Drawing.Point(351, 40)
        Me.lblSime4.Name = "lblSime4"
        Me.lblSime4.Size = New System.Drawing.Size(45, 20)
        Me.lblSime4.TabIndex = 31
        Me.lblSime4.Text = "対象年月"
        Me.lblSime4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblSime4.Visible = False
        '
        'lblSime3
        '
        Me.lblSime3.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblSime3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSime3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSime3.Location = New System.Drawing.Point(304, 40)
        Me.lblSime3.Name = "lblSime3"
        Me.lblSime3.Size = New System.Drawing.Size(45, 20)
        Me.lblSime3.TabIndex = 30
        Me.lblSime3.Text = "対象年月"
        Me.lblSime3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblSime3.Visible = False
        '
        'lblSime2
        '
        Me.lblSime2.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblSime2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSime2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSime2.Location = New System.Drawing.Point(257, 40)
        Me.lblSime2.Name = "lblSime2"
        Me.lblSime2.Size = New System.Drawing.Size(45, 20)
        Me.lblSime2.TabIndex = 29
        Me.lblSime2.Text = "対象年月"
        Me.lblSime2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblSime2.Visible = False
        '
        'lblSime1
        '
        Me.lblSime1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblSime1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSime1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSime1.Location = New System.Drawing.Point(210, 40)
        Me.lblSime1.Name = "lblSime1"
        Me.lblSime1.Size = New System.Drawing.Size(45, 20)
        Me.lblSime1.TabIndex = 28
        Me.lblSime1.Text = "対象年月"
        Me.lblSime1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblSime1.Visible = False
        '
        'lblZip
        '
        Me.lblZip.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblZip.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblZip.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblZip.Location = New System.Drawing.Point(564, 18)
        Me.lblZip.Name = "lblZip"
        Me.lblZip.Size = New System.Drawing.Size(60, 20)
        Me.lblZip.TabIndex = 27
        Me.lblZip.Text = "対象年月"
        Me.lblZip.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblAddr2
        '
        Me.lblAddr2.AutoEllipsis = True
        Me.lblAddr2.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblAddr2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblAddr2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblAddr2.Location = New System.Drawing.Point(624, 36)
        Me.lblAddr2.Name = "lblAddr2"
        Me.lblAddr2.Size = New System.Drawing.Size(284, 20)
        Me.lblAddr2.TabIndex = 26
        Me.lblAddr2.Text = "対象年月 :"
        Me.lblAddr2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAddr1
        '
        Me.lblAddr1.AutoEllipsis = True
        Me.lblAddr1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblAddr1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblAddr1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblAddr1.Location = New System.Drawing.Point(624, 18)
        Me.lblAddr1.Name = "lblAddr1"
        Me.lblAddr1.Size = New System.Drawing.Size(284, 20)
        Me.lblAddr1.TabIndex = 23
        Me.lblAddr1.Text = "対象年月 :"
        Me.lblAddr1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SDATE
        '
        Me.SDATE.DataPropertyName = "SDATE"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle8.Format = "0000/00/00"
        Me.SDATE.DefaultCellStyle = DataGridViewCellStyle8
        Me.SDATE.HeaderText = "伝票日付*"
        Me.SDATE.Name = "SDATE"
        Me.SDATE.ReadOnly = True
        Me.SDATE.Width = 95
        '
        'DENP
        '
        Me.DENP.DataPropertyName = "DENP"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle14.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.DENP.DefaultCellStyle = DataGridViewCellStyle14
        Me.DENP.HeaderText = "伝票番号*"
        Me.DENP.Name = "DENP"
        Me.DENP.ReadOnly = True
        Me.DENP.Width = 75
        '
        '仕入先
        '
        Me.仕入先.DataPropertyName = "SIIRENM"
        DataGridViewCellStyle15.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.仕入先.DefaultCellStyle = DataGridViewCellStyle15
        Me.仕入先.HeaderText = "仕入先*"
        Me.仕入先.Name = "仕入先"
        Me.仕入先.ReadOnly = True
        '
        'KUBN
        '
        Me.KUBN.DataPropertyName = "KUBN"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle16.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.KUBN.DefaultCellStyle = DataGridViewCellStyle16
        Me.KUBN.HeaderText = "区分*"
        Me.KUBN.Name = "KUBN"
        Me.KUBN.ReadOnly = True
        Me.KUBN.Width = 50
        '
        'KUBNNM
        '
        Me.KUBNNM.DataPropertyName = "KUBNNM"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle17.Format = "###,###,##0"
        DataGridViewCellStyle17.NullValue = "0"
        Me.KUBNNM.DefaultCellStyle = DataGridViewCellStyle17
        Me.KUBNNM.HeaderText = "区分名称"
        Me.KUBNNM.Name = "KUBNNM"
        Me.KUBNNM.ReadOnly = True
        Me.KUBNNM.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'SIIRE
        '
        Me.SIIRE.DataPropertyName = "SIIRE"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle3.Format = "###,###,##0"
        DataGridViewCellStyle3.NullValue = "0"
        Me.SIIRE.DefaultCellStyle = DataGridViewCellStyle3
        Me.SIIRE.HeaderText = "仕入*"
        Me.SIIRE.Name = "SIIRE"
        Me.SIIRE.ReadOnly = True
        Me.SIIRE.Width = 85
        '
        'HENPIN
        '
        Me.HENPIN.DataPropertyName = "HENPIN"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle4.Format = "###,###,##0"
        DataGridViewCellStyle4.NullValue = "0"
        Me.HENPIN.DefaultCellStyle = DataGridViewCellStyle4
        Me.HENPIN.HeaderText = "返品*"
        Me.HENPIN.Name = "HENPIN"
        Me.HENPIN.ReadOnly = True
        Me.HENPIN.Width = 75
        '
        'TAX
        '
        Me.TAX.DataPropertyName = "TAX"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle5.Format = "###,###,##0"
        DataGridViewCellStyle5.NullValue = "0"
        Me.TAX.DefaultCellStyle = DataGridViewCellStyle5
        Me.TAX.HeaderText = "税金*"
        Me.TAX.Name = "TAX"
        Me.TAX.ReadOnly = True
        Me.TAX.Width = 70
        '
        'SONOTA
        '
        Me.SONOTA.DataPropertyName = "SONOTA"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle6.Format = "###,###,##0"
        DataGridViewCellStyle6.NullValue = "0"
        Me.SONOTA.DefaultCellStyle = DataGridViewCellStyle6
        Me.SONOTA.HeaderText = "その他*"
        Me.SONOTA.Name = "SONOTA"
        Me.SONOTA.ReadOnly = True
        Me.SONOTA.Width = 70
        '
        'HARAI
        '
        Me.HARAI.DataPropertyName = "HARAI"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle7.Format = "###,###,##0"
        DataGridViewCellStyle7.NullValue = "0"
        Me.HARAI.DefaultCellStyle = DataGridViewCellStyle7
        Me.HARAI.HeaderText = "支払金額*"
        Me.HARAI.Name = "HARAI"
        Me.HARAI.ReadOnly = True
        Me.HARAI.Width = 80
        '
        'ZAN
        '
        Me.ZAN.DataPropertyName = "ZAN"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle10.Format = "###,###,##0"
        DataGridViewCellStyle10.NullValue = "0"
        Me.ZAN.DefaultCellStyle = DataGridViewCellStyle10
        Me.ZAN.HeaderText = "買掛残"
        Me.ZAN.Name = "ZAN"
        Me.ZAN.ReadOnly = True
        Me.ZAN.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        '詳細
        '
        Me.詳細.DataPropertyName = "MEISAI"
        Me.詳細.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.詳細.HeaderText = "詳細"
        Me.詳細.Name = "詳細"
        Me.詳細.ReadOnly = True
        Me.詳細.Text = ""
        Me.詳細.Width = 45
        '
        'SEQ
        '
        Me.SEQ.DataPropertyName = "SEQ"
        Me.SEQ.HeaderText = "SEQ"
        Me.SEQ.Name = "SEQ"
        Me.SEQ.ReadOnly = True
        Me.SEQ.Visible = False
        '
        'TENPO
        '
        Me.TENPO.DataPropertyName = "TENPO"
        Me.TENPO.HeaderText = "TENPO"
        Me.TENPO.Name = "TENPO"
        Me.TENPO.ReadOnly = True
        Me.TENPO.Visible = False
        '
        'SIIRECD
        '
        Me.SIIRECD.DataPropertyName = "SIIRECD"
        Me.SIIRECD.HeaderText = "SIIRECD"
        Me.SIIRECD.Name = "SIIRECD"
        Me.SIIRECD.ReadOnly = True
        Me.SIIRECD.Visible = False
        '
        'LINE
        '
        Me.LINE.DataPropertyName = "LINE"
        Me.LINE.HeaderText = "LINE"
        Me.LINE.Name = "LINE"
        Me.LINE.ReadOnly = True
        Me.LINE.Visible = False
        '
        'FrmMT0891_問合せ
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1012, 723)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.lbl年月To)
        Me.Controls.Add(Me.lbl年月From)
        Me.Controls.Add(Me.CntFP)
        Me.Controls.Add(Me.CntHP)
        Me.Controls.Add(Me.lbl店舗NmTo)
        Me.Controls.Add(Me.lbl店舗NmFrom)
        Me.Controls.Add(Me.txt店舗To)
        Me.Controls.Add(Me.lbl店舗から)
        Me.Controls.Add(Me.txt店舗From)
        Me.Controls.Add(Me.lbl店舗)
        Me.Controls.Add(Me.txt年月From)
        Me.Controls.Add(Me.lbl年月)
        Me.KeyPreview = True
        Me.Name = "FrmMT0891_問合せ"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FrmMT0891_問合せ"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.dgvMT0891, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl年月 As System.Windows.Forms.Label
    Friend WithEvents txt年月From As NnsTextBox.NnsTextBox
    Friend WithEvents lbl店舗 As System.Windows.Forms.Label
    Friend WithEvents txt店舗From As NnsTextBox.NnsTextBox
    Friend WithEvents lbl店舗から As System.Windows.Forms.Label
    Friend WithEvents txt店舗To As NnsTextBox.NnsTextBox
    Friend WithEvents lbl店舗NmFrom As System.Windows.Forms.Label
    Friend WithEvents lbl店舗NmTo As System.Windows.Forms.Label
    Friend WithEvents CntHP As cntHaedPanel.cntHeadPanel
    Friend WithEvents CntFP As cntFkeyPanel.cntFkeyPanel
    Friend WithEvents lbl郵便 As System.Windows.Forms.Label
    Friend WithEvents txtSiire As NnsTextBox.NnsTextBox
    Friend WithEvents lblsiire_t As System.Windows.Forms.Label
    Friend WithEvents lbl年月From As System.Windows.Forms.Label
    Friend WithEvents lbl年月To As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvMT0891 As System.Windows.Forms.DataGridView
    Friend WithEvents lblZan_E As System.Windows.Forms.Label
    Friend WithEvents lblHarai As System.Windows.Forms.Label
    Friend WithEvents lblSonota As System.Windows.Forms.Label
    Friend WithEvents lblTax As System.Windows.Forms.Label
    Friend WithEvents lblHenpin As System.Windows.Forms.Label
    Friend WithEvents lblSiire As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblSiireNm As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lblAddr2 As System.Windows.Forms.Label
    Friend WithEvents lblAddr1 As System.Windows.Forms.Label
    Friend WithEvents lblZip As System.Windows.Forms.Label
    Friend WithEvents lblSime4 As System.Windows.Forms.Label
    Friend WithEvents lblSime3 As System.Windows.Forms.Label
    Friend WithEvents lblSime2 As System.Windows.Forms.Label
    Friend WithEvents lblSime1 As System.Windows.Forms.Label
    Friend WithEvents lblSime6 As System.Windows.Forms.Label
    Friend WithEvents lblSime5 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblZan_S As System.Windows.Forms.Label
    Friend WithEvents SDATE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DENP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 仕入先 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents KUBN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents KUBNNM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SIIRE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HENPIN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TAX As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SONOTA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HARAI As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ZAN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 詳細 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents SEQ As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TENPO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SIIRECD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LINE As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
