' A Windows form that edits a grid of X, Y, Z positioning points and writes them to a text file as
' one coordinate line per point. Optional header and footer text surrounds the points. The form
' reads its settings, grid rows and header/footer text from ini files under the startup folder on
' load and writes them back on close. Every routine that reads the grid stops at the first row
' whose X, Y and Z are all zero, which marks the end of the data. analysis() must run before
' output or display, because it sets FilePath and Num.
Imports System.IO
Public Class FormLocate
	''' <summary>
	''' Built from the folder and file-name boxes by analysis() and btnEditF_Click, then used by the
	''' output, display and edit buttons.
	''' </summary>
	Dim FilePath As String
	''' <summary>
	''' Num is the count of grid rows before the first all-zero row, and it limits how many rows
	''' btnExe_Click writes.
	''' </summary>
	Dim Num, Num2 As Integer	'誤入力No,行数
	Dim Xv, Yv, Zv As Double
	''' <summary>
	''' Hold the colours of the cell being edited between CellBeginEdit and CellEndEdit, so only one
	''' edit can be tracked at a time.
	''' </summary>
	Dim OrgColorF, OrgColorB As Color   'セルの背景色、文字前景色

	''' <summary>
	''' Reads the option buttons into the shared flags, checks that a folder and file name are
	''' given, and sets FilePath and Num. It returns False, after showing a message, when the names
	''' are blank or there are no points. When ist is 1, it also reports the row count.
	''' </summary>
	Private Function analysis(ByVal ist As Integer) As Boolean
		Dim dat(3) As Double

		If rbnXYZ.Checked = True Then
			OutXYZ = 1
		Else
			OutXYZ = 0
		End If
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
		' Or evaluates both sides, and either box being blank stops the run.
		If txtDir.Text = "" Or txtFile.Text = "" Then
			If English = True Then
				MessageBox.Show("There is no Holder or File name.", "Error!")
			Else
				MessageBox.Show("ディレクトリまたはファイル名がありません。", "エラー！")
			End If
			analysis = False
			Exit Function
		End If
		'------------------------- Main Routine -----------------------------------
		FilePath = txtDir.Text & "\" & txtFile.Text


		' Num is reset here so that a shorter grid than last time is not written with a stale
		' count.
		Num = 0														'誤入力No
		Num2 = DataGridView1.RowCount									'行数
		Area1.clear()
		For i As Integer = 0 To Num2 - 1
			Xv = DataGridView1.Item(0, i).Value		'編集後のデータを取り込む
			Yv = DataGridView1.Item(1, i).Value
			Zv = DataGridView1.Item(2, i).Value


			' Element 0 of dat is never set; only indices 1 to 3 are passed.
			dat(1) = Xv : dat(2) = Yv : dat(3) = 5
			Area1.Crcl(dat)		'メモリに位置決め点を書き、２次元配列に格納
			' Crcl has already been called for the row before this test, so the terminating
			' all-zero row is also passed to it. For rows (1,2,0), (3,4,0), (0,0,0), (5,5,0), Crcl
			' is called three times, Num ends at 2, and the last row is ignored.
			If (Xv = 0 And Yv = 0 And Zv = 0) Then Exit For	'全てゼロの時だたみ
			Num = Num + 1
		Next
		'--------------------------------------
		If Num = 0 Then
			If English = True Then
				MsgBox("There is no data for pointing.", , "Error!")
			Else
				MsgBox("位置決めデータがありません。", , "エラー！")
			End If
			analysis = False   ' 処理終了
			Exit Function
		End If
		If ist = 1 Then
			If English = True Then
				MsgBox("Data is " & Num & " Lines.")
			Else
				MsgBox("データは " & Num & " 行です。")
			End If
		End If
		'------------------------------- End Main -------------------------
		Return True    ' 処理終了
	End Function


	'<実行>ボタン押下
	Private Sub btnExe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExe.Click
		Dim iLine As Integer
		Dim outdata As String

		Try
			' analysis(1) also shows the "Data is N Lines" message before the overwrite prompt.
			If Not analysis(1) Then Exit Sub
			If File.Exists(FilePath) Then
				If English Then
					If MessageBox.Show("NC File is already exist.  Over Write? ", "Confirmation", MessageBoxButtons.OKCancel) = DialogResult.Cancel Then Exit Sub
				Else
					If MessageBox.Show("ＮＣファイル名が既に存在します。上書きしますか？", "確認", MessageBoxButtons.OKCancel) = DialogResult.Cancel Then Exit Sub
				End If
			End If

			' The header text is saved to LocatePre.ini first and then copied from that file, not
			' from the box. An empty box removes the file, so no header is written.
			If TextPre.TextLength > 0 Then
				Dim Ssw As New System.IO.StreamWriter(Curdr & "\LocatePre.ini")
				Ssw.WriteLine(TextPre.Text)
				Ssw.Close()
			Else
				File.Delete(Curdr & "\LocatePre.ini")
			End If
			If TextPost.TextLength > 0 Then
				Dim Ssw As New System.IO.StreamWriter(Curdr & "\LocatePost.ini")
				Ssw.WriteLine(TextPost.Text)
				Ssw.Close()
			Else
				File.Delete(Curdr & "\LocatePost.ini")
			End If
			Dim Sws As New StreamWriter(FilePath)
			' Blank lines in the saved header are skipped when they are copied to the output.
			If File.Exists(Curdr & "\LocatePre.ini") Then
				Dim Srd As New StreamReader(Curdr & "\LocatePre.ini")
				Do
					outdata = Srd.ReadLine()
					If outdata Is Nothing Then Exit Do
					If outdata.Length > 0 Then
						Sws.WriteLine(outdata)
					End If
				Loop
				Srd.Close()
			End If
			' Only the first Num rows are written, so rows after an all-zero row never reach the
			' file.
			For iLine = 0 To Num - 1
				Xv = DataGridView1.Item(0, iLine).Value		'編集後のデータを取り込む
				Yv = DataGridView1.Item(1, iLine).Value
				Zv = DataGridView1.Item(2, iLine).Value
				' Each value has three decimals. With OutXYZ 1, the point (1.5, -2, 0) becomes
				' "X1.500Y-2.000Z0.000"; otherwise the Z part is left off.
				If OutXYZ = 1 Then
					Sws.WriteLine("X" & Format(Xv, "0.000") & "Y" & Format(Yv, "0.000") & "Z" & Format(Zv, "0.000"))
				Else
					Sws.WriteLine("X" & Format(Xv, "0.000") & "Y" & Format(Yv, "0.000"))
				End If
			Next
			' The footer is copied the same way as the header, after all point lines.
			If File.Exists(Curdr & "\LocatePost.ini") Then
				Dim Srd As New StreamReader(Curdr & "\LocatePost.ini")
				Do
					outdata = Srd.ReadLine()
					If outdata Is Nothing Then Exit Do
					If outdata.Length > 0 Then
						Sws.WriteLine(outdata)
					End If
				Loop
				Srd.Close()
			End If
			Sws.Close()
			If English Then
				MessageBox.Show("finished!", "Confirmation")
			Else
				MessageBox.Show("完了！", "確認")
			End If
		Catch ex As Exception
			MsgBox(ex.Message)
		End Try
	End Sub

	Private Sub btnSelect_Click(ByVal sender As System.Object, _
							ByVal e As System.EventArgs) Handles btnSelect.Click
		' The dialog opens at the folder already typed in the box.
		FolderBrowserDialog1.SelectedPath = txtDir.Text
		If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then
			txtDir.Text = FolderBrowserDialog1.SelectedPath
		End If
	End Sub

	Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
		Me.Close()
	End Sub

	''' <summary>
	''' Saves the form state for FormLocate_Load to restore. Locate.ini holds five lines in a fixed
	''' order: the XYZ flag, the unit code 1/2/3, the NC flag, the folder and the file name. The
	''' load routine reads them back in that same order.
	''' </summary>
	Private Sub FormLocate_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

		Try
			Dim Ssw As New System.IO.StreamWriter(Curdr & "\Locate.ini")
			If rbnXYZ.Checked = True Then
				Ssw.WriteLine("1")
			Else
				Ssw.WriteLine("0")
			End If
			If rbnUnit1.Checked = True Then
				Ssw.WriteLine("1")
			ElseIf rbnUnit1000.Checked = True Then
				Ssw.WriteLine("2")
			Else
				Ssw.WriteLine("3")
			End If

			If rbnNC.Checked = True Then
				Ssw.WriteLine("1")
			Else
				Ssw.WriteLine("0")
			End If
			Ssw.WriteLine(txtDir.Text)
			Ssw.WriteLine(txtFile.Text)
			Ssw.Close()
			Ssw = New System.IO.StreamWriter(Curdr & "\LocateData.ini")
			' Each point is saved as "X Y Z" separated by single spaces, for example "1.5 -2 0".
			' Saving stops at the first all-zero row, just as in analysis().
			Num2 = DataGridView1.RowCount                                   '行数
			For i As Integer = 0 To Num2 - 1
				Xv = DataGridView1.Item(0, i).Value		'編集後のデータを取り込む
				Yv = DataGridView1.Item(1, i).Value
				Zv = DataGridView1.Item(2, i).Value
				If (Xv = 0 And Yv = 0 And Zv = 0) Then Exit For  '全てゼロの時だたみ
				Ssw.WriteLine(Xv & " " & Yv & " " & Zv)
			Next
			Ssw.Close()
			' Writing or deleting these files here means the next load restores the header and
			' footer boxes exactly as they were left.
			If TextPre.TextLength > 0 Then
				Ssw = New System.IO.StreamWriter(Curdr & "\LocatePre.ini")
				Ssw.WriteLine(TextPre.Text)
				Ssw.Close()
			Else
				File.Delete(Curdr & "\LocatePre.ini")
			End If
			If TextPost.TextLength > 0 Then
				Ssw = New System.IO.StreamWriter(Curdr & "\LocatePost.ini")
				Ssw.WriteLine(TextPost.Text)
				Ssw.Close()
			Else
				File.Delete(Curdr & "\LocatePost.ini")
			End If
		Catch ex As Exception
			If English Then
				MsgBox(Curdr & "Locate.ini or LocateData.ini file is can't Write." & vbCrLf & ex.Message, vbOKOnly, "Error!")
			Else
				MsgBox(Curdr & "Locate.ini または、LocateData.iniファイルが書き込めません。" & vbCrLf & ex.Message, vbOKOnly, "エラー！")
			End If
		End Try
	End Sub

	Private Sub FormLocate_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		' Every ini file is read from and written to the application's startup folder.
		Curdr = Application.StartupPath
		Try
			Dim str As String
			Dim i As Integer
			If File.Exists(Curdr & "\Locate.ini") Then
				Dim Ssr As New System.IO.StreamReader(Curdr & "\Locate.ini")
				' CInt fails on a missing or non-numeric line, and that error goes to the
				' read-error message below.
				OutXYZ = CInt(Ssr.ReadLine())
				DataUnit = CInt(Ssr.ReadLine())
				NCflag = CInt(Ssr.ReadLine())
				If OutXYZ = 1 Then
					rbnXYZ.Checked = True
				Else
					rbnXY.Checked = True
				End If

				' Any code other than 1 or 2 selects rbnUnit100, which is the same unit that
				' analysis() saves as 3.
				If DataUnit = 1 Then
					rbnUnit1.Checked = True
				ElseIf DataUnit = 2 Then
					rbnUnit1000.Checked = True
				Else
					rbnUnit100.Checked = True
				End If

				If NCflag = 1 Then
					rbnNC.Checked = True
				Else
					rbnNoNC.Checked = True
				End If
				txtDir.Text = Ssr.ReadLine()
				txtFile.Text = Ssr.ReadLine()
				Ssr.Close()
			End If
			If File.Exists(Curdr & "\LocateData.ini") Then
				Dim Ssr As New System.IO.StreamReader(Curdr & "\LocateData.ini")
				i = 0
				Do
					str = Ssr.ReadLine()
					If str Is Nothing Then Exit Do
					' Each line must hold at least three space-separated numbers. With fewer
					' parts, word(2) fails and loading stops at the message below.
					Dim word() As String = str.Split(New Char() {" "c})
					' The values are written to index i, counting from 0, so this assumes the grid
					' starts empty and each Rows.Add makes row i.
					DataGridView1.Rows.Add()                             'Row数の数を追加
					DataGridView1.Item(0, i).Value = CDbl(word(0))		'読込
					DataGridView1.Item(1, i).Value = CDbl(word(1))
					DataGridView1.Item(2, i).Value = CDbl(word(2))
					i = i + 1
				Loop
				Ssr.Close()
			End If
			If File.Exists(Curdr & "\LocatePre.ini") Then
				Dim Ssr As New System.IO.StreamReader(Curdr & "\LocatePre.ini")
				i = 0
				Do
					str = Ssr.ReadLine()
					If str Is Nothing Then Exit Do
					' Empty lines are dropped, and the rest are joined with CrLf, so blank lines
					' in the header or footer are not kept between sessions.
					If str.Length > 0 Then
						If i = 0 Then
							TextPre.Text = str
						Else
							TextPre.Text = TextPre.Text & vbCrLf & str
						End If
						i = i + 1
					End If
				Loop
				Ssr.Close()
			End If
			If File.Exists(Curdr & "\LocatePost.ini") Then
				Dim Ssr As New System.IO.StreamReader(Curdr & "\LocatePost.ini")
				i = 0
				Do
					str = Ssr.ReadLine()
					If str Is Nothing Then Exit Do
					If str.Length > 0 Then
						If i = 0 Then
							TextPost.Text = str
						Else
							TextPost.Text = TextPost.Text & vbCrLf & str
						End If
						i = i + 1
					End If
				Loop
				Ssr.Close()
			End If

			' The English labels are set only in English mode; otherwise the text from the
			' designer stays.
			If English Then
				Me.Text = "LOCATION NC DATA"
				Label1.Text = "LOCATION NC DATA"
				Label2.Text = "First Add Data"
				Label3.Text = "Last Add Data"
				Label4.Text = "When No D Point"
				Label5.Text = "Output"
				rbnNC.Text = "NC Data"
				rbnNoNC.Text = "Others"
				btnRead.Text = "Add Read Data"

				btnClear.Text = "Clear Data"
				btnInsert.Text = "Insert Line"
				btnInputZ.Text = "Input Z Value"
				btnSelect.Text = "Select"
				Label17.Text = "Write Folder :"
				Label16.Text = "NC Fie Name :"
				btnEditF.Text = "EDIT"
				btnExe.Text = "Start"
				btnCancel.Text = "Cancel"
				BtnDisp.Text = "NC Data"
			End If
			btnClear.Select()
		Catch ex As Exception
			If English Then
				MsgBox(Curdr & "\Locate.ini or \LocateData.ini file can't Read." & vbCrLf & ex.Message, vbOKOnly, "Error!")
			Else
				MsgBox(Curdr & "\Locate.iniまたは、\LocateData.iniファイルが読めません。" & vbCrLf & ex.Message, vbOKOnly, "エラー！")
			End If
		End Try
	End Sub

	'<ＮＣ表示>ボタン押下
	Private Sub BtnDisp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDisp.Click
		' The graph form is created before the checks, but it is shown only when they all pass.
		Dim f As New FormGraphCircle
		' ist 0 skips the line-count message, and this path needs the output file to exist
		' already.
		If Not analysis(0) Then Exit Sub
		If Not File.Exists(FilePath) Then
			If English Then
				MessageBox.Show("There is no NC file.", "Confirmation")
			Else
				MessageBox.Show("ＮＣファイル名が存在しません。", "確認")
			End If
			Exit Sub
		End If
		' A return value of 1 from ncplotC means the file could not be drawn, and the graph is not
		' shown.
		If ncplotC(FilePath) = 1 Then	'描画ルーチン呼び出し
			If English Then
				MessageBox.Show("Ther is an Error. and Can't Display.", "Confirmation")
			Else
				MessageBox.Show("エラーがあるので描画できません。", "確認")
			End If
			Exit Sub
		End If
		f.ShowDialog()
	End Sub

	'<Ｚ一定値代入>ボタン押下
	Private Sub btnInputZ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
	Handles btnInputZ.Click
		Dim ValueZ As Double
		' IsNumeric guards CDbl, so a blank or non-numeric Z box stops here with a message.
		If Not IsNumeric(TextZ.Text) Then
			If English = True Then
				MsgBox("There is no Z Value.", , "Error!")
			Else
				MsgBox("入力するＺ値がありません。", , "エラー！")
			End If
			Exit Sub
		End If
		ValueZ = CDbl(TextZ.Text)
		Num = 0														'誤入力No
		Num2 = DataGridView1.RowCount									'行数
		For i As Integer = 0 To Num2 - 1
			Xv = DataGridView1.Item(0, i).Value		'編集後のデータを取り込む
			Yv = DataGridView1.Item(1, i).Value
			Zv = DataGridView1.Item(2, i).Value
			If (Xv = 0 And Yv = 0 And Zv = 0) Then Exit For	'全てゼロの時だたみ
			Num = Num + 1
		Next
		'--------------------------------------
		If Num = 0 Then
			If English = True Then
				MsgBox("There is no Cutting data.", , "Error!")
			Else
				MsgBox("切削データがありません。", , "エラー！")
			End If
			Exit Sub
		End If
		'------------------------------- End Main -------------------------
		If English = True Then
			MsgBox("Data is " & Num & " Lines.")
		Else
			MsgBox("データは " & Num & " 行です。")
		End If
		' Only the rows before the first all-zero row get the new Z. Rows after that marker keep
		' their old value.
		For i As Integer = 0 To Num - 1
			DataGridView1.Item(2, i).Value = ValueZ		'データを取り込む
		Next
	End Sub

	'<データ追加読込>ボタン押下
	Private Sub btnRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
	Handles btnRead.Click
		Dim fName, str As String                 'ファイル読み込み
		Dim Tani As Double
		Dim dat(3) As Double

		Try
			' The unit is read from the options here, as analysis() is not called on this path.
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

			If OpenFileDialog1.ShowDialog() = DialogResult.Cancel Then Exit Sub    'ダイアログボックスの読込
			fName = OpenFileDialog1.FileName
			' The unit code becomes a scale factor for GetData: code 2 gives 0.001, code 3 gives
			' 0.01, and code 1 gives 1.
			If DataUnit = 2 Then
				Tani = 0.001
			ElseIf DataUnit = 3 Then
				Tani = 0.01
			Else
				Tani = 1
			End If

			'-------- データ取り込み -----
			Ssr = New System.IO.StreamReader(fName)
			' Writing starts at index RowCount - 1, and each Rows.Add adds one row before the
			' values are placed.
			Dim row As Integer = DataGridView1.RowCount - 1                   '行数を数える
			Do
				str = Ssr.ReadLine()
				If str Is Nothing Then Exit Do

				' Only lines that GetData accepts are used, and a point that parses as all zeros
				' is skipped so it does not act as the end marker.
				If GetData(Tani, NCflag, str, 3, dat) = True Then
					If (dat(1) = 0 And dat(2) = 0 And dat(3) = 0) Then Continue Do
					DataGridView1.Rows.Add()                             'Row数の数を追加
					DataGridView1.Item(0, row).Value = dat(1)		'読込
					DataGridView1.Item(1, row).Value = dat(2)
					DataGridView1.Item(2, row).Value = dat(3)
					row = row + 1
				End If

			Loop
			Ssr.Close()
			'---- データ取り込み終了

			If English Then
				' The count shown is the final index, that is, the starting RowCount - 1 plus the
				' points added. With one row at the start and three points read, it shows 3.
				MsgBox(row & " lines are read.")
			Else
				MsgBox(row & " 件読み込みました。")
			End If
		Catch ex As Exception
			MsgBox(ex.Message)
			Ssr.Close()
		End Try
	End Sub

	'<データクリアー>ボタン押下
	Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
	Handles btnClear.Click
		DataGridView1.Rows.Clear()
	End Sub

	Private Sub DataGridView1_CellBeginEdit(ByVal sender As System.Object, _
											ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) _
									Handles DataGridView1.CellBeginEdit

		' The cell is taken from CurrentCellAddress, which is the cell being edited, rather than
		' from the event arguments.
		Dim col As Integer = DataGridView1.CurrentCellAddress.X
		Dim row As Integer = DataGridView1.CurrentCellAddress.Y
		OrgColorB = DataGridView1.Item(col, row).Style.BackColor
		OrgColorF = DataGridView1.Item(col, row).Style.ForeColor
		' The edited cell is highlighted until CellEndEdit puts the saved colours back.
		DataGridView1.Item(col, row).Style.BackColor = Color.Aqua
		DataGridView1.Item(col, row).Style.ForeColor = Color.DarkBlue

	End Sub

	Private Sub DataGridView1_CellEndEdit(ByVal sender As System.Object, _
										ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) _
									Handles DataGridView1.CellEndEdit

		Dim col As Integer = DataGridView1.CurrentCellAddress.X
		Dim row As Integer = DataGridView1.CurrentCellAddress.Y
		DataGridView1.Item(col, row).Style.BackColor = OrgColorB
		DataGridView1.Item(col, row).Style.ForeColor = OrgColorF


	End Sub

	'データ挿入
	Private Sub btnInsert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInsert.Click
		Dim row As Integer = DataGridView1.CurrentCell.RowIndex
		' The new row goes in at the current row's index, pushing the current row down, and "0"
		' fills only its first column.
		DataGridView1.Rows.Insert(row, "0")
	End Sub

	'<編集>ボタン押下
	Private Sub btnEditF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditF.Click
		If txtDir.Text = "" Or txtFile.Text = "" Then
			If English = True Then
				MsgBox("Fill out the Directory & FileName.", , "Error!")
			Else
				MsgBox("ディレクトリとファイル名を埋めてください。", , "エラー！")
			End If
			Exit Sub
		End If
		FilePath = txtDir.Text & "\" & txtFile.Text
		' The path is wrapped in quotes so that folders or names containing spaces reach the
		' editor as one argument.
		Shell(UseEditor & " """ & FilePath.Replace("\", IO.Path.DirectorySeparatorChar) & """ ", AppWinStyle.NormalFocus)
	End Sub

End Class
