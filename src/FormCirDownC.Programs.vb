' Generates three NC programs for cutting round holes at the points listed in DataGridView1, once
' Analysis(1) accepts the input. FilePath gets the working program. It cuts each hole either in
' stages of DepthPich, with a retract and optional dwell blocks between stages, or in one pass to
' depth Hv. FilePath2 gets a check program that traces every path once at the top height Zv, with
' an M01 stop. FilePath3 gets a program that cuts each hole to NumUp. Every hole uses the same
' geometry: an approach arc, full G03 circles about the hole centre, optional inward rings, an
' exit arc, and a retract to RapidZ. The only state carried between steps is the form-level values
' and the running depth counters.
Partial Public Class FormCirDownC
    Inherits System.Windows.Forms.Form

#Region " Button Click Execute"


    '************************* 実行 ボタンクリック *************************
    Private Sub btnExe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExe.Click

        ' Loop index over the dwell list, which is read from 1 through ListCount.
        Dim I As Integer

        ' Depth below Zv of the current circle pass, so each Z target is Zv - SiagePitch. In
        ' staged mode it is not reset between stages, so each stage carries on from where the last
        ' one stopped.
        Dim SiagePitch As Double
        ' Bottom of the current stage, measured down from Zv. It starts at DepthPich and grows by
        ' DepthPich, with the last stage clamped to Hv.
        Dim Depth As Double
        ' Radius that is compared with InCircle / 2 to decide whether inward rings are cut after
        ' each outer circle.
        Dim Ss As Double
        'ファイル出力用
        Dim ZUpStr As String
        ' Dwell blocks joined by spaces for the header comment, or " NONE" when DwellFlag is off.
        Dim DwellsAll As String

        ' Radius of the approach and exit arcs, centred MinusRr above the hole centre.
        Dim ApproachR As Double
        Dim Approach45 As Double


        ' A1 is the radius still left to clear and A2 is the tool-centre radius of the current
        ' ring. Both shrink by Ss1 on each ring.
        Dim A1 As Double
        Dim A2 As Double
        ' Z height the tool rapids to before it feeds down to the real start height.
        Dim Zup4 As Double
        '2015/11/26 追加 Start
        Dim Ss1 As Double
        '2015/11/26 追加 End

        Dim MK4 As Integer
        ' Z of the previous stage bottom. It starts at Zv and drops by DepthPich after each stage.
        Dim Depth3 As Double

        ' Dividing by this value gives the X and Y offsets of the 45-degree point on the approach
        ' circle.
        Dim Root2 As Double = 1.41421356

        Try

            ' When Analysis(1) returns False, nothing is written and no prompt is shown.
            If Analysis(1) = False Then Exit Sub


            ' One prompt covers all three files. Cancel leaves all of them untouched, and OK lets
            ' all three be overwritten, because the StreamWriter constructor truncates an existing
            ' file.
            If System.IO.File.Exists(FilePath) = True Or System.IO.File.Exists(FilePath2) = True Or System.IO.File.Exists(FilePath3) = True Then
                If English = True Then
                    If MessageBox.Show("NC File is already exist.  Over Write? ", "Confirmation", MessageBoxButtons.OKCancel) = System.Windows.Forms.DialogResult.Cancel Then Exit Sub
                Else
                    If MessageBox.Show("ＮＣファイル名が既に存在します。上書きしますか？", "確認", MessageBoxButtons.OKCancel) = System.Windows.Forms.DialogResult.Cancel Then Exit Sub
                End If
            End If


            ' Working program. Lines in parentheses are NC comments, and the rest are blocks for
            ' the machine.
            Dim sw As System.IO.StreamWriter = New System.IO.StreamWriter(FilePath)
            sw.WriteLine("%")
            sw.WriteLine("(CIRCLE CUT DEEP. Z IS UP  --TOOL CENTER)")
            If Herical = 1 Then
                sw.WriteLine("(HERICAL CUT)")
            Else
                sw.WriteLine("(CONSTANT INTERVAL CUT)")
            End If
            ' The extra header comment lines appear only in staged mode, which is also the only
            ' mode that reads ZUpStr and DwellsAll.
            If DeepMode = 1 Then sw.WriteLine("(CUT DEEP INTERMITTENT MODE)")
            sw.WriteLine("(------------------------------------------)")
            sw.WriteLine("(TOOL " & Format(CutD, "0.00") & " PAI  LEFT FOR FINISH " & Format(SiageSiro, "0.00") & " MM)")
            sw.WriteLine("(RAPID MOVE Z HEIGHT " & Format(RapidZ, "0.00") & ")")
            If DeepMode = 1 Then
                If ZUpFlag = 1 Then
                    ZUpStr = Format(Zup, "0.00") & " UP"
                Else
                    ZUpStr = "RAPID MOVE Z HEIGHT"
                End If
                DwellsAll = ""
                ' The same DwellStr entries are written again as real blocks between stages,
                ' further down.
                If DwellFlag = 1 Then
                    For I = 1 To ListCount
                        DwellsAll = DwellsAll & " " & DwellStr(I)
                    Next I
                Else
                    DwellsAll = " NONE"
                End If

                sw.WriteLine("(DEPTH AT 1 TIME: " & Format(DepthPich, "0.00") & "  Z UP POINT: " & ZUpStr & "  INSERT:" & DwellsAll & " )")
            End If

            ' With G92, the current position is declared as X0 Y0 at RapidZ. Without it, the tool
            ' only rapids to RapidZ in absolute mode, and optionally to X0 Y0.
            If G92 = 1 Then
                sw.WriteLine("G90G92X0Y0Z" & Format(RapidZ, "0.000"))
            Else
                sw.WriteLine("G90G00Z" & Format(RapidZ, "0.000"))
                If X0Y0 = 1 Then sw.WriteLine("G00X0Y0")
            End If
            ' Spindle speed, feed rate, then spindle start clockwise. These apply to every hole
            ' that follows.
            sw.WriteLine("S" & Format(Speed, "0"))
            sw.WriteLine("F" & Format(Feed, "0"))
            sw.WriteLine("M03")

            ' Each grid row is one hole. The columns are centre X, centre Y, top Z, diameter and
            ' depth, read as cells 0 to 4.
            For N = 0 To Num - 1
                Xv = DataGridView1(0, N).Value
                Yv = DataGridView1(1, N).Value
                Zv = DataGridView1(2, N).Value
                Dv = DataGridView1(3, N).Value
                Hv = DataGridView1(4, N).Value

                ' Tool-centre radius of the cutting circle. For example, diameter 12, CutR 1 and
                ' SiageSiro 0.2 give 6 - 1 - 0.2 = 4.8.
                Rv = (Dv / 2) - CutR - SiageSiro

                ApproachR = Rv - MinusRr       'ＭＩＮＵＳしてＲしたものアプローチ

                ' The approach starts at 45 degrees on a circle of radius ApproachR centred MinusRr
                ' above the hole centre, and the arc from there meets the cutting circle at its top
                ' point. Example: Rv 4.8 and MinusRr 1 give ApproachR 3.8 and Approach45 about
                ' 2.687.
                Approach45 = ApproachR / Root2             '2011/03/15 追加  修正


                ' For example, diameter 12, SiageSiro 0.2, CutD 2 and CutCorner 0.5 give Ss = 6 -
                ' 0.2 - 2 + 0.5 = 4.3.
                Ss = (Dv / 2) - SiageSiro - CutD + CutCorner

                ' Rings are wanted only when InnerFlag is 1 and Ss is still outside InCircle / 2.
                ' The ring step Ss1 is CutD less twice CutCorner, so CutD 2 and CutCorner 0.5 give
                ' 1.
                If InnerFlag = 1 And Ss > (InCircle / 2) Then
                    NokoriFlag = True
                    Ss1 = CutD - (CutCorner * 2)
                Else
                    NokoriFlag = False
                End If


                ' The per-hole NC comment records the row number (1-based), the position, the
                ' diameter, the depth and the approach radius.
                sw.WriteLine("(----  NO " & Format((N + 1), "0") & "  ----)")
                sw.WriteLine("(X " & Format(Xv, "0.000") & "  Y " & Format(Yv, "0.000") & "  Z " & Format(Zv, "0.000") & ")")
                sw.WriteLine("(CIRCLE " & Format(Dv, "0.000") & " PAI  DEPTH " & Format(Hv, "0.000") & "  APPROACH " & Format(ApproachR, "0.000") & " R)")

                ' The tool is at RapidZ here, because the header and the end of every row both
                ' leave it there.
                sw.WriteLine("G00X" & Format(Xv, "0.000") & "Y" & Format(Yv, "0.000"))

                ' The first pass is one Pitch below Zv.
                SiagePitch = Pitch

                Depth = DepthPich

                ' For the first stage, the tool drops to the top of the hole.
                Depth3 = Zv

                'depth
                MK4 = DeepMode

                ' When one stage of DepthPich already reaches Hv, the single-pass branch below
                ' cuts the hole instead.
                If DeepMode = 1 And Depth >= Hv Then
                    'depth at 1 time
                    MK4 = 0
                End If

                If MK4 = 1 Then


                    'depth
                    While Depth <= Hv

                        ' Clamps the first target of the stage to the stage bottom. This matters
                        ' when Pitch is larger than DepthPich, or when the carried-over value
                        ' overshoots a short last stage.
                        If SiagePitch > Depth Then
                            SiagePitch = Depth
                        End If

                        ' With ZFchange > 0, the tool rapids to ZFchange above the previous stage
                        ' bottom and then feeds the rest of the way. Otherwise it goes straight to
                        ' that bottom.
                        If ZFchange > 0 Then
                            Zup4 = Depth3 + ZFchange
                        Else
                            Zup4 = Depth3
                        End If

                        ' In G01 mode the descent runs at ZFeed. The bare F line then restores the
                        ' XY feed, because a modal F would otherwise keep ZFeed for the circles.
                        If G01Mode = 1 Then
                            sw.WriteLine("G01Z" & Format(Zup4, "0.000") & "F" & Format(ZFeed, "0"))
                            sw.WriteLine("F" & Format(Feed, "0"))    '改行ＯＫ．
                        Else
                            sw.WriteLine("G00Z" & Format(Zup4, "0.000"))
                        End If
                        ' Feeds from the clearance height down to the previous stage bottom at the
                        ' current feed.
                        If ZFchange > 0 Then
                            sw.WriteLine("G01Z" & Format(Depth3, "0.000"))
                        End If


                        ' Helical branch: each full circle also descends, so the tool ramps down
                        ' Pitch per turn instead of plunging.
                        If Herical = 1 Then


                            ' Straight move to the 45-degree point. From there a counterclockwise
                            ' arc about (Xv, Yv + MinusRr) lands on the top point (Xv, Yv + Rv) of
                            ' the cutting circle.
                            sw.WriteLine("G01X" & Format(Xv + Approach45, "0.000") & "Y" & Format(Yv + MinusRr + Approach45, "0.000"))
                            sw.WriteLine("G03X" & Format(Xv, "0.000") & "Y" & Format(Yv + Rv, "0.000") & "I" & Format(-Approach45, "0.000") & "J" & Format(-Approach45, "0.000"))


                            ' Each turn is a full G03 circle about the hole centre whose end Z is
                            ' Zv - SiagePitch, so consecutive turns form one continuous helix.
                            While SiagePitch <= Depth
                                sw.WriteLine("G03X" & Format(Xv, "0.000") & "Y" & Format(Yv + Rv, "0.000") & "I0J" & Format(-Rv, "0.000") & "Z" & Format(Zv - SiagePitch, "0.000"))

                                ' After each helical turn, rings are cut inward along +Y at the
                                ' same depth.
                                If NokoriFlag = True Then
                                    A1 = Ss          '1.46

                                    A2 = Rv

                                    'スキャン
                                    While A1 > InCircle / 2
                                        ' A new ring is cut only while more than half a step
                                        ' remains. For example, with Ss 4.3, Ss1 1 and InCircle 2,
                                        ' rings are cut until A1 reaches 1.3, then 0.3 stops the
                                        ' loop.
                                        If A1 > Ss1 / 2 Then
                                            A2 = A2 - Ss1
                                            A1 = A1 - Ss1

                                            sw.WriteLine("G01X" & Format(Xv, "0.000") & "Y" & Format(Yv + A2, "0.000"))
                                            sw.WriteLine("G03X" & Format(Xv, "0.000") & "Y" & Format(Yv + A2, "0.000") & "I0J" & Format(-A2, "0.000"))
                                        Else


                                            sw.WriteLine("G01X" & Format(Xv, "0.000") & "Y" & Format(Yv, "0.000")) 'センターに戻る．
                                            Exit While   '’おおもとのＷＨＡＬＥに戻る
                                        End If
                                    End While
                                    ' Returns along Y to the top of the outer circle, so the next
                                    ' helical turn starts where the last one ended.
                                    sw.WriteLine("G01X" & Format(Xv, "0.000") & "Y" & Format(Yv + Rv, "0.000")) 'センターによるあえず戻って該当半径の外周へ
                                End If

                                'ここが端数の考慮．端数の時は、その数値で割り込む
                                If Depth - SiagePitch > Pitch Then
                                    ' There are three cases. A full Pitch is added while more than
                                    ' a Pitch remains. A remainder is taken as one short step. A
                                    ' pass that has reached the bottom is pushed one Pitch past
                                    ' it, which ends the loop. For example, with Depth 2 and Pitch
                                    ' 0.5 the passes run 0.5, 1, 1.5, 2, and then 2.5 exits.
                                    SiagePitch = SiagePitch + Pitch
                                ElseIf Depth = SiagePitch Then
                                    SiagePitch = SiagePitch + Pitch
                                Else  ' 端数
                                    SiagePitch = Depth
                                End If

                            End While


                            ' One flat circle at the final depth clears the ramp left by the last
                            ' helical turn.
                            sw.WriteLine("G03X" & Format(Xv, "0.000") & "Y" & Format(Yv + Rv, "0.000") & "I0J" & Format(-Rv, "0.000"))

                            ' Exit arc, counterclockwise, from the top point to the 135-degree
                            ' point of the approach circle, followed by a straight move back to
                            ' the hole centre.
                            sw.WriteLine("G03X" & Format(Xv - Approach45, "0.000") & "Y" & Format(Yv + MinusRr + Approach45, "0.000") & "I0J" & Format(-ApproachR, "0.000"))
                            sw.WriteLine("G01X" & Format(Xv, "0.000") & "Y" & Format(Yv, "0.000"))
                            ' Skips the constant-interval code and goes straight to the retract
                            ' and stage update.
                            GoTo 22


                        End If
                        ' Enters the constant-interval loop at its test, so a stage with nothing
                        ' left to cut emits no passes.
                        GoTo 20

