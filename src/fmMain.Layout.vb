Imports System.IO             ' 追加 20100323
Imports System.IO.Ports

Partial Public Class fmMain
    Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナで生成されたコード "

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使用して変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.btnEndProg = New System.Windows.Forms.Button()
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.cmbBrate = New System.Windows.Forms.ComboBox()
        Me.cmbComPort = New System.Windows.Forms.ComboBox()
        Me.btnCnnCheck = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.rdoSel11 = New System.Windows.Forms.RadioButton()
        Me.rdoSel01 = New System.Windows.Forms.RadioButton()
        Me.rdoSel10 = New System.Windows.Forms.RadioButton()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.btnDataOut = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.btnChFs = New System.Windows.Forms.Button()
        Me.btnChZs = New System.Windows.Forms.Button()
        Me.cmbChSystem = New System.Windows.Forms.ComboBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbFw5 = New System.Windows.Forms.ComboBox()
        Me.cmbFw1 = New System.Windows.Forms.ComboBox()
        Me.cmbChop2 = New System.Windows.Forms.ComboBox()
        Me.cmbFw6 = New System.Windows.Forms.ComboBox()
        Me.cmbChop5 = New System.Windows.Forms.ComboBox()
        Me.lblZsr3 = New System.Windows.Forms.Label()
        Me.lblZsr7 = New System.Windows.Forms.Label()
        Me.chkAin2 = New System.Windows.Forms.CheckBox()
        Me.lblChop = New System.Windows.Forms.Label()
        Me.chkAin3 = New System.Windows.Forms.CheckBox()
        Me.lblFsr6 = New System.Windows.Forms.Label()
        Me.lblZsr2 = New System.Windows.Forms.Label()
        Me.cmbRange5 = New System.Windows.Forms.ComboBox()
        Me.cmbChop6 = New System.Windows.Forms.ComboBox()
        Me.cmbFw2 = New System.Windows.Forms.ComboBox()
        Me.cmbRange1 = New System.Windows.Forms.ComboBox()
        Me.cmbChop0 = New System.Windows.Forms.ComboBox()
        Me.cmbChop1 = New System.Windows.Forms.ComboBox()
        Me.lblFsr1 = New System.Windows.Forms.Label()
        Me.cmbRange6 = New System.Windows.Forms.ComboBox()
        Me.cmbRange4 = New System.Windows.Forms.ComboBox()
        Me.lblFsr2 = New System.Windows.Forms.Label()
        Me.lblZsr6 = New System.Windows.Forms.Label()
        Me.chkAin1 = New System.Windows.Forms.CheckBox()
        Me.cmbFw0 = New System.Windows.Forms.ComboBox()
        Me.chkAin4 = New System.Windows.Forms.CheckBox()
        Me.lblFsr7 = New System.Windows.Forms.Label()
        Me.cmbRange3 = New System.Windows.Forms.ComboBox()
        Me.lblZsr4 = New System.Windows.Forms.Label()
        Me.lblFsr5 = New System.Windows.Forms.Label()
        Me.cmbRange2 = New System.Windows.Forms.ComboBox()
        Me.lblZsr0 = New System.Windows.Forms.Label()
        Me.chkAin7 = New System.Windows.Forms.CheckBox()
        Me.lblRange = New System.Windows.Forms.Label()
        Me.lblFsr = New System.Windows.Forms.Label()
        Me.cmbChop7 = New System.Windows.Forms.ComboBox()
        Me.cmbFw4 = New System.Windows.Forms.ComboBox()
        Me.lblFsr3 = New System.Windows.Forms.Label()
        Me.cmbRange7 = New System.Windows.Forms.ComboBox()
        Me.chkAin0 = New System.Windows.Forms.CheckBox()
        Me.cmbRange0 = New System.Windows.Forms.ComboBox()
        Me.chkAin5 = New System.Windows.Forms.CheckBox()
        Me.lblFsr0 = New System.Windows.Forms.Label()
        Me.cmbFw3 = New System.Windows.Forms.ComboBox()
        Me.lblZsr5 = New System.Windows.Forms.Label()
        Me.lblFsr4 = New System.Windows.Forms.Label()
        Me.cmbChop3 = New System.Windows.Forms.ComboBox()
        Me.lblZsr = New System.Windows.Forms.Label()
        Me.chkAin6 = New System.Windows.Forms.CheckBox()
        Me.lblFw = New System.Windows.Forms.Label()
        Me.lblZsr1 = New System.Windows.Forms.Label()
        Me.cmbFw7 = New System.Windows.Forms.ComboBox()
        Me.cmbChop4 = New System.Windows.Forms.ComboBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cmbChSelf = New System.Windows.Forms.ComboBox()
        Me.btnAdcZsr = New System.Windows.Forms.Button()
        Me.lblAdcZsr = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.lblAdc = New System.Windows.Forms.Label()
        Me.lblAin7a = New System.Windows.Forms.Label()
        Me.lblAin6a = New System.Windows.Forms.Label()
        Me.lblAin5a = New System.Windows.Forms.Label()
        Me.lblAin4a = New System.Windows.Forms.Label()
        Me.lblAin3a = New System.Windows.Forms.Label()
        Me.btnFreeScan = New System.Windows.Forms.Button()
        Me.lblAin2a = New System.Windows.Forms.Label()
        Me.lblAin1a = New System.Windows.Forms.Label()
        Me.lblAin0a = New System.Windows.Forms.Label()
        Me.lblAdc7 = New System.Windows.Forms.Label()
        Me.lblAdc6 = New System.Windows.Forms.Label()
        Me.lblAdc5 = New System.Windows.Forms.Label()
        Me.lblAdc4 = New System.Windows.Forms.Label()
        Me.lblAdc3 = New System.Windows.Forms.Label()
        Me.lblAdc2 = New System.Windows.Forms.Label()
        Me.lblAdc1 = New System.Windows.Forms.Label()
        Me.lblAdc0 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.StatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnEndProg
        '
        Me.btnEndProg.Location = New System.Drawing.Point(650, 39)
        Me.btnEndProg.Name = "btnEndProg"
        Me.btnEndProg.Size = New System.Drawing.Size(68, 38)
        Me.btnEndProg.TabIndex = 6
        Me.btnEndProg.Text = "終了"
        Me.btnEndProg.UseVisualStyleBackColor = True
        '
        'SerialPort1
        '
        Me.SerialPort1.BaudRate = 115200
        Me.SerialPort1.PortName = "COM2"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.cmbBrate)
        Me.GroupBox7.Controls.Add(Me.cmbComPort)
        Me.GroupBox7.Location = New System.Drawing.Point(22, 15)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(133, 76)
        Me.GroupBox7.TabIndex = 6
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "COMポート・ボーレート"
        '
        'cmbBrate
        '
        Me.cmbBrate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBrate.FormattingEnabled = True
        Me.cmbBrate.Location = New System.Drawing.Point(20, 46)
        Me.cmbBrate.Name = "cmbBrate"
        Me.cmbBrate.Size = New System.Drawing.Size(80, 20)
        Me.cmbBrate.TabIndex = 1
        '
        'cmbComPort
        '
        Me.cmbComPort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbComPort.FormattingEnabled = True
        Me.cmbComPort.Location = New System.Drawing.Point(20, 20)
        Me.cmbComPort.Name = "cmbComPort"
        Me.cmbComPort.Size = New System.Drawing.Size(80, 20)
        Me.cmbComPort.TabIndex = 0
        '
        'btnCnnCheck
        '
        Me.btnCnnCheck.Location = New System.Drawing.Point(13, 34)
        Me.btnCnnCheck.Name = "btnCnnCheck"
        Me.btnCnnCheck.Size = New System.Drawing.Size(62, 20)
        Me.btnCnnCheck.TabIndex = 24
        Me.btnCnnCheck.Text = "全クリア"
        Me.btnCnnCheck.UseVisualStyleBackColor = True
        '
        'rdoSel11
        '
        Me.rdoSel11.AutoSize = True
        Me.rdoSel11.Location = New System.Drawing.Point(15, 54)
        Me.rdoSel11.Name = "rdoSel11"
        Me.rdoSel11.Size = New System.Drawing.Size(82, 16)
        Me.rdoSel11.TabIndex = 112
        Me.rdoSel11.Text = "2枚とも実施"
        Me.rdoSel11.UseVisualStyleBackColor = True
        '
        'rdoSel01
        '
        Me.rdoSel01.AutoSize = True
        Me.rdoSel01.Location = New System.Drawing.Point(15, 18)
        Me.rdoSel01.Name = "rdoSel01"
        Me.rdoSel01.Size = New System.Drawing.Size(98, 16)
        Me.rdoSel01.TabIndex = 110
        Me.rdoSel01.Text = "1枚目のみ実施"
        Me.rdoSel01.UseVisualStyleBackColor = True
        '
        'rdoSel10
        '
        Me.rdoSel10.AutoSize = True
        Me.rdoSel10.Location = New System.Drawing.Point(15, 36)
        Me.rdoSel10.Name = "rdoSel10"
        Me.rdoSel10.Size = New System.Drawing.Size(98, 16)
        Me.rdoSel10.TabIndex = 111
        Me.rdoSel10.Text = "2枚目のみ実施"
        Me.rdoSel10.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.btnCnnCheck)
        Me.GroupBox6.Controls.Add(Me.btnDataOut)
        Me.GroupBox6.Location = New System.Drawing.Point(356, 15)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(195, 76)
        Me.GroupBox6.TabIndex = 93
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "キャリブレーション結果"
        '
        'btnDataOut
        '
        Me.btnDataOut.Location = New System.Drawing.Point(85, 25)
        Me.btnDataOut.Name = "btnDataOut"
        Me.btnDataOut.Size = New System.Drawing.Size(90, 38)
        Me.btnDataOut.TabIndex = 93
        Me.btnDataOut.Text = "ファイル出力"
        Me.btnDataOut.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.btnChFs)
        Me.GroupBox3.Controls.Add(Me.btnChZs)
        Me.GroupBox3.Controls.Add(Me.cmbChSystem)
        Me.GroupBox3.Location = New System.Drawing.Point(284, 310)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(250, 60)
        Me.GroupBox3.TabIndex = 91
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "チャンネル ZS/FS システム・キャリブレーション"
        '
        'btnChFs
        '
        Me.btnChFs.Location = New System.Drawing.Point(164, 22)
        Me.btnChFs.Name = "btnChFs"
        Me.btnChFs.Size = New System.Drawing.Size(60, 20)
        Me.btnChFs.TabIndex = 83
        Me.btnChFs.Text = "FS 開始"
        Me.btnChFs.UseVisualStyleBackColor = True
        '
        'btnChZs
        '
        Me.btnChZs.Location = New System.Drawing.Point(89, 22)
        Me.btnChZs.Name = "btnChZs"
        Me.btnChZs.Size = New System.Drawing.Size(60, 20)
        Me.btnChZs.TabIndex = 82
        Me.btnChZs.Text = "ZS 開始"
        Me.btnChZs.UseVisualStyleBackColor = True
        '
        'cmbChSystem
        '
        Me.cmbChSystem.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbChSystem.FormattingEnabled = True
        Me.cmbChSystem.Location = New System.Drawing.Point(13, 23)
        Me.cmbChSystem.Name = "cmbChSystem"
        Me.cmbChSystem.Size = New System.Drawing.Size(60, 20)
        Me.cmbChSystem.TabIndex = 81
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.GroupBox3)
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Controls.Add(Me.GroupBox4)
        Me.Panel1.Controls.Add(Me.TabControl1)
        Me.Panel1.Location = New System.Drawing.Point(22, 104)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(712, 400)
        Me.Panel1.TabIndex = 107
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.cmbFw5)
        Me.GroupBox1.Controls.Add(Me.cmbFw1)
        Me.GroupBox1.Controls.Add(Me.cmbChop2)
        Me.GroupBox1.Controls.Add(Me.cmbFw6)
        Me.GroupBox1.Controls.Add(Me.cmbChop5)
        Me.GroupBox1.Controls.Add(Me.lblZsr3)
        Me.GroupBox1.Controls.Add(Me.lblZsr7)
        Me.GroupBox1.Controls.Add(Me.chkAin2)
        Me.GroupBox1.Controls.Add(Me.lblChop)
        Me.GroupBox1.Controls.Add(Me.chkAin3)
        Me.GroupBox1.Controls.Add(Me.lblFsr6)
        Me.GroupBox1.Controls.Add(Me.lblZsr2)
        Me.GroupBox1.Controls.Add(Me.cmbRange5)
        Me.GroupBox1.Controls.Add(Me.cmbChop6)
        Me.GroupBox1.Controls.Add(Me.cmbFw2)
        Me.GroupBox1.Controls.Add(Me.cmbRange1)
        Me.GroupBox1.Controls.Add(Me.cmbChop0)
        Me.GroupBox1.Controls.Add(Me.cmbChop1)
        Me.GroupBox1.Controls.Add(Me.lblFsr1)
        Me.GroupBox1.Controls.Add(Me.cmbRange6)
        Me.GroupBox1.Controls.Add(Me.cmbRange4)
        Me.GroupBox1.Controls.Add(Me.lblFsr2)
        Me.GroupBox1.Controls.Add(Me.lblZsr6)
        Me.GroupBox1.Controls.Add(Me.chkAin1)
        Me.GroupBox1.Controls.Add(Me.cmbFw0)
        Me.GroupBox1.Controls.Add(Me.chkAin4)
        Me.GroupBox1.Controls.Add(Me.lblFsr7)
        Me.GroupBox1.Controls.Add(Me.cmbRange3)
        Me.GroupBox1.Controls.Add(Me.lblZsr4)
        Me.GroupBox1.Controls.Add(Me.lblFsr5)
        Me.GroupBox1.Controls.Add(Me.cmbRange2)
        Me.GroupBox1.Controls.Add(Me.lblZsr0)
        Me.GroupBox1.Controls.Add(Me.chkAin7)
        Me.GroupBox1.Controls.Add(Me.lblRange)
        Me.GroupBox1.Controls.Add(Me.lblFsr)
        Me.GroupBox1.Controls.Add(Me.cmbChop7)
        Me.GroupBox1.Controls.Add(Me.cmbFw4)
        Me.GroupBox1.Controls.Add(Me.lblFsr3)
        Me.GroupBox1.Controls.Add(Me.cmbRange7)
        Me.GroupBox1.Controls.Add(Me.chkAin0)
        Me.GroupBox1.Controls.Add(Me.cmbRange0)
        Me.GroupBox1.Controls.Add(Me.chkAin5)
        Me.GroupBox1.Controls.Add(Me.lblFsr0)
        Me.GroupBox1.Controls.Add(Me.cmbFw3)
        Me.GroupBox1.Controls.Add(Me.lblZsr5)
        Me.GroupBox1.Controls.Add(Me.lblFsr4)
        Me.GroupBox1.Controls.Add(Me.cmbChop3)
        Me.GroupBox1.Controls.Add(Me.lblZsr)
        Me.GroupBox1.Controls.Add(Me.chkAin6)
        Me.GroupBox1.Controls.Add(Me.lblFw)
        Me.GroupBox1.Controls.Add(Me.lblZsr1)
        Me.GroupBox1.Controls.Add(Me.cmbFw7)
        Me.GroupBox1.Controls.Add(Me.cmbChop4)
        Me.GroupBox1.Location = New System.Drawing.Point(24, 44)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(509, 257)
        Me.GroupBox1.TabIndex = 109
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "測定条件・データ"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 14)
        Me.Label1.TabIndex = 108
        Me.Label1.Text = "実施CH"
        '
        'cmbFw5
        '
        Me.cmbFw5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFw5.FormattingEnabled = True
        Me.cmbFw5.Location = New System.Drawing.Point(162, 170)
        Me.cmbFw5.Name = "cmbFw5"
        Me.cmbFw5.Size = New System.Drawing.Size(82, 20)
        Me.cmbFw5.TabIndex = 67
        '
        'cmbFw1
        '
        Me.cmbFw1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFw1.FormattingEnabled = True
        Me.cmbFw1.Location = New System.Drawing.Point(162, 70)
        Me.cmbFw1.Name = "cmbFw1"
        Me.cmbFw1.Size = New System.Drawing.Size(82, 20)
        Me.cmbFw1.TabIndex = 36
        '
        'cmbChop2
        '
        Me.cmbChop2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbChop2.FormattingEnabled = True
        Me.cmbChop2.Location = New System.Drawing.Point(72, 95)
        Me.cmbChop2.Name = "cmbChop2"
        Me.cmbChop2.Size = New System.Drawing.Size(82, 20)
        Me.cmbChop2.TabIndex = 49
        '
        'cmbFw6
        '
        Me.cmbFw6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFw6.FormattingEnabled = True
        Me.cmbFw6.Location = New System.Drawing.Point(162, 195)
        Me.cmbFw6.Name = "cmbFw6"
        Me.cmbFw6.Size = New System.Drawing.Size(82, 20)
        Me.cmbFw6.TabIndex = 78
        '
        'cmbChop5
        '
        Me.cmbChop5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbChop5.FormattingEnabled = True
        Me.cmbChop5.Location = New System.Drawing.Point(72, 170)
        Me.cmbChop5.Name = "cmbChop5"
        Me.cmbChop5.Size = New System.Drawing.Size(82, 20)
        Me.cmbChop5.TabIndex = 66
        '
        'lblZsr3
        '
        Me.lblZsr3.BackColor = System.Drawing.Color.Black
        Me.lblZsr3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblZsr3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblZsr3.ForeColor = System.Drawing.Color.Orange
        Me.lblZsr3.Location = New System.Drawing.Point(347, 122)
        Me.lblZsr3.Name = "lblZsr3"
        Me.lblZsr3.Size = New System.Drawing.Size(62, 19)
        Me.lblZsr3.TabIndex = 56
        Me.lblZsr3.Text = "800000"
        Me.lblZsr3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblZsr7
        '
        Me.lblZsr7.BackColor = System.Drawing.Color.Black
        Me.lblZsr7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblZsr7.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblZsr7.ForeColor = System.Drawing.Color.Orange
        Me.lblZsr7.Location = New System.Drawing.Point(347, 222)
        Me.lblZsr7.Name = "lblZsr7"
        Me.lblZsr7.Size = New System.Drawing.Size(62, 19)
        Me.lblZsr7.TabIndex = 84
        Me.lblZsr7.Text = "800000"
        Me.lblZsr7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkAin2
        '
        Me.chkAin2.AutoSize = True
        Me.chkAin2.Location = New System.Drawing.Point(23, 98)
        Me.chkAin2.Name = "chkAin2"
        Me.chkAin2.Size = New System.Drawing.Size(49, 16)
        Me.chkAin2.TabIndex = 97
        Me.chkAin2.Text = "AIN2"
        Me.chkAin2.UseVisualStyleBackColor = True
        '
        'lblChop
        '
        Me.lblChop.Location = New System.Drawing.Point(72, 23)
        Me.lblChop.Name = "lblChop"
        Me.lblChop.Size = New System.Drawing.Size(62, 14)
        Me.lblChop.TabIndex = 32
        Me.lblChop.Text = "チョッピング"
        '
        'chkAin3
        '
        Me.chkAin3.AutoSize = True
        Me.chkAin3.Location = New System.Drawing.Point(23, 123)
        Me.chkAin3.Name = "chkAin3"
        Me.chkAin3.Size = New System.Drawing.Size(49, 16)
        Me.chkAin3.TabIndex = 98
        Me.chkAin3.Text = "AIN3"
        Me.chkAin3.UseVisualStyleBackColor = True
        '
        'lblFsr6
        '
        Me.lblFsr6.BackColor = System.Drawing.Color.Black
        Me.lblFsr6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFsr6.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFsr6.ForeColor = System.Drawing.Color.Orange
        Me.lblFsr6.Location = New System.Drawing.Point(422, 197)
        Me.lblFsr6.Name = "lblFsr6"
        Me.lblFsr6.Size = New System.Drawing.Size(62, 19)
        Me.lblFsr6.TabIndex = 85
        Me.lblFsr6.Text = "200000"
        Me.lblFsr6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblZsr2
        '
        Me.lblZsr2.BackColor = System.Drawing.Color.Black
        Me.lblZsr2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblZsr2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblZsr2.ForeColor = System.Drawing.Color.Orange
        Me.lblZsr2.Location = New System.Drawing.Point(347, 97)
        Me.lblZsr2.Name = "lblZsr2"
        Me.lblZsr2.Size = New System.Drawing.Size(62, 19)
        Me.lblZsr2.TabIndex = 55
        Me.lblZsr2.Text = "800000"
        Me.lblZsr2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbRange5
        '
        Me.cmbRange5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRange5.FormattingEnabled = True
        Me.cmbRange5.Location = New System.Drawing.Point(252, 170)
        Me.cmbRange5.Name = "cmbRange5"
        Me.cmbRange5.Size = New System.Drawing.Size(82, 20)
        Me.cmbRange5.TabIndex = 68
        '
        'cmbChop6
        '
        Me.cmbChop6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbChop6.FormattingEnabled = True
        Me.cmbChop6.Location = New System.Drawing.Point(72, 195)
        Me.cmbChop6.Name = "cmbChop6"
        Me.cmbChop6.Size = New System.Drawing.Size(82, 20)
        Me.cmbChop6.TabIndex = 77
        '
        'cmbFw2
        '
        Me.cmbFw2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFw2.FormattingEnabled = True
        Me.cmbFw2.Location = New System.Drawing.Point(162, 95)
        Me.cmbFw2.Name = "cmbFw2"
        Me.cmbFw2.Size = New System.Drawing.Size(82, 20)
        Me.cmbFw2.TabIndex = 50
        '
        'cmbRange1
        '
        Me.cmbRange1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRange1.FormattingEnabled = True
        Me.cmbRange1.Location = New System.Drawing.Point(252, 70)
        Me.cmbRange1.Name = "cmbRange1"
        Me.cmbRange1.Size = New System.Drawing.Size(82, 20)
        Me.cmbRange1.TabIndex = 37
        '
        'cmbChop0
        '
        Me.cmbChop0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbChop0.FormattingEnabled = True
        Me.cmbChop0.Location = New System.Drawing.Point(72, 45)
        Me.cmbChop0.Name = "cmbChop0"
        Me.cmbChop0.Size = New System.Drawing.Size(82, 20)
        Me.cmbChop0.TabIndex = 29
        '
        'cmbChop1
        '
        Me.cmbChop1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbChop1.FormattingEnabled = True
        Me.cmbChop1.Location = New System.Drawing.Point(72, 70)
        Me.cmbChop1.Name = "cmbChop1"
        Me.cmbChop1.Size = New System.Drawing.Size(82, 20)
        Me.cmbChop1.TabIndex = 35
        '
        'lblFsr1
        '
        Me.lblFsr1.BackColor = System.Drawing.Color.Black
        Me.lblFsr1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFsr1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFsr1.ForeColor = System.Drawing.Color.Orange
        Me.lblFsr1.Location = New System.Drawing.Point(422, 72)
        Me.lblFsr1.Name = "lblFsr1"
        Me.lblFsr1.Size = New System.Drawing.Size(62, 19)
        Me.lblFsr1.TabIndex = 43
        Me.lblFsr1.Text = "200000"
        Me.lblFsr1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbRange6
        '
        Me.cmbRange6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRange6.FormattingEnabled = True
        Me.cmbRange6.Location = New System.Drawing.Point(252, 195)
        Me.cmbRange6.Name = "cmbRange6"
        Me.cmbRange6.Size = New System.Drawing.Size(82, 20)
        Me.cmbRange6.TabIndex = 79
        '
        'cmbRange4
        '
        Me.cmbRange4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRange4.FormattingEnabled = True
        Me.cmbRange4.Location = New System.Drawing.Point(252, 145)
        Me.cmbRange4.Name = "cmbRange4"
        Me.cmbRange4.Size = New System.Drawing.Size(82, 20)
        Me.cmbRange4.TabIndex = 65
        '
        'lblFsr2
        '
        Me.lblFsr2.BackColor = System.Drawing.Color.Black
        Me.lblFsr2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFsr2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFsr2.ForeColor = System.Drawing.Color.Orange
        Me.lblFsr2.Location = New System.Drawing.Point(422, 97)
        Me.lblFsr2.Name = "lblFsr2"
        Me.lblFsr2.Size = New System.Drawing.Size(62, 19)
        Me.lblFsr2.TabIndex = 57
        Me.lblFsr2.Text = "200000"
        Me.lblFsr2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblZsr6
        '
        Me.lblZsr6.BackColor = System.Drawing.Color.Black
        Me.lblZsr6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblZsr6.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblZsr6.ForeColor = System.Drawing.Color.Orange
        Me.lblZsr6.Location = New System.Drawing.Point(347, 197)
        Me.lblZsr6.Name = "lblZsr6"
        Me.lblZsr6.Size = New System.Drawing.Size(62, 19)
        Me.lblZsr6.TabIndex = 83
        Me.lblZsr6.Text = "800000"
        Me.lblZsr6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkAin1
        '
        Me.chkAin1.AutoSize = True
        Me.chkAin1.Location = New System.Drawing.Point(23, 73)
        Me.chkAin1.Name = "chkAin1"
        Me.chkAin1.Size = New System.Drawing.Size(49, 16)
        Me.chkAin1.TabIndex = 96
        Me.chkAin1.Text = "AIN1"
        Me.chkAin1.UseVisualStyleBackColor = True
        '
        'cmbFw0
        '
        Me.cmbFw0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFw0.FormattingEnabled = True
        Me.cmbFw0.Location = New System.Drawing.Point(162, 45)
        Me.cmbFw0.Name = "cmbFw0"
        Me.cmbFw0.Size = New System.Drawing.Size(82, 20)
        Me.cmbFw0.TabIndex = 30
        '
        'chkAin4
        '
        Me.chkAin4.AutoSize = True
        Me.chkAin4.Location = New System.Drawing.Point(23, 148)
        Me.chkAin4.Name = "chkAin4"
        Me.chkAin4.Size = New System.Drawing.Size(49, 16)
        Me.chkAin4.TabIndex = 99
        Me.chkAin4.Text = "AIN4"
        Me.chkAin4.UseVisualStyleBackColor = True
        '
        'lblFsr7
        '
        Me.lblFsr7.BackColor = System.Drawing.Color.Black
        Me.lblFsr7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFsr7.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFsr7.ForeColor = System.Drawing.Color.Orange
        Me.lblFsr7.Location = New System.Drawing.Point(422, 222)
        Me.lblFsr7.Name = "lblFsr7"
        Me.lblFsr7.Size = New System.Drawing.Size(62, 19)
        Me.lblFsr7.TabIndex = 86
        Me.lblFsr7.Text = "200000"
        Me.lblFsr7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbRange3
        '
        Me.cmbRange3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRange3.FormattingEnabled = True
        Me.cmbRange3.Location = New System.Drawing.Point(252, 120)
        Me.cmbRange3.Name = "cmbRange3"
        Me.cmbRange3.Size = New System.Drawing.Size(82, 20)
        Me.cmbRange3.TabIndex = 54
        '
        'lblZsr4
        '
        Me.lblZsr4.BackColor = System.Drawing.Color.Black
        Me.lblZsr4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblZsr4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblZsr4.ForeColor = System.Drawing.Color.Orange
        Me.lblZsr4.Location = New System.Drawing.Point(347, 147)
        Me.lblZsr4.Name = "lblZsr4"
        Me.lblZsr4.Size = New System.Drawing.Size(62, 19)
        Me.lblZsr4.TabIndex = 69
        Me.lblZsr4.Text = "800000"
        Me.lblZsr4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblFsr5
        '
        Me.lblFsr5.BackColor = System.Drawing.Color.Black
        Me.lblFsr5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFsr5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFsr5.ForeColor = System.Drawing.Color.Orange
        Me.lblFsr5.Location = New System.Drawing.Point(422, 172)
        Me.lblFsr5.Name = "lblFsr5"
        Me.lblFsr5.Size = New System.Drawing.Size(62, 19)
        Me.lblFsr5.TabIndex = 72
        Me.lblFsr5.Text = "200000"
        Me.lblFsr5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbRange2
        '
        Me.cmbRange2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRange2.FormattingEnabled = True
        Me.cmbRange2.Location = New System.Drawing.Point(252, 95)
        Me.cmbRange2.Name = "cmbRange2"
        Me.cmbRange2.Size = New System.Drawing.Size(82, 20)
        Me.cmbRange2.TabIndex = 51
        '
        'lblZsr0
        '
        Me.lblZsr0.BackColor = System.Drawing.Color.Black
        Me.lblZsr0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblZsr0.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblZsr0.ForeColor = System.Drawing.Color.Orange
        Me.lblZsr0.Location = New System.Drawing.Point(347, 47)
        Me.lblZsr0.Name = "lblZsr0"
        Me.lblZsr0.Size = New System.Drawing.Size(62, 19)
        Me.lblZsr0.TabIndex = 38
        Me.lblZsr0.Text = "800000"
        Me.lblZsr0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkAin7
        '
        Me.chkAin7.AutoSize = True
        Me.chkAin7.Location = New System.Drawing.Point(23, 223)
        Me.chkAin7.Name = "chkAin7"
        Me.chkAin7.Size = New System.Drawing.Size(49, 16)
        Me.chkAin7.TabIndex = 102
        Me.chkAin7.Text = "AIN7"
        Me.chkAin7.UseVisualStyleBackColor = True
        '
        'lblRange
        '
        Me.lblRange.Location = New System.Drawing.Point(252, 23)
        Me.lblRange.Name = "lblRange"
        Me.lblRange.Size = New System.Drawing.Size(62, 14)
        Me.lblRange.TabIndex = 34
        Me.lblRange.Text = "入力レンジ"
        '
        'lblFsr
        '
        Me.lblFsr.Location = New System.Drawing.Point(422, 23)
        Me.lblFsr.Name = "lblFsr"
        Me.lblFsr.Size = New System.Drawing.Size(62, 14)
        Me.lblFsr.TabIndex = 42
        Me.lblFsr.Text = "FSレジスタ"
        '
        'cmbChop7
        '
        Me.cmbChop7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbChop7.FormattingEnabled = True
        Me.cmbChop7.Location = New System.Drawing.Point(72, 220)
        Me.cmbChop7.Name = "cmbChop7"
        Me.cmbChop7.Size = New System.Drawing.Size(82, 20)
        Me.cmbChop7.TabIndex = 80
        '
        'cmbFw4
        '
        Me.cmbFw4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFw4.FormattingEnabled = True
        Me.cmbFw4.Location = New System.Drawing.Point(162, 145)
        Me.cmbFw4.Name = "cmbFw4"
        Me.cmbFw4.Size = New System.Drawing.Size(82, 20)
        Me.cmbFw4.TabIndex = 64
        '
        'lblFsr3
        '
        Me.lblFsr3.BackColor = System.Drawing.Color.Black
        Me.lblFsr3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFsr3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFsr3.ForeColor = System.Drawing.Color.Orange
        Me.lblFsr3.Location = New System.Drawing.Point(422, 122)
        Me.lblFsr3.Name = "lblFsr3"
        Me.lblFsr3.Size = New System.Drawing.Size(62, 19)
        Me.lblFsr3.TabIndex = 58
        Me.lblFsr3.Text = "200000"
        Me.lblFsr3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbRange7
        '
        Me.cmbRange7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRange7.FormattingEnabled = True
        Me.cmbRange7.Location = New System.Drawing.Point(252, 220)
        Me.cmbRange7.Name = "cmbRange7"
        Me.cmbRange7.Size = New System.Drawing.Size(82, 20)
        Me.cmbRange7.TabIndex = 82
        '
        'chkAin0
        '
        Me.chkAin0.AutoSize = True
        Me.chkAin0.Location = New System.Drawing.Point(23, 48)
        Me.chkAin0.Name = "chkAin0"
        Me.chkAin0.Size = New System.Drawing.Size(49, 16)
        Me.chkAin0.TabIndex = 95
        Me.chkAin0.Text = "AIN0"
        Me.chkAin0.UseVisualStyleBackColor = True
        '
        'cmbRange0
        '
        Me.cmbRange0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRange0.FormattingEnabled = True
        Me.cmbRange0.Location = New System.Drawing.Point(252, 45)
        Me.cmbRange0.Name = "cmbRange0"
        Me.cmbRange0.Size = New System.Drawing.Size(82, 20)
        Me.cmbRange0.TabIndex = 31
        '
        'chkAin5
        '
        Me.chkAin5.AutoSize = True
        Me.chkAin5.Location = New System.Drawing.Point(23, 173)
        Me.chkAin5.Name = "chkAin5"
        Me.chkAin5.Size = New System.Drawing.Size(49, 16)
        Me.chkAin5.TabIndex = 100
        Me.chkAin5.Text = "AIN5"
        Me.chkAin5.UseVisualStyleBackColor = True
        '
        'lblFsr0
        '
        Me.lblFsr0.BackColor = System.Drawing.Color.Black
        Me.lblFsr0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFsr0.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFsr0.ForeColor = System.Drawing.Color.Orange
        Me.lblFsr0.Location = New System.Drawing.Point(422, 47)
        Me.lblFsr0.Name = "lblFsr0"
        Me.lblFsr0.Size = New System.Drawing.Size(62, 19)
        Me.lblFsr0.TabIndex = 41
        Me.lblFsr0.Text = "200000"
        Me.lblFsr0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbFw3
        '
        Me.cmbFw3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFw3.FormattingEnabled = True
        Me.cmbFw3.Location = New System.Drawing.Point(162, 120)
        Me.cmbFw3.Name = "cmbFw3"
        Me.cmbFw3.Size = New System.Drawing.Size(82, 20)
        Me.cmbFw3.TabIndex = 53
        '
        'lblZsr5
        '
        Me.lblZsr5.BackColor = System.Drawing.Color.Black
        Me.lblZsr5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblZsr5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblZsr5.ForeColor = System.Drawing.Color.Orange
        Me.lblZsr5.Location = New System.Drawing.Point(347, 172)
        Me.lblZsr5.Name = "lblZsr5"
        Me.lblZsr5.Size = New System.Drawing.Size(62, 19)
        Me.lblZsr5.TabIndex = 70
        Me.lblZsr5.Text = "800000"
        Me.lblZsr5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblFsr4
        '
        Me.lblFsr4.BackColor = System.Drawing.Color.Black
        Me.lblFsr4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFsr4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFsr4.ForeColor = System.Drawing.Color.Orange
        Me.lblFsr4.Location = New System.Drawing.Point(422, 147)
        Me.lblFsr4.Name = "lblFsr4"
        Me.lblFsr4.Size = New System.Drawing.Size(62, 19)
        Me.lblFsr4.TabIndex = 71
        Me.lblFsr4.Text = "200000"
        Me.lblFsr4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbChop3
        '
        Me.cmbChop3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbChop3.FormattingEnabled = True
        Me.cmbChop3.Location = New System.Drawing.Point(72, 120)
        Me.cmbChop3.Name = "cmbChop3"
        Me.cmbChop3.Size = New System.Drawing.Size(82, 20)
        Me.cmbChop3.TabIndex = 52
        '
        'lblZsr
        '
        Me.lblZsr.Location = New System.Drawing.Point(347, 23)
        Me.lblZsr.Name = "lblZsr"
        Me.lblZsr.Size = New System.Drawing.Size(62, 14)
        Me.lblZsr.TabIndex = 39
        Me.lblZsr.Text = "ZSレジスタ"
        '
        'chkAin6
        '
        Me.chkAin6.AutoSize = True
        Me.chkAin6.Location = New System.Drawing.Point(23, 198)
        Me.chkAin6.Name = "chkAin6"
        Me.chkAin6.Size = New System.Drawing.Size(49, 16)
        Me.chkAin6.TabIndex = 101
        Me.chkAin6.Text = "AIN6"
        Me.chkAin6.UseVisualStyleBackColor = True
        '
        'lblFw
        '
        Me.lblFw.Location = New System.Drawing.Point(162, 23)
        Me.lblFw.Name = "lblFw"
        Me.lblFw.Size = New System.Drawing.Size(62, 14)
        Me.lblFw.TabIndex = 33
        Me.lblFw.Text = "FW"
        '
        'lblZsr1
        '
        Me.lblZsr1.BackColor = System.Drawing.Color.Black
        Me.lblZsr1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblZsr1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblZsr1.ForeColor = System.Drawing.Color.Orange
        Me.lblZsr1.Location = New System.Drawing.Point(347, 72)
        Me.lblZsr1.Name = "lblZsr1"
        Me.lblZsr1.Size = New System.Drawing.Size(62, 19)
        Me.lblZsr1.TabIndex = 40
        Me.lblZsr1.Text = "800000"
        Me.lblZsr1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbFw7
        '
        Me.cmbFw7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbFw7.FormattingEnabled = True
        Me.cmbFw7.Location = New System.Drawing.Point(162, 220)
        Me.cmbFw7.Name = "cmbFw7"
        Me.cmbFw7.Size = New System.Drawing.Size(82, 20)
        Me.cmbFw7.TabIndex = 81
        '
        'cmbChop4
        '
        Me.cmbChop4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbChop4.FormattingEnabled = True
        Me.cmbChop4.Location = New System.Drawing.Point(72, 145)
        Me.cmbChop4.Name = "cmbChop4"
        Me.cmbChop4.Size = New System.Drawing.Size(82, 20)
        Me.cmbChop4.TabIndex = 63
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cmbChSelf)
        Me.GroupBox2.Controls.Add(Me.btnAdcZsr)
        Me.GroupBox2.Controls.Add(Me.lblAdcZsr)
        Me.GroupBox2.Location = New System.Drawing.Point(24, 310)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(244, 60)
        Me.GroupBox2.TabIndex = 92
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "ADC ZS・セルフ・キャリブレーション"
        '
        'cmbChSelf
        '
        Me.cmbChSelf.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbChSelf.FormattingEnabled = True
        Me.cmbChSelf.Location = New System.Drawing.Point(93, 23)
        Me.cmbChSelf.Name = "cmbChSelf"
        Me.cmbChSelf.Size = New System.Drawing.Size(60, 20)
        Me.cmbChSelf.TabIndex = 86
        '
        'btnAdcZsr
        '
        Me.btnAdcZsr.Location = New System.Drawing.Point(168, 22)
        Me.btnAdcZsr.Name = "btnAdcZsr"
        Me.btnAdcZsr.Size = New System.Drawing.Size(60, 20)
        Me.btnAdcZsr.TabIndex = 83
        Me.btnAdcZsr.Text = "開始"
        Me.btnAdcZsr.UseVisualStyleBackColor = True
        '
        'lblAdcZsr
        '
        Me.lblAdcZsr.BackColor = System.Drawing.Color.Black
        Me.lblAdcZsr.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblAdcZsr.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblAdcZsr.ForeColor = System.Drawing.Color.Orange
        Me.lblAdcZsr.Location = New System.Drawing.Point(19, 24)
        Me.lblAdcZsr.Name = "lblAdcZsr"
        Me.lblAdcZsr.Size = New System.Drawing.Size(60, 17)
        Me.lblAdcZsr.TabIndex = 85
        Me.lblAdcZsr.Text = "800000"
        Me.lblAdcZsr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.lblAdc)
        Me.GroupBox4.Controls.Add(Me.lblAin7a)
        Me.GroupBox4.Controls.Add(Me.lblAin6a)
        Me.GroupBox4.Controls.Add(Me.lblAin5a)
        Me.GroupBox4.Controls.Add(Me.lblAin4a)
        Me.GroupBox4.Controls.Add(Me.lblAin3a)
        Me.GroupBox4.Controls.Add(Me.btnFreeScan)
        Me.GroupBox4.Controls.Add(Me.lblAin2a)
        Me.GroupBox4.Controls.Add(Me.lblAin1a)
        Me.GroupBox4.Controls.Add(Me.lblAin0a)
        Me.GroupBox4.Controls.Add(Me.lblAdc7)
        Me.GroupBox4.Controls.Add(Me.lblAdc6)
        Me.GroupBox4.Controls.Add(Me.lblAdc5)
        Me.GroupBox4.Controls.Add(Me.lblAdc4)
        Me.GroupBox4.Controls.Add(Me.lblAdc3)
        Me.GroupBox4.Controls.Add(Me.lblAdc2)
        Me.GroupBox4.Controls.Add(Me.lblAdc1)
        Me.GroupBox4.Controls.Add(Me.lblAdc0)
        Me.GroupBox4.Location = New System.Drawing.Point(546, 44)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(133, 326)
        Me.GroupBox4.TabIndex = 30
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "AD変換(16ビット)"
        '
        'lblAdc
        '
        Me.lblAdc.Location = New System.Drawing.Point(53, 23)
        Me.lblAdc.Name = "lblAdc"
        Me.lblAdc.Size = New System.Drawing.Size(60, 13)
        Me.lblAdc.TabIndex = 107
        Me.lblAdc.Text = "変換データ"
        '
        'lblAin7a
        '
        Me.lblAin7a.Location = New System.Drawing.Point(13, 225)
        Me.lblAin7a.Name = "lblAin7a"
        Me.lblAin7a.Size = New System.Drawing.Size(35, 13)
        Me.lblAin7a.TabIndex = 106
        Me.lblAin7a.Text = "AIN7"
        '
        'lblAin6a
        '
        Me.lblAin6a.Location = New System.Drawing.Point(13, 200)
        Me.lblAin6a.Name = "lblAin6a"
        Me.lblAin6a.Size = New System.Drawing.Size(35, 13)
        Me.lblAin6a.TabIndex = 105
        Me.lblAin6a.Text = "AIN6"
        '
        'lblAin5a
        '
        Me.lblAin5a.Location = New System.Drawing.Point(13, 175)
        Me.lblAin5a.Name = "lblAin5a"
        Me.lblAin5a.Size = New System.Drawing.Size(35, 13)
        Me.lblAin5a.TabIndex = 104
        Me.lblAin5a.Text = "AIN5"
        '
        'lblAin4a
        '
        Me.lblAin4a.Location = New System.Drawing.Point(13, 150)
        Me.lblAin4a.Name = "lblAin4a"
        Me.lblAin4a.Size = New System.Drawing.Size(35, 13)
        Me.lblAin4a.TabIndex = 103
        Me.lblAin4a.Text = "AIN4"
        '
        'lblAin3a
        '
        Me.lblAin3a.Location = New System.Drawing.Point(13, 125)
        Me.lblAin3a.Name = "lblAin3a"
        Me.lblAin3a.Size = New System.Drawing.Size(35, 13)
        Me.lblAin3a.TabIndex = 102
        Me.lblAin3a.Text = "AIN3"
        '
        'btnFreeScan
        '
        Me.btnFreeScan.Location = New System.Drawing.Point(36, 287)
        Me.btnFreeScan.Name = "btnFreeScan"
        Me.btnFreeScan.Size = New System.Drawing.Size(80, 20)
        Me.btnFreeScan.TabIndex = 2
        Me.btnFreeScan.Text = "スキャン開始"
        Me.btnFreeScan.UseVisualStyleBackColor = True
        '
        'lblAin2a
        '
        Me.lblAin2a.Location = New System.Drawing.Point(13, 100)
        Me.lblAin2a.Name = "lblAin2a"
        Me.lblAin2a.Size = New System.Drawing.Size(35, 13)
        Me.lblAin2a.TabIndex = 101
        Me.lblAin2a.Text = "AIN2"
        '
        'lblAin1a
        '
        Me.lblAin1a.Location = New System.Drawing.Point(13, 75)
        Me.lblAin1a.Name = "lblAin1a"
        Me.lblAin1a.Size = New System.Drawing.Size(35, 13)
        Me.lblAin1a.TabIndex = 100
        Me.lblAin1a.Text = "AIN1"
        '
        'lblAin0a
        '
        Me.lblAin0a.Location = New System.Drawing.Point(13, 50)
        Me.lblAin0a.Name = "lblAin0a"
        Me.lblAin0a.Size = New System.Drawing.Size(35, 13)
        Me.lblAin0a.TabIndex = 99
        Me.lblAin0a.Text = "AIN0"
        '
        'lblAdc7
        '
        Me.lblAdc7.BackColor = System.Drawing.Color.Black
        Me.lblAdc7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblAdc7.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblAdc7.ForeColor = System.Drawing.Color.Orange
        Me.lblAdc7.Location = New System.Drawing.Point(54, 222)
        Me.lblAdc7.Name = "lblAdc7"
        Me.lblAdc7.Size = New System.Drawing.Size(60, 18)
        Me.lblAdc7.TabIndex = 98
        Me.lblAdc7.Text = "000000"
        Me.lblAdc7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAdc6
        '
        Me.lblAdc6.BackColor = System.Drawing.Color.Black
        Me.lblAdc6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblAdc6.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblAdc6.ForeColor = System.Drawing.Color.Orange
        Me.lblAdc6.Location = New System.Drawing.Point(54, 197)
        Me.lblAdc6.Name = "lblAdc6"
        Me.lblAdc6.Size = New System.Drawing.Size(60, 18)
        Me.lblAdc6.TabIndex = 97
        Me.lblAdc6.Text = "000000"
        Me.lblAdc6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAdc5
        '
        Me.lblAdc5.BackColor = System.Drawing.Color.Black
        Me.lblAdc5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblAdc5.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblAdc5.ForeColor = System.Drawing.Color.Orange
        Me.lblAdc5.Location = New System.Drawing.Point(54, 172)
        Me.lblAdc5.Name = "lblAdc5"
        Me.lblAdc5.Size = New System.Drawing.Size(60, 18)
        Me.lblAdc5.TabIndex = 96
        Me.lblAdc5.Text = "000000"
        Me.lblAdc5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAdc4
        '
        Me.lblAdc4.BackColor = System.Drawing.Color.Black
        Me.lblAdc4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblAdc4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblAdc4.ForeColor = System.Drawing.Color.Orange
        Me.lblAdc4.Location = New System.Drawing.Point(54, 147)
        Me.lblAdc4.Name = "lblAdc4"
        Me.lblAdc4.Size = New System.Drawing.Size(60, 18)
        Me.lblAdc4.TabIndex = 95
        Me.lblAdc4.Text = "000000"
        Me.lblAdc4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAdc3
        '
        Me.lblAdc3.BackColor = System.Drawing.Color.Black
        Me.lblAdc3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblAdc3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblAdc3.ForeColor = System.Drawing.Color.Orange
        Me.lblAdc3.Location = New System.Drawing.Point(54, 122)
        Me.lblAdc3.Name = "lblAdc3"
        Me.lblAdc3.Size = New System.Drawing.Size(60, 18)
        Me.lblAdc3.TabIndex = 94
        Me.lblAdc3.Text = "000000"
        Me.lblAdc3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAdc2
        '
        Me.lblAdc2.BackColor = System.Drawing.Color.Black
        Me.lblAdc2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblAdc2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblAdc2.ForeColor = System.Drawing.Color.Orange
        Me.lblAdc2.Location = New System.Drawing.Point(54, 97)
        Me.lblAdc2.Name = "lblAdc2"
        Me.lblAdc2.Size = New System.Drawing.Size(60, 18)
        Me.lblAdc2.TabIndex = 93
        Me.lblAdc2.Text = "000000"
        Me.lblAdc2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAdc1
        '
        Me.lblAdc1.BackColor = System.Drawing.Color.Black
        Me.lblAdc1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblAdc1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblAdc1.ForeColor = System.Drawing.Color.Orange
        Me.lblAdc1.Location = New System.Drawing.Point(54, 72)
        Me.lblAdc1.Name = "lblAdc1"
        Me.lblAdc1.Size = New System.Drawing.Size(60, 18)
        Me.lblAdc1.TabIndex = 92
        Me.lblAdc1.Text = "000000"
        Me.lblAdc1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblAdc0
        '
        Me.lblAdc0.BackColor = System.Drawing.Color.Black
        Me.lblAdc0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblAdc0.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblAdc0.ForeColor = System.Drawing.Color.Orange
        Me.lblAdc0.Location = New System.Drawing.Point(54, 47)
        Me.lblAdc0.Name = "lblAdc0"
        Me.lblAdc0.Size = New System.Drawing.Size(60, 18)
        Me.lblAdc0.TabIndex = 91
        Me.lblAdc0.Text = "000000"
        Me.lblAdc0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(13, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(687, 376)
        Me.TabControl1.TabIndex = 106
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Location = New System.Drawing.Point(4, 21)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(679, 351)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "1枚目のボード"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.Beige
        Me.TabPage2.Location = New System.Drawing.Point(4, 21)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(679, 351)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "2枚目のボード"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.rdoSel11)
        Me.GroupBox5.Controls.Add(Me.rdoSel01)
        Me.GroupBox5.Controls.Add(Me.rdoSel10)
        Me.GroupBox5.Location = New System.Drawing.Point(208, 15)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(125, 76)
        Me.GroupBox5.TabIndex = 109
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "実施ボード選択"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusLabel1, Me.StatusLabel2})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 521)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(753, 22)
        Me.StatusStrip1.TabIndex = 110
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'StatusLabel1
        '
        Me.StatusLabel1.AutoSize = False
        Me.StatusLabel1.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Right
        Me.StatusLabel1.Name = "StatusLabel1"
        Me.StatusLabel1.Size = New System.Drawing.Size(41, 17)
        Me.StatusLabel1.Text = "COM1"
        '
        'StatusLabel2
        '
        Me.StatusLabel2.Margin = New System.Windows.Forms.Padding(3, 3, 0, 2)
        Me.StatusLabel2.Name = "StatusLabel2"
        Me.StatusLabel2.Size = New System.Drawing.Size(71, 17)
        Me.StatusLabel2.Text = "StatusLabel2"
        '
        'fmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(753, 543)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.btnEndProg)
        Me.Controls.Add(Me.GroupBox7)
        Me.Name = "fmMain"
        Me.Text = "CAT313 キャリブレーション　支援ツール"
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
