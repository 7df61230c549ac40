<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormNCdisp
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.rbn100 = New System.Windows.Forms.RadioButton()
        Me.rbn1000 = New System.Windows.Forms.RadioButton()
        Me.rbn1 = New System.Windows.Forms.RadioButton()
        Me.LblTani1 = New System.Windows.Forms.Label()
        Me.LblName1 = New System.Windows.Forms.Label()
        Me.TxtName1 = New System.Windows.Forms.TextBox()
        Me.btnEdit = New System.Windows.Forms.Button()
        Me.btnSelect = New System.Windows.Forms.Button()
        Me.btnEnd = New System.Windows.Forms.Button()
        Me.btnExe = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnTime = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnTime2 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rbn100b = New System.Windows.Forms.RadioButton()
        Me.rbn1000b = New System.Windows.Forms.RadioButton()
        Me.rbn1b = New System.Windows.Forms.RadioButton()
        Me.LblTani2 = New System.Windows.Forms.Label()
        Me.LblName2 = New System.Windows.Forms.Label()
        Me.TxtName2 = New System.Windows.Forms.TextBox()
        Me.btnEdit2 = New System.Windows.Forms.Button()
        Me.btnSelect2 = New System.Windows.Forms.Button()
        Me.CkbNC1 = New System.Windows.Forms.CheckBox()
        Me.LblTitle1 = New System.Windows.Forms.Label()
        Me.LblTitle2 = New System.Windows.Forms.Label()
        Me.CkbNC2 = New System.Windows.Forms.CheckBox()
        Me.LblTitle = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.BtnColSel1 = New System.Windows.Forms.Button()
        Me.PnlNC1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.PnlNC2 = New System.Windows.Forms.Panel()
        Me.BtnColSel2 = New System.Windows.Forms.Button()
        Me.GroupBox2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.PaleGreen
        Me.GroupBox2.Controls.Add(Me.rbn100)
        Me.GroupBox2.Controls.Add(Me.rbn1000)
        Me.GroupBox2.Controls.Add(Me.rbn1)
        Me.GroupBox2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(177, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(234, 39)
        Me.GroupBox2.TabIndex = 16
        Me.GroupBox2.TabStop = False
        '
        'rbn100
        '
        Me.rbn100.AutoSize = True
        Me.rbn100.Location = New System.Drawing.Point(159, 14)
        Me.rbn100.Name = "rbn100"
        Me.rbn100.Size = New System.Drawing.Size(65, 19)
        Me.rbn100.TabIndex = 2
        Me.rbn100.TabStop = True
        Me.rbn100.Text = "1/100"
        Me.rbn100.UseVisualStyleBackColor = True
        '
        'rbn1000
        '
        Me.rbn1000.AutoSize = True
        Me.rbn1000.Location = New System.Drawing.Point(71, 14)
        Me.rbn1000.Name = "rbn1000"
        Me.rbn1000.Size = New System.Drawing.Size(73, 19)
        Me.rbn1000.TabIndex = 1
        Me.rbn1000.TabStop = True
        Me.rbn1000.Text = "1/1000"
        Me.rbn1000.UseVisualStyleBackColor = True
        '
        'rbn1
        '
        Me.rbn1.AutoSize = True
        Me.rbn1.Location = New System.Drawing.Point(6, 13)
        Me.rbn1.Name = "rbn1"
        Me.rbn1.Size = New System.Drawing.Size(49, 19)
        Me.rbn1.TabIndex = 0
        Me.rbn1.TabStop = True
        Me.rbn1.Text = "1/1"
        Me.rbn1.UseVisualStyleBackColor = True
        '
        'LblTani1
        '
        Me.LblTani1.AutoSize = True
        Me.LblTani1.BackColor = System.Drawing.Color.PaleGreen
        Me.LblTani1.Location = New System.Drawing.Point(67, 17)
        Me.LblTani1.Name = "LblTani1"
        Me.LblTani1.Size = New System.Drawing.Size(104, 16)
        Me.LblTani1.TabIndex = 15
        Me.LblTani1.Text = "最小設定単位"
        '
        'LblName1
        '
        Me.LblName1.AutoSize = True
        Me.LblName1.Location = New System.Drawing.Point(13, 45)
        Me.LblName1.Name = "LblName1"
        Me.LblName1.Size = New System.Drawing.Size(114, 16)
        Me.LblName1.TabIndex = 14
        Me.LblName1.Text = "ＮＣデータファイル"
        '
        'TxtName1
        '
        Me.TxtName1.Location = New System.Drawing.Point(16, 64)
        Me.TxtName1.Name = "TxtName1"
        Me.TxtName1.Size = New System.Drawing.Size(499, 23)
        Me.TxtName1.TabIndex = 13
        '
        'btnEdit
        '
        Me.btnEdit.Location = New System.Drawing.Point(617, 59)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(71, 33)
        Me.btnEdit.TabIndex = 12
        Me.btnEdit.Text = "編集"
        Me.btnEdit.UseVisualStyleBackColor = True
        '
        'btnSelect
        '
        Me.btnSelect.Location = New System.Drawing.Point(525, 59)
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.Size = New System.Drawing.Size(79, 33)
        Me.btnSelect.TabIndex = 11
        Me.btnSelect.Text = "選択"
        Me.btnSelect.UseVisualStyleBackColor = True
        '
        'btnEnd
        '
        Me.btnEnd.Location = New System.Drawing.Point(641, 312)
        Me.btnEnd.Margin = New System.Windows.Forms.Padding(4)
        Me.btnEnd.Name = "btnEnd"
        Me.btnEnd.Size = New System.Drawing.Size(85, 32)
        Me.btnEnd.TabIndex = 42
        Me.btnEnd.Text = "終了"
        Me.btnEnd.UseVisualStyleBackColor = True
        '
        'btnExe
        '
        Me.btnExe.Location = New System.Drawing.Point(528, 312)
        Me.btnExe.Margin = New System.Windows.Forms.Padding(4)
        Me.btnExe.Name = "btnExe"
        Me.btnExe.Size = New System.Drawing.Size(94, 32)
        Me.btnExe.TabIndex = 41
        Me.btnExe.Text = "作図"
        Me.btnExe.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.PaleGreen
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.btnTime)
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Controls.Add(Me.LblTani1)
        Me.Panel1.Controls.Add(Me.LblName1)
        Me.Panel1.Controls.Add(Me.TxtName1)
        Me.Panel1.Controls.Add(Me.btnEdit)
        Me.Panel1.Controls.Add(Me.btnSelect)
        Me.Panel1.Location = New System.Drawing.Point(16, 41)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(710, 107)
        Me.Panel1.TabIndex = 43
        '
        'btnTime
        '
        Me.btnTime.Location = New System.Drawing.Point(603, 16)
        Me.btnTime.Margin = New System.Windows.Forms.Padding(4)
        Me.btnTime.Name = "btnTime"
        Me.btnTime.Size = New System.Drawing.Size(85, 32)
        Me.btnTime.TabIndex = 178
        Me.btnTime.Text = "加工時間"
        Me.btnTime.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.PaleGreen
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.btnTime2)
        Me.Panel2.Controls.Add(Me.GroupBox1)
        Me.Panel2.Controls.Add(Me.LblTani2)
        Me.Panel2.Controls.Add(Me.LblName2)
        Me.Panel2.Controls.Add(Me.TxtName2)
        Me.Panel2.Controls.Add(Me.btnEdit2)
        Me.Panel2.Controls.Add(Me.btnSelect2)
        Me.Panel2.Location = New System.Drawing.Point(16, 175)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(710, 109)
        Me.Panel2.TabIndex = 44
        '
        'btnTime2
        '
        Me.btnTime2.Location = New System.Drawing.Point(603, 16)
        Me.btnTime2.Margin = New System.Windows.Forms.Padding(4)
        Me.btnTime2.Name = "btnTime2"
        Me.btnTime2.Size = New System.Drawing.Size(85, 32)
        Me.btnTime2.TabIndex = 179
        Me.btnTime2.Text = "加工時間"
        Me.btnTime2.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.PaleGreen
        Me.GroupBox1.Controls.Add(Me.rbn100b)
        Me.GroupBox1.Controls.Add(Me.rbn1000b)
        Me.GroupBox1.Controls.Add(Me.rbn1b)
        Me.GroupBox1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(177, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(234, 39)
        Me.GroupBox1.TabIndex = 16
        Me.GroupBox1.TabStop = False
        '
        'rbn100b
        '
        Me.rbn100b.AutoSize = True
        Me.rbn100b.Location = New System.Drawing.Point(159, 14)
        Me.rbn100b.Name = "rbn100b"
        Me.rbn100b.Size = New System.Drawing.Size(65, 19)
        Me.rbn100b.TabIndex = 2
        Me.rbn100b.TabStop = True
        Me.rbn100b.Text = "1/100"
        Me.rbn100b.UseVisualStyleBackColor = True
        '
        'rbn1000b
        '
        Me.rbn1000b.AutoSize = True
        Me.rbn1000b.Location = New System.Drawing.Point(71, 14)
        Me.rbn1000b.Name = "rbn1000b"
        Me.rbn1000b.Size = New System.Drawing.Size(73, 19)
        Me.rbn1000b.TabIndex = 1
        Me.rbn1000b.TabStop = True
        Me.rbn1000b.Text = "1/1000"
        Me.rbn1000b.UseVisualStyleBackColor = True
        '
        'rbn1b
        '
        Me.rbn1b.AutoSize = True
        Me.rbn1b.Location = New System.Drawing.Point(6, 13)
        Me.rbn1b.Name = "rbn1b"
        Me.rbn1b.Size = New System.Drawing.Size(49, 19)
        Me.rbn1b.TabIndex = 0
        Me.rbn1b.TabStop = True
        Me.rbn1b.Text = "1/1"
        Me.rbn1b.UseVisualStyleBackColor = True
        '
        'LblTani2
        '
        Me.LblTani2.AutoSize = True
        Me.LblTani2.BackColor = System.Drawing.Color.PaleGreen
        Me.LblTani2.Location = New System.Drawing.Point(67, 20)
        Me.LblTani2.Name = "LblTani2"
        Me.LblTani2.Size = New System.Drawing.Size(104, 16)
        Me.LblTani2.TabIndex = 15
        Me.LblTani2.Text = "最小設定単位"
        '
        'LblName2
        '
        Me.LblName2.AutoSize = True
        Me.LblName2.Location = New System.Drawing.Point(13, 47)
        Me.LblName2.Name = "LblName2"
        Me.LblName2.Size = New System.Drawing.Size(114, 16)
        Me.LblName2.TabIndex = 14
        Me.LblName2.Text = "ＮＣデータファイル"
        '
        'TxtName2
        '
        Me.TxtName2.Location = New System.Drawing.Point(16, 66)
        Me.TxtName2.Name = "TxtName2"
        Me.TxtName2.Size = New System.Drawing.Size(499, 23)
        Me.TxtName2.TabIndex = 13
        '
        'btnEdit2
        '
        Me.btnEdit2.Location = New System.Drawing.Point(617, 61)
        Me.btnEdit2.Name = "btnEdit2"
        Me.btnEdit2.Size = New System.Drawing.Size(71, 33)
        Me.btnEdit2.TabIndex = 12
        Me.btnEdit2.Text = "編集"
        Me.btnEdit2.UseVisualStyleBackColor = True
        '
        'btnSelect2
        '
        Me.btnSelect2.Location = New System.Drawing.Point(525, 61)
        Me.btnSelect2.Name = "btnSelect2"
        Me.btnSelect2.Size = New System.Drawing.Size(79, 33)
        Me.btnSelect2.TabIndex = 11
        Me.btnSelect2.Text = "選択"
        Me.btnSelect2.UseVisualStyleBackColor = True
        '
        'CkbNC1
        '
        Me.CkbNC1.AutoSize = True
        Me.CkbNC1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CkbNC1.Location = New System.Drawing.Point(40, 293)
        Me.CkbNC1.Name = "CkbNC1"
        Me.CkbNC1.Size = New System.Drawing.Size(153, 20)
        Me.CkbNC1.TabIndex = 17
        Me.CkbNC1.Text = "ＮＣデータ１の表示"
        Me.CkbNC1.UseVisualStyleBackColor = True
        '
        'LblTitle1
        '
        Me.LblTitle1.AutoSize = True
        Me.LblTitle1.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblTitle1.Location = New System.Drawing.Point(19, 19)
        Me.LblTitle1.Name = "LblTitle1"
        Me.LblTitle1.Size = New System.Drawing.Size(102, 19)
        Me.LblTitle1.TabIndex = 45
        Me.LblTitle1.Text = "ＮＣデータ１"
        '
        'LblTitle2
        '
        Me.LblTitle2.AutoSize = True
        Me.LblTitle2.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblTitle2.Location = New System.Drawing.Point(20, 153)
        Me.LblTitle2.Name = "LblTitle2"
        Me.LblTitle2.Size = New System.Drawing.Size(102, 19)
        Me.LblTitle2.TabIndex = 46
        Me.LblTitle2.Text = "ＮＣデータ２"
        '
        'CkbNC2
        '
        Me.CkbNC2.AutoSize = True
        Me.CkbNC2.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CkbNC2.Location = New System.Drawing.Point(300, 290)
        Me.CkbNC2.Name = "CkbNC2"
        Me.CkbNC2.Size = New System.Drawing.Size(153, 20)
        Me.CkbNC2.TabIndex = 47
        Me.CkbNC2.Text = "ＮＣデータ２の表示"
        Me.CkbNC2.UseVisualStyleBackColor = True
        '
        'LblTitle
        '
        Me.LblTitle.AutoSize = True
        Me.LblTitle.BackColor = System.Drawing.Color.Cyan
        Me.LblTitle.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblTitle.Location = New System.Drawing.Point(204, 9)
        Me.LblTitle.Name = "LblTitle"
        Me.LblTitle.Size = New System.Drawing.Size(324, 21)
        Me.LblTitle.TabIndex = 48
        Me.LblTitle.Text = "ＮＣデータの作図（重ね書きも可能）"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'ColorDialog1
        '
        Me.ColorDialog1.AllowFullOpen = False
        Me.ColorDialog1.Color = System.Drawing.Color.Cyan
        '
        'BtnColSel1
        '
        Me.BtnColSel1.Location = New System.Drawing.Point(160, 319)
        Me.BtnColSel1.Name = "BtnColSel1"
        Me.BtnColSel1.Size = New System.Drawing.Size(87, 25)
        Me.BtnColSel1.TabIndex = 49
        Me.BtnColSel1.Text = "色選択"
        Me.BtnColSel1.UseVisualStyleBackColor = True
        '
        'PnlNC1
        '
        Me.PnlNC1.BackColor = System.Drawing.Color.Cyan
        Me.PnlNC1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PnlNC1.Location = New System.Drawing.Point(90, 323)
        Me.PnlNC1.Name = "PnlNC1"
        Me.PnlNC1.Size = New System.Drawing.Size(59, 21)
        Me.PnlNC1.TabIndex = 50
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(28, 328)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 16)
        Me.Label1.TabIndex = 51
        Me.Label1.Text = "表示色"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(280, 323)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 16)
        Me.Label2.TabIndex = 54
        Me.Label2.Text = "表示色"
        '
        'PnlNC2
        '
        Me.PnlNC2.BackColor = System.Drawing.Color.Cyan
        Me.PnlNC2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PnlNC2.Location = New System.Drawing.Point(342, 319)
        Me.PnlNC2.Name = "PnlNC2"
        Me.PnlNC2.Size = New System.Drawing.Size(59, 21)
        Me.PnlNC2.TabIndex = 53
        '
        'BtnColSel2
        '
        Me.BtnColSel2.Location = New System.Drawing.Point(407, 316)
        Me.BtnColSel2.Name = "BtnColSel2"
        Me.BtnColSel2.Size = New System.Drawing.Size(87, 25)
        Me.BtnColSel2.TabIndex = 52
        Me.BtnColSel2.Text = "色選択"
        Me.BtnColSel2.UseVisualStyleBackColor = True
        '
        'FormNCdisp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.NavajoWhite
        Me.ClientSize = New System.Drawing.Size(747, 356)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.PnlNC2)
        Me.Controls.Add(Me.BtnColSel2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PnlNC1)
        Me.Controls.Add(Me.BtnColSel1)
        Me.Controls.Add(Me.LblTitle)
        Me.Controls.Add(Me.CkbNC2)
        Me.Controls.Add(Me.LblTitle2)
        Me.Controls.Add(Me.LblTitle1)
        Me.Controls.Add(Me.CkbNC1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnEnd)
        Me.Controls.Add(Me.btnExe)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.Name = "FormNCdisp"
        Me.Text = "G17  ＮＣデータの作図（重ね書きも可能）"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents rbn100 As System.Windows.Forms.RadioButton
    Friend WithEvents rbn1000 As System.Windows.Forms.RadioButton
    Friend WithEvents rbn1 As System.Windows.Forms.RadioButton
    Friend WithEvents LblTani1 As System.Windows.Forms.Label
    Friend WithEvents LblName1 As System.Windows.Forms.Label
    Friend WithEvents TxtName1 As System.Windows.Forms.TextBox
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents btnSelect As System.Windows.Forms.Button
    Friend WithEvents btnEnd As System.Windows.Forms.Button
    Friend WithEvents btnExe As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbn100b As System.Windows.Forms.RadioButton
    Friend WithEvents rbn1000b As System.Windows.Forms.RadioButton
    Friend WithEvents rbn1b As System.Windows.Forms.RadioButton
    Friend WithEvents LblTani2 As System.Windows.Forms.Label
    Friend WithEvents LblName2 As System.Windows.Forms.Label
    Friend WithEvents TxtName2 As System.Windows.Forms.TextBox
    Friend WithEvents btnEdit2 As System.Windows.Forms.Button
    Friend WithEvents btnSelect2 As System.Windows.Forms.Button
    Friend WithEvents CkbNC1 As System.Windows.Forms.CheckBox
    Friend WithEvents LblTitle1 As System.Windows.Forms.Label
    Friend WithEvents LblTitle2 As System.Windows.Forms.Label
    Friend WithEvents CkbNC2 As System.Windows.Forms.CheckBox
    Friend WithEvents LblTitle As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btnTime As System.Windows.Forms.Button
    Friend WithEvents btnTime2 As System.Windows.Forms.Button
    Friend WithEvents ColorDialog1 As Windows.Forms.ColorDialog
    Friend WithEvents BtnColSel1 As Windows.Forms.Button
    Friend WithEvents PnlNC1 As Windows.Forms.Panel
    Friend WithEvents Label1 As Windows.Forms.Label
    Friend WithEvents Label2 As Windows.Forms.Label
    Friend WithEvents PnlNC2 As Windows.Forms.Panel
    Friend WithEvents BtnColSel2 As Windows.Forms.Button
End Class