10:                     sw.WriteLine("G01Z" & Format(Zv - SiagePitch, "0.000"))

                        ' Constant-interval pass: the tool feeds straight down at the hole centre,
                        ' then runs the approach arc and one flat full circle at that depth.
                        sw.WriteLine("G01X" & Format(Xv + Approach45, "0.000") & "Y" & Format(Yv + MinusRr + Approach45, "0.000"))
                        sw.WriteLine("G03X" & Format(Xv, "0.000") & "Y" & Format(Yv + Rv, "0.000") & "I" & Format(-Approach45, "0.000") & "J" & Format(-Approach45, "0.000"))
                        sw.WriteLine("G03X" & Format(Xv, "0.000") & "Y" & Format(Yv + Rv, "0.000") & "I0J" & Format(-Rv, "0.000"))

                        ' When rings are cut, the tool returns to the centre directly after them,
                        ' and the exit arc is skipped.
                        If NokoriFlag = True And Ss > (Ss1 / 2) Then

                            A1 = Ss          '1.46

                            A2 = Rv

                            While A1 > (InCircle / 2)
                                If A1 > Ss1 / 2 Then
                                    A2 = A2 - Ss1
                                    A1 = A1 - Ss1
                                    sw.WriteLine("G01X" & Format(Xv, "0.000") & "Y" & Format(Yv + A2, "0.000"))
                                    sw.WriteLine("G03X" & Format(Xv, "0.000") & "Y" & Format(Yv + A2, "0.000") & "I0J" & Format(-A2, "0.000"))
                                Else
                                    Exit While   '’おおもとのＷＨＡＬＥに戻る
                                End If
                            End While
                            ' Both the ring path and the exit path end at the hole centre, which
                            ' is where the next level's plunge starts.
                            sw.WriteLine("G01X" & Format(Xv, "0.000") & "Y" & Format(Yv, "0.000"))

                        Else

                            ' With no rings, the tool leaves by the exit arc and returns to the
                            ' centre.
                            sw.WriteLine("G03X" & Format(Xv - Approach45, "0.000") & "Y" & Format(Yv + MinusRr + Approach45, "0.000") & "I0J" & Format(-ApproachR, "0.000"))
                            sw.WriteLine("G01X" & Format(Xv, "0.000") & "Y" & Format(Yv, "0.000"))

                        End If

                        ' Same three-way depth step as in the helical loop, bounded by this
                        ' stage's Depth.
                        If Depth - SiagePitch > Pitch Then
                            SiagePitch = SiagePitch + Pitch
                        ElseIf Depth = SiagePitch Then
                            SiagePitch = SiagePitch + Pitch
                        Else  ' 端数
                            SiagePitch = Depth
                        End If


