' Backs a form that edits a table of circle rows (X, Y, Z, diameter, height) and a set of cutting
' settings, and keeps both between runs in two text files in the program's startup folder. Load
' fills the controls and the grid from those files, and closing writes them back in exactly the
' same line order, so the reader and the writer must change together. Grid rows are treated as
' ending at the first row whose five values are all zero; the saver and the bulk-edit buttons stop
' there. Three preview buttons check a path, plot it and show a graph form, and a read button
' appends rows parsed from a chosen text file.
Option Explicit On
Imports System.IO
Partial Public Class FormCirDown
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Seeds the folder dialog with the current folder text so it opens there; txtDir changes only
    ''' when the user confirms with OK, and its value is saved on close as the write folder.
    ''' </summary>
    Private Sub btnSelect_Click(sender As System.Object, e As System.EventArgs) Handles btnSelect.Click

        '初期表示するフォルダを指定する

        '（指定しない場合、選択できる一番上の階層のフォルダが選択された状態になる）

        FolderBrowserDialog1.SelectedPath = txtDir.Text

        'ダイアログを表示する

        If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then

            txtDir.Text = FolderBrowserDialog1.SelectedPath

        End If

    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click

        ' Closing raises FormClosing, so cancelling still saves every setting and grid row to the
        ' two files.
        Me.Close()

    End Sub


    ''' <summary>
    ''' Runs on every close, whichever way the form is closed, and writes the settings file and then
    ''' the grid file. Any exception is only reported and the close is not cancelled, so the form
    ''' shuts even when saving fails.
    ''' </summary>
    Private Sub FormCirDown_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Try
            '******************************
            ' データの書き込み
            '*******************************
            Dim i As Integer
            Dim sw As StreamWriter
            '******************************
            '*** Circle Down Cycle Data書き込み
            sw = New StreamWriter(Curdr & "\" & "CirDownCycle" & ".ini")
            ' Line order here is the file format: nine text fields, six option flags, four numeric
            ' values, five texts, the dwell count and the dwell lines. FormCirDown_Load reads in
            ' the same order, so a line inserted here needs the same insert there.
            sw.WriteLine(txtDia.Text)
            sw.WriteLine(txtD.Text)
            sw.WriteLine(txtPitch.Text)
            sw.WriteLine(txtFeed.Text)
            sw.WriteLine(txtSpeed.Text)
            sw.WriteLine(txtZrapid.Text)
            sw.WriteLine(txtZFeed.Text)
            sw.WriteLine(txtRr.Text)
            sw.WriteLine(txtZFchange.Text)
            ' Each option pair is stored as 1 for the first button and 0 otherwise; on load, any
            ' value but 1 checks the other button of the pair.
            If RdoBtnYes.Checked = True Then
                sw.WriteLine("1")
            Else
                sw.WriteLine("0")
            End If
            ' The unit choice becomes 1, 2 or 3; anything but the first two buttons counts as 3,
            ' which Load maps back to rbnUnit100 and btnRead turns into a scale of 0.01.
            If rbnUnit1.Checked = True Then
                sw.WriteLine("1")
            ElseIf rbnUnit1000.Checked = True Then
                sw.WriteLine("2")

            Else
                sw.WriteLine("3")
            End If
            If rbnG01.Checked = True Then
                sw.WriteLine("1")
            Else
                sw.WriteLine("0")
            End If
            If rbnNC.Checked = True Then
                sw.WriteLine("1")
            Else
                sw.WriteLine("0")
            End If
            If rbnHerical.Checked = True Then
                sw.WriteLine("1")
            Else
                sw.WriteLine("0")
            End If
            If RbnDeepYes.Checked = True Then
                sw.WriteLine("1")
            Else
                sw.WriteLine("0")
            End If
            ' These four values are form-level state rather than controls, so they are saved as
            ' they were last set; Load reads ZUpFlag and DwellFlag together with the option flags,
            ' and DepthPich and Zup after the radio buttons are set.
            sw.WriteLine(ZUpFlag.ToString)
            sw.WriteLine(DwellFlag.ToString)
            sw.WriteLine(DepthPich.ToString)
            sw.WriteLine(Zup.ToString)
            sw.WriteLine(txtDir.Text)
            sw.WriteLine(txtFile.Text)
            sw.WriteLine(txtFile2.Text)
            sw.WriteLine(txtFile3.Text)
            sw.WriteLine(txtUp3.Text)
            ' The count is written before the lines so Load knows how many DwellStr entries
            ' follow; with ListCount 0 no dwell lines are written.
            sw.WriteLine(ListCount.ToString)
            For i = 1 To ListCount
                sw.WriteLine(DwellStr(i))
            Next
            '******************************
            sw.Close()
            '******************************
            '*** Circle Down Cycle Data書き込み
            sw = New StreamWriter(Curdr & "\" & "CirDownCycleData" & ".ini")
            '*** 切削データ書き込み
            Num2 = DataGridView1.RowCount
            ' Writes one space-separated line per row. For example, X 10, Y 5, Z -2, D 8 and H 3
            ' become "10 5 -2 8 3". Rows after the first all-zero row are dropped, because the
            ' scan stops there.
            For i = 0 To Num2 - 1
                Xv = DataGridView1.Item(0, i).Value
                Yv = DataGridView1.Item(1, i).Value
                Zv = DataGridView1.Item(2, i).Value
                Dv = DataGridView1.Item(3, i).Value
                Hv = DataGridView1.Item(4, i).Value
                ' Uses the same all-zero end marker as the bulk-edit buttons, so an all-zero row
                ' in the middle of the table cuts the saved data short.
                If Xv = 0 And Yv = 0 And Zv = 0 And Dv = 0 And Hv = 0 Then
                    Exit For
                End If
                sw.WriteLine(Xv & " " & Yv & " " & Zv & " " & Dv & " " & Hv)
            Next
            sw.Close()

        Catch ex As Exception
            If English Then
                MsgBox(Curdr & "CirDownCycle.ini" & " or CirDownCycleData.ini file is can't Write." & vbCrLf & ex.Message, , "Error!")
            Else
                MsgBox(Curdr & "CirDownCycle.ini" & " または、CirDownCycleData.iniファイルが書き込めません。" & vbCrLf & ex.Message, , "エラー！")
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Sets Curdr first, because FormClosing builds both file paths from it. When a file is
    ''' missing, the controls keep their designer values and the grid starts empty.
    ''' </summary>
    Private Sub FormCirDown_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        Curdr = System.Windows.Forms.Application.StartupPath
        ' Both files and the English captions share this Try, so a read error in the first file
        ' skips the grid file and the caption change as well.
        Try
            'CirDownCycle.ini ファイル読み込み
            If File.Exists(Curdr & "\CirDownCycle.ini") = True Then
                Dim sr As StreamReader
                sr = New StreamReader(Curdr & "\CirDownCycle.ini")
                txtDia.Text = sr.ReadLine
                txtD.Text = sr.ReadLine
                txtPitch.Text = sr.ReadLine
                txtFeed.Text = sr.ReadLine
                txtSpeed.Text = sr.ReadLine
                txtZrapid.Text = sr.ReadLine
                txtZFeed.Text = sr.ReadLine
                txtRr.Text = sr.ReadLine
                txtZFchange.Text = sr.ReadLine
                ' All six flags are read before any radio button is set, and the later ReadLine
                ' calls continue after them; the read order must match the write order in
                ' FormClosing exactly.
                G92 = sr.ReadLine
                DataUnit = sr.ReadLine
                G01Mode = sr.ReadLine
                NCflag = sr.ReadLine
                Herical = sr.ReadLine
                DeepMode = sr.ReadLine
                ZUpFlag = sr.ReadLine
                DwellFlag = sr.ReadLine
                ' Values are compared with 1, so any other number, including the 0 written on
                ' save, checks the second button of the pair.
                If G92 = 1 Then
                    RdoBtnYes.Checked = True
                Else
                    RdoBtnNo.Checked = True
                End If
                ' 2 maps to rbnUnit1000, and every value other than 1 or 2 maps to rbnUnit100,
                ' mirroring the 1/2/3 written on close.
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
                ' The SET button is enabled only when the deep-cut option is on, and the saved
                ' flag decides its starting state.
                If DeepMode = 1 Then
                    RbnDeepYes.Checked = True
                    BtnSet.Enabled = True
                Else
                    RbnDeepNo.Checked = True
                    BtnSet.Enabled = False

                End If
                DepthPich = sr.ReadLine
                Zup = sr.ReadLine
                txtDir.Text = sr.ReadLine
                txtFile.Text = sr.ReadLine
                txtFile2.Text = sr.ReadLine
                txtFile3.Text = sr.ReadLine
                txtUp3.Text = sr.ReadLine

                ' Reads exactly ListCount further lines into DwellStr, starting at index 1; index
                ' 0 is not touched.
                ListCount = sr.ReadLine
                For i = 1 To ListCount
                    DwellStr(i) = sr.ReadLine
                Next
                sr.Close()
            End If
            If File.Exists(Curdr & "\CirDownCycleData.ini") = True Then
                Dim sr As StreamReader
                Dim buff As String
                Dim TXT() As String
                sr = New StreamReader(Curdr & "\CirDownCycleData.ini")
                '*** 切削データ読み込み
                i = 0    ' クリア
                ' Each line becomes one grid row. Rows.Add runs before the cells of row i are set,
                ' and i counts from 0. A line with fewer than five tokens, or with a token that is
                ' not a number, throws, and the rows added before it stay in the grid.
                Do
                    buff = sr.ReadLine
                    'テキストファイルをすべて読み込むまでループ
                    If buff Is Nothing Then
                        Exit Do
                    Else
                        ' Splits on single spaces, matching the writer; two spaces in a row would
                        ' give an empty token that CDbl cannot convert.
                        TXT = buff.Split(" ")
                        DataGridView1.Rows.Add()
                        DataGridView1(0, i).Value = CDbl(TXT(0))
                        DataGridView1(1, i).Value = CDbl(TXT(1))
                        DataGridView1(2, i).Value = CDbl(TXT(2))
                        DataGridView1(3, i).Value = CDbl(TXT(3))
                        DataGridView1(4, i).Value = CDbl(TXT(4))
                        i = i + 1
                    End If
                Loop
                'スチームライダーを閉じる
                sr.Close()
            End If
            ' Captions change to English only here; otherwise the designer captions stay.
            If English Then
                Text = "Cut Deep Z is Up   ( Offset G41 )"
                Label1.Text = "Cut Deep Z is Up ( G41 )"
                Label19.Text = "Height of Rapid Move"
                Label6.Text = "Z Down"
                Label3.Text = "Deference Circle R and Approach r (R-r)"
                Label22.Text = "TOOL"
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
                btnLowWrite.Text = "Write Circle Data"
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
        Catch ex As Exception
            If English Then
                MsgBox(Curdr & "\CirDownCycle.ini or \CirDownCycleData.ini can't read." & vbCrLf & ex.Message)
            Else
                MsgBox(Curdr & "\CirDownCycle.iniまたは、\CirDownCycleData.iniファイルが読めません。" & vbCrLf & ex.Message)
            End If
        End Try

    End Sub


    ''' <summary>
    ''' Previews the NC file. analysis(0) must succeed, the path in FilePath must exist, and ncplotC
    ''' must not return 1 before the graph form is shown modally; any failed step exits with no
    ''' graph.
    ''' </summary>
    Private Sub BtnDisp_Click(sender As System.Object, e As System.EventArgs) Handles BtnDisp.Click
        Dim f As New FormGraphCircle()
        If analysis(0) = False Then Exit Sub
        If File.Exists(FilePath) = False Then
            If English = True Then
                System.Windows.Forms.MessageBox.Show("There is no NC file.", "Confirmation")
            Else
                System.Windows.Forms.MessageBox.Show("ＮＣファイル名が存在しません。", "確認")
            End If
            Exit Sub
        End If
        If ncplotC(FilePath) = 1 Then
            If English = True Then
                System.Windows.Forms.MessageBox.Show("Ther is an Error. and Can't Display.", "Confirmation")
            Else
                System.Windows.Forms.MessageBox.Show("エラーがあるので描画できません。", "確認")
            End If
            Exit Sub
        End If
        f.ShowDialog()
    End Sub

    ''' <summary>
    ''' Follows the same sequence as BtnDisp_Click, but on FilePath2 and with its own missing-file
    ''' message.
    ''' </summary>
    Private Sub btnKakunin_Click(sender As System.Object, e As System.EventArgs) Handles btnKakunin.Click
        Dim f As New FormGraphCircle()
        If analysis(0) = False Then Exit Sub
        If File.Exists(FilePath2) = False Then
            If English = True Then
                System.Windows.Forms.MessageBox.Show("There is no Confirm NC File.", "Confirmation")
            Else
                System.Windows.Forms.MessageBox.Show("確認ファイル名が存在しません。", "確認")
            End If
            Exit Sub
        End If
        If ncplotC(FilePath2) = 1 Then
            If English = True Then
                System.Windows.Forms.MessageBox.Show("Ther is an Error. and Can't Display.", "Confirmation")
            Else
                System.Windows.Forms.MessageBox.Show("エラーがあるので描画できません。", "確認")
            End If
            Exit Sub
        End If
        f.ShowDialog()
    End Sub

    ''' <summary>
    ''' Follows the same sequence again, this time on FilePath3.
    ''' </summary>
    Private Sub btnKakunin2_Click(sender As System.Object, e As System.EventArgs) Handles btnKakunin2.Click
        Dim f As New FormGraphCircle()
        If analysis(0) = False Then Exit Sub
        If File.Exists(FilePath3) = False Then
            If English = True Then
                System.Windows.Forms.MessageBox.Show("There is no Confirm NC2 File.", "Confirmation")
            Else
                System.Windows.Forms.MessageBox.Show("確認ファイル２が存在しません。", "確認")
            End If
            Exit Sub
        End If
        If ncplotC(FilePath3) = 1 Then
            If English = True Then
                System.Windows.Forms.MessageBox.Show("Ther is an Error. and Can't Display.", "Confirmation")
            Else
                System.Windows.Forms.MessageBox.Show("エラーがあるので描画できません。", "確認")
            End If
            Exit Sub
        End If
        f.ShowDialog()
    End Sub

    ''' <summary>
    ''' Adds the number in TxtZadd to the Z column of the leading rows.
    ''' </summary>
    Private Sub btnZadd_Click(sender As System.Object, e As System.EventArgs) Handles btnZadd.Click
        Dim i As Integer
        Dim AddZ As Double

        If Not IsNumeric(TxtZadd.Text) Then
            If English Then
                MsgBox("There is no Add Value.", , "Error!")
            Else
                MsgBox("追加する値がありません。", , "エラー！")
            End If
            Exit Sub
        End If
        ' Text that is not a number is rejected before the conversion to Double.
        AddZ = TxtZadd.Text
        ' Num counts the rows before the first all-zero row, and only those rows are edited. For
        ' example, with rows A, B, an all-zero row and then C, Num is 2 and C keeps its values.
        Num = 0
        Num2 = DataGridView1.RowCount
        For i = 0 To Num2 - 1
            Xv = DataGridView1.Item(0, i).Value
            Yv = DataGridView1.Item(1, i).Value
            Zv = DataGridView1.Item(2, i).Value
            Dv = DataGridView1.Item(3, i).Value
            Hv = DataGridView1.Item(4, i).Value
            If Xv = 0 And Yv = 0 And Zv = 0 And Dv = 0 And Hv = 0 Then
                Exit For
            End If
            Num = Num + 1
        Next
        If Num = 0 Then
            If English Then
                MsgBox("There is no Cutting data.", , "Error!")
            Else
                MsgBox("切削データがありません。", , "エラー！")
            End If
            Exit Sub
        End If
        ' The count is shown before the change is made, and the edit runs only after the box is
        ' dismissed.
        If English Then
            MsgBox("Data is " & Num & " Lines.")
        Else
            MsgBox("データは " & Num & " 行です。")
        End If
        ' This is an offset, not an overwrite. For example, AddZ = -0.5 turns a Z of 10 into 9.5.
        ' Pressing the button twice applies the offset twice.
        For i = 0 To Num - 1
            DataGridView1.Item(2, i).Value = DataGridView1.Item(2, i).Value + AddZ
        Next

    End Sub

    ''' <summary>
    ''' Overwrites Z in every leading row with the value in TextZ, using the same row count as
    ''' btnZadd_Click; unlike that button, pressing it twice gives the same result.
    ''' </summary>
    Private Sub btnInputZ_Click(sender As System.Object, e As System.EventArgs) Handles btnInputZ.Click
        Dim i As Integer
        Dim ValueZ As Double

        If Not IsNumeric(TextZ.Text) Then
            If English Then
                MsgBox("There is no Z Value.", , "Error!")
            Else
                MsgBox("入力するＺ値がありません。", , "エラー！")
            End If
            Exit Sub
        End If
        ValueZ = TextZ.Text
        Num = 0
        Num2 = DataGridView1.RowCount
        For i = 0 To Num2 - 1
            Xv = DataGridView1.Item(0, i).Value
            Yv = DataGridView1.Item(1, i).Value
            Zv = DataGridView1.Item(2, i).Value
            Dv = DataGridView1.Item(3, i).Value
            Hv = DataGridView1.Item(4, i).Value
            If Xv = 0 And Yv = 0 And Zv = 0 And Dv = 0 And Hv = 0 Then
                Exit For
            End If
            Num = Num + 1
        Next
        If Num = 0 Then
            If English Then
                MsgBox("There is no Cutting data.", , "Error!")
            Else
                MsgBox("切削データがありません。", , "エラー！")
            End If
            Exit Sub
        End If
        If English Then
            MsgBox("Data is " & Num & " Lines.")
        Else
            MsgBox("データは " & Num & " 行です。")
        End If
        For i = 0 To Num - 1
            DataGridView1.Item(2, i).Value = ValueZ
        Next

    End Sub

    ''' <summary>
    ''' Sets the diameter column (index 3) of the leading rows to TextD, with no range check on the
    ''' value.
    ''' </summary>
    Private Sub btnInputD_Click(sender As System.Object, e As System.EventArgs) Handles btnInputD.Click
        Dim i As Integer
        Dim ValueD As Double

        If Not IsNumeric(TextD.Text) Then
            If English Then
                MsgBox("There is no Circle Diameter.", , "Error!")
            Else
                MsgBox("入力する直径がありません。", , "エラー！")
            End If
            Exit Sub
        End If
        ValueD = TextD.Text
        Num = 0
        Num2 = DataGridView1.RowCount
        For i = 0 To Num2 - 1
            Xv = DataGridView1.Item(0, i).Value
            Yv = DataGridView1.Item(1, i).Value
            Zv = DataGridView1.Item(2, i).Value
            Dv = DataGridView1.Item(3, i).Value
            Hv = DataGridView1.Item(4, i).Value
            If Xv = 0 And Yv = 0 And Zv = 0 And Dv = 0 And Hv = 0 Then
                Exit For
            End If
            Num = Num + 1
        Next
        If Num = 0 Then
            If English Then
                MsgBox("There is no Cutting data.", , "Error!")
            Else
                MsgBox("切削データがありません。", , "エラー！")
            End If
            Exit Sub
        End If
        If English Then
            MsgBox("Data is " & Num & " Lines.")
        Else
            MsgBox("データは " & Num & " 行です。")
        End If
        For i = 0 To Num - 1
            DataGridView1.Item(3, i).Value = ValueD
        Next

    End Sub

    ''' <summary>
    ''' Sets the height column (index 4) of the leading rows. Unlike the Z and diameter buttons, it
    ''' rejects zero and negative values such as 0 or -1 before touching the grid.
    ''' </summary>
    Private Sub btnInputH_Click(sender As System.Object, e As System.EventArgs) Handles btnInputH.Click
        Dim i As Integer
        Dim ValueH As Double

        If Not IsNumeric(TextH.Text) Then
            If English Then
                MsgBox("There is no Depth.", , "Error!")
            Else
                MsgBox("入力する切削深さがありません。", , "エラー！")
            End If
            Exit Sub
        End If
        ValueH = TextH.Text
        If ValueH <= 0 Then
            If English Then
                MsgBox("Depth need to be bigger than 0.", , "Error!")
            Else
                MsgBox("切削深さはプラス値で入力してください。", , "エラー！")
            End If
            Exit Sub
        End If
        Num = 0
        Num2 = DataGridView1.RowCount
        For i = 0 To Num2 - 1
            Xv = DataGridView1.Item(0, i).Value
            Yv = DataGridView1.Item(1, i).Value
            Zv = DataGridView1.Item(2, i).Value
            Dv = DataGridView1.Item(3, i).Value
            Hv = DataGridView1.Item(4, i).Value
            If Xv = 0 And Yv = 0 And Zv = 0 And Dv = 0 And Hv = 0 Then
                Exit For
            End If
            Num = Num + 1
        Next
        If Num = 0 Then
            If English Then
                MsgBox("There is no Cutting data.", , "Error!")
            Else
                MsgBox("切削データがありません。", , "エラー！")
            End If
            Exit Sub
        End If
        If English Then
            MsgBox("Data is " & Num & " Lines.")
        Else
            MsgBox("データは " & Num & " 行です。")
        End If
        For i = 0 To Num - 1
            DataGridView1.Item(4, i).Value = ValueH
        Next

    End Sub

    ''' <summary>
    ''' Appends rows read from a text file the user picks. The unit and NC options are copied into
    ''' DataUnit and NCflag first, so the current radio buttons, not the saved values, are passed to
    ''' GetData.
    ''' </summary>
    Private Sub btnRead_Click(sender As System.Object, e As System.EventArgs) Handles btnRead.Click
        Dim textdata As String
        Dim buff As String
        Dim datas(5) As Double

        Dim num As Integer

        Try
            '******************************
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

            'ダイアログを表示する
            If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
            '*** ファイル名を取得（フルパス）
            textdata = OpenFileDialog1.FileName
            ' Tani is the scale passed to GetData: unit 2 gives 0.001, unit 3 gives 0.01, and unit
            ' 1 gives 1.
            Dim Tani As Double
            If DataUnit = 2 Then
                Tani = 0.001
            ElseIf DataUnit = 3 Then
                Tani = 0.01
            Else
                Tani = 1
            End If
            Ssr = New StreamReader(textdata)
            ' num starts one below the row count and is the index that each new line is written to
            ' after Rows.Add. The final message shows num, so it includes that starting index as
            ' well as the lines added: with 3 rows before reading and 4 lines added, it reports 6.
            num = DataGridView1.Rows.Count - 1
            Do
                buff = Ssr.ReadLine
                'テキストファイルをすべて読み込むまでループ
                If buff Is Nothing Then
                    Exit Do
                Else
                    ' GetData receives the scale, the NC flag, the line and the count 5. datas(1)
                    ' to datas(5) are used only when it returns True; datas(0) is not read here.
                    If GetData(Tani, NCflag, buff, 5, datas) = True Then
                        ' All-zero results are skipped, so a read never adds the end marker that
                        ' the other buttons stop at.
                        If datas(1) = 0 And datas(2) = 0 And datas(3) = 0 And datas(4) = 0 And datas(5) = 0 Then
                        Else
                            DataGridView1.Rows.Add()
                            DataGridView1(0, num).Value = datas(1)
                            DataGridView1(1, num).Value = datas(2)
                            DataGridView1(2, num).Value = datas(3)
                            DataGridView1(3, num).Value = datas(4)
                            DataGridView1(4, num).Value = datas(5)
                            num = num + 1
                        End If
                    End If
                End If
            Loop
            'スチームライダーを閉じる
            Ssr.Close()
            If English Then
                MsgBox(num & " lines are read.")
            Else
                MsgBox(num & " 件読み込みました。")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            ' Ssr is a class-level reader, so the error path closes it when it is not Nothing;
            ' cancelling the dialog exits earlier and reaches neither Close.
            If Ssr IsNot Nothing Then Ssr.Close()
        End Try
    End Sub
End Class
