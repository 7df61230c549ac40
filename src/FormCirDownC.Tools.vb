' Handlers for a form whose grid holds rows of five numeric columns (X, Y, Z, D, H), plus
' file-name boxes for an external editor and an NC timing dialog. The save and mirror handlers
' walk the grid row by row through the shared fields Num2 and Xv to Hv, and they stop at the first
' row whose five values are all zero. Blank cells convert to 0, so the grid's empty new-row line
' also ends the walk. The three edit buttons set FilePath, FilePath2 and FilePath3, and BtnTimeA
' later reads FilePath.
Option Strict Off
Imports System.IO
Imports System.Windows.Forms

Partial Public Class FormCirDownC
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes every row before the terminator to a chosen text file as five space-separated values.
    ''' </summary>
    Private Sub btnWrite_Click(ByVal sender As System.Object,
                           ByVal e As System.EventArgs) _
                           Handles btnWrite.Click
        Try
            SaveFileDialog1.FileName = "CircleDownData"
            If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
            Dim sw As New StreamWriter(SaveFileDialog1.FileName)

            ' RowCount includes any uncommitted new row, but its empty cells make CDbl return 0,
            ' so the loop exits there.
            Num2 = DataGridView1.RowCount
            For J As Integer = 0 To Num2 - 1 Step 1
                Xv = CDbl(DataGridView1.Item(0, J).Value)
                Yv = CDbl(DataGridView1.Item(1, J).Value)
                Zv = CDbl(DataGridView1.Item(2, J).Value)
                Dv = CDbl(DataGridView1.Item(3, J).Value)
                Hv = CDbl(DataGridView1.Item(4, J).Value)
                ' Only a row with all five values at zero ends output; a row with just some zeros
                ' is still written.
                If Xv = 0 And Yv = 0 And Zv = 0 And Dv = 0 And Hv = 0 Then
                    Exit For
                End If

                ' Concatenating a Double into text formats it with the current culture, so the
                ' decimal separator follows system settings.
                sw.WriteLine(Xv & " " & Yv & " " & Zv & " " & Dv & " " & Hv)
            Next J
            sw.Close()

        Catch e2 As Exception
            MsgBox(e2.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same walk as btnWrite_Click, but each line has four values, and the third is Z minus H; the
    ''' H column is not written.
    ''' </summary>
    Private Sub btnLowWrite_Click(ByVal sender As System.Object,
                           ByVal e As System.EventArgs) _
                           Handles btnLowWrite.Click
        Try
            SaveFileDialog1.FileName = "CircleData"
            If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
            Dim sw As New StreamWriter(SaveFileDialog1.FileName)

            Num2 = DataGridView1.RowCount
            For J As Integer = 0 To Num2 - 1 Step 1
                Xv = CDbl(DataGridView1.Item(0, J).Value)
                Yv = CDbl(DataGridView1.Item(1, J).Value)
                Zv = CDbl(DataGridView1.Item(2, J).Value)
                Dv = CDbl(DataGridView1.Item(3, J).Value)
                Hv = CDbl(DataGridView1.Item(4, J).Value)
                If Xv = 0 And Yv = 0 And Zv = 0 And Dv = 0 And Hv = 0 Then
                    Exit For
                End If

                ' Example: a row with Z=10 and H=3 writes 7 as its third value.
                sw.WriteLine(Xv & " " & Yv & " " & (Zv - Hv) & " " & Dv)
            Next J
            sw.Close()

        Catch e2 As Exception
            MsgBox(e2.Message)
        End Try
    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object,
                           ByVal e As System.EventArgs) _
                           Handles btnClear.Click
        DataGridView1.Rows.Clear()
    End Sub


    ''' <summary>
    ''' Stores the cell's colours in the form fields OrgColorB and OrgColorF and then highlights the
    ''' cell. CellEndEdit restores from that single pair, so this relies on only one cell being
    ''' edited at a time.
    ''' </summary>
    Private Sub DataGridView1_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles DataGridView1.CellBeginEdit
        Dim col As Integer = DataGridView1.CurrentCellAddress.X
        Dim row As Integer = DataGridView1.CurrentCellAddress.Y
        OrgColorB = DataGridView1.Item(col, row).Style.BackColor
        OrgColorF = DataGridView1.Item(col, row).Style.ForeColor
        DataGridView1.Item(col, row).Style.BackColor = Color.Aqua
        DataGridView1.Item(col, row).Style.ForeColor = Color.DarkBlue

    End Sub

    ''' <summary>
    ''' Puts back the colours saved in CellBeginEdit, using the current cell, which is still the
    ''' cell being edited.
    ''' </summary>
    Private Sub DataGridView1_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit
        Dim col As Integer = DataGridView1.CurrentCellAddress.X
        Dim row As Integer = DataGridView1.CurrentCellAddress.Y
        DataGridView1.Item(col, row).Style.BackColor = OrgColorB
        DataGridView1.Item(col, row).Style.ForeColor = OrgColorF
    End Sub

    Private Sub btnInsert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInsert.Click
        Dim row As Integer = DataGridView1.CurrentCell.RowIndex
        ' The new row goes above the current row, with "0" in its first cell and the other cells
        ' empty, which read as 0 when converted.
        DataGridView1.Rows.Insert(row, "0")
    End Sub

    ''' <summary>
    ''' Builds a path from the directory and first file boxes, keeps it in FilePath for
    ''' BtnTimeA_Click, and opens it in the program named by UseEditor.
    ''' </summary>
    Private Sub btnEditF_Click(ByVal sender As System.Object,
                           ByVal e As System.EventArgs) _
                           Handles btnEditF.Click
        If txtDir.Text = "" Or txtFile.Text = "" Then
            If English Then
                MsgBox("Fill out the Directory & FileName.", MsgBoxStyle.OkOnly, "Error!")
            Else
                MsgBox("ディレクトリとファイル名を埋めてください。", MsgBoxStyle.OkOnly, "エラー！")
            End If

        Else
            FilePath = txtDir.Text & "\" & txtFile.Text
            ' The path is wrapped in quotes so a path with spaces arrives as one argument. The
            ' separator replace changes nothing on Windows, where the separator is already a
            ' backslash.
            Shell(UseEditor & " """ & FilePath.Replace("\", IO.Path.DirectorySeparatorChar) & """ ", AppWinStyle.NormalFocus)
        End If
    End Sub

    ''' <summary>
    ''' Same as btnEditF_Click, but uses txtFile2 and stores FilePath2.
    ''' </summary>
    Private Sub btnEditC_Click(ByVal sender As System.Object,
                           ByVal e As System.EventArgs) _
                           Handles btnEditC.Click
        If txtDir.Text = "" Or txtFile2.Text = "" Then
            If English Then
                MsgBox("Fill out the Directory & FileName.", MsgBoxStyle.OkOnly, "Error!")
            Else
                MsgBox("ディレクトリとファイル名を埋めてください。", MsgBoxStyle.OkOnly, "エラー！")
            End If
        Else
            FilePath2 = txtDir.Text & "\" & txtFile2.Text
            Shell(UseEditor & " """ & FilePath2.Replace("\", IO.Path.DirectorySeparatorChar) & """ ", AppWinStyle.NormalFocus)
        End If
    End Sub

    ''' <summary>
    ''' Same as btnEditF_Click, but uses txtFile3 and stores FilePath3.
    ''' </summary>
    Private Sub btnEditC2_Click(ByVal sender As System.Object,
                           ByVal e As System.EventArgs) _
                           Handles btnEditC2.Click
        If txtDir.Text = "" Or txtFile3.Text = "" Then
            If English Then
                MsgBox("Fill out the Directory & FileName.", MsgBoxStyle.OkOnly, "Error!")
            Else
                MsgBox("ディレクトリとファイル名を埋めてください。", MsgBoxStyle.OkOnly, "エラー！")
            End If
        Else
            FilePath3 = txtDir.Text & "\" & txtFile3.Text
            Shell(UseEditor & " """ & FilePath3.Replace("\", IO.Path.DirectorySeparatorChar) & """ ", AppWinStyle.NormalFocus)
        End If
    End Sub

    ''' <summary>
    ''' Does nothing unless analysis(0) is True. In the code here, FilePath is set only by
    ''' btnEditF_Click, so the timing runs on the last path built there.
    ''' </summary>
    Private Sub BtnTimeA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnTimeA.Click
        Dim f As New FormNcTime

        If analysis(0) = True Then
            If System.IO.File.Exists(FilePath) = False Then
                If English Then
                    MessageBox.Show("There is no NC file.", "Confirmation")
                Else
                    MessageBox.Show("ＮＣファイル名が存在しません。", "確認")
                End If

                Exit Sub
            End If
            ' Pmd(3) is set before GetNcTime runs, so that call reads RapidZ through it.
            Pmd(3) = RapidZ
            ' A return of 1 from GetNcTime means an error, and the dialog is not shown.
            If GetNcTime(FilePath) = 1 Then
                If English Then
                    MessageBox.Show("Ther is an Error. and Can't Excecute.", "Confirmation")
                Else
                    MessageBox.Show("エラーがあるので実行できません。", "確認")
                End If

                Exit Sub
            End If
            ' The label is filled before ShowDialog, because the modal call blocks until the
            ' dialog closes.
            f.LblFile.Text = txtFile.Text
            f.ShowDialog()
        End If
    End Sub
    Private Sub BtnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSet.Click
        Dim f As New FormDeepSet
        f.ShowDialog()
    End Sub

    ''' <summary>
    ''' CheckedChanged fires on both radio buttons when the choice changes, so each handler acts
    ''' only when its own button becomes checked. This keeps DeepMode and the Set button's enabled
    ''' state in step.
    ''' </summary>
    Private Sub RbnDeepYes_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RbnDeepYes.CheckedChanged
        If RbnDeepYes.Checked = True Then
            DeepMode = 1
            Me.BtnSet.Enabled = True
        End If
    End Sub

    Private Sub RbnDeepNo_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RbnDeepNo.CheckedChanged
        If RbnDeepNo.Checked = True Then
            DeepMode = 0
            Me.BtnSet.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Negates the X column in place for each row before the terminator. All five values are read
    ''' only to detect the all-zero row. Example: X=12.5 becomes -12.5.
    ''' </summary>
    Private Sub btnXmirr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnXmirr.Click
        Try
            Dim dRet As Double
            Num2 = DataGridView1.RowCount
            For J As Integer = 0 To Num2 - 1 Step 1
                Xv = CDbl(DataGridView1.Item(0, J).Value)
                Yv = CDbl(DataGridView1.Item(1, J).Value)
                Zv = CDbl(DataGridView1.Item(2, J).Value)
                Dv = CDbl(DataGridView1.Item(3, J).Value)
                Hv = CDbl(DataGridView1.Item(4, J).Value)
                If Xv = 0 And Yv = 0 And Zv = 0 And Dv = 0 And Hv = 0 Then
                    Exit For
                End If

                dRet = Xv * (-1)
                ' Writing back a Double replaces the cell's original text, and running the handler
                ' twice restores the first sign.
                DataGridView1.Item(0, J).Value = dRet
            Next J
        Catch e2 As Exception
            MsgBox(e2.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same as btnXmirr_Click, but negates the Y column, so Y=-4 becomes 4.
    ''' </summary>
    Private Sub btnYmirr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnYmirr.Click
        Try
            Dim dRet As Double
            Num2 = DataGridView1.RowCount
            For J As Integer = 0 To Num2 - 1 Step 1
                Xv = CDbl(DataGridView1.Item(0, J).Value)
                Yv = CDbl(DataGridView1.Item(1, J).Value)
                Zv = CDbl(DataGridView1.Item(2, J).Value)
                Dv = CDbl(DataGridView1.Item(3, J).Value)
                Hv = CDbl(DataGridView1.Item(4, J).Value)
                If Xv = 0 And Yv = 0 And Zv = 0 And Dv = 0 And Hv = 0 Then
                    Exit For
                End If
                dRet = Yv * (-1)
                DataGridView1.Item(1, J).Value = dRet
            Next J

        Catch e2 As Exception
            MsgBox(e2.Message)
        End Try
    End Sub
End Class