20:                     If SiagePitch <= Depth Then GoTo 10
22:
                        ' Between stages the tool is lifted to Zup above Zv, or to RapidZ, and the
                        ' dwell blocks are emitted. The last stage (Depth = Hv) skips this,
                        ' because the per-hole retract follows.
                        If Depth < Hv Then
                            If ZUpFlag = 1 Then
                                sw.WriteLine("G00Z" & Format(Zv + Zup, "0.000"))
                            Else
                                sw.WriteLine("G00Z" & Format(RapidZ, "0.000"))
                            End If
                            If DwellFlag = 1 Then
                                For I = 1 To ListCount
                                    sw.WriteLine(DwellStr(I))
                                Next I
                            End If
                        End If

                        ' Depth3 becomes this stage's bottom, which is where the next stage's
                        ' descent stops.
                        Depth3 = Depth3 - DepthPich

                        ' Same stepping rule as for passes. For example, Hv 5 and DepthPich 2 give
                        ' stages 2, 4 and 5, then 7 ends the loop.
                        If Hv - Depth > DepthPich Then
                            Depth = Depth + DepthPich
                        ElseIf Depth = Hv Then
                            Depth = Depth + DepthPich
                        Else  ' 端数
                            Depth = Hv
                        End If


                    End While


                Else

                    ' Single-pass mode: one descent to Zv, then passes all the way to Hv, with no
                    ' intermediate retract.
                    If ZFchange > 0 Then
                        Zup4 = Zv + ZFchange
                    Else
                        Zup4 = Zv
                    End If
                    If G01Mode = 1 Then
                        sw.WriteLine("G01Z" & Format(Zup4, "0.000") & "F" & Format(ZFeed, "0"))
                        sw.WriteLine("F" & Format(Feed, "0"))    '改行ＯＫ．
                    Else
                        sw.WriteLine("G00Z" & Format(Zup4, "0.000"))
                    End If
                    If ZFchange > 0 Then
                        sw.WriteLine("G01Z" & Format(Zv, "0.000"))
                    End If

                    ' A depth smaller than Pitch is cut in one step, as in intermittent mode.
                    If SiagePitch > Hv Then SiagePitch = Hv
                    ' Helical single-pass cut: approach once, then helical turns down to Hv.
                    If Herical = 1 Then
                        sw.WriteLine("G01X" & Format(Xv + Approach45, "0.000") & "Y" & Format(Yv + MinusRr + Approach45, "0.000"))
                        sw.WriteLine("G03X" & Format(Xv, "0.000") & "Y" & Format(Yv + Rv, "0.000") & "I" & Format(-Approach45, "0.000") & "J" & Format(-Approach45, "0.000"))

                        ' Same per-turn ring logic as in staged mode, bounded by Hv.
                        While SiagePitch <= Hv
                            sw.WriteLine("G03X" & Format(Xv, "0.000") & "Y" & Format(Yv + Rv, "0.000") & "I0J" & Format(-Rv, "0.000") & "Z" & Format(Zv - SiagePitch, "0.000"))
                            If NokoriFlag = True Then
                                A1 = Ss          '1.46

                                A2 = Rv

                                While A1 > (InCircle / 2)
                                    If A1 > Ss1 / 2 Then
                                        A2 = A2 - Ss1
                                        A1 = A1 - Ss1

                                        sw.WriteLine("G01X" & Format(Xv, "0.000") & "Y" & Format(Yv + A2, "0.000"))
                                        sw.WriteLine("G03X" & Format(Xv, "0.000") & "Y" & Format(Yv + A2, "0.000") & "I0J" & Format(-A2, "0.000"))
                                    Else

                                        sw.WriteLine("G01X" & Format(Xv, "0.000") & "Y" & Format(Yv, "0.000")) 'センターに戻る．
                                        Exit While   '’おおもとのＷＨＡＬＥに戻る
                                    End If

                                End While
                                sw.WriteLine("G01X" & Format(Xv, "0.000") & "Y" & Format(Yv + Rv, "0.000")) 'センターによるあえず戻って該当半径の外周へ
                            End If

                            ' Three-way step toward Hv. For example, Hv 1.2 and Pitch 0.5 give
                            ' 0.5, 1.0, then 1.2, then 1.7 exits.
                            If Hv - SiagePitch > Pitch Then
                                SiagePitch = SiagePitch + Pitch
                            ElseIf Hv = SiagePitch Then
                                SiagePitch = SiagePitch + Pitch
                            Else  ' 端数
                                SiagePitch = Hv
                            End If

                        End While
                        ' Flat finishing circle at Hv, then the exit arc back to the centre.
                        sw.WriteLine("G03X" & Format(Xv, "0.000") & "Y" & Format(Yv + Rv, "0.000") & "I0J" & Format(-Rv, "0.000"))
                        sw.WriteLine("G03X" & Format(Xv - Approach45, "0.000") & "Y" & Format(Yv + MinusRr + Approach45, "0.000") & "I0J" & Format(-ApproachR, "0.000"))
                        sw.WriteLine("G01X" & Format(Xv, "0.000") & "Y" & Format(Yv, "0.000"))
                        ' Jumps to the per-hole retract at 9999, which bypasses the
                        ' constant-interval loop.
                        GoTo 9999


                    End If
                    ' Enters the constant-interval loop at its test.
                    GoTo 40

