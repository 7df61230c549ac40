' Lets the user pick up to two NC files, set each file's read unit, choose whether to draw each
' one and in what colour, and then either estimate a file's run time or plot the checked files.
' The choices are saved to DispNC.ini in the startup folder when the form closes and read back on
' load, one value per line, in the same order. Plotting validates both files first, then has
' ncplotX write each file's data to File30 or File40 through the shared writer Ssw, and only then
' opens FormGraphDispNC. Curdr, English, ColorNC1/2, DispNC1/2, NcTani, Pmd and UseEditor are
' variables shared with other forms.
Imports System.IO

Public Class FormNCdisp

    ''' <summary>
    ''' Writes eight lines: two file names, two unit codes, two TRUE/FALSE flags and two colours, in
    ''' the order FormNCdisp_Load reads them.
    ''' </summary>
    Private Sub FormNCdisp_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Curdr is set in FormNCdisp_Load, so the ini is rewritten next to the executable; an
            ' existing file is overwritten.
            Dim sw As New System.IO.StreamWriter(Curdr & "\DispNC.ini")
            sw.WriteLine(TxtName1.Text)
            sw.WriteLine(TxtName2.Text)
            ' Codes 1, 2 and 3 stand for rbn1, rbn1000 and rbn100; FormNCdisp_Load maps the same
            ' codes back to the same buttons.
            If rbn1.Checked = True Then
                sw.WriteLine("1")
            ElseIf rbn1000.Checked = True Then
                sw.WriteLine("2")
            ElseIf rbn100.Checked = True Then
                sw.WriteLine("3")
            End If
            If rbn1b.Checked = True Then
                sw.WriteLine("1")
            ElseIf rbn1000b.Checked = True Then
                sw.WriteLine("2")
            ElseIf rbn100b.Checked = True Then
                sw.WriteLine("3")
            End If
            If CkbNC1.Checked = True Then
                sw.WriteLine("TRUE")
            Else
                sw.WriteLine("FALSE")
            End If
            If CkbNC2.Checked = True Then
                sw.WriteLine("TRUE")
            Else
                sw.WriteLine("FALSE")
            End If
            ' ToArgb gives a signed Integer, e.g. opaque red is -65536; Load turns it back into a
            ' Color with Color.FromArgb(CInt(...)).
            sw.WriteLine(ColorNC1.ToArgb)
            sw.WriteLine(ColorNC2.ToArgb)

            sw.Close()
        Catch ex As Exception
            If English Then
                MsgBox(Curdr & "\DispNC.ini file is can't Write." & vbCrLf & ex.Message, , "Error!")
            Else
                MsgBox(Curdr & "\DispNC.iniファイルが書き込めません。" & vbCrLf & ex.Message, , "エラー！")
            End If
        End Try
    End Sub

    Private Sub FormNCdisp_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            ' Curdr is assigned here before anything else, and the other handlers build their
            ' paths from it.
            Curdr = Application.StartupPath
            If System.IO.File.Exists(Curdr & "\DispNC.ini") = True Then
                Using sr As New System.IO.StreamReader(Curdr & "\DispNC.ini")
                    Dim i As Integer
                    TxtName1.Text = sr.ReadLine
                    TxtName2.Text = sr.ReadLine
                    ' The line is converted implicitly to Integer. A non-numeric line throws and
                    ' jumps to the Catch, which leaves the remaining settings at their designer
                    ' values and also skips the English relabelling below.
                    i = sr.ReadLine
                    If i = 1 Then
                        rbn1.Checked = True
                    ElseIf i = 2 Then
                        rbn1000.Checked = True
                    ElseIf i = 3 Then
                        rbn100.Checked = True
                    End If
                    i = sr.ReadLine
                    If i = 1 Then
                        rbn1b.Checked = True
                    ElseIf i = 2 Then
                        rbn1000b.Checked = True
                    ElseIf i = 3 Then
                        rbn100b.Checked = True
                    End If
                    ' The implicit String-to-Boolean conversion accepts the "TRUE"/"FALSE" text
                    ' that FormClosing writes.
                    CkbNC1.Checked = sr.ReadLine
                    CkbNC2.Checked = sr.ReadLine
                    ColorNC1 = Color.FromArgb(CInt(sr.ReadLine))
                    PnlNC1.BackColor = ColorNC1
                    ColorNC2 = Color.FromArgb(CInt(sr.ReadLine))
                    PnlNC2.BackColor = ColorNC2
                End Using
            End If
            ' This runs whether or not the ini file exists, but not after a read error.
            If English Then
                Me.Text = "Display NC Data."
                LblTitle.Text = "Display NC Data."
                LblTitle1.Text = "NC_DATA1"
                LblTitle2.Text = "NC_DATA2"
                LblTani1.Text = "Read Unit"
                LblTani2.Text = "Read Unit"
                LblName1.Text = "NC FILE NAME"
                LblName2.Text = "NC FILE NAME"
                btnTime.Text = "TIME"
                btnTime2.Text = "TIME"
                btnSelect.Text = "SELECT"
                btnSelect2.Text = "SELECT"
                btnEdit.Text = "EDIT"
                btnEdit2.Text = "EDIT"
                CkbNC1.Text = "Display NC_DATA1"
                CkbNC2.Text = "Display NC_DATA2"
                Label1.Text = "Color"
                Label2.Text = "Color"
                BtnColSel1.Text = "Select"
                BtnColSel2.Text = "Select"
                btnExe.Text = "DISPLAY"
                btnEnd.Text = "END"
            End If
        Catch ex As Exception
            If English Then
                MsgBox(Curdr & "\DispNC.ini can't read." & vbCrLf & ex.Message)
            Else
                MsgBox(Curdr & "\DispNC.iniファイルが読めません。" & vbCrLf & ex.Message)
            End If
        End Try
    End Sub

    Private Sub btnSelect_Click(sender As Object, e As System.EventArgs) Handles btnSelect.Click
        ' The dialog is seeded with the current name so it opens on that file; Cancel leaves the
        ' text box unchanged.
        OpenFileDialog1.FileName = TxtName1.Text

        '[ファイル選択]ダイアログの表示
        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            TxtName1.Text = OpenFileDialog1.FileName
        End If
    End Sub

    Private Sub btnSelect2_Click(sender As Object, e As System.EventArgs) Handles btnSelect2.Click
        OpenFileDialog1.FileName = TxtName2.Text

        '[ファイル選択]ダイアログの表示
        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            TxtName2.Text = OpenFileDialog1.FileName
        End If
    End Sub

    Private Sub btnEdit_Click(sender As Object, e As EventArgs) Handles btnEdit.Click
        ' The path is wrapped in quotes (Chr(34)) so a name containing spaces reaches the editor
        ' as one argument. Shell returns without waiting for the editor to close.
        Shell(UseEditor & " " & Chr(34) & TxtName1.Text & Chr(34) & " ", AppWinStyle.NormalFocus)
    End Sub

    Private Sub btnEdit2_Click(sender As Object, e As EventArgs) Handles btnEdit2.Click
        Shell(UseEditor & " " & Chr(34) & TxtName2.Text & Chr(34) & " ", AppWinStyle.NormalFocus)
    End Sub

    Private Sub btnExe_Click(sender As Object, e As System.EventArgs) Handles btnExe.Click
        Dim Os As Double, Os1 As Double
        Dim Nnm As String = ""
        Dim Nnm2 As String = ""
        Dim ii As Integer

        ' Os and Os1 are the scale factors for the first and second file: 1, 0.001 or 0.01. For
        ' example, a raw value of 2500 times 0.01 is 25. If no button is checked, the factor stays
        ' 0.
        If rbn1.Checked = True Then
            Os = 1
        ElseIf rbn1000.Checked = True Then
            Os = 0.001
        ElseIf rbn100.Checked = True Then
            Os = 0.01
        End If
        If rbn1b.Checked = True Then
            Os1 = 1
        ElseIf rbn1000b.Checked = True Then
            Os1 = 0.001
        ElseIf rbn100b.Checked = True Then
            Os1 = 0.01
        End If

        ' Both flags are cleared first, so a validation failure below leaves neither file marked
        ' for display.
        DispNC1 = False
        DispNC2 = False

        ' Both files are validated before anything is written, so an empty name or a missing file
        ' stops the run before File30 or File40 is touched.
        If CkbNC1.Checked = True Then
            If TxtName1.Text = "" Then
                If English = True Then
                    MsgBox("There is no NC_data1 file name.", , "Error!")
                Else
                    MsgBox("ＮＣデータ１のファイル名がありません。", , "エラー！")
                End If
                Exit Sub
            End If
            If System.IO.File.Exists(TxtName1.Text) = False Then
                If English = True Then
                    MsgBox("NC_data1 File doesn't exist.", , "Error!")
                Else
                    MsgBox("ＮＣデータ１のファイルが存在しません。", , "エラー！")
                End If
                Exit Sub
            End If
            Nnm = TxtName1.Text
            DispNC1 = True
        End If
        If CkbNC2.Checked = True Then
            If TxtName2.Text = "" Then
                If English = True Then
                    MsgBox("There is no NC_data2 file name.", , "Error!")
                Else
                    MsgBox("ＮＣデータ２のファイル名がありません。", , "エラー！")
                End If
                Exit Sub
            End If
            If System.IO.File.Exists(TxtName2.Text) = False Then
                If English = True Then
                    MsgBox("NC_data2 File doesn't exist.", , "Error!")
                Else
                    MsgBox("ＮＣデータ２のファイルが存在しません。", , "エラー！")
                End If
                Exit Sub
            End If
            Nnm2 = TxtName2.Text
            DispNC2 = True
        End If


        ' ii is the slot number passed to ncplotX. The first file actually plotted gets 1, so with
        ' only NC_DATA2 checked the second file is plotted as slot 1.
        ii = 1
        If CkbNC1.Checked = True Then
            ' ncplotX runs while Ssw is open on File30. A return value of 1 means an error: the
            ' writer is closed and no graph is shown.
            Ssw = New System.IO.StreamWriter(Curdr & "\File30")
            If ncplotX(ii, Os, Nnm) = 1 Then
                If English = True Then
                    System.Windows.Forms.MessageBox.Show("There is an Error. and Can't Display.", "Confirmation")
                Else
                    System.Windows.Forms.MessageBox.Show("エラーがあるので描画できません。", "確認")
                End If
                Ssw.Close()
                Exit Sub
            End If
            ' After a successful plot, -9999 is appended as the last line of the file.
            Ssw.WriteLine("-9999")
            Ssw.Close()
            ' ii becomes 2 only after the first file was plotted.
            ii = 2
        End If
        If CkbNC2.Checked = True Then
            Ssw = New System.IO.StreamWriter(Curdr & "\File40")
            If ncplotX(ii, Os1, Nnm2) = 1 Then
                If English = True Then
                    System.Windows.Forms.MessageBox.Show("There is an Error. and Can't Display.", "Confirmation")
                Else
                    System.Windows.Forms.MessageBox.Show("エラーがあるので描画できません。", "確認")
                End If
                Ssw.Close()
                Exit Sub
            End If
            Ssw.WriteLine("-9999")
            Ssw.Close()
        End If

        ' The graph opens modally only after every checked file was written without error.
        Dim f As New FormGraphDispNC
        f.ShowDialog()


    End Sub


    Private Sub btnEnd_Click(sender As Object, e As System.EventArgs) Handles btnEnd.Click
        Me.Close()
    End Sub

    Private Sub btnTime_Click(sender As Object, e As EventArgs) Handles btnTime.Click
        ' The form is created up front but is shown only after GetNcTime succeeds.
        Dim f As New FormNcTime
        Dim Nnm As String
        Dim Os As Double
        Dim fPos As Integer, fLen As Integer

        ' Only the file's existence is checked here; the Display checkbox does not matter for the
        ' time estimate.
        If System.IO.File.Exists(TxtName1.Text) = False Then
            If English = True Then
                System.Windows.Forms.MessageBox.Show("There is no NC file.", "Confirmation")
            Else
                System.Windows.Forms.MessageBox.Show("ＮＣファイル名が存在しません。", "確認")
            End If
            Exit Sub
        End If
        If rbn1.Checked = True Then
            Os = 1
        ElseIf rbn1000.Checked = True Then
            Os = 0.001
        ElseIf rbn100.Checked = True Then
            Os = 0.01
        End If
        ' GetNcTime takes the unit scale from NcTani rather than from a parameter, so it must be
        ' set before the call.
        NcTani = Os
        ' The start Z is set to 0 before each estimate.
        Pmd(3) = 0 '送り速度 mm/min
        ' A return value of 1 from GetNcTime is treated as an error, and the result form is not
        ' shown.
        If GetNcTime(TxtName1.Text) = 1 Then
            If English = True Then
                System.Windows.Forms.MessageBox.Show("Ther is an Error. and Can't Excecute.", "Confirmation")
            Else
                System.Windows.Forms.MessageBox.Show("エラーがあるので実行できません。", "確認")
            End If
            Exit Sub
        End If
        Nnm = TxtName1.Text
        fLen = Nnm.Length
        ' This keeps only the text after the last separator. For "C:\nc\part.nc", LastIndexOf
        ' gives 5, so fPos is 6 and fLen is 13 - 6 = 7, which yields "part.nc". A name with no
        ' separator gives fPos 0, so the whole name is kept.
        fPos = Nnm.LastIndexOf(IO.Path.DirectorySeparatorChar) + 1
        fLen = fLen - fPos
        f.LblFile.Text = Nnm.Substring(fPos, fLen)
        f.ShowDialog()
    End Sub

    ''' <summary>
    ''' Same steps as btnTime_Click, but for the second file and the rbn1b/rbn1000b/rbn100b buttons.
    ''' </summary>
    Private Sub btnTime2_Click(sender As Object, e As EventArgs) Handles btnTime2.Click
        Dim f As New FormNcTime
        Dim Nnm As String
        Dim Os As Double
        Dim fPos As Integer, fLen As Integer

        If System.IO.File.Exists(TxtName2.Text) = False Then
            If English = True Then
                System.Windows.Forms.MessageBox.Show("There is no NC file.", "Confirmation")
            Else
                System.Windows.Forms.MessageBox.Show("ＮＣファイル名が存在しません。", "確認")
            End If
            Exit Sub
        End If
        If rbn1b.Checked = True Then
            Os = 1
        ElseIf rbn1000b.Checked = True Then
            Os = 0.001
        ElseIf rbn100b.Checked = True Then
            Os = 0.01
        End If
        NcTani = Os
        Pmd(3) = 0 '送り速度 mm/min
        If GetNcTime(TxtName2.Text) = 1 Then
            If English = True Then
                System.Windows.Forms.MessageBox.Show("Ther is an Error. and Can't Excecute.", "Confirmation")
            Else
                System.Windows.Forms.MessageBox.Show("エラーがあるので実行できません。", "確認")
            End If
            Exit Sub
        End If
        Nnm = TxtName2.Text
        fLen = Nnm.Length
        fPos = Nnm.LastIndexOf(IO.Path.DirectorySeparatorChar) + 1
        fLen = fLen - fPos
        f.LblFile.Text = Nnm.Substring(fPos, fLen)
        f.ShowDialog()
    End Sub

    Private Sub BtnColSel1_Click(sender As Object, e As EventArgs) Handles BtnColSel1.Click
        Dim selColor As Color

        ' The dialog starts on the current colour. Only OK updates both the preview panel and
        ' ColorNC1, which FormClosing later saves.
        ColorDialog1.Color = ColorNC1
        'ColorDialogボックスを表示する
        'OKボタンがクリックされたとき、選択された色の取得
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            selColor = ColorDialog1.Color
            PnlNC1.BackColor = selColor
            ColorNC1 = selColor
        End If
    End Sub

    Private Sub BtnColSel2_Click(sender As Object, e As EventArgs) Handles BtnColSel2.Click
        Dim selColor As Color

        ' Same as BtnColSel1_Click for the second file; both buttons share ColorDialog1, so the
        ' dialog is re-seeded each time.
        ColorDialog1.Color = ColorNC2
        'ColorDialogボックスを表示する
        'OKボタンがクリックされたとき、選択された色の取得
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            selColor = ColorDialog1.Color
            PnlNC2.BackColor = selColor
            ColorNC2 = selColor
        End If
    End Sub
End Class
