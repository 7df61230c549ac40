' Event handlers for a form whose grid holds rows of five numbers (Xv, Yv, Zv, Dv, Hv) and whose
' buttons act on that grid and on named files. The grid handlers write the rows to a text file in
' one of two layouts, mirror X or Y in place, clear the grid, or insert a row. Each grid loop
' reads a row into the class-level fields Xv to Hv and stops at the first row where all five are
' zero, so that row acts as an end marker. CellBeginEdit saves a cell's colours into OrgColorB and
' OrgColorF, and CellEndEdit puts them back, so the two handlers must run as a pair. The edit
' buttons build FilePath, FilePath2 and FilePath3 from the text boxes and open them in UseEditor;
' BtnTimeA reads FilePath, which btnEditF_Click assigns.
Option Strict On	'2017.07.11 Ver.8 ADD


Partial Public Class FormCirDown
    Inherits System.Windows.Forms.Form

    '変換していない
    Private Sub btnWrite_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnWrite.Click
        Try
            SaveFileDialog1.FileName = "CircleDownData"
            ' Cancel leaves before any file is created; any other result goes on to overwrite the
            ' chosen path.
            If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub
            Dim cnt As Integer
            Dim sw As New System.IO.StreamWriter(SaveFileDialog1.FileName)

            Num2 = Me.DataGridView1.RowCount
            For cnt = 0 To Num2 - 1

                ' CDbl turns an empty (Nothing) cell into 0, while text that is not a number
                ' throws, and the Catch below shows that message.
                Xv = CDbl(DataGridView1.Item(0, cnt).Value)
                Yv = CDbl(DataGridView1.Item(1, cnt).Value)
                Zv = CDbl(DataGridView1.Item(2, cnt).Value)
                Dv = CDbl(DataGridView1.Item(3, cnt).Value)
                Hv = CDbl(DataGridView1.Item(4, cnt).Value)

                ' Writing stops at the first all-zero row, so later rows are dropped: with rows
                ' (1,2,3,4,5), (0,0,0,0,0), (6,7,8,9,1), only "1 2 3 4 5" is written.
                If Xv = 0 And Yv = 0 And Zv = 0 And Dv = 0 And Hv = 0 Then Exit For

                ' The five values are joined with single spaces, and Double-to-string
                ' concatenation uses the current culture's decimal separator.
                sw.WriteLine(Xv & " " & Yv & " " & Zv & " " & Dv & " " & Hv)

            Next
            sw.Close()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub btnLowWrite_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLowWrite.Click
        Try
            SaveFileDialog1.FileName = "CircleData"
            If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub
            Dim cnt As Integer
            Dim sw As New System.IO.StreamWriter(SaveFileDialog1.FileName)

            Num2 = Me.DataGridView1.RowCount
            For cnt = 0 To Num2 - 1

                Xv = CDbl(DataGridView1.Item(0, cnt).Value)
                Yv = CDbl(DataGridView1.Item(1, cnt).Value)
                Zv = CDbl(DataGridView1.Item(2, cnt).Value)
                Dv = CDbl(DataGridView1.Item(3, cnt).Value)
                Hv = CDbl(DataGridView1.Item(4, cnt).Value)

                If Xv = 0 And Yv = 0 And Zv = 0 And Dv = 0 And Hv = 0 Then Exit For

                ' This layout writes four values, and the third is Zv minus Hv: a row with Zv=10
                ' and Hv=3 gives "Xv Yv 7 Dv", and Hv itself is not written.
                sw.WriteLine(Xv & " " & Yv & " " & Zv - Hv & " " & Dv)

            Next
            sw.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btnClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClear.Click

        DataGridView1.Rows.Clear()

    End Sub

    ''' <summary>
    ''' The cell comes from CurrentCellAddress rather than from e, and its colours are saved before
    ''' the highlight so that CellEndEdit can restore them.
    ''' </summary>
    Private Sub DataGridView1_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles DataGridView1.CellBeginEdit

        Dim col As Integer
        Dim row As Integer

        col = DataGridView1.CurrentCellAddress.X
        row = DataGridView1.CurrentCellAddress.Y

        OrgColorB = DataGridView1.Item(col, row).Style.BackColor
        OrgColorF = DataGridView1.Item(col, row).Style.ForeColor
        DataGridView1.Item(col, row).Style.BackColor = Color.Aqua
        DataGridView1.Item(col, row).Style.ForeColor = Color.DarkBlue

    End Sub

    '色復帰
    Private Sub DataGridView1_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit

        Dim col As Integer
        Dim row As Integer

        col = DataGridView1.CurrentCellAddress.X
        row = DataGridView1.CurrentCellAddress.Y

        ' Only one colour pair is stored, so this restores whatever the most recent CellBeginEdit
        ' saved.
        DataGridView1.Item(col, row).Style.BackColor = OrgColorB
        DataGridView1.Item(col, row).Style.ForeColor = OrgColorF

    End Sub

    Private Sub btnInsert_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInsert.Click

        Dim row As Integer
        row = DataGridView1.CurrentCell.RowIndex
        ' The new row goes above the current row, with "0" in its first column.
        DataGridView1.Rows.Insert(row, "0")

    End Sub
    'ファイル編集
    Private Sub btnEditF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditF.Click

        ' The path is built only when both the directory and the file name are non-empty.
        If txtDir.Text = "" Or txtFile.Text = "" Then
            If English = True Then
                MsgBox("Fill out the Directory & FileName.", MsgBoxStyle.OkOnly, "Error!")
            Else
                MsgBox("ディレクトリとファイル名を埋めてください。", MsgBoxStyle.OkOnly, "エラー！")
            End If
            Exit Sub
        End If

        FilePath = txtDir.Text & "\" & txtFile.Text

        ' The path is quoted so that spaces stay inside one argument, and backslashes become the
        ' platform separator, which leaves them unchanged on Windows.
        Shell(UseEditor & " " & Chr(34) & FilePath.Replace("\", IO.Path.DirectorySeparatorChar) & Chr(34) & " ", AppWinStyle.NormalFocus)

    End Sub

    Private Sub btnEditC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditC.Click

        If txtDir.Text = "" Or txtFile2.Text = "" Then
            If English = True Then
                MsgBox("Fill out the Directory & FileName.", MsgBoxStyle.OkOnly, "Error!")
            Else
                MsgBox("ディレクトリとファイル名を埋めてください。", MsgBoxStyle.OkOnly, "エラー！")
            End If
            Exit Sub
        End If

        ' This handler works like btnEditF_Click, but it uses txtFile2 and stores the result in
        ' FilePath2.
        FilePath2 = txtDir.Text & "\" & txtFile2.Text

        Shell(UseEditor & " " & Chr(34) & FilePath2.Replace("\", IO.Path.DirectorySeparatorChar) & Chr(34) & " ", AppWinStyle.NormalFocus)

    End Sub

    Private Sub btnEditC2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditC2.Click

        If txtDir.Text = "" Or txtFile3.Text = "" Then
            If English = True Then
                MsgBox("Fill out the Directory & FileName.", MsgBoxStyle.OkOnly, "Error!")
            Else
                MsgBox("ディレクトリとファイル名を埋めてください。", MsgBoxStyle.OkOnly, "エラー！")
            End If
            Exit Sub
        End If

        ' This handler works like btnEditF_Click, but it uses txtFile3 and stores the result in
        ' FilePath3.
        FilePath3 = txtDir.Text & "\" & txtFile3.Text

        Shell(UseEditor & " " & Chr(34) & FilePath3.Replace("\", IO.Path.DirectorySeparatorChar) & Chr(34) & " ", AppWinStyle.NormalFocus)

    End Sub

    Private Sub BtnTimeA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnTimeA.Click

        Dim f As New FormNcTime

        ' When analysis(0) returns False, nothing further runs and no dialog appears.
        If analysis(0) = False Then Exit Sub

        If Not System.IO.File.Exists(FilePath) Then
            If English = True Then
                MessageBox.Show("There is no NC file.", "Confirmation")
            Else
                MessageBox.Show("ＮＣファイル名が存在しません。", "確認")
            End If
            Exit Sub
        End If

        ' Pmd(3) is assigned RapidZ before GetNcTime is called.
        Pmd(3) = RapidZ

        ' A return value of 1 means GetNcTime failed, so the result dialog is skipped.
        If GetNcTime(FilePath) = 1 Then
            If English = True Then
                MessageBox.Show("Ther is an Error. and Can't Excecute.", "Confirmation")
            Else
                MessageBox.Show("エラーがあるので実行できません。", "確認")
            End If
            Exit Sub
        End If

        f.LblFile.Text = txtFile.Text
        f.ShowDialog()

    End Sub

    Private Sub BtnSet_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSet.Click

        Dim f As New FormDeepSet
        f.ShowDialog()

    End Sub

    Private Sub RbnDeepYes_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RbnDeepYes.CheckedChanged
        ' CheckedChanged fires on both checking and unchecking, so the Checked test acts only for
        ' the button that has just been selected; DeepMode 1 enables BtnSet.
        If RbnDeepYes.Checked Then
            DeepMode = 1
            BtnSet.Enabled = True
        End If

    End Sub

    Private Sub RbnDeepNo_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RbnDeepNo.CheckedChanged

        ' This is the counterpart of RbnDeepYes: DeepMode 0 disables BtnSet.
        If RbnDeepNo.Checked Then
            DeepMode = 0
            BtnSet.Enabled = False
        End If


    End Sub

    Private Sub btnXmirr_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnXmirr.Click

        Try
            Dim cnt As Integer
            Dim AnsD As Double

            Num2 = Me.DataGridView1.RowCount
            For cnt = 0 To Num2 - 1

                Xv = CDbl(DataGridView1.Item(0, cnt).Value)
                Yv = CDbl(DataGridView1.Item(1, cnt).Value)
                Zv = CDbl(DataGridView1.Item(2, cnt).Value)
                Dv = CDbl(DataGridView1.Item(3, cnt).Value)
                Hv = CDbl(DataGridView1.Item(4, cnt).Value)

                If Xv = 0 And Yv = 0 And Zv = 0 And Dv = 0 And Hv = 0 Then Exit For
                ' X is negated in place while the other columns stay as they are, so 12.5 becomes
                ' -12.5, and a second click restores the original values.
                AnsD = Xv * -1
                DataGridView1.Item(0, cnt).Value = AnsD

            Next

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub btnYmirr_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnYmirr.Click

        Try
            Dim cnt As Integer
            Dim AnsD As Double

            Num2 = Me.DataGridView1.RowCount
            For cnt = 0 To Num2 - 1

                Xv = CDbl(DataGridView1.Item(0, cnt).Value)
                Yv = CDbl(DataGridView1.Item(1, cnt).Value)
                Zv = CDbl(DataGridView1.Item(2, cnt).Value)
                Dv = CDbl(DataGridView1.Item(3, cnt).Value)
                Hv = CDbl(DataGridView1.Item(4, cnt).Value)

                If Xv = 0 And Yv = 0 And Zv = 0 And Dv = 0 And Hv = 0 Then Exit For
                ' Only the Y column is negated, and the loop stops at the same all-zero row as the
                ' other loops.
                AnsD = Yv * -1
                DataGridView1.Item(1, cnt).Value = AnsD

            Next

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try


    End Sub


End Class