30:                 sw.WriteLine("G01Z" & Format(Zv - SiagePitch, "0.000"))
                    ' Each level repeats the approach arc from the centre, because the previous
                    ' level ended at the centre.
                    sw.WriteLine("G01X" & Format(Xv + Approach45, "0.000") & "Y" & Format(Yv + MinusRr + Approach45, "0.000"))

                    sw.WriteLine("G03X" & Format(Xv, "0.000") & "Y" & Format(Yv + Rv, "0.000") & "I" & Format(-Approach45, "0.000") & "J" & Format(-Approach45, "0.000"))
                    sw.WriteLine("G03X" & Format(Xv, "0.000") & "Y" & Format(Yv + Rv, "0.000") & "I0J" & Format(-Rv, "0.000"))

                    '中心による
                    If NokoriFlag = True And Ss > (Ss1 / 2) Then
                        ' Rings start from the outer circle's radius and step inward by Ss1.
                        A1 = Ss          '1.46

                        A2 = Rv

                        While A1 > (InCircle / 2)
                            If A1 > Ss1 / 2 Then
                                A2 = A2 - Ss1
                                A1 = A1 - Ss1
                                sw.WriteLine("G01X" & Format(Xv, "0.000") & "Y" & Format(Yv + A2, "0.000"))
                                sw.WriteLine("G03X" & Format(Xv, "0.000") & "Y" & Format(Yv + A2, "0.000") & "I0J" & Format(-A2, "0.000"))
                            Else

                                Exit While   '’おおもとのＷＨＡＬＥに戻る
                            End If
                        End While
                        sw.WriteLine("G01X" & Format(Xv, "0.000") & "Y" & Format(Yv, "0.000"))

                    Else

                        sw.WriteLine("G03X" & Format(Xv - Approach45, "0.000") & "Y" & Format(Yv + MinusRr + Approach45, "0.000") & "I0J" & Format(-ApproachR, "0.000"))

                        sw.WriteLine("G01X" & Format(Xv, "0.000") & "Y" & Format(Yv, "0.000"))

                    End If

                    '………………… 送り

                    If Hv - SiagePitch > Pitch Then
                        ' Same stepping as above. The equality case pushes SiagePitch past Hv so
                        ' that the test at 40 stops.
                        SiagePitch = SiagePitch + Pitch
                    ElseIf Hv = SiagePitch Then
                        SiagePitch = SiagePitch + Pitch
                    Else  ' 端数
                        SiagePitch = Hv
                    End If


