' Keeps this form's settings and a grid of five numbers per row in two text files next to the
' executable. Load reads them and FormClosing writes them back in the same line order. Grid
' columns 0 to 4 go through the shared variables Xv, Yv, Zv, Dv and Hv. A row of five zeros marks
' the end of the data when saving and for the bulk-edit buttons. The three display buttons run
' analysis(0), check a file exists, run ncplotC, and then show FormGraphCircle. Num, Num2, Curdr,
' DataUnit, NCflag and the colour fields are shared module state, and Load must set Curdr before
' anything uses it.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Partial Public Class FormCirUp
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' The dialog opens at the folder already typed in txtDir. The text changes only when the user
	''' confirms with OK.
	''' </summary>
	Private Sub btnSelect_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnSelect.Click
		FolderBrowserDialog1.SelectedPath = txtDir.Text
		If FolderBrowserDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
			txtDir.Text = FolderBrowserDialog1.SelectedPath
		End If
	End Sub

	''' <summary>
	''' Closing raises FormClosing, so Cancel still writes both settings files.
	''' </summary>
	Private Sub btnCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnCancel.Click
		Me.Close()
	End Sub

	''' <summary>
	''' Runs on every close, however it was started. A write failure only shows a message and does
	''' not stop the form from closing.
	''' </summary>
	Private Sub FormCirUp_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		Try
			Dim Num As Integer
			' The writer replaces the file. Load reads these lines back by position: 24 fixed
			' lines, then ListCount, then that many dwell strings. Any added or moved line must
			' change both methods together.
			Dim objWrite As System.IO.StreamWriter = New System.IO.StreamWriter(Curdr & "\CirUpCycle.ini")
			objWrite.WriteLine(txtDia.Text)
			objWrite.WriteLine(txtD.Text)
			objWrite.WriteLine(txtPitch.Text)
			objWrite.WriteLine(txtFeed.Text)
			objWrite.WriteLine(txtSpeed.Text)
			objWrite.WriteLine(txtZrapid.Text)
			objWrite.WriteLine(txtZFeed.Text)
			objWrite.WriteLine(txtRr.Text)
			objWrite.WriteLine(txtZFchange.Text)
			' Each two-way option is stored as 1 when its first button is checked and 0 otherwise.
			' Load treats any value other than 1 as the second button.
			If RdoBtnYes.Checked = True Then
				objWrite.WriteLine("1")
			Else
				objWrite.WriteLine("0")
			End If
			' The unit choice is stored as 1, 2 or 3. Load maps 1 to rbnUnit1, 2 to rbnUnit1000
			' and anything else to rbnUnit100.
			If rbnUnit1.Checked = True Then
				objWrite.WriteLine("1")
			ElseIf rbnUnit1000.Checked = True Then
				objWrite.WriteLine("2")
			Else
				objWrite.WriteLine("3")
			End If
			If rbnG01.Checked = True Then
				objWrite.WriteLine("1")
			Else
				objWrite.WriteLine("0")
			End If
			If rbnNC.Checked = True Then
				objWrite.WriteLine("1")
			Else
				objWrite.WriteLine("0")
			End If
			If rbnHerical.Checked = True Then
				objWrite.WriteLine("1")
			Else
				objWrite.WriteLine("0")
			End If
			If RbnDeepYes.Checked = True Then
				objWrite.WriteLine("1")
			Else
				objWrite.WriteLine("0")
			End If
			objWrite.WriteLine(ZUpFlag.ToString)
			objWrite.WriteLine(DwellFlag.ToString)
			objWrite.WriteLine(DepthPich.ToString)
			objWrite.WriteLine(Zup.ToString)
			objWrite.WriteLine(txtDir.Text)
			objWrite.WriteLine(txtFile.Text)
			objWrite.WriteLine(txtFile2.Text)
			objWrite.WriteLine(txtFile3.Text)
			objWrite.WriteLine(txtUp3.Text)

			' The count comes before the entries so Load knows how many lines to read into
			' DwellStr. The entries use indexes 1 to ListCount, so a count of 0 writes none.
			objWrite.WriteLine(ListCount.ToString)
			For Num = 1 To ListCount
				objWrite.WriteLine(DwellStr(Num))
			Next Num
			objWrite.Close()

			' CirUpCycleData.ini ファイルへの書き込み処理
			Dim CycleWrite As System.IO.StreamWriter = New System.IO.StreamWriter(Curdr & "\CirUpCycleData.ini")
			' Rows are saved only up to the first all-zero row. For example, with rows (10 5 -2 6
			' 3), (0 0 0 0 0) and (1 1 1 1 1), only the first is written.
			Num2 = DataGridView1.RowCount
			For Num = 0 To Num2 - 1
				Xv = DataGridView1(0, Num).Value
				Yv = DataGridView1(1, Num).Value
				Zv = DataGridView1(2, Num).Value
				Dv = DataGridView1(3, Num).Value
				Hv = DataGridView1(4, Num).Value
				If Xv = 0.0# And Yv = 0.0# And Zv = 0.0# And Dv = 0.0# And Hv = 0.0# Then Exit For
				' The values are joined by single spaces because Load splits each line on one
				' space character and expects exactly this layout.
				CycleWrite.WriteLine(Xv & " " & Yv & " " & Zv & " " & Dv & " " & Hv)
			Next
			CycleWrite.Close()

		Catch ex As Exception
			' The message depends on the English flag, and the exception text is added after a
			' line break.
			If English = True Then
				MsgBox(Curdr & "CirUpCycle.ini or CirUpCycleData.ini file is can't Write." & vbCrLf & ex.Message, MsgBoxStyle.OkOnly, "Error!")
			Else
				MsgBox(Curdr & "CirUpCycle.ini または、CirUpCycleData.iniファイルが書き込めません。" & vbCrLf & ex.Message, MsgBoxStyle.OkOnly, "エラー！")
			End If
		End Try
	End Sub

	''' <summary>
	''' Curdr is set first because every path to the settings files, both here and in FormClosing,
	''' is built from it.
	''' </summary>
	Private Sub FormCirUp_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Curdr = Application.StartupPath
		Try
			' When the settings file is missing, the controls keep their designer values and
			' nothing is read.
			If System.IO.File.Exists(Curdr & "\CirUpCycle.ini") = True Then
				Dim SR As System.IO.StreamReader = New System.IO.StreamReader(Curdr & "\CirUpCycle.ini")
				txtDia.Text = SR.ReadLine
				txtD.Text = SR.ReadLine
				txtPitch.Text = SR.ReadLine
				txtFeed.Text = SR.ReadLine
				txtSpeed.Text = SR.ReadLine
				txtZrapid.Text = SR.ReadLine
				txtZFeed.Text = SR.ReadLine
				txtRr.Text = SR.ReadLine
				txtZFchange.Text = SR.ReadLine
				' These lines are assigned straight to module variables and rely on implicit
				' conversion under Option Strict Off. A line that will not convert throws, and the
				' Catch below handles it.
				G92 = SR.ReadLine
				DataUnit = SR.ReadLine
				G01Mode = SR.ReadLine
				NCflag = SR.ReadLine
				Herical = SR.ReadLine
				DeepMode = SR.ReadLine
				ZUpFlag = SR.ReadLine
				DwellFlag = SR.ReadLine
				' Only an exact 1 selects the first button of each pair. For example, a stored 0
				' or 5 for G92 selects RdoBtnNo.
				If G92 = 1 Then
					RdoBtnYes.Checked = True
				Else
					RdoBtnNo.Checked = True
				End If
				If DataUnit = 1 Then
					rbnUnit1.Checked = True
				ElseIf DataUnit = 2 Then
					rbnUnit1000.Checked = True
				Else
					rbnUnit100.Checked = True
				End If
				If G01Mode = 1 Then
					rbnG01.Checked = True
				Else
					rbnG00.Checked = True
				End If
				If NCflag = 1 Then
					rbnNC.Checked = True
				Else
					rbnNoNC.Checked = True
				End If
				If Herical = 1 Then
					rbnHerical.Checked = True
				Else
					rbnPitch.Checked = True
				End If
				' The SET button is usable only while the deep-cut option is selected.
				If DeepMode = 1 Then
					RbnDeepYes.Checked = True
					BtnSet.Enabled = True
				Else
					RbnDeepNo.Checked = True
					BtnSet.Enabled = False
				End If
				DepthPich = SR.ReadLine
				Zup = SR.ReadLine

				txtDir.Text = SR.ReadLine
				txtFile.Text = SR.ReadLine
				txtFile2.Text = SR.ReadLine
				txtFile3.Text = SR.ReadLine
				txtUp3.Text = SR.ReadLine
				' The count must be numeric. A value of 0 reads no dwell strings.
				ListCount = SR.ReadLine
				Dim Num As Integer
				For Num = 1 To ListCount
					DwellStr(Num) = SR.ReadLine
				Next Num
				SR.Close()
			End If

			' Each line must contain at least five space-separated numbers. Missing pieces or text
			' that will not convert throws, and rows added before that point stay in the grid.
			If System.IO.File.Exists(Curdr & "\CirUpCycleData.ini") = True Then
				Dim SRCycle As System.IO.StreamReader = New System.IO.StreamReader(Curdr & "\CirUpCycleData.ini")
				Dim Num As Integer = 0
				Dim strline As String
				Dim commaSplits As String()
				Do
					strline = SRCycle.ReadLine
					If strline Is Nothing Then
						Exit Do
					End If
					commaSplits = strline.Split(" "c)
					' Rows are written from index 0, counted by the local Num, so this assumes the
					' grid has no rows yet when the form loads.
					DataGridView1.Rows.Add()
					DataGridView1(0, Num).Value = CDbl(commaSplits(0))
					DataGridView1(1, Num).Value = CDbl(commaSplits(1))
					DataGridView1(2, Num).Value = CDbl(commaSplits(2))
					DataGridView1(3, Num).Value = CDbl(commaSplits(3))
					DataGridView1(4, Num).Value = CDbl(commaSplits(4))
					Num = Num + 1
				Loop
				SRCycle.Close()
			End If

			' The English captions are set inside the same Try block. An exception while reading
			' either file therefore skips them.
			If English = True Then
				Me.Text = "Cut Deep Z is Down  ( Offset G41 )"
				Label1.Text = "Cut Deep Z is Down (G41)"
				Label19.Text = "Height of Rapid Move"
				Label6.Text = "Z Down"
				Label3.Text = "Deference Circle R and Approach r (R-r)"
				Label21.Text = "TOOL"
				Label2.Text = "Diameter :"
				Label18.Text = "Offset D No. :"
				Label39.Text = "Cut Deep Rate :"
				Label7.Text = "Feed Rate :"
				Label14.Text = "Spindle Speed :"
				RdoBtnYes.Text = "Yes"
				RdoBtnNo.Text = "No"
				Label26.Text = "Cut Deep Cycle"
				RbnDeepNo.Text = "No"
				RbnDeepYes.Text = "Yes"
				BtnSet.Text = "SET"
				Label11.Text = "Cutting Method"
				rbnPitch.Text = "Const Interval"
				rbnHerical.Text = "Herical"
				Label4.Text = "When No D Point"
				rbnNC.Text = "NC Data"
				rbnNoNC.Text = "Others"
				btnRead.Text = "Add Read Data"
				btnWrite.Text = "Write Data"
				btnClear.Text = "Clear Data"
				btnInsert.Text = "Insert Line"
				btnInputZ.Text = "Input Z Value"
				btnInputD.Text = "Input Diameter"
				btnInputH.Text = "Input Height"
				btnXmirr.Text = "X Value Mirror"
				btnYmirr.Text = "Y Value Mirror"
				btnSelect.Text = "Select"
				Label17.Text = "Write Folder :"
				Label16.Text = "NC Fie Name :"
				Label15.Text = "Confirm NC :"
				Label12.Text = "Confirm NC2 :"
				BtnTimeA.Text = "TIME"
				btnExe.Text = "Start"
				btnCancel.Text = "Cancel"
				BtnDisp.Text = "NC Data"
				btnKakunin.Text = "Confirm NC"
				btnKakunin2.Text = "Conf  NC2"
				Label24.Text = "Cutting Feed Height"
				Label23.Text = "Above"
				Label25.Text = "Adjust Z"
				btnEditF.Text = "EDIT"
				btnEditC.Text = "EDIT"
				btnEditC2.Text = "EDIT"
			End If
		Catch e As Exception
			If English = True Then
				VB.MsgBox(Curdr & "\CirUpCycle.ini or \CirUpCycleData.ini can't read." & vbCrLf & e.Message)
			Else
				VB.MsgBox(Curdr & "\CirUpCycle.iniまたは、\CirUpCycleData.iniファイルが読めません。" & vbCrLf & e.Message)
			End If
		End Try
	End Sub

	''' <summary>
	''' Shows the plot of the main NC file, but only after the parameter check passes, the file
	''' exists and ncplotC reports no error.
	''' </summary>
	Private Sub BtnDisp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BtnDisp.Click
		Dim f As FormGraphCircle = New FormGraphCircle
		Dim Msg As String
		Dim Title As String
		Dim ParamFlag As Boolean

		'パラメーター入力チェック
		ParamFlag = analysis(0)
		' When analysis(0) returns False, the handler stops without showing any message of its
		' own.
		If ParamFlag = False Then Exit Sub

		' FilePath is read only after analysis(0) has returned True.
		If System.IO.File.Exists(FilePath) = False Then
			If English = True Then
				Msg = "There is no NC file."
				Title = "Confirmation"
			Else
				Msg = "ＮＣファイル名が存在しません。"
				Title = "確認"
			End If
			System.Windows.Forms.MessageBox.Show(Msg, Title)
			Exit Sub
		End If
		' A return value of 1 from ncplotC is treated as failure, and the graph form is not shown.
		If ncplotC(FilePath) = 1 Then
			If English = True Then
				Msg = "Ther is an Error. and Can't Display."
				Title = "Confirmation"
			Else
				Msg = "エラーがあるので描画できません。"
				Title = "確認"
			End If
			System.Windows.Forms.MessageBox.Show(Msg, Title)
			Exit Sub
		End If
		' The graph form is modal, so this handler waits until the user closes it.
		f.ShowDialog()
	End Sub

	''' <summary>
	''' Follows the same checks as BtnDisp_Click, applied to FilePath2.
	''' </summary>
	Private Sub btnKakunin_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnKakunin.Click
		Dim f As FormGraphCircle = New FormGraphCircle
		Dim Msg As String
		Dim Title As String
		Dim ParamFlag As Boolean

		'パラメーター入力チェック
		ParamFlag = analysis(0)
		If ParamFlag = False Then Exit Sub

		If System.IO.File.Exists(FilePath2) = False Then
			If English = True Then
				Msg = "There is no Confirm NC location File."
				Title = "Confirmation"
			Else
				Msg = "確認ファイル名が存在しません。"
				Title = "確認"
			End If
			System.Windows.Forms.MessageBox.Show(Msg, Title)
			Exit Sub
		End If
		If ncplotC(FilePath2) = 1 Then
			If English = True Then
				Msg = "Ther is an Error. and Can't Display."
				Title = "Confirmation"
			Else
				Msg = "エラーがあるので描画できません。"
				Title = "確認"
			End If
			System.Windows.Forms.MessageBox.Show(Msg, Title)
			Exit Sub
		End If
		f.ShowDialog()
	End Sub

	''' <summary>
	''' Follows the same checks as BtnDisp_Click, applied to FilePath3.
	''' </summary>
	Private Sub btnKakunin2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnKakunin2.Click
		Dim f As FormGraphCircle = New FormGraphCircle
		Dim Msg As String
		Dim Title As String
		Dim ParamFlag As Boolean

		'パラメーター入力チェック
		ParamFlag = analysis(0)
		If ParamFlag = False Then Exit Sub

		If System.IO.File.Exists(FilePath3) = False Then
			If English = True Then
				Msg = "There is no Confirm NC2 File."
				Title = "Confirmation"
			Else
				Msg = "確認ファイル２が存在しません。"
				Title = "確認"
			End If
			System.Windows.Forms.MessageBox.Show(Msg, Title)
			Exit Sub
		End If
		If ncplotC(FilePath3) = 1 Then
			If English = True Then
				Msg = "Ther is an Error. and Can't Display."
				Title = "Confirmation"
			Else
				Msg = "エラーがあるので描画できません。"
				Title = "確認"
			End If
			System.Windows.Forms.MessageBox.Show(Msg, Title)
			Exit Sub
		End If
		f.ShowDialog()
	End Sub

	''' <summary>
	''' Adds the entered value to column 2 of every leading row up to the first all-zero row.
	''' </summary>
	Private Sub btnZadd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnZadd.Click
		Dim AddZ As Double
		Dim index As Integer

		' Empty text and text that is not a number are refused here, before CDbl.
		If Not IsNumeric(TxtZadd.Text) Then
			If English = True Then
				MsgBox("There is no Add Value.", MsgBoxStyle.OkOnly, "Error!")
			Else
				MsgBox("追加する値がありません。", MsgBoxStyle.OkOnly, "エラー！")
			End If
			Exit Sub
		End If
		AddZ = CDbl(TxtZadd.Text)
		' Num and Num2 are shared module variables and are reset here. Num ends as the number of
		' rows before the first all-zero row, or RowCount if there is none.
		Num = 0
		Num2 = DataGridView1.RowCount
		For index = 0 To Num2 - 1
			Xv = DataGridView1(0, index).Value
			Yv = DataGridView1(1, index).Value
			Zv = DataGridView1(2, index).Value
			Dv = DataGridView1(3, index).Value
			Hv = DataGridView1(4, index).Value
			If Xv = 0.0# And Yv = 0.0# And Zv = 0.0# And Dv = 0.0# And Hv = 0.0# Then
				Exit For
			End If
			Num = Num + 1
		Next
		' Num is 0 when the grid has no rows or its first row is all zeros. In that case nothing
		' is changed.
		If Num = 0 Then
			If English = True Then
				MsgBox("There is no Cutting data.", MsgBoxStyle.OkOnly, "Error!")
			Else
				MsgBox("切削データがありません。", MsgBoxStyle.OkOnly, "エラー！")
			End If
			Exit Sub
		End If
		If English = True Then
			' Shows the number of rows about to be changed. The user can only acknowledge it, so
			' the change always follows.
			MsgBox("Data is " & Num & " Lines.",)
		Else
			MsgBox("データは " & Num & " 行です。",)
		End If
		For index = 0 To Num - 1
			' Z is shifted by AddZ. For example, Z = -2 with AddZ = 0.5 becomes -1.5.
			DataGridView1(2, index).Value = DataGridView1(2, index).Value + AddZ
		Next
	End Sub

	''' <summary>
	''' Overwrites column 2 of the leading rows with one value. Unlike the height button, any number
	''' is accepted, including zero and negative values.
	''' </summary>
	Private Sub btnInputZ_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnInputZ.Click
		Dim ValueZ As Double
		Dim index As Integer

		If Not IsNumeric(TextZ.Text) Then
			If English = True Then
				MsgBox("There is no Z Value.", MsgBoxStyle.OkOnly, "Error!")
			Else
				MsgBox("入力するＺ値がありません。", MsgBoxStyle.OkOnly, "エラー！")
			End If
			Exit Sub
		End If
		ValueZ = CDbl(TextZ.Text)
		Num = 0
		Num2 = DataGridView1.RowCount
		For index = 0 To Num2 - 1
			Xv = DataGridView1(0, index).Value
			Yv = DataGridView1(1, index).Value
			Zv = DataGridView1(2, index).Value
			Dv = DataGridView1(3, index).Value
			Hv = DataGridView1(4, index).Value
			If Xv = 0.0# And Yv = 0.0# And Zv = 0.0# And Dv = 0.0# And Hv = 0.0# Then
				Exit For
			End If
			Num = Num + 1
		Next
		If Num = 0 Then
			If English = True Then
				MsgBox("There is no Cutting data.", MsgBoxStyle.OkOnly, "Error!")
			Else
				MsgBox("切削データがありません。", MsgBoxStyle.OkOnly, "エラー！")
			End If
			Exit Sub
		End If
		If English = True Then
			MsgBox("Data is " & Num & " Lines.",)
		Else
			MsgBox("データは " & Num & " 行です。",)
		End If
		For index = 0 To Num - 1
			DataGridView1(2, index).Value = ValueZ
		Next
	End Sub

	''' <summary>
	''' Overwrites column 3 of the leading rows with the entered diameter. The sign of the value is
	''' not checked.
	''' </summary>
	Private Sub btnInputD_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnInputD.Click
		Dim ValueD As Double
		Dim index As Integer

		If Not IsNumeric(TextD.Text) Then
			If English = True Then
				MsgBox("There is no Circle Diameter.", MsgBoxStyle.OkOnly, "Error!")
			Else
				MsgBox("入力する直径がありません。", MsgBoxStyle.OkOnly, "エラー！")
			End If
			Exit Sub
		End If
		ValueD = CDbl(TextD.Text)
		Num = 0
		Num2 = DataGridView1.RowCount
		For index = 0 To Num2 - 1
			Xv = DataGridView1(0, index).Value
			Yv = DataGridView1(1, index).Value
			Zv = DataGridView1(2, index).Value
			Dv = DataGridView1(3, index).Value
			Hv = DataGridView1(4, index).Value
			If Xv = 0.0# And Yv = 0.0# And Zv = 0.0# And Dv = 0.0# And Hv = 0.0# Then
				Exit For
			End If
			Num = Num + 1
		Next
		If Num = 0 Then
			If English = True Then
				MsgBox("There is no Cutting data.", MsgBoxStyle.OkOnly, "Error!")
			Else
				MsgBox("切削データがありません。", MsgBoxStyle.OkOnly, "エラー！")
			End If
			Exit Sub
		End If
		If English = True Then
			MsgBox("Data is " & Num & " Lines.",)
		Else
			MsgBox("データは " & Num & " 行です。",)
		End If
		For index = 0 To Num - 1
			DataGridView1(3, index).Value = ValueD
		Next
	End Sub

	''' <summary>
	''' Overwrites column 4 of the leading rows with the entered height.
	''' </summary>
	Private Sub btnInputH_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnInputH.Click
		Dim ValueH As Double
		Dim index As Integer

		If Not IsNumeric(TextH.Text) Then
			If English = True Then
				MsgBox("There is no Depth.", MsgBoxStyle.OkOnly, "Error!")
			Else
				MsgBox("入力する切削深さがありません。", MsgBoxStyle.OkOnly, "エラー！")
			End If
			Exit Sub
		End If
		ValueH = CDbl(TextH.Text)
		' Zero and negative values are refused, so both 0 and -1 stop here before any row is
		' counted.
		If ValueH <= 0.0# Then
			If English = True Then
				MsgBox("Depth need to be bigger than 0.", MsgBoxStyle.OkOnly, "Error!")
			Else
				MsgBox("切削深さはプラス値で入力してください。", MsgBoxStyle.OkOnly, "エラー！")
			End If
			Exit Sub
		End If
		Num = 0
		Num2 = DataGridView1.RowCount
		For index = 0 To Num2 - 1
			Xv = DataGridView1(0, index).Value
			Yv = DataGridView1(1, index).Value
			Zv = DataGridView1(2, index).Value
			Dv = DataGridView1(3, index).Value
			Hv = DataGridView1(4, index).Value
			If Xv = 0.0# And Yv = 0.0# And Zv = 0.0# And Dv = 0.0# And Hv = 0.0# Then
				Exit For
			End If
			Num = Num + 1
		Next
		If Num = 0 Then
			If English = True Then
				MsgBox("There is no Cutting data.", MsgBoxStyle.OkOnly, "Error!")
			Else
				MsgBox("切削データがありません。", MsgBoxStyle.OkOnly, "エラー！")
			End If
			Exit Sub
		End If
		If English = True Then
			MsgBox("Data is " & Num & " Lines.",)
		Else
			MsgBox("データは " & Num & " 行です。",)
		End If
		For index = 0 To Num - 1
			DataGridView1(4, index).Value = ValueH
		Next
	End Sub

	''' <summary>
	''' Appends rows read from a chosen file. GetData turns each line into five values in GetV(1) to
	''' GetV(5).
	''' </summary>
	Private Sub btnRead_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnRead.Click
		Dim SelectFileName As String
		Dim strline As String
		Dim Num As Integer
		Dim GetV(5) As Double ' 需要は5個.要素0は未使用
		Dim Tani As Double

		Try
			' The unit and NC options come from the radio buttons at click time. The file is
			' parsed with the current choice, not the saved one.
			If rbnUnit1.Checked = True Then
				DataUnit = 1
			ElseIf rbnUnit1000.Checked = True Then
				DataUnit = 2
			Else
				DataUnit = 3
			End If
			If rbnNC.Checked = True Then
				NCflag = 1
			Else
				NCflag = 0
			End If

			If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then Exit Sub
			SelectFileName = OpenFileDialog1.FileName

			' The unit choice sets Tani, which is passed to GetData: 2 gives 0.001, 3 gives 0.01,
			' and 1 or anything else gives 1.0.
			If DataUnit = 2 Then
				Tani = 0.001
			ElseIf DataUnit = 3 Then
				Tani = 0.01
			Else
				Tani = 1.0#
			End If
			' Ssr is declared outside this method, so the Catch block can still reach the reader
			' to close it.
			Ssr = New System.IO.StreamReader(SelectFileName)
			' Num starts at RowCount - 1 and is used as the cell index for each appended row. It
			' is also the number shown in the final message.
			Num = DataGridView1.RowCount - 1
			Do
				strline = Ssr.ReadLine
				If strline Is Nothing Then
					Exit Do
				End If
				' NC_Dataかどうか判定するのに、"NC_Data"の7文字で判定している。
				' このため、コメントでNC_Dataを追加した場合や
				' ファイル名等をコメント行に追加した場合にNC_Dataと扱うようになってしまう
				If GetData(Tani, NCflag, strline, 5, GetV) = True Then
					' Results that are all zeros are skipped, so reading never adds the
					' end-of-data row to the grid.
					If GetV(1) = 0.0# And GetV(2) = 0.0# And GetV(3) = 0.0# And GetV(4) = 0.0# And GetV(5) = 0.0# Then
					Else
						DataGridView1.Rows.Add()
						DataGridView1(0, Num).Value = GetV(1)
						DataGridView1(1, Num).Value = GetV(2)
						DataGridView1(2, Num).Value = GetV(3)
						DataGridView1(3, Num).Value = GetV(4)
						DataGridView1(4, Num).Value = GetV(5)
						Num = Num + 1
					End If
				End If
			Loop Until strline Is Nothing
			Ssr.Close()
			If English = True Then
				MsgBox(Num & " lines are read.",)
			Else
				MsgBox(Num & " 件読み込みました。",)
			End If
		Catch E As System.Exception
			' Any failure, such as an unreadable file, shows only the exception text, and rows
			' already added remain.
			Call MsgBox(E.Message)
			If Ssr IsNot Nothing Then Ssr.Close()
		End Try
	End Sub

	''' <summary>
	''' Removes every row. The next close then writes an empty CirUpCycleData.ini.
	''' </summary>
	Private Sub btnClear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnClear.Click
		DataGridView1.Rows.Clear()
	End Sub

	''' <summary>
	''' Saves the cell's current colours in the shared fields OrgColorB and OrgColorF, then
	''' highlights the cell while it is being edited.
	''' </summary>
	Private Sub DataGridView1_CellBeginEdit(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles DataGridView1.CellBeginEdit
		Dim col As Integer
		Dim row As Integer

		col = DataGridView1.CurrentCellAddress.X
		row = DataGridView1.CurrentCellAddress.Y
		OrgColorB = DataGridView1(col, row).Style.BackColor  '背景色
		OrgColorF = DataGridView1(col, row).Style.ForeColor '文字色
		DataGridView1(col, row).Style.BackColor = System.Drawing.Color.Aqua
		DataGridView1(col, row).Style.ForeColor = System.Drawing.Color.DarkBlue
	End Sub

	''' <summary>
	''' Restores the colours saved in CellBeginEdit. This relies on the current cell being the same
	''' one whose editing began, since both handlers use CurrentCellAddress rather than the event
	''' arguments.
	''' </summary>
	Private Sub DataGridView1_CellEndEdit(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit
		Dim col As Integer
		Dim row As Integer

		col = DataGridView1.CurrentCellAddress.X
		row = DataGridView1.CurrentCellAddress.Y
		DataGridView1(col, row).Style.BackColor = OrgColorB  '背景色
		DataGridView1(col, row).Style.ForeColor = OrgColorF  '文字色
	End Sub
End Class
