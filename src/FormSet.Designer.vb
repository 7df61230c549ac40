Imports System.ComponentModel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormSet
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
    Private components As IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnSelect = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtEditor = New System.Windows.Forms.TextBox()
        Me.btnEnd = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtFastX = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtFastY = New System.Windows.Forms.TextBox()
        Me.txtFastZ = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtG00 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtG01 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.rbnX0Y0 = New System.Windows.Forms.RadioButton()
        Me.rbnNoX0Y0 = New System.Windows.Forms.RadioButton()
        Me.GroupNC = New System.Windows.Forms.GroupBox()
        Me.GroupNC.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnSelect
        '
        Me.btnSelect.Location = New System.Drawing.Point(469, 12)
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.Size = New System.Drawing.Size(86, 27)
        Me.btnSelect.TabIndex = 0
        Me.btnSelect.Text = "選択"
        Me.btnSelect.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(19, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(98, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "使用エディター"
        '
        'txtEditor
        '
        Me.txtEditor.Location = New System.Drawing.Point(22, 45)
        Me.txtEditor.Name = "txtEditor"
        Me.txtEditor.Size = New System.Drawing.Size(533, 23)
        Me.txtEditor.TabIndex = 2
        '
        'btnEnd
        '
        Me.btnEnd.Location = New System.Drawing.Point(367, 222)
        Me.btnEnd.Name = "btnEnd"
        Me.btnEnd.Size = New System.Drawing.Size(86, 31)
        Me.btnEnd.TabIndex = 3
        Me.btnEnd.Text = "設定"
        Me.btnEnd.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(28, 89)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(367, 16)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "◆　工作機械の早送り速度　（加工時間の合計に使用）"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(49, 118)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(45, 16)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "　Ｘ軸"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(49, 145)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(45, 16)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "　Ｙ軸"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(49, 171)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(45, 16)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "　Ｚ軸"
        '
        'txtFastX
        '
        Me.txtFastX.Location = New System.Drawing.Point(113, 115)
        Me.txtFastX.Name = "txtFastX"
        Me.txtFastX.Size = New System.Drawing.Size(83, 23)
        Me.txtFastX.TabIndex = 11
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(202, 118)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(63, 16)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "mm/min"
        '
        'txtFastY
        '
        Me.txtFastY.Location = New System.Drawing.Point(113, 142)
        Me.txtFastY.Name = "txtFastY"
        Me.txtFastY.Size = New System.Drawing.Size(83, 23)
        Me.txtFastY.TabIndex = 13
        '
        'txtFastZ
        '
        Me.txtFastZ.Location = New System.Drawing.Point(113, 168)
        Me.txtFastZ.Name = "txtFastZ"
        Me.txtFastZ.Size = New System.Drawing.Size(83, 23)
        Me.txtFastZ.TabIndex = 14
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(202, 145)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(63, 16)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "mm/min"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(202, 171)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(63, 16)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "mm/min"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(469, 222)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(86, 31)
        Me.btnCancel.TabIndex = 17
        Me.btnCancel.Text = "キャンセル"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(518, 122)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(24, 16)
        Me.Label12.TabIndex = 20
        Me.Label12.Text = "秒"
        '
        'txtG00
        '
        Me.txtG00.Location = New System.Drawing.Point(461, 119)
        Me.txtG00.Name = "txtG00"
        Me.txtG00.Size = New System.Drawing.Size(51, 23)
        Me.txtG00.TabIndex = 19
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(320, 122)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(133, 16)
        Me.Label10.TabIndex = 18
        Me.Label10.Text = "早送り補正時間　："
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(518, 149)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(24, 16)
        Me.Label13.TabIndex = 23
        Me.Label13.Text = "秒"
        '
        'txtG01
        '
        Me.txtG01.Location = New System.Drawing.Point(461, 145)
        Me.txtG01.Name = "txtG01"
        Me.txtG01.Size = New System.Drawing.Size(51, 23)
        Me.txtG01.TabIndex = 22
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(304, 149)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(149, 16)
        Me.Label11.TabIndex = 21
        Me.Label11.Text = "切削送り補正時間　："
        '
        'rbnX0Y0
        '
        Me.rbnX0Y0.AutoSize = True
        Me.rbnX0Y0.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rbnX0Y0.Location = New System.Drawing.Point(14, 22)
        Me.rbnX0Y0.Name = "rbnX0Y0"
        Me.rbnX0Y0.Size = New System.Drawing.Size(111, 19)
        Me.rbnX0Y0.TabIndex = 24
        Me.rbnX0Y0.Text = "G00X0Y0 あり"
        Me.rbnX0Y0.UseVisualStyleBackColor = True
        '
        'rbnNoX0Y0
        '
        Me.rbnNoX0Y0.AutoSize = True
        Me.rbnNoX0Y0.Checked = True
        Me.rbnNoX0Y0.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rbnNoX0Y0.Location = New System.Drawing.Point(140, 22)
        Me.rbnNoX0Y0.Name = "rbnNoX0Y0"
        Me.rbnNoX0Y0.Size = New System.Drawing.Size(114, 19)
        Me.rbnNoX0Y0.TabIndex = 25
        Me.rbnNoX0Y0.TabStop = True
        Me.rbnNoX0Y0.Text = "G00X0Y0 なし"
        Me.rbnNoX0Y0.UseVisualStyleBackColor = True
        '
        'GroupNC
        '
        Me.GroupNC.Controls.Add(Me.rbnX0Y0)
        Me.GroupNC.Controls.Add(Me.rbnNoX0Y0)
        Me.GroupNC.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupNC.Location = New System.Drawing.Point(31, 206)
        Me.GroupNC.Name = "GroupNC"
        Me.GroupNC.Size = New System.Drawing.Size(266, 49)
        Me.GroupNC.TabIndex = 26
        Me.GroupNC.TabStop = False
        Me.GroupNC.Text = "ＮＣフォーマット"
        '
        'FormSet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(575, 268)
        Me.Controls.Add(Me.GroupNC)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.txtG01)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.txtG00)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtFastZ)
        Me.Controls.Add(Me.txtFastY)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtFastX)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnEnd)
        Me.Controls.Add(Me.txtEditor)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnSelect)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.Name = "FormSet"
        Me.Text = "設定画面"
        Me.GroupNC.ResumeLayout(False)
        Me.GroupNC.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btnSelect As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents txtEditor As TextBox
    Friend WithEvents btnEnd As Button
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents txtFastX As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents txtFastY As TextBox
    Friend WithEvents txtFastZ As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents btnCancel As Button
    Friend WithEvents Label12 As Label
    Friend WithEvents txtG00 As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents txtG01 As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents rbnX0Y0 As RadioButton
    Friend WithEvents rbnNoX0Y0 As RadioButton
    Friend WithEvents GroupNC As GroupBox
End Class