40:                 If SiagePitch <= Hv Then GoTo 30

                End If

9999:           sw.WriteLine("G00Z" & Format(RapidZ, "0.000"))
            Next

            ' Returns to the origin only when the program started there. The spindle is then
            ' stopped and the program ended.
            If G92 = 1 Or X0Y0 = 1 Then sw.WriteLine("G00X0Y0")
            sw.WriteLine("M05")
            sw.WriteLine("M02")
            sw.WriteLine("%")
            sw.Close()


            ' Check program: each hole is traced once at Zv, with no depth steps, so the path can
            ' be checked before cutting.
            sw = New System.IO.StreamWriter(FilePath2)
            sw.WriteLine("%")
            sw.WriteLine("(CONFIRMATION.  CIRCLE CUT DEEP.  Z IS UP  --TOOL CENTER)")
            If Herical = 1 Then
                sw.WriteLine("(HERICAL CUT)")
            Else
                sw.WriteLine("(CONSTANT INTERVAL CUT)")
            End If
            sw.WriteLine("(------------------------------------------)")
            sw.WriteLine("(TOOL " & Format(CutD, "0.00") & " PAI  LEFT FOR FINISH " & Format(SiageSiro, "0.00") & " MM)")
            sw.WriteLine("(RAPID MOVE Z HEIGHT " & Format(RapidZ, "0.00") & ")")
            If G92 = 1 Then
                sw.WriteLine("G90G92X0Y0Z" & Format(RapidZ, "0.000"))
            Else
                sw.WriteLine("G90G00Z" & Format(RapidZ, "0.000"))
                If X0Y0 = 1 Then sw.WriteLine("G00X0Y0")
            End If
            sw.WriteLine("S" & Format(Speed, "0"))
            sw.WriteLine("F" & Format(Feed, "0"))
            sw.WriteLine("M03")

            For N = 0 To Num - 1

                Xv = DataGridView1(0, N).Value
                Yv = DataGridView1(1, N).Value
                Zv = DataGridView1(2, N).Value
                Dv = DataGridView1(3, N).Value
                Hv = DataGridView1(4, N).Value

                Rv = (Dv / 2) - CutR - SiageSiro

                ApproachR = Rv - MinusRr

                Approach45 = ApproachR / Root2

                Ss = (Dv / 2) - SiageSiro - CutD + CutCorner

                If InnerFlag = 1 And Ss > (InCircle / 2) Then
                    NokoriFlag = True
                    Ss1 = CutD - (CutCorner * 2)
                Else
                    NokoriFlag = False
                End If

                ' Clearance height for the descent to the top of the hole, computed as in the
                ' working program.
                If ZFchange > 0 Then
                    Zup4 = Zv + ZFchange
                Else
                    Zup4 = Zv
                End If

                sw.WriteLine("(----  NO " & Format((N + 1), "0") & "  ----)")
                sw.WriteLine("(X " & Format(Xv, "0.000") & "  Y " & Format(Yv, "0.000") & "  Z " & Format(Zv, "0.000") & ")")
                sw.WriteLine("(CIRCLE " & Format(Dv, "0.000") & " PAI  DEPTH " & Format(Hv, "0.000") & "  APPROACH " & Format(ApproachR, "0.000") & " R)")

                sw.WriteLine("G00X" & Format(Xv, "0.000") & "Y" & Format(Yv, "0.000"))


                If G01Mode = 1 Then
                    sw.WriteLine("G01Z" & Format(Zup4, "0.000") & "F" & Format(ZFeed, "0"))
                    sw.WriteLine("F" & Format(Feed, "0"))    '改行ＯＫ．
                Else
                    sw.WriteLine("G00Z" & Format(Zup4, "0.000"))
                End If
                If ZFchange > 0 Then
                    sw.WriteLine("G01Z" & Format(Zv, "0.000"))
                End If

                ' Optional stop at the hole top, then a spindle restart for the trace.
                sw.WriteLine("M01")
                sw.WriteLine("M03")

                ' Approach arc and one full circle at Zv, the same XY path as the first pass of
                ' the working program.
                sw.WriteLine("G01X" & Format(Xv + Approach45, "0.000") & "Y" & Format(Yv + MinusRr + Approach45, "0.000"))
                sw.WriteLine("G03X" & Format(Xv, "0.000") & "Y" & Format(Yv + Rv, "0.000") & "I" & Format(-Approach45, "0.000") & "J" & Format(-Approach45, "0.000"))
                sw.WriteLine("G03X" & Format(Xv, "0.000") & "Y" & Format(Yv + Rv, "0.000") & "I0J" & Format(-Rv, "0.000"))

                ' With helical cutting, the rings are traced and the tool returns to the outer
                ' circle before the exit arc. This matches the path taken after each helical turn.
                If Herical = 1 Then
                    If NokoriFlag = True Then

                        A1 = Ss          '1.46

                        A2 = Rv

                        While A1 > (InCircle / 2)
                            If A1 > Ss1 / 2 Then
                                A2 = A2 - Ss1
                                A1 = A1 - Ss1
                                sw.WriteLine("G01X" & Format(Xv, "0.000") & "Y" & Format(Yv + A2, "0.000"))
                                sw.WriteLine("G03X" & Format(Xv, "0.000") & "Y" & Format(Yv + A2, "0.000") & "I0J" & Format(-A2, "0.000"))
                            Else
                                sw.WriteLine("G01X" & Format(Xv, "0.000") & "Y" & Format(Yv, "0.000"))  '’’おおもとのＷＨＡＬＥに戻る
                                Exit While   '’おおもとのＷＨＡＬＥに戻る
                            End If
                        End While
                        sw.WriteLine("G01X" & Format(Xv, "0.000") & "Y" & Format(Yv + Rv, "0.000")) 'センターによるあえず戻って該当半径の外周へ

                    End If
                    sw.WriteLine("G03X" & Format(Xv - Approach45, "0.000") & "Y" & Format(Yv + MinusRr + Approach45, "0.000") & "I0J" & Format(-ApproachR, "0.000"))
                    sw.WriteLine("G01X" & Format(Xv, "0.000") & "Y" & Format(Yv, "0.000"))
                ElseIf NokoriFlag = True And Ss > (Ss1 / 2) Then

                    ' Constant-interval trace with rings. As in the working program, it ends at
                    ' the centre without an exit arc.
                    A1 = Ss          '1.46

                    A2 = Rv

                    While A1 > (InCircle / 2)
                        If A1 > Ss1 / 2 Then
                            A2 = A2 - Ss1
                            A1 = A1 - Ss1
                            sw.WriteLine("G01X" & Format(Xv, "0.000") & "Y" & Format(Yv + A2, "0.000"))
                            sw.WriteLine("G03X" & Format(Xv, "0.000") & "Y" & Format(Yv + A2, "0.000") & "I0J" & Format(-A2, "0.000"))
                        Else

                            Exit While   '’おおもとのＷＨＡＬＥに戻る
                        End If
                    End While

                    sw.WriteLine("G01X" & Format(Xv, "0.000") & "Y" & Format(Yv, "0.000"))

                Else
                    ' With no rings, only the exit arc and the return to the centre are traced.
                    sw.WriteLine("G03X" & Format(Xv - Approach45, "0.000") & "Y" & Format(Yv + MinusRr + Approach45, "0.000") & "I0J" & Format(-ApproachR, "0.000"))

                    sw.WriteLine("G01X" & Format(Xv, "0.000") & "Y" & Format(Yv, "0.000"))

                End If

                ' Lifts to RapidZ before the next hole, so each rapid XY move happens at a safe
                ' height.
                sw.WriteLine("G00Z" & Format(RapidZ, "0.000"))
            Next

            If G92 = 1 Or X0Y0 = 1 Then sw.WriteLine("G00X0Y0")
            sw.WriteLine("M05")
            sw.WriteLine("M02")
            sw.WriteLine("%")
            sw.Close()

            ' Second check program: the single-pass logic of the working program, cut to NumUp
            ' instead of each row's Hv.
            sw = New System.IO.StreamWriter(FilePath3)
            sw.WriteLine("%")
            sw.WriteLine("(CONFIRMATION2.  CIRCLE CUT DEEP. Z IS UP  --TOOL CENTER)")
            If Herical = 1 Then
                sw.WriteLine("(HERICAL CUT)")
            Else
                sw.WriteLine("(CONSTANT INTERVAL CUT)")
            End If
            sw.WriteLine("(------------------------------------------)")
            sw.WriteLine("(TOOL " & Format(CutD, "0.00") & " PAI  LEFT FOR FINISH " & Format(SiageSiro, "0.00") & " MM)")
            sw.WriteLine("(RAPID MOVE Z HEIGHT " & Format(RapidZ, "0.00") & ")")
            If G92 = 1 Then
                sw.WriteLine("G90G92X0Y0Z" & Format(RapidZ, "0.000"))
            Else
                sw.WriteLine("G90G00Z" & Format(RapidZ, "0.000"))
                If X0Y0 = 1 Then sw.WriteLine("G00X0Y0")
            End If
            sw.WriteLine("S" & Format(Speed, "0"))
            sw.WriteLine("F" & Format(Feed, "0"))
            sw.WriteLine("M03")

            For N = 0 To Num - 1

                Xv = DataGridView1(0, N).Value
                Yv = DataGridView1(1, N).Value
                Zv = DataGridView1(2, N).Value
                Dv = DataGridView1(3, N).Value
                Hv = DataGridView1(4, N).Value

                Rv = (Dv / 2) - CutR - SiageSiro

                ApproachR = Rv - MinusRr       'ＭＩＮＵＳしてＲしたものアプローチ

                Approach45 = ApproachR / Root2             '2011/03/15 追加  修正

                Ss = (Dv / 2) - SiageSiro - CutD + CutCorner

                If InnerFlag = 1 And Ss > (InCircle / 2) Then
                    NokoriFlag = True
                    Ss1 = CutD - (CutCorner * 2)
                Else
                    NokoriFlag = False
                End If


                sw.WriteLine("(----  NO " & Format((N + 1), "0") & "  ----)")
                sw.WriteLine("(X " & Format(Xv, "0.000") & "  Y " & Format(Yv, "0.000") & "  Z " & Format(Zv, "0.000") & ")")
                ' The depth shown in the comment is NumUp, the depth this file cuts for every row.
                sw.WriteLine("(CIRCLE " & Format(Dv, "0.000") & " PAI  DEPTH " & Format(NumUp, "0.000") & "  APPROACH " & Format(ApproachR, "0.000") & " R)")

                sw.WriteLine("G00X" & Format(Xv, "0.000") & "Y" & Format(Yv, "0.000"))

                SiagePitch = Pitch
                If ZFchange > 0 Then
                    Zup4 = Zv + ZFchange
                Else
                    Zup4 = Zv
                End If
                If G01Mode = 1 Then
                    sw.WriteLine("G01Z" & Format(Zup4, "0.000") & "F" & Format(ZFeed, "0"))
                    sw.WriteLine("F" & Format(Feed, "0"))    '改行ＯＫ．
                Else
                    sw.WriteLine("G00Z" & Format(Zup4, "0.000"))
                End If
                If ZFchange > 0 Then
                    sw.WriteLine("G01Z" & Format(Zv, "0.000"))
                End If
                ' A NumUp smaller than Pitch is cut in one step.
                If SiagePitch > NumUp Then SiagePitch = NumUp
                If Herical = 1 Then

                    sw.WriteLine("G01X" & Format(Xv + Approach45, "0.000") & "Y" & Format(Yv + MinusRr + Approach45, "0.000"))
                    sw.WriteLine("G03X" & Format(Xv, "0.000") & "Y" & Format(Yv + Rv, "0.000") & "I" & Format(-Approach45, "0.000") & "J" & Format(-Approach45, "0.000"))

                    ' Helical turns down to NumUp. The rings and the three-way step are the same
                    ' as in the working program.
                    While SiagePitch <= NumUp
                        sw.WriteLine("G03X" & Format(Xv, "0.000") & "Y" & Format(Yv + Rv, "0.000") & "I0J" & Format(-Rv, "0.000") & "Z" & Format(Zv - SiagePitch, "0.000"))

                        If NokoriFlag = True Then
                            A1 = Ss          '1.46

                            A2 = Rv

                            While A1 > (InCircle / 2)
                                If A1 > Ss1 / 2 Then
                                    A2 = A2 - Ss1
                                    A1 = A1 - Ss1

                                    sw.WriteLine("G01X" & Format(Xv, "0.000") & "Y" & Format(Yv + A2, "0.000"))
                                    sw.WriteLine("G03X" & Format(Xv, "0.000") & "Y" & Format(Yv + A2, "0.000") & "I0J" & Format(-A2, "0.000"))
                                Else


                                    sw.WriteLine("G01X" & Format(Xv, "0.000") & "Y" & Format(Yv, "0.000")) 'センターに戻る．
                                    Exit While   '’おおもとのＷＨＡＬＥに戻る
                                End If

                            End While
                            sw.WriteLine("G01X" & Format(Xv, "0.000") & "Y" & Format(Yv + Rv, "0.000")) 'センターによるあえず戻って該当半径の外周へ
                        End If

                        'ここが端数の考慮．端数の時は、その数値で割り込む
                        If NumUp - SiagePitch > Pitch Then
                            SiagePitch = SiagePitch + Pitch
                        ElseIf NumUp = SiagePitch Then
                            SiagePitch = SiagePitch + Pitch
                        Else  ' 端数
                            SiagePitch = NumUp
                        End If

                    End While


                    sw.WriteLine("G03X" & Format(Xv, "0.000") & "Y" & Format(Yv + Rv, "0.000") & "I0J" & Format(-Rv, "0.000"))

                    sw.WriteLine("G03X" & Format(Xv - Approach45, "0.000") & "Y" & Format(Yv + MinusRr + Approach45, "0.000") & "I0J" & Format(-ApproachR, "0.000"))
                    sw.WriteLine("G01X" & Format(Xv, "0.000") & "Y" & Format(Yv, "0.000"))
                    ' Skips the constant-interval loop and goes to the retract.
                    GoTo 15000

                End If
                ' Enters the constant-interval loop at its test.
                GoTo 20000

