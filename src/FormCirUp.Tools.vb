Option Explicit On
Option Strict Off

Imports System.IO

Partial Public Class FormCirUp
    Inherits System.Windows.Forms.Form


    Private Sub btnInsert_Click(sender As Object, e As EventArgs) Handles btnInsert.Click

        ' Inserts a new row above the row of the current cell, with "0" in its first column, so a
        ' CurrentCell must be set for the insert to have a position.
        Dim row As Integer = DataGridView1.CurrentCell.RowIndex
        DataGridView1.Rows.Insert(row, "0")
    End Sub

    Private Sub btnEditF_Click(sender As Object, e As EventArgs) Handles btnEditF.Click

        ' Both the directory and the first file name are required. If either is empty, the user is
        ' told in the active language and no editor is launched.
        If txtDir.Text = "" Or txtFile.Text = "" Then
            If English Then
                MsgBox("Fill out the Directory & FileName.", vbOKOnly, "Error!")
            Else
                MsgBox("ディレクトリとファイル名を埋めてください。", vbOKOnly, "エラー！")
            End If
            Exit Sub
        End If

        ' FilePath is kept in shared form state, so BtnTimeA_Click later reads the path built
        ' here. For example, directory C:\nc and file a.nc give C:\nc\a.nc.
        FilePath = txtDir.Text & "\" & txtFile.Text
        ' The path is wrapped in double quotes (Chr(34)) so that a path with spaces reaches the
        ' UseEditor command as one argument. On Windows the separator swap leaves backslashes
        ' unchanged.
        Call Shell(UseEditor & " " & Chr(34) & FilePath.Replace("\", IO.Path.DirectorySeparatorChar) & Chr(34) & " ", AppWinStyle.NormalFocus)
    End Sub

    Private Sub btnEditC_Click(sender As Object, e As EventArgs) Handles btnEditC.Click

        If txtDir.Text = "" Or txtFile2.Text = "" Then
            If English Then
                MsgBox("Fill out the Directory & FileName.", vbOKOnly, "Error!")
            Else
                MsgBox("ディレクトリとファイル名を埋めてください。", vbOKOnly, "エラー！")
            End If
            Exit Sub
        End If

        ' Same steps as the first edit button, for the second file name, with the result kept in
        ' FilePath2.
        FilePath2 = txtDir.Text & "\" & txtFile2.Text
        Call Shell(UseEditor & " " & Chr(34) & FilePath2.Replace("\", IO.Path.DirectorySeparatorChar) & Chr(34) & " ", AppWinStyle.NormalFocus)

    End Sub

    Private Sub btnEditC2_Click(sender As Object, e As EventArgs) Handles btnEditC2.Click

        If txtDir.Text = "" Or txtFile3.Text = "" Then
            If English Then
                MsgBox("Fill out the Directory & FileName.", vbOKOnly, "Error!")
            Else
                MsgBox("ディレクトリとファイル名を埋めてください。", vbOKOnly, "エラー！")
            End If
            Exit Sub
        End If

        ' Same steps again for the third file name, with the result kept in FilePath3.
        FilePath3 = txtDir.Text & "\" & txtFile3.Text
        Call Shell(UseEditor & " " & Chr(34) & FilePath3.Replace("\", IO.Path.DirectorySeparatorChar) & Chr(34) & " ", AppWinStyle.NormalFocus)
    End Sub


    Private Sub BtnTimeA_Click(sender As Object, e As EventArgs) Handles BtnTimeA.Click

        Dim f As New FormNcTime

        ' Timing runs only when analysis(0) is True. Otherwise the click does nothing.
        If analysis(0) = True Then

            If File.Exists(FilePath) = False Then
                If English Then
                    MessageBox.Show("There is no NC file.", "Confirmation")
                Else
                    MessageBox.Show("ＮＣファイル名が存在しません。", "確認")
                End If
                Exit Sub
            End If

            ' RapidZ is copied into Pmd(3) before GetNcTime runs, so the time calculation uses the
            ' current rapid Z value.
            Pmd(3) = RapidZ
            ' A return of 1 from GetNcTime is treated as an error, and the result form is not
            ' shown.
            If GetNcTime(FilePath) = 1 Then
                If English Then
                    MessageBox.Show("Ther is an Error. and Can't Excecute.", "Confirmation")
                Else
                    MessageBox.Show("エラーがあるので実行できません。", "確認")
                End If
                Exit Sub
            End If

            ' The dialog shows only the file name text, not the full path.
            f.LblFile.Text = txtFile.Text
            f.ShowDialog()
        End If

    End Sub

    '--- Make Numeric Data File --------------
    Private Sub btnWrite_Click(sender As Object, e As EventArgs) Handles btnWrite.Click

        Try

            SaveFileDialog1.FileName = "CircleUpData"
            ' Cancelling the dialog leaves without creating a file.
            If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If

            Dim sw As New StreamWriter(SaveFileDialog1.FileName)
            ' Rows are written in grid order. The first row whose five columns are all zero ends
            ' the output, so that row and every row below it are left out. For example, rows
            ' (1,2,3,4,5), (0,0,0,0,0), (6,7,8,9,1) give a one-line file.
            Num2 = DataGridView1.RowCount

            For i As Integer = 0 To Num2 - 1

                Xv = DataGridView1.Item(0, i).Value
                Yv = DataGridView1.Item(1, i).Value
                Zv = DataGridView1.Item(2, i).Value
                Dv = DataGridView1.Item(3, i).Value
                Hv = DataGridView1.Item(4, i).Value

                If Xv = 0 And Yv = 0 And Zv = 0 And Dv = 0 And Hv = 0 Then Exit For

                ' Each line holds X Y Z D H, separated by single spaces.
                sw.WriteLine(Xv & " " & Yv & " " & Zv & " " & Dv & " " & Hv)
            Next

            sw.Close()

        Catch ex As Exception
            ' Any exception in the loop, such as a cell value that cannot be converted to a
            ' number, is shown as its message text, and no further rows are written.
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub BtnSet_Click(sender As Object, e As EventArgs) Handles BtnSet.Click

        Dim f As New FormDeepSet
        f.ShowDialog()
    End Sub
    '---- 複数の深彫を行う -----
    Private Sub RbnDeepYes_CheckedChanged(sender As Object, e As EventArgs) Handles RbnDeepYes.CheckedChanged

        ' CheckedChanged fires both on the button being checked and on the one being cleared, so
        ' only the checked one acts. DeepMode 1 enables the settings button.
        If RbnDeepYes.Checked = True Then
            DeepMode = 1
            BtnSet.Enabled = True
        End If
    End Sub

    Private Sub RbnDeepNo_CheckedChanged(sender As Object, e As EventArgs) Handles RbnDeepNo.CheckedChanged

        If RbnDeepNo.Checked = True Then
            ' DeepMode 0 turns off multiple deep engraving and disables the settings button.
            DeepMode = 0
            BtnSet.Enabled = False
        End If
    End Sub
    '--- Mirror ---
    Private Sub btnXmirr_Click(sender As Object, e As EventArgs) Handles btnXmirr.Click

        Try
            Num2 = DataGridView1.RowCount

            ' Negates column 0 (X) of each row, up to the first all-zero row, which stops the loop
            ' just as in the file writer. For example, X 12.5 becomes -12.5, and a second press
            ' restores it.
            For i As Integer = 0 To Num2 - 1

                Xv = DataGridView1.Item(0, i).Value
                Yv = DataGridView1.Item(1, i).Value
                Zv = DataGridView1.Item(2, i).Value
                Dv = DataGridView1.Item(3, i).Value
                Hv = DataGridView1.Item(4, i).Value

                If Xv = 0 And Yv = 0 And Zv = 0 And Dv = 0 And Hv = 0 Then Exit For

                Dim aa As Double = Xv * -1
                DataGridView1.Item(0, i).Value = aa

            Next

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    Private Sub btnYmirr_Click(sender As Object, e As EventArgs) Handles btnYmirr.Click

        Try
            Num2 = DataGridView1.RowCount

            For i As Integer = 0 To Num2 - 1

                Xv = DataGridView1.Item(0, i).Value
                Yv = DataGridView1.Item(1, i).Value
                Zv = DataGridView1.Item(2, i).Value
                Dv = DataGridView1.Item(3, i).Value
                Hv = DataGridView1.Item(4, i).Value

                If Xv = 0 And Yv = 0 And Zv = 0 And Dv = 0 And Hv = 0 Then Exit For

                ' Same as the X mirror, but negates column 1 (Y) and leaves the other columns
                ' unchanged.
                Dim aa As Double = Yv * -1
                DataGridView1.Item(1, i).Value = aa

            Next

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

End Class
