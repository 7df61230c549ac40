<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormLocate
	Inherits System.Windows.Forms.Form

	'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing AndAlso components IsNot Nothing Then
			components.Dispose()
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Windows フォーム デザイナーで必要です。
	Private components As System.ComponentModel.IContainer

	'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
	'Windows フォーム デザイナーを使用して変更できます。  
	'コード エディターを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
		Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
		Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
		Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
		Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
		Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
		Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
		Me.txtFile = New System.Windows.Forms.TextBox
		Me.txtDir = New System.Windows.Forms.TextBox
		Me.btnSelect = New System.Windows.Forms.Button
		Me.btnCancel = New System.Windows.Forms.Button
		Me.Label16 = New System.Windows.Forms.Label
		Me.Label17 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.btnExe = New System.Windows.Forms.Button
		Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
		Me.BtnDisp = New System.Windows.Forms.Button
		Me.DataGridView1 = New System.Windows.Forms.DataGridView
		Me.btnRead = New System.Windows.Forms.Button
		Me.Panel2 = New System.Windows.Forms.Panel
		Me.rbnUnit100 = New System.Windows.Forms.RadioButton
		Me.rbnUnit1000 = New System.Windows.Forms.RadioButton
		Me.rbnUnit1 = New System.Windows.Forms.RadioButton
		Me.Label4 = New System.Windows.Forms.Label
		Me.btnInputZ = New System.Windows.Forms.Button
		Me.TextZ = New System.Windows.Forms.TextBox
		Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
		Me.Panel4 = New System.Windows.Forms.Panel
		Me.rbnNoNC = New System.Windows.Forms.RadioButton
		Me.rbnNC = New System.Windows.Forms.RadioButton
		Me.btnClear = New System.Windows.Forms.Button
		Me.Label12 = New System.Windows.Forms.Label
		Me.btnInsert = New System.Windows.Forms.Button
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.Panel9 = New System.Windows.Forms.Panel
		Me.rbnXYZ = New System.Windows.Forms.RadioButton
		Me.rbnXY = New System.Windows.Forms.RadioButton
		Me.Label5 = New System.Windows.Forms.Label
		Me.FolderBrowserDialog2 = New System.Windows.Forms.FolderBrowserDialog
		Me.TextPre = New System.Windows.Forms.TextBox
		Me.TextPost = New System.Windows.Forms.TextBox
		Me.btnEditF = New System.Windows.Forms.Button
		Me.X = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.Y = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.Z = New System.Windows.Forms.DataGridViewTextBoxColumn
		CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Panel2.SuspendLayout()
		Me.Panel4.SuspendLayout()
		Me.Panel9.SuspendLayout()
		Me.SuspendLayout()
		'
		'txtFile
		'
		Me.txtFile.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.txtFile.Location = New System.Drawing.Point(132, 552)
		Me.txtFile.Name = "txtFile"
		Me.txtFile.Size = New System.Drawing.Size(167, 23)
		Me.txtFile.TabIndex = 13
		'
		'txtDir
		'
		Me.txtDir.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.txtDir.Location = New System.Drawing.Point(26, 518)
		Me.txtDir.Name = "txtDir"
		Me.txtDir.Size = New System.Drawing.Size(498, 23)
		Me.txtDir.TabIndex = 11
		'
		'btnSelect
		'
		Me.btnSelect.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.btnSelect.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.btnSelect.Location = New System.Drawing.Point(530, 515)
		Me.btnSelect.Name = "btnSelect"
		Me.btnSelect.Size = New System.Drawing.Size(64, 26)
		Me.btnSelect.TabIndex = 12
		Me.btnSelect.Text = "選択"
		Me.btnSelect.UseVisualStyleBackColor = False
		'
		'btnCancel
		'
		Me.btnCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.btnCancel.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.btnCancel.Location = New System.Drawing.Point(612, 567)
		Me.btnCancel.Name = "btnCancel"
		Me.btnCancel.Size = New System.Drawing.Size(92, 33)
		Me.btnCancel.TabIndex = 16
		Me.btnCancel.Text = "キャンセル"
		Me.btnCancel.UseVisualStyleBackColor = False
		'
		'Label16
		'
		Me.Label16.AutoSize = True
		Me.Label16.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label16.Location = New System.Drawing.Point(28, 555)
		Me.Label16.Name = "Label16"
		Me.Label16.Size = New System.Drawing.Size(92, 15)
		Me.Label16.TabIndex = 29
		Me.Label16.Text = "NCファイル名："
		'
		'Label17
		'
		Me.Label17.AutoSize = True
		Me.Label17.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label17.Location = New System.Drawing.Point(21, 499)
		Me.Label17.Name = "Label17"
		Me.Label17.Size = New System.Drawing.Size(124, 15)
		Me.Label17.TabIndex = 28
		Me.Label17.Text = "書き込みフォルダー："
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label1.Location = New System.Drawing.Point(21, 9)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(273, 27)
		Me.Label1.TabIndex = 1
		Me.Label1.Text = "位置決めＮＣデータ作成"
		'
		'btnExe
		'
		Me.btnExe.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.btnExe.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.btnExe.Location = New System.Drawing.Point(612, 518)
		Me.btnExe.Name = "btnExe"
		Me.btnExe.Size = New System.Drawing.Size(92, 33)
		Me.btnExe.TabIndex = 14
		Me.btnExe.Text = "実行"
		Me.btnExe.UseVisualStyleBackColor = False
		'
		'BtnDisp
		'
		Me.BtnDisp.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.BtnDisp.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.BtnDisp.Location = New System.Drawing.Point(447, 567)
		Me.BtnDisp.Name = "BtnDisp"
		Me.BtnDisp.Size = New System.Drawing.Size(97, 33)
		Me.BtnDisp.TabIndex = 15
		Me.BtnDisp.Text = "NC表示"
		Me.BtnDisp.UseVisualStyleBackColor = False
		'
		'DataGridView1
		'
		Me.DataGridView1.AllowDrop = True
		DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
		DataGridViewCellStyle1.NullValue = Nothing
		Me.DataGridView1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
		Me.DataGridView1.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.DataGridView1.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
		Me.DataGridView1.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
		Me.DataGridView1.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
		DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Info
		DataGridViewCellStyle2.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
		DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
		DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
		DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
		Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
		Me.DataGridView1.ColumnHeadersHeight = 30
		Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
		Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.X, Me.Y, Me.Z})
		DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
		DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
		DataGridViewCellStyle3.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
		DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.Blue
		DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
		DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
		Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle3
		Me.DataGridView1.Location = New System.Drawing.Point(371, 83)
		Me.DataGridView1.Name = "DataGridView1"
		DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
		DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
		DataGridViewCellStyle4.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
		DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
		DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
		DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
		Me.DataGridView1.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
		Me.DataGridView1.RowTemplate.Height = 21
		Me.DataGridView1.Size = New System.Drawing.Size(299, 339)
		Me.DataGridView1.TabIndex = 6
		'
		'btnRead
		'
		Me.btnRead.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.btnRead.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.btnRead.Location = New System.Drawing.Point(577, 47)
		Me.btnRead.Name = "btnRead"
		Me.btnRead.Size = New System.Drawing.Size(117, 27)
		Me.btnRead.TabIndex = 5
		Me.btnRead.Text = "データ追加読込"
		Me.btnRead.UseVisualStyleBackColor = False
		'
		'Panel2
		'
		Me.Panel2.BackColor = System.Drawing.Color.PaleGreen
		Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Panel2.Controls.Add(Me.rbnUnit100)
		Me.Panel2.Controls.Add(Me.rbnUnit1000)
		Me.Panel2.Controls.Add(Me.rbnUnit1)
		Me.Panel2.Controls.Add(Me.Label4)
		Me.Panel2.Location = New System.Drawing.Point(320, 9)
		Me.Panel2.Name = "Panel2"
		Me.Panel2.Size = New System.Drawing.Size(389, 31)
		Me.Panel2.TabIndex = 3
		'
		'rbnUnit100
		'
		Me.rbnUnit100.AutoSize = True
		Me.rbnUnit100.Location = New System.Drawing.Point(315, 8)
		Me.rbnUnit100.Name = "rbnUnit100"
		Me.rbnUnit100.Size = New System.Drawing.Size(67, 16)
		Me.rbnUnit100.TabIndex = 3
		Me.rbnUnit100.TabStop = True
		Me.rbnUnit100.Text = "１／１００"
		Me.rbnUnit100.UseVisualStyleBackColor = True
		'
		'rbnUnit1000
		'
		Me.rbnUnit1000.AutoSize = True
		Me.rbnUnit1000.Location = New System.Drawing.Point(222, 8)
		Me.rbnUnit1000.Name = "rbnUnit1000"
		Me.rbnUnit1000.Size = New System.Drawing.Size(75, 16)
		Me.rbnUnit1000.TabIndex = 2
		Me.rbnUnit1000.TabStop = True
		Me.rbnUnit1000.Text = "１／１０００"
		Me.rbnUnit1000.UseVisualStyleBackColor = True
		'
		'rbnUnit1
		'
		Me.rbnUnit1.AutoSize = True
		Me.rbnUnit1.Location = New System.Drawing.Point(154, 8)
		Me.rbnUnit1.Name = "rbnUnit1"
		Me.rbnUnit1.Size = New System.Drawing.Size(51, 16)
		Me.rbnUnit1.TabIndex = 1
		Me.rbnUnit1.TabStop = True
		Me.rbnUnit1.Text = "１／１"
		Me.rbnUnit1.UseVisualStyleBackColor = True
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label4.Location = New System.Drawing.Point(3, 6)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(119, 16)
		Me.Label4.TabIndex = 0
		Me.Label4.Text = "小数点がない時"
		'
		'btnInputZ
		'
		Me.btnInputZ.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.btnInputZ.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.btnInputZ.Location = New System.Drawing.Point(560, 457)
		Me.btnInputZ.Name = "btnInputZ"
		Me.btnInputZ.Size = New System.Drawing.Size(110, 28)
		Me.btnInputZ.TabIndex = 10
		Me.btnInputZ.Text = "Ｚ一定値代入"
		Me.btnInputZ.UseVisualStyleBackColor = False
		'
		'TextZ
		'
		Me.TextZ.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.TextZ.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.TextZ.Location = New System.Drawing.Point(584, 428)
		Me.TextZ.Name = "TextZ"
		Me.TextZ.Size = New System.Drawing.Size(69, 23)
		Me.TextZ.TabIndex = 9
		'
		'OpenFileDialog1
		'
		Me.OpenFileDialog1.AddExtension = False
		Me.OpenFileDialog1.FileName = "OpenFileDialog1"
		Me.OpenFileDialog1.RestoreDirectory = True
		Me.OpenFileDialog1.Title = "ファイルの選択"
		'
		'Panel4
		'
		Me.Panel4.BackColor = System.Drawing.Color.PaleGreen
		Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Panel4.Controls.Add(Me.rbnNoNC)
		Me.Panel4.Controls.Add(Me.rbnNC)
		Me.Panel4.Location = New System.Drawing.Point(371, 47)
		Me.Panel4.Name = "Panel4"
		Me.Panel4.Size = New System.Drawing.Size(187, 31)
		Me.Panel4.TabIndex = 4
		'
		'rbnNoNC
		'
		Me.rbnNoNC.AutoSize = True
		Me.rbnNoNC.Location = New System.Drawing.Point(106, 6)
		Me.rbnNoNC.Name = "rbnNoNC"
		Me.rbnNoNC.Size = New System.Drawing.Size(54, 16)
		Me.rbnNoNC.TabIndex = 2
		Me.rbnNoNC.TabStop = True
		Me.rbnNoNC.Text = "その他"
		Me.rbnNoNC.UseVisualStyleBackColor = True
		'
		'rbnNC
		'
		Me.rbnNC.AutoSize = True
		Me.rbnNC.Location = New System.Drawing.Point(15, 6)
		Me.rbnNC.Name = "rbnNC"
		Me.rbnNC.Size = New System.Drawing.Size(69, 16)
		Me.rbnNC.TabIndex = 1
		Me.rbnNC.TabStop = True
		Me.rbnNC.Text = "ＮＣデータ"
		Me.rbnNC.UseVisualStyleBackColor = True
		'
		'btnClear
		'
		Me.btnClear.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.btnClear.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.btnClear.Location = New System.Drawing.Point(388, 437)
		Me.btnClear.Name = "btnClear"
		Me.btnClear.Size = New System.Drawing.Size(110, 28)
		Me.btnClear.TabIndex = 7
		Me.btnClear.Text = "データクリアー"
		Me.btnClear.UseVisualStyleBackColor = False
		'
		'Label12
		'
		Me.Label12.AutoSize = True
		Me.Label12.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label12.Location = New System.Drawing.Point(421, 548)
		Me.Label12.Name = "Label12"
		Me.Label12.Size = New System.Drawing.Size(154, 16)
		Me.Label12.TabIndex = 145
		Me.Label12.Text = "-- Graphic Display --"
		'
		'btnInsert
		'
		Me.btnInsert.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.btnInsert.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.btnInsert.Location = New System.Drawing.Point(388, 474)
		Me.btnInsert.Name = "btnInsert"
		Me.btnInsert.Size = New System.Drawing.Size(110, 26)
		Me.btnInsert.TabIndex = 8
		Me.btnInsert.Text = "データ挿入"
		Me.btnInsert.UseVisualStyleBackColor = False
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label2.Location = New System.Drawing.Point(20, 50)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(137, 19)
		Me.Label2.TabIndex = 151
		Me.Label2.Text = "先頭追加データ"
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label3.Location = New System.Drawing.Point(24, 259)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(137, 19)
		Me.Label3.TabIndex = 152
		Me.Label3.Text = "最終追加データ"
		'
		'Panel9
		'
		Me.Panel9.BackColor = System.Drawing.Color.PaleGreen
		Me.Panel9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Panel9.Controls.Add(Me.rbnXYZ)
		Me.Panel9.Controls.Add(Me.rbnXY)
		Me.Panel9.Controls.Add(Me.Label5)
		Me.Panel9.Location = New System.Drawing.Point(24, 457)
		Me.Panel9.Name = "Panel9"
		Me.Panel9.Size = New System.Drawing.Size(176, 31)
		Me.Panel9.TabIndex = 153
		'
		'rbnXYZ
		'
		Me.rbnXYZ.AutoSize = True
		Me.rbnXYZ.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.rbnXYZ.Location = New System.Drawing.Point(114, 3)
		Me.rbnXYZ.Name = "rbnXYZ"
		Me.rbnXYZ.Size = New System.Drawing.Size(51, 19)
		Me.rbnXYZ.TabIndex = 2
		Me.rbnXYZ.TabStop = True
		Me.rbnXYZ.Text = "XYZ"
		Me.rbnXYZ.UseVisualStyleBackColor = True
		'
		'rbnXY
		'
		Me.rbnXY.AutoSize = True
		Me.rbnXY.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.rbnXY.Location = New System.Drawing.Point(65, 3)
		Me.rbnXY.Name = "rbnXY"
		Me.rbnXY.Size = New System.Drawing.Size(43, 19)
		Me.rbnXY.TabIndex = 1
		Me.rbnXY.TabStop = True
		Me.rbnXY.Text = "XY"
		Me.rbnXY.UseVisualStyleBackColor = True
		'
		'Label5
		'
		Me.Label5.AutoSize = True
		Me.Label5.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.Label5.Location = New System.Drawing.Point(3, 4)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(42, 16)
		Me.Label5.TabIndex = 0
		Me.Label5.Text = "出力"
		'
		'TextPre
		'
		Me.TextPre.AcceptsReturn = True
		Me.TextPre.AllowDrop = True
		Me.TextPre.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
		Me.TextPre.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.TextPre.Location = New System.Drawing.Point(26, 74)
		Me.TextPre.Multiline = True
		Me.TextPre.Name = "TextPre"
		Me.TextPre.ScrollBars = System.Windows.Forms.ScrollBars.Both
		Me.TextPre.Size = New System.Drawing.Size(322, 175)
		Me.TextPre.TabIndex = 1
		'
		'TextPost
		'
		Me.TextPost.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.TextPost.Location = New System.Drawing.Point(24, 281)
		Me.TextPost.Multiline = True
		Me.TextPost.Name = "TextPost"
		Me.TextPost.ScrollBars = System.Windows.Forms.ScrollBars.Both
		Me.TextPost.Size = New System.Drawing.Size(322, 170)
		Me.TextPost.TabIndex = 2
		'
		'btnEditF
		'
		Me.btnEditF.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.btnEditF.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.btnEditF.Location = New System.Drawing.Point(305, 550)
		Me.btnEditF.Name = "btnEditF"
		Me.btnEditF.Size = New System.Drawing.Size(59, 25)
		Me.btnEditF.TabIndex = 157
		Me.btnEditF.Text = "編集"
		Me.btnEditF.UseVisualStyleBackColor = False
		'
		'X
		'
		DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
		DataGridViewCellStyle5.NullValue = Nothing
		Me.X.DefaultCellStyle = DataGridViewCellStyle5
		Me.X.HeaderText = "X"
		Me.X.Name = "X"
		Me.X.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		Me.X.Width = 80
		'
		'Y
		'
		DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
		DataGridViewCellStyle6.NullValue = Nothing
		Me.Y.DefaultCellStyle = DataGridViewCellStyle6
		Me.Y.HeaderText = "Y"
		Me.Y.Name = "Y"
		Me.Y.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		Me.Y.Width = 80
		'
		'Z
		'
		DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
		DataGridViewCellStyle7.NullValue = Nothing
		Me.Z.DefaultCellStyle = DataGridViewCellStyle7
		Me.Z.HeaderText = "Z"
		Me.Z.Name = "Z"
		Me.Z.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		Me.Z.Width = 80
		'
		'FormLocate
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.AutoScroll = True
		Me.BackColor = System.Drawing.Color.NavajoWhite
		Me.ClientSize = New System.Drawing.Size(725, 615)
		Me.Controls.Add(Me.btnEditF)
		Me.Controls.Add(Me.TextPost)
		Me.Controls.Add(Me.TextPre)
		Me.Controls.Add(Me.Panel9)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.btnInsert)
		Me.Controls.Add(Me.Label12)
		Me.Controls.Add(Me.btnClear)
		Me.Controls.Add(Me.Panel4)
		Me.Controls.Add(Me.TextZ)
		Me.Controls.Add(Me.btnInputZ)
		Me.Controls.Add(Me.Panel2)
		Me.Controls.Add(Me.btnRead)
		Me.Controls.Add(Me.DataGridView1)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.BtnDisp)
		Me.Controls.Add(Me.txtFile)
		Me.Controls.Add(Me.txtDir)
		Me.Controls.Add(Me.btnSelect)
		Me.Controls.Add(Me.btnCancel)
		Me.Controls.Add(Me.Label16)
		Me.Controls.Add(Me.Label17)
		Me.Controls.Add(Me.btnExe)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
		Me.MaximizeBox = False
		Me.Name = "FormLocate"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "位置決めＮＣデータ作成"
		CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Panel2.ResumeLayout(False)
		Me.Panel2.PerformLayout()
		Me.Panel4.ResumeLayout(False)
		Me.Panel4.PerformLayout()
		Me.Panel9.ResumeLayout(False)
		Me.Panel9.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents txtFile As System.Windows.Forms.TextBox
	Friend WithEvents txtDir As System.Windows.Forms.TextBox
	Friend WithEvents btnSelect As System.Windows.Forms.Button
	Friend WithEvents btnCancel As System.Windows.Forms.Button
	Friend WithEvents Label16 As System.Windows.Forms.Label
	Friend WithEvents Label17 As System.Windows.Forms.Label
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents btnExe As System.Windows.Forms.Button
	Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
	Friend WithEvents BtnDisp As System.Windows.Forms.Button
	Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
	Friend WithEvents btnRead As System.Windows.Forms.Button
	Friend WithEvents Panel2 As System.Windows.Forms.Panel
	Friend WithEvents rbnUnit1000 As System.Windows.Forms.RadioButton
	Friend WithEvents rbnUnit1 As System.Windows.Forms.RadioButton
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents rbnUnit100 As System.Windows.Forms.RadioButton
	Friend WithEvents btnInputZ As System.Windows.Forms.Button
	Friend WithEvents TextZ As System.Windows.Forms.TextBox
	Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
	Friend WithEvents Panel4 As System.Windows.Forms.Panel
	Friend WithEvents rbnNoNC As System.Windows.Forms.RadioButton
	Friend WithEvents rbnNC As System.Windows.Forms.RadioButton
	Friend WithEvents btnClear As System.Windows.Forms.Button
	Friend WithEvents Label12 As System.Windows.Forms.Label
	Friend WithEvents btnInsert As System.Windows.Forms.Button
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents Panel9 As System.Windows.Forms.Panel
	Friend WithEvents rbnXYZ As System.Windows.Forms.RadioButton
	Friend WithEvents rbnXY As System.Windows.Forms.RadioButton
	Friend WithEvents Label5 As System.Windows.Forms.Label
	Friend WithEvents FolderBrowserDialog2 As System.Windows.Forms.FolderBrowserDialog
	Friend WithEvents TextPre As System.Windows.Forms.TextBox
	Friend WithEvents TextPost As System.Windows.Forms.TextBox
	Friend WithEvents btnEditF As System.Windows.Forms.Button
	Friend WithEvents X As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents Y As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents Z As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