25:             sw.WriteLine("G01Z" & Format(Zv - SiagePitch, "0.000"))

                ' Each constant-interval level begins with the approach from the centre, after a
                ' straight feed down at the centre.
                sw.WriteLine("G01X" & Format(Xv + Approach45, "0.000") & "Y" & Format(Yv + MinusRr + Approach45, "0.000"))
                sw.WriteLine("G03X" & Format(Xv, "0.000") & "Y" & Format(Yv + Rv, "0.000") & "I" & Format(-Approach45, "0.000") & "J" & Format(-Approach45, "0.000"))
                sw.WriteLine("G03X" & Format(Xv, "0.000") & "Y" & Format(Yv + Rv, "0.000") & "I0J" & Format(-Rv, "0.000"))

                If NokoriFlag = True And Ss > (Ss1 / 2) Then

                    A1 = Ss          '1.46

                    A2 = Rv

                    While A1 > (InCircle / 2)
                        If A1 > Ss1 / 2 Then
                            A2 = A2 - Ss1
                            A1 = A1 - Ss1
                            sw.WriteLine("G01X" & Format(Xv, "0.000") & "Y" & Format(Yv + A2, "0.000"))
                            sw.WriteLine("G03X" & Format(Xv, "0.000") & "Y" & Format(Yv + A2, "0.000") & "I0J" & Format(-A2, "0.000"))
                        Else

                            Exit While   '’おおもとのＷＨＡＬＥに戻る
                        End If
                    End While
                    sw.WriteLine("G01X" & Format(Xv, "0.000") & "Y" & Format(Yv, "0.000"))

                Else

                    sw.WriteLine("G03X" & Format(Xv - Approach45, "0.000") & "Y" & Format(Yv + MinusRr + Approach45, "0.000") & "I0J" & Format(-ApproachR, "0.000"))
                    sw.WriteLine("G01X" & Format(Xv, "0.000") & "Y" & Format(Yv, "0.000"))

                End If

                ' Steps toward NumUp. Reaching NumUp exactly pushes past it, which ends the loop
                ' at 20000.
                If NumUp - SiagePitch > Pitch Then
                    SiagePitch = SiagePitch + Pitch
                ElseIf NumUp = SiagePitch Then
                    SiagePitch = SiagePitch + Pitch
                Else  ' 端数
                    SiagePitch = NumUp
                End If


20000:          If SiagePitch <= NumUp Then GoTo 25

15000:

                ' Per-hole retract to RapidZ.
                sw.WriteLine("G00Z" & Format(RapidZ, "0.000"))
            Next

            ' End-of-program sequence, the same in all three files.
            If G92 = 1 Or X0Y0 = 1 Then sw.WriteLine("G00X0Y0")
            sw.WriteLine("M05")
            sw.WriteLine("M02")
            sw.WriteLine("%")
            sw.Close()

            ' Shown only after all three files have been written and closed.
            If English = True Then
                MessageBox.Show("finished!", "Confirmation")
            Else
                MessageBox.Show("完了！", "確認")
            End If

        Catch ex As System.Exception
            ' Any I/O or conversion error stops generation and shows only the message. Files
            ' written before the error stay on disk.
            MsgBox(ex.Message)
        End Try


    End Sub


#End Region

End Class
