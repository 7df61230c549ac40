' Turns a grid of circle centres, depths and diameters into two NC programs: one mills each circle
' on a tool-centre path, and the other traces each path once at a raised height to check it.
' analysis reads and checks the form fields into shared variables and counts the grid rows up to
' the first all-zero row. btnExe_Click, the two viewer buttons and the time button call it first
' and then depend on FilePath, FilePath2, Num and those shared values. Settings and grid rows are
' saved to two .ini files in the startup folder on close and read back in the same order on load.
' Rows can also be imported through GetData, saved as space-separated text, or bulk-edited for Z
' and diameter.
Imports System.IO
Public Class FormCircleC
    ''' <summary>
    ''' Full path of the cutting program, built from the folder and file name boxes by analysis and
    ''' by btnEditF_Click.
    ''' </summary>
    Dim FilePath As String

    ''' <summary>
    ''' Full path of the confirmation program, built by analysis and by btnEditC_Click.
    ''' </summary>
    Private FilePath2 As String
    ''' <summary>
    ''' Number of grid rows before the first all-zero row, as counted by the last scan; btnExe_Click
    ''' writes exactly this many circles.
    ''' </summary>
    Private Num As Integer
    ''' <summary>
    ''' Raw grid RowCount, used as the upper bound of each scan; it can include rows after the
    ''' terminator.
    ''' </summary>
    Private Num2 As Integer
    ''' <summary>
    ''' Centre X, centre Y, depth Z and circle diameter of the row being handled; every handler that
    ''' walks the grid overwrites them.
    ''' </summary>
    Private Xv As Double
    Private Yv As Double
    Private Zv As Double
    Private Dv As Double

    ''' <summary>
    ''' Checks the form and the grid and copies the values into shared variables that btnExe_Click
    ''' and the other callers read afterwards. It shows the first failing message and returns False.
    ''' It returns True only when every field passes and at least one row comes before the
    ''' terminator. With ist = 1 it also reports the row count; callers pass 0 to stay silent.
    ''' </summary>
    Private Function analysis(ByVal ist As Integer) As Boolean

        ' Only indexes 1 to 3 are filled, with centre X, centre Y and radius, before each call to
        ' Area1.Crcl.
        Dim d(3) As Double

        Try
            ' The Z feed box is not in this list; it is checked further down, and only when G01
            ' descent is chosen.
            If txtZrapid.Text = "" Or txtRr.Text = "" _
             Or txtZFchange.Text = "" Or txtConfirm.Text = "" _
             Or txtDia.Text = "" Or txtD.Text = "" _
             Or txtFeed.Text = "" Or txtSpeed.Text = "" _
             Or txtKaisu.Text = "" Then
                If English Then
                    MsgBox("Fill out the Blank, except light blue blank.", , "Error!")
                Else
                    MsgBox("空白のデータがあります。水色以外の空白部分を入力してください。", , "エラー！")
                End If
                Return False
            End If

            CutD = txtDia.Text
            ' Zero is rejected as well as negatives, because half of it, CutR, is compared with
            ' every circle's approach limit below.
            If CutD <= 0 Then
                If English Then
                    MsgBox("There is no Tool Diameter or Minus Value.", , "Error!")
                Else
                    MsgBox("直径が入っていないか、マイナス値が入っています。", , "エラー！")
                End If
                Return False
            End If
            ' CutR is used both in the tool-fit check below and in btnExe_Click's tool-centre
            ' radius.
            CutR = CutD / 2

            ' Kaisu is the number of full laps written for each circle, so it must be at least 1.
            Kaisu = txtKaisu.Text
            If Kaisu <= 0 Then
                If English Then
                    MsgBox("Cutting Times is Zero, or Minus Value.", , "Error!")
                Else
                    MsgBox("切削回数が０かマイナスです。", , "エラー！")
                End If
                Return False
            End If


            ' Finish stock has no range check; it is subtracted from each circle's radius when the
            ' tool-centre path is worked out.
            SiageSiro = txtD.Text


            Feed = txtFeed.Text
            Speed = txtSpeed.Text
            If Feed <= 0 Or Speed <= 0 Then
                If English Then
                    MsgBox("Feed Rate or Spindle Speed is Zero, or Minus Value.", , "Error!")
                Else
                    MsgBox("送り速度　または　回転数に０か、マイナス値が入っています。", , "エラー！")
                End If
                Return False
            End If

            ' Zero is allowed; the writers compare RapidZ with each depth to decide whether to
            ' write Z moves at all.
            RapidZ = txtZrapid.Text
            If RapidZ < 0 Then
                If English Then
                    MsgBox("Hight of Rapid Move is Minus Value.", , "Error!")
                Else
                    MsgBox("早送り高さに、マイナス値が入っています。", , "エラー！")
                End If
                Return False
            End If

            ' Zero sends the tool straight to the depth; a positive value adds an intermediate
            ' stop that many units above it.
            ZFchange = txtZFchange.Text
            If ZFchange < 0 Then
                If English Then
                    MsgBox("Cutting Feed Add Height is Minus Value.", , "Error!")
                Else
                    MsgBox("切削送り高さに、マイナス値が入っています。", , "エラー！")
                End If
                Return False
            End If
            ' Height added to each depth in the confirmation program, so its trace runs that far
            ' above the cut.
            ZConf = txtConfirm.Text
            If ZConf < 0 Then
                If English Then
                    MsgBox("Data Confirmation Add Height is Minus Value.", , "Error!")
                Else
                    MsgBox("データ確認高さに、マイナス値が入っています。", , "エラー！")
                End If
                Return False
            End If

            ' MinusRr is both the offset of the approach-arc centre from the circle centre and the
            ' difference between the two radii; zero is allowed and puts the approach arc on the
            ' circle's own centre.
            MinusRr = txtRr.Text
            If MinusRr < 0 Then
                If English Then
                    MsgBox("Deference between Circle R and Approach r (R-r) is Minus Value.", , "Error!")
                Else
                    MsgBox("円の半径とアプローチ円の半径の差に、マイナス値が入っています。", , "エラー！")
                End If
                Return False
            End If

            ' G92 = 1 makes both programs start with a G92 that sets the current position as X0
            ' Y0, with Z at the rapid height.
            If RdoBtnYes.Checked = True Then
                G92 = 1
            Else
                G92 = 0
            End If

            ' DataUnit sets the scale used when importing: 2 for the 1/1000 button, 3 for the
            ' remaining button and 1 for rbnUnit1.
            If rbnUnit1.Checked = True Then
                DataUnit = 1
            ElseIf rbnUnit1000.Checked = True Then
                DataUnit = 2
            Else
                DataUnit = 3
            End If

            ' The Z feed is read only in this branch, so an empty or bad Z feed box is ignored
            ' when G00 descent is chosen.
            If rbnG01.Checked Then
                If txtZFeed.Text = "" Then
                    If English Then
                        MsgBox("Z Down G01 is selected. and No Feed rate. ", , "Error!")
                    Else
                        MsgBox("Ｇ０１が選択されていて、送り速度がありません。", , "エラー！")
                    End If
                    Return False
                End If
                ZFeed = txtZFeed.Text
                If ZFeed <= 0 Then
                    If English Then
                        MsgBox("Z Down Feed Rate is Minus Value.", , "Error!")
                    Else
                        MsgBox("Ｚの下降の送り速度が０かマイナスです。", , "エラー！")
                    End If
                    Return False
                End If
                G01Mode = 1
            Else
                G01Mode = 0
            End If

            ' NCflag is passed to GetData on import and saved in the settings file.
            If rbnNC.Checked Then
                NCflag = 1
            Else
                NCflag = 0
            End If

            If txtDir.Text = "" Or txtFile.Text = "" Or txtFile2.Text = "" Then
                If English Then
                    MessageBox.Show("There is no Holder or File name.", "Error!")
                Else
                    MessageBox.Show("ディレクトリまたはファイル名がありません。", "エラー！")
                End If

                Return False
            Else
                ' Folder and name are joined with a backslash, and neither is checked for
                ' existence here.
                FilePath = txtDir.Text & "\" & txtFile.Text
                FilePath2 = txtDir.Text & "\" & txtFile2.Text
            End If

            ' Area1 is cleared so that each validation redraws the circles from scratch.
            Num = 0
            Num2 = DataGridView1.RowCount
            Area1.clear()
            For i As Integer = 0 To Num2 - 1
                ' Empty cells convert to 0, so an empty row reads as all zeros and ends the scan.
                Xv = DataGridView1.Item(0, i).Value
                Yv = DataGridView1.Item(1, i).Value
                Zv = DataGridView1.Item(2, i).Value
                Dv = DataGridView1.Item(3, i).Value

                'グラフ表示
                d(1) = Xv
                d(2) = Yv
                d(3) = Dv / 2 '中心から半径を表示
                Area1.Crcl(d)

                ' A row with all four values zero ends the list, and rows after it are never
                ' checked or written. Example: rows A, B, 0 0 0 0, C give Num = 2.
                If Xv = 0 And Yv = 0 And Zv = 0 And Dv = 0 Then
                    Exit For
                End If


                ' The tool must fit inside the approach limit. Example: a diameter of 20 with R-r
                ' 2 allows a tool radius up to 8. A 16 mm tool passes, but an 18 mm tool, with
                ' radius 9, fails. Finish stock is not part of this check.
                If CutR > (Dv / 2 - MinusRr) Then
                    If English Then
                        MsgBox("Cutter Radius is bigger than Approach Radius.  Circle Diameter = " & Dv, , "Error!")
                    Else
                        MsgBox("工具径がアプローチ円弧より大きいです。 円直径 ＝ " & Dv, , "エラー！")
                    End If
                    Return False
                End If
                Num += 1
            Next i
            ' An empty grid, or one that starts with the terminator, counts as a failure.
            If Num = 0 Then
                If English Then
                    MsgBox("There is no data for cutting.", , "Error!")
                Else
                    MsgBox("切削データがありません。", , "エラー！")
                End If

                Return False
            Else
                If ist = 1 Then
                    If English Then
                        MsgBox("Data is " & Num & " Lines.")
                    Else
                        MsgBox("データは " & Num & " 行です。")
                    End If
                End If
                Return True
            End If
        Catch ex As Exception
            ' Text that is not a number, in a box or in the table, cannot be converted.
            MsgBox(ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Writes the cutting program to FilePath and then the confirmation program to FilePath2, both
    ''' from the rows and settings that analysis has just validated.
    ''' </summary>
    Private Sub btnExe_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExe.Click
        ' Square root of 2 to eight places, used to get the 45-degree offset
        ' Approach45 = ApproachR / Root2.
        Dim Root2 As Double = 1.41421356

        Try
            If analysis(1) = False Then Exit Sub
            ' One prompt covers both files; if either exists and the user cancels, neither is
            ' written.
            If System.IO.File.Exists(FilePath) Or System.IO.File.Exists(FilePath2) Then
                If English Then
                    If MessageBox.Show("NC File is already exist.  Over Write? ", "Confirmation", MessageBoxButtons.OKCancel) = DialogResult.Cancel Then
                        Exit Sub
                    End If
                Else
                    If MessageBox.Show("ＮＣファイル名が既に存在します。上書きしますか？", "確認", MessageBoxButtons.OKCancel) = DialogResult.Cancel Then
                        Exit Sub
                    End If
                End If
            End If  'ファイルの存在確定チェック
            ' curR1 is reused in the confirmation loop as the Z feed-change height, not as a
            ' radius.
            Dim curR, curR1, Approach45, ApproachR, zpint As Double
            Dim Count As Integer
            Dim sw As New System.IO.StreamWriter(FilePath)
            Dim sw2 As System.IO.StreamWriter
            ' The header holds the tape marks and comments with tool size, finish stock and rapid
            ' height. Spindle speed, feed and spindle start (M03) follow.
            sw.WriteLine("%")
            sw.WriteLine("(Circle Fixed Cycle  --TOOL CENTER)")
            sw.WriteLine("(TOOL " & Format(CutD, "0.00") & " PAI  LEFT FOR FINISH " & Format(SiageSiro, "0.00") & " MM)")
            sw.WriteLine("(Rapid Move Z Height " & Format(RapidZ, "0.00") & ")")
            ' Without G92, Z is raised to the rapid height only when that height is above Zv, and
            ' the shared X0Y0 setting adds a move to the origin.
            If G92 = 1 Then
                sw.WriteLine("G90G92X0Y0Z" & Format(RapidZ, "0.000"))
            Else
                If RapidZ > Zv Then
                    sw.WriteLine("G90G00Z" & Format(RapidZ, "0.000"))
                End If
                If X0Y0 = 1 Then
                    sw.WriteLine("G90G00X0Y0")
                End If
            End If
            sw.WriteLine("S" & Format(Speed, "0"))
            sw.WriteLine("F" & Format(Feed, "0"))
            sw.WriteLine("M03")

            ' Each validated row gets one block: a rapid move to the centre, the Z descent, a
            ' straight move to the approach arc's 45-degree point, the entry arc, Kaisu full laps,
            ' the exit arc and a return to the centre.
            For i As Integer = 0 To Num - 1
                Xv = DataGridView1.Item(0, i).Value
                Yv = DataGridView1.Item(1, i).Value
                Zv = DataGridView1.Item(2, i).Value
                Dv = DataGridView1.Item(3, i).Value

                ' curR is the tool-centre radius of the cutting lap: circle radius, less tool
                ' radius, less finish stock. ApproachR is the approach-arc radius, and Approach45 is
                ' the X and Y offset of its 45-degree point. Example: diameter 20, tool 6, stock
                ' 0.5 and R-r 2 give curR 6.5, ApproachR 4.5 and Approach45 3.182.
                curR = Dv / 2 - CutR - SiageSiro
                ApproachR = curR - MinusRr
                Approach45 = ApproachR / Root2

                sw.WriteLine("(----  NO " & Format(i + 1, "0") & "  ----)")
                sw.WriteLine("(X " & Format(Xv, "0.000") & "  Y " & Format(Yv, "0.000") & "  Z " & Format(Zv, "0.000") & ")")
                sw.WriteLine("(Circle " & Format(Dv, "0.000") & " Pai  " & "  Approach " & Format(ApproachR, "0.000") & " R)")

                sw.WriteLine("G00X" & Format(Xv, "0.000") & "Y" & Format(Yv, "0.000"))
                ' zpint is where the rapid or G01 descent stops. Example: with Z -5 and a
                ' feed-change height of 2, zpint is -3, and a G01 feed then runs from -3 to -5.
                If ZFchange > 0 Then
                    zpint = Zv + ZFchange
                Else
                    zpint = Zv
                End If
                ' When the rapid height is not above the depth, no Z moves are written. An
                ' optional stop (M01) and a spindle start (M03) take their place, here and after
                ' the circle.
                If RapidZ > Zv Then 'Ｚの現在値より届い部分から切削開始
                    If G01Mode = 1 Then
                        ' The descent uses ZFeed; the next F word sets the cutting feed back for
                        ' the moves that follow.
                        sw.WriteLine("G01Z" & Format(zpint, "0.000") & "F" & Format(ZFeed, "0"))
                        sw.WriteLine("F" & Format(Feed, "0"))
                    Else
                        sw.WriteLine("G00Z" & Format(zpint, "0.000"))
                    End If
                    If ZFchange > 0 Then
                        sw.WriteLine("G01Z" & Format(Zv, "0.000"))
                    End If
                Else
                    sw.WriteLine("M01")
                    sw.WriteLine("M03")
                End If
                ' Straight feed from the centre to the approach arc's 45-degree point. With the
                ' example above and the centre at 0,0, this is X3.182 Y5.182.
                sw.WriteLine("G01X" & Format(Xv + Approach45, "0.000") & "Y" & Format(Yv + MinusRr + Approach45, "0.000"))
                sw.WriteLine("G03X" & Format(Xv, "0.000") & "Y" & Format(Yv + curR, "0.000") & "I" & Format(-Approach45, "0.000") & "J" & Format(-Approach45, "0.000"))
                ' Each G03 here starts and ends at the same point, with its centre curR below at
                ' (Xv, Yv), so it is a full circle; Kaisu 3 writes three laps.
                For Count = 1 To Kaisu
                    sw.WriteLine("G03X" & Format(Xv, "0.000") & "Y" & Format(Yv + curR, "0.000") & "I0J" & Format(-curR, "0.000"))
                Next

                ' The exit arc mirrors the entry about the vertical line through the circle
                ' centre. It uses the same centre (Xv, Yv+MinusRr) and radius ApproachR. The next
                ' line takes the tool straight back to the centre.
                sw.WriteLine("G03X" & Format(Xv - Approach45, "0.000") & "Y" & Format(Yv + MinusRr + Approach45, "0.000") & "I0J" & Format(-(ApproachR), "0.000"))
                sw.WriteLine("G01X" & Format(Xv, "0.000") & "Y" & Format(Yv, "0.000"))
                ' Retracts to the rapid height only when that height is above this circle's depth.
                If RapidZ > Zv Then
                    sw.WriteLine("G00Z" & Format(RapidZ, "0.000"))
                Else
                    sw.WriteLine("M01")
                    sw.WriteLine("M03")
                End If

            Next i
            ' Returns to the origin only when the program began with G92 or the shared X0Y0
            ' setting is 1; M05 then stops the spindle and M02 ends the program.
            If G92 = 1 Or X0Y0 = 1 Then sw.WriteLine("G00X0Y0")
            sw.WriteLine("M05")
            sw.WriteLine("M02")
            sw.WriteLine("%")
            sw.Close()

            '次に確認NCを書く
            sw2 = New System.IO.StreamWriter(FilePath2)
            sw2.WriteLine("%")
            sw2.WriteLine("(Circle Confirm location  --TOOL CENTER)")
            sw2.WriteLine("(TOOL " & Format(CutD, "0.00") & " PAI  LEFT FOR FINISH " & Format(SiageSiro, "0.00") & " MM)")
            sw2.WriteLine("(Rapid Move Z Height " & Format(RapidZ, "0.00") & " Confirm Z Height " & Format(ZConf, "0") & " UP)")

            If G92 = 1 Then
                sw2.WriteLine("G90G92X0Y0Z" & Format(RapidZ, "0.000"))
            Else
                If RapidZ > Zv Then
                    sw2.WriteLine("G90G00Z" & Format(RapidZ, "0.000"))
                End If
                If X0Y0 = 1 Then
                    sw2.WriteLine("G90G00X0Y0")
                End If
            End If
            sw2.WriteLine("S" & Format(Speed, "0"))
            sw2.WriteLine("F" & Format(Feed, "0"))
            sw2.WriteLine("M03")
            For i As Integer = 0 To Num - 1
                Xv = DataGridView1.Item(0, i).Value
                Yv = DataGridView1.Item(1, i).Value
                Zv = DataGridView1.Item(2, i).Value
                Dv = DataGridView1.Item(3, i).Value

                curR = Dv / 2 - CutR - SiageSiro
                ApproachR = curR - MinusRr
                Approach45 = ApproachR / Root2
                ' zpint here is the trace height. Example: a depth of -5 with ZConf 10 traces at
                ' Z5.
                zpint = Zv + ZConf
                If ZFchange > 0 Then
                    curR1 = Zv + ZFchange
                Else
                    curR1 = Zv
                End If

                sw2.WriteLine("(----  NO " & Format(i + 1, "0") & "  ----)")
                sw2.WriteLine("(X " & Format(Xv, "0.000") & "  Y " & Format(Yv, "0.000") & "  Z " & Format(Zv, "0.000") & ")")

                sw2.WriteLine("G00X" & Format(Xv, "0.000") & "Y" & Format(Yv, "0.000"))
                ' The descent matches the cutting program and ends at the depth; M01 then stops
                ' there, before the lift to zpint.
                If RapidZ > Zv Then 'Ｚの現在値より届い部分から切削開始
                    If G01Mode = 1 Then
                        sw2.WriteLine("G01Z" & Format(curR1, "0.000") & "F" & Format(ZFeed, "0"))
                        sw2.WriteLine("F" & Format(Feed, "0"))
                    Else
                        sw2.WriteLine("G00Z" & Format(curR1, "0.000"))
                    End If
                    If ZFchange > 0 Then
                        sw2.WriteLine("G01Z" & Format(Zv, "0.000"))
                    End If
                End If
                ' M01 is written whether or not a descent happened, and the circle size comment
                ' follows it.
                sw2.WriteLine("M01")
                sw2.WriteLine("(Circle " & Format(Dv, "0.000") & " Pai  " & "  Approach " & Format(ApproachR, "0.000") & " R)")
                sw2.WriteLine("M03")
                ' Lifts to the trace height only when the rapid height is above the depth;
                ' otherwise the trace runs at the current Z.
                If RapidZ > Zv Then sw2.WriteLine("G00Z" & Format(zpint, "0.000"))

                sw2.WriteLine("G01X" & Format(Xv + Approach45, "0.000") & "Y" & Format(Yv + MinusRr + Approach45, "0.000"))
                sw2.WriteLine("G03X" & Format(Xv, "0.000") & "Y" & Format(Yv + curR, "0.000") & "I" & Format(-Approach45, "0.000") & "J" & Format(-Approach45, "0.000"))
                ' A single full lap, whatever Kaisu is.
                sw2.WriteLine("G03X" & Format(Xv, "0.000") & "Y" & Format(Yv + curR, "0.000") & "I0J" & Format(-curR, "0.000"))
                sw2.WriteLine("G03X" & Format(Xv - Approach45, "0.000") & "Y" & Format(Yv + MinusRr + Approach45, "0.000") & "I0J" & Format(-(ApproachR), "0.000"))
                sw2.WriteLine("G01X" & Format(Xv, "0.000") & "Y" & Format(Yv, "0.000"))
                If RapidZ > Zv Then
                    sw2.WriteLine("G00Z" & Format(RapidZ, "0.000"))
                Else
                    sw2.WriteLine("M01")
                    sw2.WriteLine("M03")
                End If

            Next i
            If G92 = 1 Or X0Y0 = 1 Then sw2.WriteLine("G00X0Y0")
            sw2.WriteLine("M05")
            sw2.WriteLine("M02")
            sw2.WriteLine("%")
            sw2.Close()

            If English Then
                MessageBox.Show("finished!", "Confirmation")
            Else
                MessageBox.Show("完了！", "確認")
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the folder picker at the current folder text and copies the choice back only on OK.
    ''' </summary>
    Private Sub btnSelect_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSelect.Click

        FolderBrowserDialog1.SelectedPath = txtDir.Text()
        If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then
            txtDir.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Closing runs FormCircle_FormClosing, which saves the settings and the grid.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Saves the settings to CirCycleC.ini and the grid rows to CirCycleData.ini in the startup
    ''' folder. The line order must match the reads in FormCircle_Load. It is ten text boxes, then
    ''' four choice flags (G92, unit 1 to 3, G01 descent, NC data), then the folder and the two file
    ''' names. Write errors are shown, but the form still closes.
    ''' </summary>
    Private Sub FormCircle_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Try
            ' Curdr is set to Application.StartupPath in FormCircle_Load.
            Dim sw As New System.IO.StreamWriter(Curdr & "\CirCycleC.ini")
            sw.WriteLine(txtDia.Text)
            sw.WriteLine(txtD.Text)
            sw.WriteLine(txtKaisu.Text)
            sw.WriteLine(txtFeed.Text)
            sw.WriteLine(txtSpeed.Text)
            sw.WriteLine(txtZrapid.Text)
            sw.WriteLine(txtZFeed.Text)
            sw.WriteLine(txtRr.Text)
            sw.WriteLine(txtZFchange.Text)
            sw.WriteLine(txtConfirm.Text)
            ' The flags come from the buttons directly, so they reflect the form even if analysis
            ' never ran.
            If RdoBtnYes.Checked = True Then
                sw.WriteLine("1")
            Else
                sw.WriteLine("0")
            End If
            If rbnUnit1.Checked Then
                sw.WriteLine("1")
            ElseIf rbnUnit1000.Checked Then
                sw.WriteLine("2")
            Else
                sw.WriteLine("3")
            End If
            If rbnG01.Checked Then
                sw.WriteLine("1")
            Else
                sw.WriteLine("0")
            End If
            If rbnNC.Checked Then
                sw.WriteLine("1")
            Else
                sw.WriteLine("0")
            End If
            sw.WriteLine(txtDir.Text)
            sw.WriteLine(txtFile.Text)
            sw.WriteLine(txtFile2.Text)
            sw.Close()
            ' One line per row, with values separated by single spaces, stopping at the first
            ' all-zero row; FormCircle_Load splits each line on that space.
            Dim sw2 As New System.IO.StreamWriter(Curdr & "\CirCycleData.ini")
            Num2 = DataGridView1.RowCount
            For i As Integer = 0 To Num2 - 1
                Xv = DataGridView1.Item(0, i).Value
                Yv = DataGridView1.Item(1, i).Value
                Zv = DataGridView1.Item(2, i).Value
                Dv = DataGridView1.Item(3, i).Value
                If Xv = 0 And Yv = 0 And Zv = 0 And Dv = 0 Then
                    Exit For
                End If
                sw2.WriteLine(Xv & " " & Yv & " " & Zv & " " & Dv)
            Next
            sw2.Close()
        Catch ex As Exception
            If English Then
                MsgBox(Curdr & "CirCycleC.ini or CirCycleData.ini file is can't Write." & vbCrLf & ex.Message, , "Error!")
            Else
                MsgBox(Curdr & "CirCycleC.ini または、CirCycleData.iniファイルが書き込めません。" & vbCrLf & ex.Message, , "エラー！")
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Restores the settings and grid saved at close, then relabels the form when English is set.
    ''' Either file may be absent, and a missing one is skipped.
    ''' </summary>
    Private Sub FormCircle_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Curdr = Application.StartupPath
        Try
            ' Lines are read in the order FormCircle_FormClosing wrote them; the four numeric
            ' flags sit between the text boxes and the folder line.
            If System.IO.File.Exists(Curdr & "\CirCycleC.ini") Then
                Dim sr As New System.IO.StreamReader(Curdr & "\CirCycleC.ini")
                txtDia.Text = sr.ReadLine()
                txtD.Text = sr.ReadLine
                txtKaisu.Text = sr.ReadLine
                txtFeed.Text = sr.ReadLine
                txtSpeed.Text = sr.ReadLine
                txtZrapid.Text = sr.ReadLine
                txtZFeed.Text = sr.ReadLine
                txtRr.Text = sr.ReadLine
                txtZFchange.Text = sr.ReadLine
                txtConfirm.Text = sr.ReadLine
                ' These lines convert implicitly to the shared numeric flags. Text that is not a
                ' number throws, shows the error message and leaves the remaining fields unread.
                G92 = sr.ReadLine
                DataUnit = sr.ReadLine
                G01Mode = sr.ReadLine
                NCflag = sr.ReadLine

                If G92 = 1 Then
                    RdoBtnYes.Checked = True
                Else
                    RdoBtnNo.Checked = True
                End If
                ' Any DataUnit other than 1 or 2 selects the 1/100 button, matching the value 3
                ' that analysis sets for it.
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
                txtDir.Text = sr.ReadLine
                txtFile.Text = sr.ReadLine
                txtFile2.Text = sr.ReadLine
                sr.Close()
            End If
            If System.IO.File.Exists(Curdr & "\CirCycleData.ini") Then
                Dim ss As String
                Dim sr2 As New System.IO.StreamReader(Curdr & "\CirCycleData.ini")
                ' i assumes the grid starts with no data rows, so line n fills row n.
                Dim i As Integer = 0
                Dim data1() As String
                Do
                    ss = sr2.ReadLine()
                    If ss Is Nothing = True Then
                        Exit Do
                    End If
                    ' A line with fewer than four space-separated fields throws and stops the load
                    ' at that line.
                    data1 = ss.Split(CChar(" "))
                    DataGridView1.Rows.Add()
                    DataGridView1.Item(0, i).Value = CDbl(data1(0))
                    DataGridView1.Item(1, i).Value = CDbl(data1(1))
                    DataGridView1.Item(2, i).Value = CDbl(data1(2))
                    DataGridView1.Item(3, i).Value = CDbl(data1(3))
                    i += 1
                Loop
                sr2.Close()
            End If
            ' Only English changes the texts; otherwise the designer texts stay as they are.
            If English Then
                Me.Text = "Circle Fixed Cycle   ( Tool Center ) "
                Label1.Text = "Circle Fixed Cycle (Tool Center)"
                Label19.Text = "Height of Rapid Move"
                Label6.Text = "Z Down"
                Label3.Text = "Deference Circle R and Approach r (R-r)"
                Label2.Text = "Diameter :"
                Label18.Text = "Left for Finish"
                Label39.Text = "Cut Times :"
                Label20.Text = "Times"
                Label7.Text = "Feed Rate :"
                Label14.Text = "Spindle Speed :"
                RdoBtnYes.Text = "Yes"
                RdoBtnNo.Text = "No"
                Label4.Text = "When No D Point"
                rbnNC.Text = "NC Data"
                rbnNoNC.Text = "Others"
                btnRead.Text = "Add Read Data"
                btnWrite.Text = "Write Data"
                btnClear.Text = "Clear Data"
                btnInsert.Text = "Insert Line"
                btnInputZ.Text = "Input Z Value"
                btnInputD.Text = "Input Diameter"
                btnSelect.Text = "Select"
                Label17.Text = "Write Folder :"
                Label16.Text = "NC Fie Name :"
                Label15.Text = "Confirm NC :"
                btnEditC.Text = "EDIT"
                btnEditF.Text = "EDIT"
                BtnTimeA.Text = "TIME"
                btnExe.Text = "Start"
                btnCancel.Text = "Cancel"
                BtnDisp.Text = "NC Data"
                btnKakunin.Text = "Confirm NC"
                Label11.Text = "TOOL"
                Label21.Text = "Cutting Feed Height"
                Label22.Text = "Above"
                Label23.Text = "Adjust Z"
                Label24.Text = "Confirm Z Height"
                Label25.Text = "Above"
            End If
        Catch ex As Exception
            If English Then
                MsgBox(Curdr & "\CirCycleC.ini or \CirCycleCData.ini file can't Read." & vbCrLf & ex.Message, , "Error!")
            Else
                MsgBox(Curdr & "\CirCycleC.iniまたは、\CirCycleCData.iniファイルが読めません。" & vbCrLf & ex.Message, , "エラー！")
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Re-runs analysis silently to rebuild FilePath, then draws the cutting program through
    ''' ncplotC. A return of 1 means it could not be plotted; any other value opens FormGraphCircle
    ''' modally.
    ''' </summary>
    Private Sub BtnDisp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnDisp.Click
        Dim f As New FormGraphCircle()

        If analysis(0) = False Then Exit Sub
        If System.IO.File.Exists(FilePath) Then
            '  グラフィック表示処理
            If ncplotC(FilePath) = 1 Then
                If English Then
                    MessageBox.Show("Ther is an Error. and Can't Display.", "Confirmation")
                Else
                    MessageBox.Show("エラーがあるので描画できません。", "確認")
                End If
            Else
                f.ShowDialog()
            End If  '描画
        Else
            If English Then
                MessageBox.Show("There is no NC file.", "Confirmation")
            Else
                MessageBox.Show("ＮＣファイル名が存在しません。", "確認")
            End If
        End If  'ファイルの存在確認
    End Sub

    ''' <summary>
    ''' Works like BtnDisp_Click, but for the confirmation program at FilePath2.
    ''' </summary>
    Private Sub btnKakunin_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnKakunin.Click

        Dim f As New FormGraphCircle()

        If analysis(0) = False Then Exit Sub

        If System.IO.File.Exists(FilePath2) Then
            '  グラフィック表示処理
            If ncplotC(FilePath2) = 1 Then
                If English Then
                    MessageBox.Show("Ther is an Error. and Can't Display.", "Confirmation")
                Else
                    MessageBox.Show("エラーがあるので描画できません。", "確認")
                End If
            Else
                f.ShowDialog()
            End If  '描画
        Else
            If English Then
                MessageBox.Show("There is no Confirm NC location File.", "Confirmation")
            Else
                MessageBox.Show("確認ファイル名が存在しません。", "確認")
            End If
        End If  'ファイルの存在確認
    End Sub

    ''' <summary>
    ''' Adds the value in TxtZadd to the Z column of every row before the first all-zero row; the
    ''' row count is shown before the change. Example: Z -5 with an add value of 1 becomes -4.
    ''' </summary>
    Private Sub btnZadd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnZadd.Click

        If Not IsNumeric(TxtZadd.Text) Then
            If English Then
                MsgBox("There is no Add Value.", , "Error!")
            Else
                MsgBox("追加する値がありません。", , "エラー！")
            End If
            Exit Sub
        End If
        Dim AddZ As Double
        AddZ = TxtZadd.Text
        Num = 0
        Num2 = DataGridView1.RowCount
        For i As Integer = 0 To Num2 - 1
            Xv = DataGridView1.Item(0, i).Value
            Yv = DataGridView1.Item(1, i).Value
            Zv = DataGridView1.Item(2, i).Value
            Dv = DataGridView1.Item(3, i).Value

            ' Counting stops at the terminator so the all-zero row keeps its zeros and still ends
            ' the list.
            If Xv = 0 And Yv = 0 And Zv = 0 And Dv = 0 Then
                Exit For
            End If

            Num += 1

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

        For i As Integer = 0 To Num - 1
            ' Cell values are Objects, so += here is a late-bound addition on the stored value.
            DataGridView1.Item(2, i).Value += AddZ
        Next

    End Sub

    ''' <summary>
    ''' Sets the Z column of every row before the terminator to the value in TextZ; the terminator
    ''' itself is left unchanged.
    ''' </summary>
    Private Sub btnInputZ_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInputZ.Click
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
        For i As Integer = 0 To Num2 - 1
            Xv = DataGridView1.Item(0, i).Value
            Yv = DataGridView1.Item(1, i).Value
            Zv = DataGridView1.Item(2, i).Value
            Dv = DataGridView1.Item(3, i).Value

            If Xv = 0 And Yv = 0 And Zv = 0 And Dv = 0 Then
                Exit For
            End If

            Num += 1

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

        For i As Integer = 0 To Num - 1
            DataGridView1.Item(2, i).Value = ValueZ
        Next

    End Sub

    ''' <summary>
    ''' Sets the diameter column of every row before the terminator to the value in TextD; the
    ''' terminator itself is left unchanged.
    ''' </summary>
    Private Sub btnInputD_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInputD.Click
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
        For i As Integer = 0 To Num2 - 1
            Xv = DataGridView1.Item(0, i).Value
            Yv = DataGridView1.Item(1, i).Value
            Zv = DataGridView1.Item(2, i).Value
            Dv = DataGridView1.Item(3, i).Value

            If Xv = 0 And Yv = 0 And Zv = 0 And Dv = 0 Then
                Exit For
            End If

            Num += 1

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

        For i As Integer = 0 To Num - 1
            DataGridView1.Item(3, i).Value = ValueD
        Next

    End Sub


    ''' <summary>
    ''' Appends rows read from a chosen file, which GetData parses line by line using the unit scale
    ''' and NC-data flag taken from the form at click time.
    ''' </summary>
    Private Sub btnRead_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRead.Click
        Dim reads As String
        Dim fn As String
        Dim Tani As Double
        Dim stArray(4) As Double
        Try
            If rbnUnit1.Checked = True Then
                DataUnit = 1
            ElseIf rbnUnit1000.Checked = True Then
                DataUnit = 2
            Else
                DataUnit = 3
            End If

            If rbnNC.Checked Then
                NCflag = 1
            Else
                NCflag = 0
            End If
            If OpenFileDialog1.ShowDialog() = DialogResult.Cancel Then Exit Sub
            fn = OpenFileDialog1.FileName
            ' Tani is the scale passed to GetData for the no-decimal-point choice: 0.001 for
            ' 1/1000, 0.01 for 1/100, otherwise 1.
            If DataUnit = 2 Then
                Tani = 0.001
            ElseIf DataUnit = 3 Then
                Tani = 0.01
            Else
                Tani = 1
            End If
            Ssr = New System.IO.StreamReader(fn)
            Dim j As Integer = DataGridView1.RowCount - 1
            Do
                reads = Ssr.ReadLine()
                If reads Is Nothing Then Exit Do
                'シミュレーションで回転やG68,G51を取り込んで計算
                If GetData(Tani, NCflag, reads, 4, stArray) = True Then
                    ' An all-zero result is skipped, since such a row would end the list for every
                    ' other handler.
                    If stArray(1) = 0 And stArray(2) = 0 And stArray(3) = 0 And stArray(4) = 0 Then Continue Do

                    DataGridView1.Rows.Add()
                    DataGridView1.Item(0, j).Value = stArray(1)
                    DataGridView1.Item(1, j).Value = stArray(2)
                    DataGridView1.Item(2, j).Value = stArray(3)
                    DataGridView1.Item(3, j).Value = stArray(4)
                    j += 1
                End If
            Loop
            Ssr.Close()
            If English Then
                MsgBox(j & " lines are read.")
            Else
                MsgBox(j & " 件読み込みました。")
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
            ' Ssr is a shared reader, so it is closed here as well when parsing fails.
            Ssr.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Saves the rows before the terminator in the same space-separated layout that
    ''' CirCycleData.ini uses.
    ''' </summary>
    Private Sub btnWrite_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnWrite.Click

        Try
            SaveFileDialog1.FileName = "CircleData"
            If SaveFileDialog1.ShowDialog() = DialogResult.Cancel Then Exit Sub
            Dim sw As New System.IO.StreamWriter(SaveFileDialog1.FileName)

            Num2 = DataGridView1.RowCount
            For i As Integer = 0 To Num2 - 1
                Xv = DataGridView1.Item(0, i).Value
                Yv = DataGridView1.Item(1, i).Value
                Zv = DataGridView1.Item(2, i).Value
                Dv = DataGridView1.Item(3, i).Value
                If Xv = 0 And Yv = 0 And Zv = 0 And Dv = 0 Then
                    Exit For
                End If

                sw.WriteLine(Xv & " " & Yv & " " & Zv & " " & Dv)

            Next
            sw.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Empties the grid, so the next analysis reports no cutting data.
    ''' </summary>
    Private Sub btnClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClear.Click
        DataGridView1.Rows.Clear()
    End Sub

    ''' <summary>
    ''' Colours of the cell being edited, saved at begin-edit and restored at end-edit; only one
    ''' cell's colours are held at a time.
    ''' </summary>
    Dim OrgColorB As Color
    Dim OrgColorF As Color
    Private Sub DataGridView1_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles DataGridView1.CellBeginEdit
        '必要な情報をControl Property等から入手
        Dim col As Integer = DataGridView1.CurrentCellAddress.X
        Dim row As Integer = DataGridView1.CurrentCellAddress.Y

        '現在の色を記録
        OrgColorB = DataGridView1.Item(col, row).Style.BackColor
        OrgColorF = DataGridView1.Item(col, row).Style.ForeColor

        'セルの色を変える: 背景淡青色、文字濃青色
        DataGridView1.Item(col, row).Style.BackColor = Color.Aqua
        DataGridView1.Item(col, row).Style.ForeColor = Color.DarkBlue
    End Sub


    Private Sub DataGridView1_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit
        Dim col As Integer = DataGridView1.CurrentCellAddress.X
        Dim row As Integer = DataGridView1.CurrentCellAddress.Y

        '色を元に戻す
        DataGridView1.Item(col, row).Style.BackColor = OrgColorB
        DataGridView1.Item(col, row).Style.ForeColor = OrgColorF

    End Sub

    Private Sub btnInsert_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInsert.Click
        ' Inserts a row above the current one with "0" in its first cell and the other cells
        ' empty. Left as is, that row reads as all zeros and ends the list at that point.
        Dim row As Integer = DataGridView1.CurrentCell.RowIndex
        DataGridView1.Rows.Insert(row, "0")
    End Sub


    ''' <summary>
    ''' Opens the cutting program in the editor named by UseEditor, with the path quoted so a folder
    ''' with spaces passes as one argument.
    ''' </summary>
    Private Sub btnEditF_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEditF.Click
        If txtDir.Text = "" Or txtFile.Text = "" Then
            If English Then
                MsgBox("Fill out the Directory & FileName.", , "Error!")
            Else
                MsgBox("ディレクトリとファイル名を埋めてください。", , "エラー！")
            End If
            Exit Sub
        End If

        FilePath = txtDir.Text & "\" & txtFile.Text
        Shell(UseEditor & " """ & FilePath.Replace("\", IO.Path.DirectorySeparatorChar) & """ ", AppWinStyle.NormalFocus)

    End Sub

    ''' <summary>
    ''' Opens the confirmation program in the editor named by UseEditor, with the path quoted like
    ''' the cutting program's.
    ''' </summary>
    Private Sub btnEditC_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEditC.Click
        If txtDir.Text = "" Or txtFile2.Text = "" Then
            If English Then
                MsgBox("Fill out the Directory & FileName.", , "Error!")
            Else
                MsgBox("ディレクトリとファイル名を埋めてください。", , "エラー！")
            End If
            Exit Sub
        End If

        FilePath2 = txtDir.Text & "\" & txtFile2.Text
        Shell(UseEditor & " """ & FilePath2.Replace("\", IO.Path.DirectorySeparatorChar) & """ ", AppWinStyle.NormalFocus)

    End Sub

    ''' <summary>
    ''' Checks the form and passes the rapid height to the time calculation through Pmd(3), then
    ''' runs GetNcTime on the cutting program. A return of 1 means failure; otherwise FormNcTime is
    ''' shown with the file name.
    ''' </summary>
    Private Sub BtnTimeA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnTimeA.Click

        Dim f As New FormNcTime()
        If analysis(0) = False Then Exit Sub

        If System.IO.File.Exists(FilePath) Then
            ' measure time  
            Pmd(3) = RapidZ
            If GetNcTime(FilePath) = 1 Then
                If English Then
                    MessageBox.Show("Ther is an Error. and Can't Excecute.", "Confirmation")
                Else
                    MessageBox.Show("エラーがあるので実行できません。", "確認")
                End If
            Else
                f.LblFile.Text = txtFile.Text
                f.ShowDialog()
            End If

        Else
            If English Then
                MessageBox.Show("There is no NC file.", "Confirmation")
            Else
                MessageBox.Show("ＮＣファイル名が存在しません。", "確認")
            End If
        End If 'ファイルの存在確認


    End Sub

End Class
