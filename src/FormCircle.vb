' Generates two NC programs from a grid of rows holding X, Y, Z and circle diameter: one cuts each
' circle with G41 cutter compensation, and one checks the path. The form also lets the user
' import, save, edit, plot and time these programs. analysis validates the form fields and copies
' them into shared variables that btnExe_Click and the viewer buttons then read. It also builds
' both output paths and counts the rows before the first all-zero row, so btnExe_Click depends on
' it succeeding first. Settings and grid rows persist through two ini files, written on closing
' and read on load in the same order.
Imports System.IO

Partial Public Class FormCircle
    ''' <summary>
    ''' Path of the cutting program, joined from the folder box and the first file name by analysis
    ''' or btnEditF_Click; btnExe_Click writes it and the display and time buttons read it.
    ''' </summary>
    Dim FilePath As String
    ''' <summary>
    ''' Path of the confirmation program, built from the same folder and the second file name by
    ''' analysis or btnEditC_Click.
    ''' </summary>
    Dim FilePath2 As String
    ''' <summary>
    ''' Count of grid rows before the first all-zero row; analysis sets it and btnExe_Click emits
    ''' exactly that many circles, while the Z and diameter buttons recompute it for their own
    ''' updates.
    ''' </summary>
    Dim Num As Integer
    ''' <summary>
    ''' Total grid row count, used as the upper bound of each scan.
    ''' </summary>
    Dim Num2 As Integer
    ''' <summary>
    ''' Scratch values for the row being read: X, Y, Z and circle diameter. They are shared fields,
    ''' so after a scan they keep the last row read, and btnExe_Click compares that Zv with RapidZ
    ''' before its loops.
    ''' </summary>
    Dim Xv As Double
    Dim Yv As Double
    Dim Zv As Double
    Dim Dv As Double
    ''' <summary>
    ''' Cell colours saved by CellBeginEdit and put back by CellEndEdit; there is one pair, so it
    ''' always belongs to the cell currently being edited.
    ''' </summary>
    Dim OrgColorF As Color
    Dim OrgColorB As Color

    ''' <summary>
    ''' Validates the inputs and loads them into the shared settings that the generator and viewers
    ''' read, returning False after the first failing check has shown its message. Each value is
    ''' converted before it is tested, so a conversion error jumps to the Catch. With ist = 1, a
    ''' successful run also reports the row count; with ist = 0, as the display and time buttons
    ''' call it, success is silent.
    ''' </summary>
    Private Function analysis(ByVal ist As Integer) As Boolean
        Dim px(3) As Double
        Dim i As Integer

        Try
            ' Every required box must be non-empty; the Z feed box is missing here because it is
            ' checked later, and only when G01 descent is chosen.
            If txtZrapid.Text = "" Or '早送り高さ
                txtRr.Text = "" Or
                txtZFchange.Text = "" Or
                txtConfirm.Text = "" Or
                txtDia.Text = "" Or '直径
                txtD.Text = "" Or '工具番号
                txtFeed.Text = "" Or '送り速度
                txtSpeed.Text = "" Or 'Ｓ速度
                txtKaisu.Text = "" Then '切削回数
                If English Then
                    MsgBox("Fill out the Blank, except light blue blank.", , "Error!")
                Else
                    MsgBox("空白のデータがあります。水色以外の空白部分を入力してください。", , "エラー！")
                End If
                Return False
            End If

            ' The tool diameter must be positive; its half, CutR, is compared later against each
            ' circle's approach radius.
            CutD = CDbl(txtDia.Text) '円の直径
            If CutD <= 0 Then
                If English Then
                    MsgBox("There is no Tool Diameter or Minus Value.", , "Error!")
                Else
                    MsgBox("直径が入っていないか、マイナス値が入っています。", , "エラー！")
                End If
                Return False
            Else
                CutR = CutD / 2
            End If


            ' CInt rounds a decimal entry, so 2.6 becomes 3 passes; zero or less is refused
            ' because btnExe_Click runs one full circle per pass.
            Kaisu = CInt(txtKaisu.Text) '切削回数
            If Kaisu <= 0 Then
                If English Then
                    MsgBox("Cutting Times is Zero, or Minus Value.", , "Error!")
                Else
                    MsgBox("切削回数が０かマイナスです。", , "エラー！")
                End If
                Return False
            End If
            ' Offset number, feed and spindle speed are all converted before the combined check,
            ' so a non-numeric entry in any of them reaches the Catch rather than this message.
            OfsD = CInt(txtD.Text) 'オフセット番号
            Feed = CInt(txtFeed.Text) '送り速度
            Speed = CInt(txtSpeed.Text) '回転数
            If OfsD <= 0 Or Feed <= 0 Or Speed <= 0 Then
                If English Then
                    MsgBox("Offset D No. or Feed Rate or Spindle Speed is Zero, or Minus Value.", , "Error!")
                Else
                    MsgBox("オフセットＤ、送り速度　または　回転数が０か、マイナス値が入っています。", , "エラー！")
                End If
                Return False
            End If

            ' The rapid height may be zero but not negative; btnExe_Click compares it with each
            ' row's Z to decide whether Z moves are written at all.
            RapidZ = CDbl(txtZrapid.Text) '早送り高さ
            If RapidZ < 0 Then
                If English Then
                    MsgBox("Hight of Rapid Move is Minus Value.", , "Error!")
                Else
                    MsgBox("早送り高さに、マイナス値が入っています。", , "エラー！")
                End If
                Return False
            End If

            ' The feed-height and confirm-height offsets are converted with CInt, so decimals are
            ' rounded to whole units; zero is allowed and adds no extra height.
            ZFchange = CInt(txtZFchange.Text) '送り高さの変化値
            If ZFchange < 0 Then
                If English Then
                    MsgBox("Cutting Feed Add Height is Minus Value.", , "Error!")
                Else
                    MsgBox("切削送り高さに、マイナス値が入っています。", , "エラー！")
                End If
                Return False
            End If
            ZConf = CInt(txtConfirm.Text) '確認高さの変化値
            If ZConf < 0 Then
                If English Then
                    MsgBox("Data Confirmation Add Height is Minus Value.", , "Error!")
                Else
                    MsgBox("データ確認高さに、マイナス値が入っています。", , "エラー！")
                End If
                Return False
            End If

            ' R minus r may be zero, which makes the approach arc equal to the circle radius;
            ' larger values shrink the approach arc, and the per-row tool check below limits how
            ' far.
            MinusRr = CDbl(txtRr.Text) 'Rの値 R - r
            If MinusRr < 0 Then
                If English Then
                    MsgBox("Deference between Circle R and Approach r (R-r) is Minus Value.", , "Error!")
                Else
                    MsgBox("円の半径とアプローチ円の半径の差に、マイナス値が入っています。", , "エラー！")
                End If
                Return False
            End If

            ' Radio choices become 1/0 or 1/2/3 codes in shared variables, the same codes
            ' FormCircle_FormClosing writes and FormCircle_Load reads back.
            If RdoBtnYes.Checked = True Then
                G92 = 1
            Else
                G92 = 0
            End If

            If rbnUnit1.Checked = True Then  '小数点無し処理方法
                DataUnit = 1
            ElseIf rbnUnit1000.Checked = True Then
                DataUnit = 2
            Else
                DataUnit = 3
            End If

            ' The Z feed must be present and positive only for the G01 descent; with G00 selected
            ' its box is ignored and ZFeed keeps its previous value.
            If rbnG01.Checked = True Then  'Z下げ時のG00,G01の選択
                If txtZFeed.Text = "" Then
                    If English Then
                        MsgBox("Z Down G01 is selected. and No Feed rate. ", , "Error!")
                    Else
                        MsgBox("Ｇ０１が選択されていて、送り速度がありません。", , "エラー！")
                    End If
                    Return False
                End If
                ZFeed = CInt(txtZFeed.Text) 'Ｚの下降の送り速度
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
                G01Mode = 0 'G00選択
            End If

            If rbnNC.Checked = True Then
                NCflag = 1
            Else
                NCflag = 0
            End If

            ' Both file names are required even when a viewer uses only one, because btnExe_Click
            ' always writes both files.
            If txtDir.Text = "" Or
                txtFile.Text = "" Or
                txtFile2.Text = "" Then
                If English Then
                    MessageBox.Show("There is no Holder or File name.", "Error!")
                Else
                    MessageBox.Show("ディレクトリまたはファイル名がありません。", "エラー！")
                End If
                Return False
            Else
                ' Both paths share the folder box; only the file names differ.
                FilePath = txtDir.Text & "\" & txtFile.Text  'カッティング用ファイルパス
                FilePath2 = txtDir.Text & "\" & txtFile2.Text 'チェック用ファイルパス
            End If

            ' Num counts accepted rows and stops at the first all-zero row, so rows after such a
            ' row are never cut even if they hold data.
            Num = 0
            Num2 = DataGridView1.RowCount  'データ数
            ' Area1 is cleared, then receives each scanned row's centre and radius in px(1) to
            ' px(3); px(0) is not used.
            Area1.clear()
            For i = 0 To Num2 - 1  'データ・表記データチェック
                ' Cell values are Objects converted implicitly. An empty cell is Nothing and
                ' becomes 0, so a fully empty row ends the scan like an all-zero row. Text that is
                ' not a number throws into the Catch.
                Xv = DataGridView1(0, i).Value()
                Yv = DataGridView1(1, i).Value()
                Zv = DataGridView1(2, i).Value()
                Dv = DataGridView1(3, i).Value()
                px(1) = Xv
                px(2) = Yv
                px(3) = Dv / 2
                ' Crcl is called before the terminator test, so the all-zero row that ends the
                ' scan is also passed to Area1.
                Area1.Crcl(px)
                If Xv = 0 And Yv = 0 And Zv = 0 And Dv = 0 Then Exit For
                ' The approach radius Dv/2 - MinusRr must not be smaller than the tool radius. For
                ' example, D 20 and R-r 5 give an approach of 5: a 10 tool (CutR 5) passes, while
                ' a 12 tool (CutR 6) stops here.
                If CutR > (Dv / 2 - MinusRr) Then
                    If English Then
                        MsgBox("Cutter Radius is bigger than Approach Radius.  Circle Diameter = " & Dv, , "Error!")
                    Else
                        MsgBox("工具径がアプローチ円弧より大きいです。 円直径 ＝ " & Dv, , "エラー！")
                    End If
                    Return False
                End If
                Num = Num + 1

            Next

            ' An empty grid, or one whose first row is all zeros, fails here.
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
            End If


            ' True tells the caller that the shared settings, both paths and Num are all current.
            Return True
        Catch ex As Exception
            ' Text that is not a number, in a box or in the table, cannot be converted.
            MsgBox(ex.Message)
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Writes the cutting program and then the confirmation program from the settings analysis has
    ''' just loaded. Each circle gets the same sequence: a rapid to the centre, an optional Z
    ''' descent, and a G41 line onto the 45-degree point of the approach arc. Then come the arc onto
    ''' the top of the circle, the full circles, the mirrored exit arc, and G40 back to the centre.
    ''' Any exception, such as an unconvertible cell or an unwritable file, is shown in a message
    ''' and ends the run.
    ''' </summary>
    Private Sub btnExe_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnExe.Click

        Dim i As Integer
        Dim j As Integer
        Dim ApproachR As Double
        Dim Approach45 As Double
        Dim z As Double
        Dim zc As Double
        Dim p As Double
        ' Square root of two to eight decimals; dividing ApproachR by it gives the equal X and Y
        ' offsets of the 45-degree point on the approach arc.
        Dim Root2 As Double = 1.41421356

        Try
            ' analysis(1) shows the row count and, on success, leaves FilePath, FilePath2, Num and
            ' all settings ready for the writes below.
            If analysis(1) = False Then Exit Sub 'データのチェック

            ' One confirmation covers both files: Cancel leaves both untouched and OK overwrites
            ' both.
            If File.Exists(FilePath) Or File.Exists(FilePath2) Then
                If English Then
                    If MessageBox.Show("NC File is already exist.  Over Write? ", "Confirmation", MessageBoxButtons.OKCancel) = DialogResult.Cancel Then
                        Exit Sub
                    End If
                Else
                    If MessageBox.Show("ＮＣファイル名が既に存在します。上書きしますか？", "確認", MessageBoxButtons.OKCancel) = DialogResult.Cancel Then
                        Exit Sub
                    End If
                End If
            End If

            Dim sw As StreamWriter = New StreamWriter(FilePath) 'カッティング用出力
            sw.WriteLine("%")
            sw.WriteLine("(Circle Fixed Cycle  --G41)") 'タイトル
            ' The header records the tool diameter with two decimals and the offset number as a
            ' whole number, separately from the three-decimal coordinates.
            sw.WriteLine("(TOOL " & Format(CutD, "0.00") & " PAI  D" & Format(OfsD, "0") & ")")
            sw.WriteLine("(Rapid Move Z Height " & Format(RapidZ, "0.00") & ")")

            ' With G92, the program starts by declaring the current position as X0 Y0 at the rapid
            ' height. Without it, Z rises to the rapid height only when RapidZ exceeds Zv, which
            ' still holds the last row scanned by analysis. X0Y0 = 1 adds a rapid to the origin.
            If G92 = 1 Then
                sw.WriteLine("G90G92X0Y0Z" & Format(RapidZ, "0.000")) '絶対値、Ｚ設定 動画用
            Else
                If RapidZ > Zv Then
                    sw.WriteLine("G90G00Z" & Format(RapidZ, "0.000")) '絶対値、Ｚ上昇 
                End If
                If X0Y0 = 1 Then
                    sw.WriteLine("G90G00X0Y0")
                End If
            End If

            ' Spindle speed and feed are set before M03, so every later G01 and arc uses Feed
            ' unless a Z descent line sets its own.
            sw.WriteLine("S" & Format(Speed, "0")) 'スピンドル速度
            sw.WriteLine("F" & Format(Feed, "0")) '送り速度
            sw.WriteLine("M03") 'スピンドル回転

            ' Only the first Num rows are cut, the same rows analysis checked against the tool
            ' radius.
            For i = 0 To Num - 1
                Xv = DataGridView1(0, i).Value()
                Yv = DataGridView1(1, i).Value()
                Zv = DataGridView1(2, i).Value()
                Dv = DataGridView1(3, i).Value()
                ' Worked example for D 20 and R-r 5: p = 10, ApproachR = 5, Approach45 ≈ 3.536. The
                ' approach point is (X+3.536, Y+8.536), the approach arc centre is (X, Y+5), and the
                ' arc ends at the top of the circle (X, Y+10).
                p = Dv / 2
                ' ApproachR and Approach45 are recomputed for every row because each circle may
                ' have its own diameter, while MinusRr is shared by all of them.
                ApproachR = p - MinusRr  'アプローチ円弧
                Approach45 = ApproachR / Root2      '左右Xの長さ

                sw.WriteLine("(----  NO " & Format(i + 1, "0") & "  ----)")
                sw.WriteLine("(X " & Format(Xv, "0.000") & "  Y " & Format(Yv, "0.000") & "  Z " & Format(Zv, "0.000") & ")")
                sw.WriteLine("(Circle " & Format(Dv, "0.000") & " Pai    Approach " & Format(ApproachR, "0.000") & " R)")
                sw.WriteLine("G00X" & Format(Xv, "0.000") & "Y" & Format(Yv, "0.000")) '始めの位置へ
                ' z is the height the descent reaches: ZFchange above the data, or the data height
                ' itself when ZFchange is 0. For example, Zv 10 with ZFchange 2 gives z 12.
                If ZFchange > 0 Then '送り高さ追加
                    z = Zv + ZFchange
                Else
                    z = Zv '追加分が０。
                End If
                ' Z moves are written only when the rapid height is above this row's Z. Otherwise
                ' no Z move is written, and M01 then M03 give an optional stop and a spindle
                ' restart.
                If RapidZ > Zv Then  'データが早送り高さより高い時
                    If G01Mode = 1 Then
                        ' The descent uses its own feed, so the next line restores the cutting
                        ' feed for the contour.
                        sw.WriteLine("G01Z" & Format(z, "0.000") & "F" & Format(ZFeed, "0"))
                        sw.WriteLine("F" & Format(Feed, "0"))
                    Else
                        sw.WriteLine("G00Z" & Format(z, "0.000")) 'Ｚ追加分まで降りる。
                    End If
                    ' With a nonzero ZFchange, the last part of the descent, for example from 12
                    ' to 10, is fed at the modal feed instead of taken at rapid.
                    If ZFchange > 0 Then
                        sw.WriteLine("G01Z" & Format(Zv, "0.000")) 'Ｚまで降りる。
                    End If
                Else
                    sw.WriteLine("M01") 'Ｚ上昇しない時は、一旦停止
                    sw.WriteLine("M03")
                End If

                ' The compensated entry moves to the point at 45 degrees on the approach circle
                ' centred at (X, Y+MinusRr); D selects the offset register.
                sw.WriteLine("G01G41X" & Format(Xv + Approach45, "0.000") & "Y" & Format(Yv + MinusRr + Approach45, "0.000") & "D" & Format(OfsD, "0")) 'アプローチ
                sw.WriteLine("G03X" & Format(Xv, "0.000") & "Y" & Format(Yv + p, "0.000") & "I" & Format(-Approach45, "0.000") & "J" & Format(-Approach45, "0.000")) '円インプット 

                ' Each pass is a full counterclockwise circle that starts and ends at the top
                ' point, with J = -p putting the centre at (X, Y).
                For j = 1 To Kaisu 'G03円弧カッティング 
                    sw.WriteLine("G03X" & Format(Xv, "0.000") & "Y" & Format(Yv + p, "0.000") & "I0J" & Format(-p, "0.000"))
                Next

                ' The exit arc mirrors the entry arc around the same centre (X, Y+MinusRr), ending
                ' at X-Approach45. This keeps the departure tangent before G40 cancels the offset.
                sw.WriteLine("G03X" & Format(Xv - Approach45, "0.000") & "Y" & Format(Yv + MinusRr + Approach45, "0.000") & "I0J" & Format(-ApproachR, "0.000"))  '円インプット
                ' Compensation is cancelled while moving back to the circle centre, which is where
                ' the next row's rapid starts from.
                sw.WriteLine("G01G40X" & Format(Xv, "0.000") & "Y" & Format(Yv, "0.000"))
                ' The Z retract uses the same condition as the descent; when no descent was
                ' written, the optional stop and restart are repeated instead.
                If RapidZ > Zv Then  'データが早送り高さより高い時
                    sw.WriteLine("G00Z" & Format(RapidZ, "0.000")) 'Ｚ追加した高さ
                Else
                    sw.WriteLine("M01") 'Ｚ上昇しない時は、一旦停止
                    sw.WriteLine("M03")
                End If
            Next


            ' The return to the origin is written after the last circle when either G92 or X0Y0 is
            ' on.
            If G92 = 1 Or X0Y0 = 1 Then
                sw.WriteLine("G00X0Y0")
            End If
            sw.WriteLine("M05") 'スピンドル停止
            sw.WriteLine("M02")
            sw.WriteLine("%")
            ' The cutting file is finished and closed before the confirmation file is started, so
            ' a failure in the second part still leaves a complete cutting program.
            sw.Close()

            ' The confirmation program repeats the header and per-row path, but pauses at each
            ' circle and runs the contour once, ZConf above the data, instead of Kaisu passes.
            Dim sw2 As StreamWriter = New StreamWriter(FilePath2) 'チェック用出力
            sw2.WriteLine("%")
            sw2.WriteLine("(Circle Confirm location  --G41)") 'タイトル
            sw2.WriteLine("(TOOL " & Format(CutD, "0.00") & " PAI  D" & Format(OfsD, "0") & ")")
            sw2.WriteLine("(Rapid Move Z Height " & Format(RapidZ, "0.00") & " Confirm Z Height " & Format(ZConf, "0") & " UP)")
            If G92 = 1 Then
                sw2.WriteLine("G90G92X0Y0Z" & Format(RapidZ, "0.000")) '絶対値、動画用
            Else
                If RapidZ > Zv Then
                    sw2.WriteLine("G90G00Z" & Format(RapidZ, "0.000")) '絶対値、Ｚ上昇
                End If
                If X0Y0 = 1 Then
                    sw2.WriteLine("G90G00X0Y0")
                End If
            End If
            sw2.WriteLine("S" & Format(Speed, "0")) 'スピンドル速度
            sw2.WriteLine("F" & Format(Feed, "0")) '送り速度
            sw2.WriteLine("M03") 'スピンドル回転


            'データのカッティング部分
            For i = 0 To Num - 1
                Xv = DataGridView1(0, i).Value()
                Yv = DataGridView1(1, i).Value()
                Zv = DataGridView1(2, i).Value()
                Dv = DataGridView1(3, i).Value()
                p = Dv / 2
                ApproachR = p - MinusRr  'アプローチ円弧
                Approach45 = ApproachR / Root2      '左右Xの長さ
                ' zc is the height the contour runs at in this file; for example, Zv 10 with ZConf
                ' 5 gives zc 15.
                zc = Zv + ZConf    'データの上の高さ

                If ZFchange > 0 Then '送り高さ追加
                    z = Zv + ZFchange
                Else
                    z = Zv '追加分が０。
                End If


                sw2.WriteLine("(----  NO " & Format(i + 1, "0") & "  ----)")
                sw2.WriteLine("(X " & Format(Xv, "0.000") & "  Y " & Format(Yv, "0.000") & "  Z " & Format(Zv, "0.000") & ")")
                sw2.WriteLine("G00X" & Format(Xv, "0.000") & "Y" & Format(Yv, "0.000")) '始めの位置へ

                ' The descent is identical to the cutting program, so the confirmation run reaches
                ' the same Z before it pauses.
                If RapidZ > Zv Then  'データが早送り高さより高い時
                    If G01Mode = 1 Then
                        sw2.WriteLine("G01Z" & Format(z, "0.000") & "F" & Format(ZFeed, "0"))
                        sw2.WriteLine("F" & Format(Feed, "0"))
                    Else
                        sw2.WriteLine("G00Z" & Format(z, "0.000")) 'Ｚ追加分まで降りる。
                    End If
                    If ZFchange > 0 Then
                        sw2.WriteLine("G01Z" & Format(Zv, "0.000")) 'Ｚまで降りる。
                    End If
                End If

                ' M01, the circle comment, then M03 give a stop at the data height before the
                ' contour, followed by a spindle restart.
                sw2.WriteLine("M01") '確認用一旦停止
                sw2.WriteLine("(Circle " & Format(Dv, "0.000") & " Pai    Approach " & Format(ApproachR, "0.000") & " R)")
                sw2.WriteLine("M03") '確認用一旦停止後、スピンドルの再起動。テスト用
                ' The tool rises to zc only when Z moves are enabled, so the contour below runs
                ' ZConf above the data; otherwise it runs at the current Z.
                If RapidZ > Zv Then  'データが早送り高さより高い時
                    sw2.WriteLine("G00Z" & Format(zc, "0.000")) ' データより ZConf 分上
                End If
                sw2.WriteLine("G01G41X" & Format(Xv + Approach45, "0.000") & "Y" & Format(Yv + MinusRr + Approach45, "0.000") & "D" & Format(OfsD, "0")) 'アプローチ
                sw2.WriteLine("G03X" & Format(Xv, "0.000") & "Y" & Format(Yv + p, "0.000") & "I" & Format(-Approach45, "0.000") & "J" & Format(-Approach45, "0.000")) '円インプット 
                ' A single full circle takes the place of the Kaisu loop in the cutting program.
                sw2.WriteLine("G03X" & Format(Xv, "0.000") & "Y" & Format(Yv + p, "0.000") & "I0J" & Format(-p, "0.000"))
                sw2.WriteLine("G03X" & Format(Xv - Approach45, "0.000") & "Y" & Format(Yv + MinusRr + Approach45, "0.000") & "I0J" & Format(-ApproachR, "0.000"))  '円インプット
                sw2.WriteLine("G01G40X" & Format(Xv, "0.000") & "Y" & Format(Yv, "0.000"))
                ' The retract matches the cutting program, including the stop and restart when Z
                ' moves are off.
                If RapidZ > Zv Then  'データが早送り高さより高い時
                    sw2.WriteLine("G00Z" & Format(RapidZ, "0.000")) 'Ｚ追加した高さ
                Else
                    sw2.WriteLine("M01") 'Ｚ上昇しない時は一旦停止
                    sw2.WriteLine("M03") '一旦停止後の回転
                End If
            Next

            If G92 = 1 Or X0Y0 = 1 Then
                sw2.WriteLine("G00X0Y0")
            End If
            sw2.WriteLine("M05") 'スピンドル停止
            sw2.WriteLine("M02")
            sw2.WriteLine("%")
            ' Both files exist only after this point; the display and time buttons check for them
            ' separately.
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

    Private Sub btnSelect_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSelect.Click
        ' The folder browser opens at the current folder text, and the choice is copied back only
        ' on OK.
        FolderBrowserDialog1.SelectedPath = txtDir.Text
        If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtDir.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub 'フォルダー（ディレクトリ設定）

    ''' <summary> キャンセルボタン </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Closing runs FormCircle_FormClosing, which saves the settings and grid rows.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Saves the form to two files in Curdr. CirCycle.ini holds ten text boxes, four option codes,
    ''' then the folder and two file names, one per line in the exact order FormCircle_Load reads
    ''' them; a new field must go at the same position in both. CirCycleData.ini holds one
    ''' space-separated X Y Z D line per grid row, up to the first all-zero row. Any failure shows
    ''' one message naming both files.
    ''' </summary>
    Private Sub FormCircle_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            Dim i As Integer

            Dim sw As StreamWriter = New StreamWriter(Curdr & "\CirCycle.ini")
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


            ' The option codes match those analysis uses: 1/0 for G92, 1/2/3 for the unit choice,
            ' and 1/0 for both the G01 descent and the NC data format.
            If RdoBtnYes.Checked = True Then
                sw.WriteLine("1")
            Else
                sw.WriteLine("0")
            End If

            If rbnUnit1.Checked = True Then '小数点0の時の処理選択
                sw.WriteLine("1")
            ElseIf rbnUnit1000.Checked = True Then
                sw.WriteLine("2")
            Else
                sw.WriteLine("3")
            End If

            If rbnG01.Checked Then 'Z下げ時のG00,G01選択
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

            Dim sw2 As StreamWriter = New StreamWriter(Curdr & "\CirCycleData.ini")

            Num2 = DataGridView1.RowCount  'データ数

            For i = 0 To Num2 - 1
                Xv = DataGridView1(0, i).Value()
                Yv = DataGridView1(1, i).Value()
                Zv = DataGridView1(2, i).Value()
                Dv = DataGridView1(3, i).Value()
                ' The all-zero row ends the saved data just as it ends the scans in analysis, so
                ' rows after it are lost on the next load.
                If Xv = 0 And Yv = 0 And Zv = 0 And Dv = 0 Then Exit For
                ' Numbers are joined using the current culture's format, and CDbl on load uses the
                ' same culture, so both sides agree while those settings stay the same.
                sw2.WriteLine(Xv & " " & Yv & " " & Zv & " " & Dv)
            Next
            sw2.Close()
        Catch ex As Exception
            If English Then
                MsgBox(Curdr + "CirCycle.ini or CirCycleData.ini file is can't Write." & vbCrLf & ex.Message, , "Error!")
            Else
                MsgBox(Curdr + "CirCycle.ini または、CirCycleData.iniファイルが書き込めません。" & vbCrLf & ex.Message, , "エラー！")
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Restores the settings and grid saved by FormCircle_FormClosing and, when English is set,
    ''' replaces the captions with English text. Curdr is set first because both file paths, and the
    ''' closing handler, depend on it. A read or conversion failure shows one message and skips the
    ''' rest of the handler, captions included.
    ''' </summary>
    Private Sub FormCircle_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Curdr = Application.StartupPath
        Try
            ' Lines are read in the order FormCircle_FormClosing writes them; a missing line comes
            ' back as Nothing, which leaves a text box empty and makes CInt return 0.
            If IO.File.Exists(Curdr & "\CirCycle.ini") Then
                Dim sr As StreamReader = New StreamReader(Curdr & "\CirCycle.ini")
                txtDia.Text = sr.ReadLine()
                txtD.Text = sr.ReadLine()
                txtKaisu.Text = sr.ReadLine()
                txtFeed.Text = sr.ReadLine()
                txtSpeed.Text = sr.ReadLine()
                txtZrapid.Text = sr.ReadLine()
                txtZFeed.Text = sr.ReadLine()
                txtRr.Text = sr.ReadLine()
                txtZFchange.Text = sr.ReadLine()
                txtConfirm.Text = sr.ReadLine()
                G92 = CInt(sr.ReadLine())
                DataUnit = CInt(sr.ReadLine())
                G01Mode = CInt(sr.ReadLine())
                NCflag = CInt(sr.ReadLine())

                If G92 = 1 Then
                    RdoBtnYes.Checked = True
                Else
                    RdoBtnNo.Checked = True
                End If

                ' Any code other than 1 or 2 selects the 1/100 option, matching analysis, which
                ' stores that option as 3.
                If DataUnit = 1 Then                'データーが小数点ない時の処理の選択
                    rbnUnit1.Checked = True
                ElseIf DataUnit = 2 Then
                    rbnUnit1000.Checked = True
                Else
                    rbnUnit100.Checked = True
                End If

                If G01Mode = 1 Then             ' G00またはG01の選択
                    rbnG01.Checked = True
                Else
                    rbnG00.Checked = True
                End If

                If NCflag = 1 Then
                    rbnNC.Checked = True
                Else
                    rbnNoNC.Checked = True
                End If

                txtDir.Text = sr.ReadLine()
                txtFile.Text = sr.ReadLine()
                txtFile2.Text = sr.ReadLine()
                sr.Close()
            End If

            If IO.File.Exists(Curdr & "\CirCycleData.ini") Then
                Dim sr2 As StreamReader = New StreamReader(Curdr & "\CirCycleData.ini")
                Dim buf As String
                Dim texts As String()
                ' p is the index of the row just added, so it also counts the restored rows.
                Dim p As Integer = 0

                While True
                    buf = sr2.ReadLine()
                    If buf Is Nothing Then Exit While
                    ' Each line needs at least four space-separated numbers. A shorter or
                    ' non-numeric line throws, which ends loading with the error message but keeps
                    ' the rows already added.
                    texts = buf.Split(" "c)
                    DataGridView1.Rows.Add()
                    DataGridView1(0, p).Value = CDbl(texts(0)) 'X
                    DataGridView1(1, p).Value = CDbl(texts(1)) 'Y
                    DataGridView1(2, p).Value = CDbl(texts(2)) 'Z
                    DataGridView1(3, p).Value = CDbl(texts(3)) 'D
                    p = p + 1
                End While
                sr2.Close()
            End If


            ' Captions change only for English; otherwise the designer text stays.
            If English Then
                Me.Text = "Circle Fixed Cycle   ( Offset mode G41 ) "
                Label1.Text = "Circle Fixed Cycle ( G41 )"
                Label19.Text = "Height of Rapid Move"
                Label6.Text = "Z Down"
                Label3.Text = "Deference Circle R and Approach r (R-r)"
                Label2.Text = "Diameter :" '工具径
                Label18.Text = "Offset D No. :"
                Label39.Text = "Cut Times :"
                Label20.Text = "Times"
                Label7.Text = "Feed Rate :"
                Label14.Text = "Spindle Speed :"
                RdoBtnYes.Text = "Yes" 'G92
                RdoBtnNo.Text = "No"
                Label4.Text = "When No D Point"
                rbnNC.Text = "NC Data"
                rbnNoNC.Text = "Others"

                btnRead.Text = "Add Read Data"
                btnWrite.Text = "Write Data"
                btnClear.Text = "Clear Data"
                btnInsert.Text = "Insert Line"
                btnInputZ.Text = "Input Z Value"
                btnInputD.Text = "Input Diameter" '直径代入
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
                MsgBox(Curdr + "\CirCycle.ini or \CirCycleData.ini file can't Read." & vbCrLf & ex.Message, , "Error!")
            Else
                MsgBox(Curdr + "\CirCycle.iniまたは、\CirCycleData.iniファイルが読めません。" & vbCrLf & ex.Message, , "エラー！")
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Checks the inputs silently with analysis(0), then requires the cutting file to exist before
    ''' running ncplotC on it. A return of 1 counts as failure, and the graph form is not shown. The
    ''' form object is created first but displayed only at the end.
    ''' </summary>
    Private Sub BtnDisp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnDisp.Click
        Dim f As New FormGraphCircle
        'データに間違いがないか確認。
        If analysis(0) = False Then Exit Sub
        If Not File.Exists(FilePath) Then
            If English Then
                MessageBox.Show("There is no NC file.", "Confirmation")
            Else
                MessageBox.Show("ＮＣファイル名が存在しません。", "確認")
            End If
            Exit Sub
        End If
        If ncplotC(FilePath) = 1 Then
            If English Then
                MessageBox.Show("Ther is an Error. and Can't Display.", "Confirmation")
            Else
                MessageBox.Show("エラーがあるので描画できません。", "確認")
            End If
            Exit Sub
        End If
        f.ShowDialog() '描画部の表示
    End Sub

    ''' <summary>
    ''' Follows the same sequence as BtnDisp_Click, but for FilePath2, the confirmation program.
    ''' </summary>
    Private Sub btnKakunin_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnKakunin.Click
        Dim f As New FormGraphCircle

        'データに間違いがないか確認。
        If analysis(0) = False Then Exit Sub
        If Not File.Exists(FilePath2) Then
            If English Then
                MessageBox.Show("There is no Confirm NC location File.", "Confirmation")
            Else
                MessageBox.Show("確認ファイル名が存在しません。", "確認")
            End If
            Exit Sub
        End If

        If ncplotC(FilePath2) = 1 Then
            If English Then
                MessageBox.Show("Ther is an Error. and Can't Display.", "Confirmation")
            Else
                MessageBox.Show("エラーがあるので描画できません。", "確認")
            End If
            Exit Sub
        End If
        f.ShowDialog() '描画部の表示
    End Sub

    ''' <summary>
    ''' Adds the TxtZadd value to the Z of every row before the first all-zero row; for example, Z
    ''' 10 with an entry of -0.5 becomes 9.5. The row count is shown before the change, and rows
    ''' after a terminator keep their values.
    ''' </summary>
    Private Sub btnZadd_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnZadd.Click
        Dim i As Integer
        Dim AddZ As Double

        If Not IsNumeric(TxtZadd.Text) Then
            If English Then
                MsgBox("There is no Add Value.", , "Error!")
            Else
                MsgBox("追加する値がありません。", , "エラー！")
            End If
            Exit Sub
        Else
            AddZ = CDbl(TxtZadd.Text) 'データに対して追加する値
        End If

        ' This scan reuses the shared Num, which holds this count until analysis runs again.
        Num = 0
        Num2 = DataGridView1.RowCount  'データ数

        For i = 0 To Num2 - 1
            Xv = DataGridView1(0, i).Value()
            Yv = DataGridView1(1, i).Value()
            Zv = DataGridView1(2, i).Value()
            Dv = DataGridView1(3, i).Value()
            If Xv = 0 And Yv = 0 And Zv = 0 And Dv = 0 Then Exit For
            Num = Num + 1
        Next

        If Num = 0 Then
            If English Then
                MsgBox("There is no Cutting data.", , "Error!")
            Else
                MsgBox("切削データがありません。", , "エラー！")
            End If
            Exit Sub
        Else
            If English Then
                MsgBox("Data is " & Num & " Lines.")
            Else
                MsgBox("データは " & Num & " 行です。")
            End If
        End If

        For i = 0 To Num - 1
            ' The cell value is an Object, so the addition is resolved at run time and the sum is
            ' stored back in the same cell.
            DataGridView1(2, i).Value() = DataGridView1(2, i).Value() + AddZ
        Next
    End Sub

    ''' <summary>
    ''' Overwrites the Z of every row before the first all-zero row with the TextZ value, after
    ''' showing how many rows that is.
    ''' </summary>
    Private Sub btnInputZ_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnInputZ.Click
        Dim i As Integer
        Dim ValueZ As Double

        If Not IsNumeric(TextZ.Text) Then
            If English Then
                MsgBox("There is no Z Value.", , "Error!")
            Else
                MsgBox("入力するＺ値がありません。", , "エラー！")
            End If
            Exit Sub
        Else
            ValueZ = CDbl(TextZ.Text) 'データに一律に入れるＺ値
        End If

        Num = 0
        Num2 = DataGridView1.RowCount  'データ数

        For i = 0 To Num2 - 1
            Xv = DataGridView1(0, i).Value()
            Yv = DataGridView1(1, i).Value()
            Zv = DataGridView1(2, i).Value()
            Dv = DataGridView1(3, i).Value()
            If Xv = 0 And Yv = 0 And Zv = 0 And Dv = 0 Then Exit For
            Num = Num + 1
        Next

        If Num = 0 Then
            If English Then
                MsgBox("There is no Cutting data.", , "Error!")
            Else
                MsgBox("切削データがありません。", , "エラー！")
            End If
            Exit Sub
        Else
            If English Then
                MsgBox("Data is " & Num & " Lines.")
            Else
                MsgBox("データは " & Num & " 行です。")
            End If
        End If

        For i = 0 To Num - 1
            DataGridView1(2, i).Value() = ValueZ
        Next
    End Sub

    ''' <summary>
    ''' Overwrites the diameter of every row before the first all-zero row with the TextD value,
    ''' after showing the count.
    ''' </summary>
    Private Sub btnInputD_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnInputD.Click
        Dim i As Integer
        Dim ValueD As Double

        If Not IsNumeric(TextD.Text) Then
            If English Then
                MsgBox("There is no Circle Diameter.", , "Error!")
            Else
                MsgBox("入力する直径がありません。", , "エラー！")
            End If
            Exit Sub
        Else
            ValueD = CDbl(TextD.Text) 'データに一律に入れる直径
        End If

        Num = 0
        Num2 = DataGridView1.RowCount  'データ数

        For i = 0 To Num2 - 1
            Xv = DataGridView1(0, i).Value()
            Yv = DataGridView1(1, i).Value()
            Zv = DataGridView1(2, i).Value()
            Dv = DataGridView1(3, i).Value()
            If Xv = 0 And Yv = 0 And Zv = 0 And Dv = 0 Then Exit For
            Num = Num + 1
        Next

        If Num = 0 Then
            If English Then
                MsgBox("There is no Cutting data.", , "Error!")
            Else
                MsgBox("切削データがありません。", , "エラー！")
            End If
            Exit Sub
        Else
            If English Then
                MsgBox("Data is " & Num & " Lines.")
            Else
                MsgBox("データは " & Num & " 行です。")
            End If
        End If

        ' Every counted row gets the same diameter, so btnExe_Click then gives each the same
        ' approach radius.
        For i = 0 To Num - 1
            DataGridView1(3, i).Value() = ValueD
        Next
    End Sub

    ''' <summary>
    ''' Appends points from a chosen text file to the grid. Each line goes to GetData with the unit
    ''' scale, the NC flag and a count of 4. Lines it accepts fill px(1) to px(4) as X, Y, Z and
    ''' diameter. All-zero results are skipped because such a row would end every later scan.
    ''' </summary>
    Private Sub btnRead_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRead.Click

        Dim filepass As String
        Dim buf As String
        Dim nn As Integer
        Dim px(4) As Double

        Try
            ' The unit and format options are read here because reading does not go through
            ' analysis.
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

            If OpenFileDialog1.ShowDialog() = DialogResult.Cancel Then
                Exit Sub
            End If
            filepass = OpenFileDialog1.FileName

            Dim Tani As Double

            ' Tani is the scale passed to GetData for the unit option chosen in the
            ' decimal-point group: 0.001 for 1/1000, 0.01 for 1/100, otherwise 1.
            If DataUnit = 2 Then
                Tani = 0.001
            ElseIf DataUnit = 3 Then
                Tani = 0.01
            Else
                Tani = 1
            End If


            ' Ssr is a shared reader, which lets the Catch close it after a failure partway
            ' through the file.
            Ssr = New StreamReader(filepass)
            ' nn starts at RowCount - 1, the index Rows.Add gives a new row when the grid keeps
            ' its blank entry row last; with three data rows plus that row, the first value read
            ' goes to index 3.
            nn = DataGridView1.RowCount - 1

            While True
                buf = Ssr.ReadLine()
                If buf Is Nothing Then Exit While
                If GetData(Tani, NCflag, buf, 4, px) Then
                    If Not (px(1) = 0 And px(2) = 0 And px(3) = 0 And px(4) = 0) Then
                        DataGridView1.Rows.Add()
                        DataGridView1(0, nn).Value() = px(1)
                        DataGridView1(1, nn).Value() = px(2)
                        DataGridView1(2, nn).Value() = px(3)
                        DataGridView1(3, nn).Value() = px(4)
                        nn = nn + 1 'データプラス１
                    End If
                End If
            End While
            Ssr.Close()
            If English Then
                MsgBox(nn & " lines are read.")
            Else
                MsgBox(nn & " 件読み込みました。")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            If Ssr IsNot Nothing Then Ssr.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Writes the grid rows up to the first all-zero row to a chosen file, one space-separated X Y
    ''' Z D line each, in the same layout as CirCycleData.ini.
    ''' </summary>
    Private Sub btnWrite_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnWrite.Click
        Dim outFile As String  'データファイル名
        Dim i As Integer
        Dim sw As StreamWriter

        Try
            SaveFileDialog1.FileName = "CircleData"
            If SaveFileDialog1.ShowDialog() = DialogResult.Cancel Then
                Exit Sub
            End If

            outFile = SaveFileDialog1.FileName
            sw = New StreamWriter(outFile)

            Num2 = DataGridView1.RowCount  'データ数

            For i = 0 To Num2 - 1
                Xv = DataGridView1(0, i).Value()
                Yv = DataGridView1(1, i).Value()
                Zv = DataGridView1(2, i).Value()
                Dv = DataGridView1(3, i).Value()
                If Xv = 0 And Yv = 0 And Zv = 0 And Dv = 0 Then Exit For
                sw.WriteLine(Xv & " " & Yv & " " & Zv & " " & Dv)
            Next
            sw.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btnClear_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClear.Click
        ' Removes all rows, so a later analysis fails with no cutting data.
        DataGridView1.Rows.Clear()
    End Sub

    ''' <summary>
    ''' Highlights the cell being edited and remembers its previous colours. The cell is found from
    ''' CurrentCellAddress, and CellEndEdit uses the same address to restore it.
    ''' </summary>
    Private Sub DataGridView1_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles DataGridView1.CellBeginEdit
        Dim col As Integer = DataGridView1.CurrentCellAddress.X
        Dim row As Integer = DataGridView1.CurrentCellAddress.Y

        OrgColorB = DataGridView1(col, row).Style.BackColor '元の色
        OrgColorF = DataGridView1(col, row).Style.ForeColor
        DataGridView1(col, row).Style.BackColor = Color.Aqua 'エディット中
        DataGridView1(col, row).Style.ForeColor = Color.DarkBlue 'エディット中
    End Sub

    Private Sub DataGridView1_CellEndEdit(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit
        Dim col As Integer = DataGridView1.CurrentCellAddress.X
        Dim row As Integer = DataGridView1.CurrentCellAddress.Y
        DataGridView1(col, row).Style.BackColor = OrgColorB '元の色
        DataGridView1(col, row).Style.ForeColor = OrgColorF
    End Sub

    ''' <summary>
    ''' Inserts a row above the current one with its first cell set to 0 and the others empty. An
    ''' empty row converts to all zeros when scanned, so the new row ends the data until its values
    ''' are filled in.
    ''' </summary>
    Private Sub btnInsert_Click(sender As Object, e As EventArgs) Handles btnInsert.Click
        Dim row As Integer = DataGridView1.CurrentCell.RowIndex
        DataGridView1.Rows.Insert(row, "0")
    End Sub

    ''' <summary>
    ''' Opens the cutting program in the editor named by UseEditor. The path is quoted so a folder
    ''' with spaces stays one argument, and backslashes are swapped for the platform separator,
    ''' which on Windows leaves them unchanged. FilePath is updated too, so later viewer calls use
    ''' the same path.
    ''' </summary>
    Private Sub btnEditF_Click(sender As Object, e As EventArgs) Handles btnEditF.Click
        If txtDir.Text = "" Or txtFile.Text = "" Then
            If English Then
                MsgBox("Fill out the Directory & FileName.", , "Error!")
            Else
                MsgBox("ディレクトリとファイル名を埋めてください。", , "エラー！")
            End If
            Exit Sub
        End If
        FilePath = txtDir.Text & "\" & txtFile.Text
        Shell(UseEditor & " " & """" & FilePath.Replace("\", IO.Path.DirectorySeparatorChar) & """ ", AppWinStyle.NormalFocus)
    End Sub

    ''' <summary>
    ''' Works like btnEditF_Click, for the confirmation program in FilePath2.
    ''' </summary>
    Private Sub btnEditC_Click(sender As Object, e As EventArgs) Handles btnEditC.Click
        If txtDir.Text = "" Or txtFile2.Text = "" Then
            If English Then
                MsgBox("Fill out the Directory & FileName.", , "Error!")
            Else
                MsgBox("ディレクトリとファイル名を埋めてください。", , "エラー！")
            End If
            Exit Sub
        End If
        FilePath2 = txtDir.Text & "\" & txtFile2.Text
        Shell(UseEditor & " " & """" & FilePath2.Replace("\", IO.Path.DirectorySeparatorChar) & """ ", AppWinStyle.NormalFocus)
    End Sub

    ''' <summary>
    ''' Validates silently, requires the cutting file, stores RapidZ in Pmd(3) and runs GetNcTime on
    ''' the file. A return of 1 stops with a message; otherwise the result form is labelled with the
    ''' file name and shown.
    ''' </summary>
    Private Sub BtnTimeA_Click(sender As Object, e As EventArgs) Handles BtnTimeA.Click
        Dim f As New FormNcTime
        'データに間違いがないか確認。
        If analysis(0) = False Then Exit Sub
        If Not File.Exists(FilePath) Then
            If English Then
                MessageBox.Show("There is no NC file.", "Confirmation")
            Else
                MessageBox.Show("ＮＣファイル名が存在しません。", "確認")
            End If
            Exit Sub
        End If
        Pmd(3) = RapidZ  'NC時間で必要なデータ
        If GetNcTime(FilePath) = 1 Then
            If English Then
                MessageBox.Show("Ther is an Error. and Can't Excecute.", "Confirmation")
            Else
                MessageBox.Show("エラーがあるので実行できません。", "確認")
            End If
            Exit Sub
        End If
        f.LblFile.Text = txtFile.Text
        f.ShowDialog() '描画部の表示
    End Sub
End Class
