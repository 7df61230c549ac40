' Handles the circle-cutting form's window events: loading and saving its settings and point
' table, choosing the output folder, plotting the three NC files, and bulk-editing the grid. Load
' sets Curdr to the startup folder, reads CirDownCycleC.ini into text boxes, radio buttons and
' shared flags, and then reads CirDownCycleData.ini into DataGridView1. FormClosing writes both
' files back in the same order, so the two routines must change together. Each grid row holds five
' numbers in columns 0 to 4. Every loop over the rows treats the first row whose five values are
' all zero as the end of the data. btnRead appends rows that GetData parses from a chosen file,
' using a scale picked from the unit option.
Option Strict Off
Option Explicit On

Imports System.IO

Partial Public Class FormCirDownC
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the folder browser at the folder currently typed in txtDir. The choice is copied back
    ''' only when the user confirms with OK, so cancelling leaves the text unchanged.
    ''' </summary>
    Private Sub btnSelect_Click(sender As Object, e As EventArgs) Handles btnSelect.Click
        FolderBrowserDialog1.SelectedPath = txtDir.Text
        If (FolderBrowserDialog1.ShowDialog() = DialogResult.OK) Then
            txtDir.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub

    ''' <summary>
    ''' Closing the form raises FormClosing, which saves the settings and the grid data before the
    ''' window goes away.
    ''' </summary>
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs on every close, whatever started it. It writes the settings file and then the data file
    ''' into Curdr, which Load sets. A failure in either write is caught and reported in the
    ''' language chosen by English. The close is not cancelled, so the form still shuts after the
    ''' message.
    ''' </summary>
    Private Sub FormCirDownC_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        '終了時のイベント（データを保存)

        Dim i As Integer

        'メモリー書き込み（テキストファイルに書く）
        Try
            ' Load reads this file back in exactly the order it is written here. The order is
            ' eleven text fields, seven option flags, ZUpFlag, DwellFlag, DepthPich, Zup, five
            ' folder and file fields, and then the list count with its entries. Adding or moving a
            ' line here without the same change in Load shifts every later value.
            Dim writer = New StreamWriter(Curdr & "\CirDownCycleC.ini")

            writer.WriteLine(txtDia.Text)
            writer.WriteLine(txtCorner.Text)
            writer.WriteLine(txtD.Text)
            writer.WriteLine(txtPitch.Text)
            writer.WriteLine(txtFeed.Text)
            writer.WriteLine(txtSpeed.Text)

            writer.WriteLine(txtZrapid.Text)
            writer.WriteLine(txtZFeed.Text)
            writer.WriteLine(txtRr.Text)
            writer.WriteLine(txtZFchange.Text)
            writer.WriteLine(txtInCircle.Text)
            ' Each radio pair is stored as 1 when its first option is checked and as 0 otherwise.
            ' Load maps any value other than 1 back to the second option.
            If RdoBtnYes.Checked = True Then
                writer.WriteLine("1")
            Else
                writer.WriteLine("0")
            End If
            If rbnInYes.Checked = True Then
                writer.WriteLine("1")
            Else
                writer.WriteLine("0")
            End If
            ' The unit choice has three states: 1 for rbnUnit1, 2 for rbnUnit1000, and 3
            ' otherwise. These match the DataUnit codes that btnRead uses to pick the scale 1,
            ' 0.001 or 0.01.
            If rbnUnit1.Checked = True Then
                writer.WriteLine("1")
            ElseIf rbnUnit1000.Checked = True Then
                writer.WriteLine("2")
            Else
                writer.WriteLine("3")
            End If
            If rbnG01.Checked = True Then
                writer.WriteLine("1")
            Else
                writer.WriteLine("0")
            End If
            If rbnNC.Checked = True Then
                writer.WriteLine("1")
            Else
                writer.WriteLine("0")
            End If
            If rbnHerical.Checked = True Then
                writer.WriteLine("1")
            Else
                writer.WriteLine("0")
            End If
            If RbnDeepYes.Checked = True Then
                writer.WriteLine("1")
            Else
                writer.WriteLine("0")
            End If
            ' These four values come from shared variables, not from controls. They hold whatever
            ' was last loaded or assigned to them, and nothing on the form is read for them here.
            writer.WriteLine(ZUpFlag.ToString)
            writer.WriteLine(DwellFlag.ToString)
            writer.WriteLine(DepthPich.ToString())
            writer.WriteLine(Zup.ToString())

            writer.WriteLine(txtDir.Text)
            writer.WriteLine(txtFile.Text)
            writer.WriteLine(txtFile2.Text)
            writer.WriteLine(txtFile3.Text)
            writer.WriteLine(txtUp3.Text)

            ' The count is written first so Load knows how many DwellStr lines follow. Entries are
            ' indexed from 1, so a count of 0 writes only the count line.
            writer.WriteLine(ListCount.ToString()) 'リストのトータル数
            For i = 1 To ListCount
                writer.WriteLine(DwellStr(i)) 'Write ID
            Next

            writer.Close()

            'Data
            Dim SsWrite As StreamWriter
            ' Each grid row becomes one line of five space-separated values taken from columns 0
            ' to 4. This is the layout that Load splits on.
            SsWrite = New StreamWriter(Curdr & "\CirDownCycleData.ini")

            Num2 = DataGridView1.RowCount
            For i = 0 To Num2 - 1
                Xv = DataGridView1.Item(0, i).Value
                Yv = DataGridView1.Item(1, i).Value
                Zv = DataGridView1.Item(2, i).Value
                Dv = DataGridView1.Item(3, i).Value
                Hv = DataGridView1.Item(4, i).Value
                ' The first row whose five cells are all zero ends the saved data, and any rows
                ' after it are dropped. An empty cell also converts to zero here, so a blank row
                ' stops the loop as well. Example: the rows (10,5,-2,8,3), (0,0,0,0,0) and
                ' (20,5,-2,8,3) save only the first line.
                If (Xv = 0.0 And Yv = 0.0 And Zv = 0.0 And Dv = 0.0 And Hv = 0.0) Then
                    Exit For
                End If
                SsWrite.WriteLine(Xv & " " & Yv & " " & Zv & " " & Dv & " " & Hv)
            Next i

            SsWrite.Close()

        Catch ex As Exception
            ' Both messages name the files and append the exception text. Nothing that was already
            ' written is undone.
            If English = True Then
                MsgBox(Curdr & "CirDownCycleC.ini or CirDownCycleData.ini file is can't Write." & vbCrLf & ex.Message, MsgBoxStyle.OkOnly, "Error!")
            Else
                MsgBox(Curdr & "CirDownCycleC.ini または、CirDownCycleData.iniファイルが書き込めません。" & vbCrLf & ex.Message, MsgBoxStyle.OkOnly, "エラー！")
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Curdr is set before anything else because both file paths here, and the ones in FormClosing,
    ''' are built from it. Each file is read only if it exists, so on a first run the designer
    ''' defaults stay in place.
    ''' </summary>
    Private Sub FormCirDownC_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' フォームロード時のイベント（データの読み込み）
        Dim val As String, i As Integer
        Dim answers() As String

        Curdr = Application.StartupPath
        'メモリー読み込み

        Try
            If System.IO.File.Exists(Curdr & "\CirDownCycleC.ini") Then
                Dim reader = New StreamReader(Curdr & "\CirDownCycleC.ini")

                txtDia.Text = reader.ReadLine()
                txtCorner.Text = reader.ReadLine()
                txtD.Text = reader.ReadLine()
                txtPitch.Text = reader.ReadLine()
                txtFeed.Text = reader.ReadLine()
                txtSpeed.Text = reader.ReadLine()
                txtZrapid.Text = reader.ReadLine()
                txtZFeed.Text = reader.ReadLine()
                txtRr.Text = reader.ReadLine()
                txtZFchange.Text = reader.ReadLine()
                txtInCircle.Text = reader.ReadLine()

                ' The flags are read as text and compared with 1 below through implicit
                ' conversion, which Option Strict Off permits. Any value other than 1 selects the
                ' alternative option.
                G92 = reader.ReadLine()
                InnerFlag = reader.ReadLine()
                DataUnit = reader.ReadLine()
                G01Mode = reader.ReadLine()
                NCflag = reader.ReadLine()
                Herical = reader.ReadLine()
                DeepMode = reader.ReadLine()
                ZUpFlag = reader.ReadLine()
                DwellFlag = reader.ReadLine()
                If G92 = 1 Then
                    RdoBtnYes.Checked = True
                Else
                    RdoBtnNo.Checked = True
                End If
                If InnerFlag = 1 Then
                    rbnInYes.Checked = True
                Else
                    rbnInNo.Checked = True
                End If
                ' Codes 1 and 2 select rbnUnit1 and rbnUnit1000. Code 3, and any other value,
                ' selects rbnUnit100.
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
                ' BtnSet is enabled only in deep-cycle mode, so its state follows the loaded flag
                ' as well as the radio button.
                If DeepMode = 1 Then
                    RbnDeepYes.Checked = True
                    BtnSet.Enabled = True
                Else
                    RbnDeepNo.Checked = True
                    BtnSet.Enabled = False
                End If
                DepthPich = reader.ReadLine()
                Zup = reader.ReadLine()

                txtDir.Text = reader.ReadLine()
                txtFile.Text = reader.ReadLine()
                txtFile2.Text = reader.ReadLine()
                txtFile3.Text = reader.ReadLine()
                txtUp3.Text = reader.ReadLine()

                ' ListCount must equal the number of DwellStr lines written after it. When it is 0
                ' the loop does not run.
                ListCount = reader.ReadLine()
                For i = 1 To ListCount
                    DwellStr(i) = reader.ReadLine()
                Next

                reader.Close()
            End If

            ' Each line must hold at least five space-separated numbers. A shorter or non-numeric
            ' line throws, the outer Catch reports it, and the rows added before that line stay in
            ' the grid.
            If System.IO.File.Exists(Curdr & "\CirDownCycleData.ini") Then
                Dim reader = New StreamReader(Curdr & "\CirDownCycleData.ini")

                'Data

                i = 0

                While True
                    val = reader.ReadLine()
                    If val Is Nothing Then

                        Exit While

                    Else

                        ' Splitting on a single space means two adjacent spaces produce an empty
                        ' field, which CDbl rejects.
                        answers = val.Split(" ")
                        DataGridView1.Rows.Add()
                        DataGridView1.Item(0, i).Value = CDbl(answers(0))
                        DataGridView1.Item(1, i).Value = CDbl(answers(1))
                        DataGridView1.Item(2, i).Value = CDbl(answers(2))
                        DataGridView1.Item(3, i).Value = CDbl(answers(3))
                        DataGridView1.Item(4, i).Value = CDbl(answers(4))
                        i = i + 1

                    End If

                End While
                reader.Close()
            End If

            'タイトル変更
            If English = True Then
                ' The form is relabelled in English only when English is set; otherwise the
                ' designer's labels stay. This code runs only if both files were read without an
                ' exception, because a read error jumps straight to the Catch.
                Me.Text = "Cut Deep Z is Up   (Tool Center)"
                Label1.Text = "Cut Deep Z is Up (Tool Center)"
                Label19.Text = "Height of Rapid Move"
                Label6.Text = "Z Down"
                Label3.Text = "Deference Circle R and Approach r (R-r)"
                Label22.Text = "TOOL"
                Label2.Text = "Diameter :"
                Label29.Text = "Corner R"
                Label18.Text = "Left for Finish:"
                Label39.Text = "Cut Deep Rate :"
                Label7.Text = "Feed Rate :"
                Label14.Text = "Spindle Speed :"
                Label31.Text = "Cut"
                Label32.Text = "In Circle"
                RdoBtnYes.Text = "Yes"
                RdoBtnNo.Text = "No"
                rbnInYes.Text = "InOut"
                rbnInNo.Text = "Out"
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

            ' This message does not set a title or style, unlike the save error in FormClosing.
            If English = True Then
                MsgBox(Curdr & "\CirDownCycleC.ini or \CirDownCycleData.ini can't read." & vbCrLf & ex.Message)
            Else
                MsgBox(Curdr & "\CirDownCycleC.iniまたは、\CirDownCycleData.iniファイルが読めません。" & vbCrLf & ex.Message)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Plots the NC file at FilePath in FormGraphCircle. Nothing happens unless analysis(0) returns
    ''' True. A missing file, or an ncplotC result of 1, shows a message and stops before the graph
    ''' form opens.
    ''' </summary>
    Private Sub BtnDisp_Click(sender As Object, e As EventArgs) Handles BtnDisp.Click

        ' ＮＣ（Ｚ上げ）

        Dim f As New FormGraphCircle

        If analysis(0) = True Then

            If (System.IO.File.Exists(FilePath)) = False Then
                If English = True Then
                    MessageBox.Show("There is no NC file.", "Confirmation")
                Else
                    MessageBox.Show("ＮＣファイル名が存在しません。", "確認")
                End If
                Exit Sub
            End If

            'データーのエラーチェック
            If ncplotC(FilePath) = 1 Then

                If English = True Then
                    MessageBox.Show("Ther is an Error. and Can't Display.", "Confirmation")
                Else
                    MessageBox.Show("エラーがあるので描画できません。", "確認")
                End If
                Exit Sub
            End If

            ' The graph form opens modally, so this handler waits until that form is closed. It is
            ' given no file path or data from here.
            f.ShowDialog()

        End If

    End Sub

    ''' <summary>
    ''' Follows the same steps as BtnDisp_Click, but checks and plots the confirmation file at
    ''' FilePath2.
    ''' </summary>
    Private Sub btnKakunin_Click(sender As Object, e As EventArgs) Handles btnKakunin.Click

        'Ｚ上げＮＣの加工結果

        Dim f As New FormGraphCircle

        If analysis(0) = True Then

            If (System.IO.File.Exists(FilePath2)) = False Then
                If English = True Then
                    MessageBox.Show("There is no Confirm NC File.", "Confirmation")
                Else
                    MessageBox.Show("確認ファイル名が存在しません。", "確認")
                End If
                Exit Sub
            End If

            'データーのエラーチェック
            If ncplotC(FilePath2) = 1 Then

                If English = True Then
                    MessageBox.Show("Ther is an Error. and Can't Display.", "Confirmation")
                Else
                    MessageBox.Show("エラーがあるので描画できません。", "確認")
                End If
                Exit Sub
            End If

            f.ShowDialog()

        End If
    End Sub

    ''' <summary>
    ''' Follows the same steps again for the second confirmation file at FilePath3, with its own
    ''' messages.
    ''' </summary>
    Private Sub btnKakunin2_Click(sender As Object, e As EventArgs) Handles btnKakunin2.Click

        '確認ファイル２

        Dim f As New FormGraphCircle

        If analysis(0) = True Then

            If (System.IO.File.Exists(FilePath3)) = False Then
                If English = True Then
                    MessageBox.Show("There is no Confirm NC2 File.", "Confirmation")
                Else
                    MessageBox.Show("確認ファイル２が存在しません。", "確認")
                End If
                Exit Sub
            End If

            'データーのエラーチェック
            If ncplotC(FilePath3) = 1 Then

                If English = True Then
                    MessageBox.Show("Ther is an Error. and Can't Display.", "Confirmation")
                Else
                    MessageBox.Show("エラーがあるので描画できません。", "確認")
                End If
                Exit Sub
            End If

            f.ShowDialog()

        End If

    End Sub

    ''' <summary>
    ''' Adds the value in TxtZadd to column 2 of each data row. The rows are first counted up to the
    ''' all-zero end row into the shared Num, then the count is shown, and only those Num rows
    ''' change. Example: rows with Z of -2 and -3, followed by a zero row, with TxtZadd at 1.5, end
    ''' with Z of -0.5 and -1.5, and the zero row stays zero.
    ''' </summary>
    Private Sub btnZadd_Click(sender As Object, e As EventArgs) Handles btnZadd.Click

        ' Ｚ上げ

        Dim i As Integer
        Dim AddZ As Double

        ' IsNumeric guards the CDbl call below, so empty or non-numeric text stops the handler
        ' before any row is touched.
        If Not IsNumeric(TxtZadd.Text) Then
            If English = True Then
                MsgBox("There is no Add Value.", MsgBoxStyle.OkOnly, "Error!")
            Else
                MsgBox("追加する値がありません。", MsgBoxStyle.OkOnly, "エラー！")
            End If
            Exit Sub
        End If
        AddZ = CDbl(TxtZadd.Text)

        Num = 0
        Num2 = DataGridView1.RowCount
        For i = 0 To Num2 - 1

            Xv = DataGridView1.Item(0, i).Value
            Yv = DataGridView1.Item(1, i).Value
            Zv = DataGridView1.Item(2, i).Value
            Dv = DataGridView1.Item(3, i).Value
            Hv = DataGridView1.Item(4, i).Value

            If (Xv = 0.0 And Yv = 0.0 And Zv = 0.0 And Dv = 0.0 And Hv = 0.0) Then
                Exit For
            End If
            Num = Num + 1

        Next i

        'データ数カウント
        If Num = 0 Then
            If English = True Then
                MsgBox("There is no Cutting data.", MsgBoxStyle.OkOnly, "Error!")
            Else
                MsgBox("切削データがありません。", MsgBoxStyle.OkOnly, "エラー！")
            End If
            Exit Sub
        Else
            If English = True Then
                MsgBox("Data is " & Num & " Lines.")
            Else
                MsgBox("データは " & Num & " 行です。")
            End If
        End If

        For i = 0 To Num - 1

            ' The cell holds an Object, and it is added to AddZ through late binding, which Option
            ' Strict Off allows.
            DataGridView1.Item(2, i).Value = DataGridView1.Item(2, i).Value + AddZ

        Next i

    End Sub

    ''' <summary>
    ''' Overwrites column 2 of each counted row with the TextZ value. It counts rows up to the
    ''' all-zero end row in the same way as btnZadd_Click, and rows after that end row are left as
    ''' they are.
    ''' </summary>
    Private Sub btnInputZ_Click(sender As Object, e As EventArgs) Handles btnInputZ.Click

        'Ｚ値の一括入力

        Dim i As Integer
        Dim ValueZ As Double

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
        For i = 0 To Num2 - 1

            Xv = DataGridView1.Item(0, i).Value
            Yv = DataGridView1.Item(1, i).Value
            Zv = DataGridView1.Item(2, i).Value
            Dv = DataGridView1.Item(3, i).Value
            Hv = DataGridView1.Item(4, i).Value

            If (Xv = 0.0 And Yv = 0.0 And Zv = 0.0 And Dv = 0.0 And Hv = 0.0) Then
                Exit For
            End If
            Num = Num + 1

        Next i

        'データ数カウント
        If Num = 0 Then
            If English = True Then
                MsgBox("There is no Cutting data.", MsgBoxStyle.OkOnly, "Error!")
            Else
                MsgBox("切削データがありません。", MsgBoxStyle.OkOnly, "エラー！")
            End If
            Exit Sub
        Else
            If English = True Then
                MsgBox("Data is " & Num & " Lines.")
            Else
                MsgBox("データは " & Num & " 行です。")
            End If
        End If

        For i = 0 To Num - 1

            DataGridView1.Item(2, i).Value = ValueZ

        Next i

    End Sub

    ''' <summary>
    ''' Writes the TextD value into column 3 of each counted row. The only requirement on the input
    ''' here is that it is numeric text.
    ''' </summary>
    Private Sub btnInputD_Click(sender As Object, e As EventArgs) Handles btnInputD.Click

        '直径の一括入力

        Dim i As Integer
        Dim ValueD As Double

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
        For i = 0 To Num2 - 1

            Xv = DataGridView1.Item(0, i).Value
            Yv = DataGridView1.Item(1, i).Value
            Zv = DataGridView1.Item(2, i).Value
            Dv = DataGridView1.Item(3, i).Value
            Hv = DataGridView1.Item(4, i).Value

            If (Xv = 0.0 And Yv = 0.0 And Zv = 0.0 And Dv = 0.0 And Hv = 0.0) Then
                Exit For
            End If
            Num = Num + 1

        Next i

        'データ数カウント
        If Num = 0 Then
            If English = True Then
                MsgBox("There is no Cutting data.", MsgBoxStyle.OkOnly, "Error!")
            Else
                MsgBox("切削データがありません。", MsgBoxStyle.OkOnly, "エラー！")
            End If
            Exit Sub
        Else
            If English = True Then
                MsgBox("Data is " & Num & " Lines.")
            Else
                MsgBox("データは " & Num & " 行です。")
            End If
        End If

        For i = 0 To Num - 1

            DataGridView1.Item(3, i).Value = ValueD

        Next i

    End Sub

    ''' <summary>
    ''' Writes the TextH value into column 4 of each counted row, using the same counting and
    ''' confirmation message as the other bulk-input handlers.
    ''' </summary>
    Private Sub btnInputH_Click(sender As Object, e As EventArgs) Handles btnInputH.Click

        '切削深さの一括入力

        Dim i As Integer
        Dim ValueH As Double

        If Not IsNumeric(TextH.Text) Then
            If English = True Then
                MsgBox("There is no Depth.", MsgBoxStyle.OkOnly, "Error!")
            Else
                MsgBox("入力する切削深さがありません。", MsgBoxStyle.OkOnly, "エラー！")
            End If
            Exit Sub
        End If
        ' A height must be positive. Zero or a negative value is rejected before the grid is
        ' scanned, so no rows change.
        ValueH = CDbl(TextH.Text)

        '値チェック
        If ValueH <= 0 Then
            If English = True Then
                MsgBox("Depth need to be bigger than 0.", MsgBoxStyle.OkOnly, "Error!")
            Else
                MsgBox("切削深さはプラス値で入力してください。", MsgBoxStyle.OkOnly, "エラー！")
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

            If (Xv = 0.0 And Yv = 0.0 And Zv = 0.0 And Dv = 0.0 And Hv = 0.0) Then
                Exit For
            End If
            Num = Num + 1

        Next i

        'データ数カウント
        If Num = 0 Then
            If English = True Then
                MsgBox("There is no Cutting data.", MsgBoxStyle.OkOnly, "Error!")
            Else
                MsgBox("切削データがありません。", MsgBoxStyle.OkOnly, "エラー！")
            End If
            Exit Sub
        Else
            If English = True Then
                MsgBox("Data is " & Num & " Lines.")
            Else
                MsgBox("データは " & Num & " 行です。")
            End If
        End If

        For i = 0 To Num - 1

            DataGridView1.Item(4, i).Value = ValueH

        Next i

    End Sub

    ''' <summary>
    ''' Appends rows parsed from a text file that the user chooses. DataUnit and NCflag are updated
    ''' from the current options first, so the values passed to GetData match what is on screen,
    ''' even if the dialog is then cancelled.
    ''' </summary>
    Private Sub btnRead_Click(sender As Object, e As EventArgs) Handles btnRead.Click

        ' ファイルの読み込み

        Dim FileName As String, s1 As String
        Dim xx(5) As Double

        Try

            If rbnUnit1.Checked = True Then
                DataUnit = 1
            ElseIf rbnUnit1000.Checked = True Then
                DataUnit = 2
            Else
                DataUnit = 3
            End If
            If rbnNC.Checked = True Then
                NCflag = 1 'NC向きデータの検索
            Else
                NCflag = 0
            End If

            If OpenFileDialog1.ShowDialog() = DialogResult.Cancel Then
                Exit Sub
            End If
            FileName = OpenFileDialog1.FileName

            ' Tani is the scale handed to GetData: DataUnit 2 gives 0.001, 3 gives 0.01, and 1
            ' gives 1.
            Dim Tani As Double
            If DataUnit = 2 Then
                Tani = 0.001 'Unit=mmの場合は0.001にする
            ElseIf DataUnit = 3 Then
                Tani = 0.01
            Else
                Tani = 1

            End If

            Ssr = New StreamReader(FileName)
            ' i is the grid row to fill next. It starts at RowCount - 1 so that new rows follow
            ' the existing ones, and the message at the end reports its final value.
            Dim i As Integer = DataGridView1.RowCount - 1 'ラインNo.

            Do  'データの読み込み
                s1 = Ssr.ReadLine()

                ' Exit Do ends the loop as soon as the file runs out, before the Loop While test
                ' is reached.
                If (s1 Is Nothing) = True Then Exit Do

                ' GetData is expected to fill xx(1) to xx(5) and return True when the line yields
                ' data. xx(0) is not read here.
                If GetData(Tani, NCflag, s1, 5, xx) Then
                    'データにプラスされたらデータ書き込み

                    If (xx(1) = 0.0 And xx(2) = 0.0 And xx(3) = 0.0 And xx(4) = 0.0 And xx(5) = 0.0) = False Then

                        ' Results that are all zero are skipped. Such a row would act as the end
                        ' marker in the save and bulk-edit loops and would hide every row after
                        ' it.
                        DataGridView1.Rows.Add()
                        DataGridView1.Item(0, i).Value = (xx(1))
                        DataGridView1.Item(1, i).Value = (xx(2))
                        DataGridView1.Item(2, i).Value = (xx(3))
                        DataGridView1.Item(3, i).Value = (xx(4))
                        DataGridView1.Item(4, i).Value = (xx(5))
                        i = i + 1

                    End If
                End If


            Loop While s1 IsNot Nothing

            Ssr.Close()
            If English = True Then
                MsgBox(i & " lines are read.")
            Else
                MsgBox(i & " 件読み込みました。")
            End If

        Catch ex As Exception
            ' Ssr is a shared field rather than a local, so it is also closed here when reading
            ' fails partway. Rows added before the failure stay in the grid.
            MsgBox(ex.Message)
            If Ssr IsNot Nothing Then
                Ssr.Close()
            End If
        End Try


    End Sub

End Class
