' Generates three NC text programs for milling circles, one circle per row of DataGridView1
' (centre X and Y, top Z, diameter, depth). Each program opens with the same setup block (origin,
' spindle speed, feed, M03) and ends with M05, M02 and a closing %. Every circle follows the same
' pattern: rapid to the centre, approach in Z, a G41 lead-in arc to the top of the circle, full
' G03 circles, a mirrored lead-out arc and a G40 move back to the centre. FilePath cuts each row
' to its own depth, either as a helix or as fixed Z levels, and can split the depth into
' intermittent steps. FilePath2 traces each circle once at its top Z, and FilePath3 cuts every
' circle to the single depth NumUp. The three blocks repeat the same tool-path code, so a change
' to that pattern usually has to be made in all three.
Imports System.IO
Partial Public Class FormCirDown
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes FilePath, FilePath2 and FilePath3 in that order from the current form settings and
    ''' grid rows, then reports completion. Any exception thrown while reading cells or writing
    ''' files skips the rest and is shown by the Catch block.
    ''' </summary>
    Private Sub btnExe_Click(sender As Object, e As EventArgs) Handles btnExe.Click

        Dim I As Integer
        Dim Zf As Double
        Dim ZUpStr As String
        Dim DwellsAll As String
        Dim Approach45 As Double
        Dim ApproachR As Double
        Dim Root2 As Double = 1.41421356
        Try
            ' When analysis(1) returns False, the method stops before any file is checked or
            ' written.
            If analysis(1) = False Then
                Exit Sub
            End If

            ' A prompt appears if any one of the three files exists. Cancel leaves all three
            ' untouched. OK lets each StreamWriter below replace its file's contents, because the
            ' constructor that takes only a path overwrites rather than appends.
            If File.Exists(FilePath) Or File.Exists(FilePath2) Or File.Exists(FilePath3) Then
                If English = True Then
                    If MessageBox.Show("NC File is already exist.  Over Write? ", "Confirmation", MessageBoxButtons.OKCancel) = DialogResult.Cancel Then
                        Exit Sub
                    End If
                Else
                    If MessageBox.Show("ＮＣファイル名が既に存在します。上書きしますか？", "確認", MessageBoxButtons.OKCancel) = DialogResult.Cancel Then
                        Exit Sub
                    End If
                End If
            End If

            ' Per-circle working values. ZPitch is the depth below Zv of the next pass, ZSS is the
            ' depth at the bottom of the current intermittent step, and ZNum is the absolute Z
            ' where that step starts.
            Dim ZPitch As Double
            Dim ZNum As Double
            Dim ZSS As Double
            Dim DeepModeN As Integer
            Dim J As Integer

            '正---------------------------------------------------------------------------------
            Dim sw As StreamWriter = New StreamWriter(FilePath)

            ' % marks the start and end of the program. The parenthesised lines are NC comments
            ' that record the settings used.
            sw.WriteLine("%")
            sw.WriteLine("(CIRCLE CUT DEEP. Z IS UP  --G41)")
            If Herical = 1 Then
                sw.WriteLine("(HERICAL CUT)")
            Else
                sw.WriteLine("(CONSTANT INTERVAL CUT)")
            End If
            If DeepMode = 1 Then
                sw.WriteLine("(CUT DEEP INTERMITTENT MODE)")
            End If
            sw.WriteLine("(------------------------------------------)")
            sw.WriteLine("(TOOL " & Format(CutD, "0.00") & " PAI  D" & Format(OfsD, "0") & ")")
            sw.WriteLine("(RAPID MOVE Z HEIGHT " & Format(RapidZ, "0.00") & ")")

            ' The intermittent summary names the retract target (Zup above the circle's top, or
            ' RapidZ) and lists every inserted line, or NONE.
            If DeepMode = 1 Then
                If ZUpFlag = 1 Then
                    ZUpStr = Format(Zup, "0.00") & " UP"
                Else
                    ZUpStr = "RAPID MOVE Z HEIGHT"
                End If
                DwellsAll = ""
                If DwellFlag = 1 Then
                    For I = 1 To ListCount
                        DwellsAll = DwellsAll & " " & DwellStr(I)
                    Next
                Else
                    DwellsAll = " NONE"
                End If
                sw.WriteLine("(DEPTH AT 1 TIME: " & Format(DepthPich, "0.00") & "  Z UP POINT: " & ZUpStr & "  INSERT:" & DwellsAll & " )")
            End If

            ' With G92 the current position becomes X0 Y0 and Z RapidZ, so the tool must already
            ' sit at the program origin. Otherwise the tool rapids to RapidZ in absolute
            ' coordinates and, if X0Y0 is set, moves over the origin.
            If G92 = 1 Then
                sw.WriteLine("G90G92X0Y0Z" & Format(RapidZ, "0.000"))
            Else
                sw.WriteLine("G90G00Z" & Format(RapidZ, "0.000"))
                If X0Y0 = 1 Then
                    sw.WriteLine("G00X0Y0")
                End If
            End If

            sw.WriteLine("S" & Format(Speed, "0"))

            ' F is modal, so this feed applies to every later G01 and G03 that has no F of its
            ' own.
            sw.WriteLine("F" & Format(Feed, "0"))
            sw.WriteLine("M03")

            ' Rows 0 to Num-1 are read by position. Cell values are converted to Double
            ' implicitly, so an empty or non-numeric cell throws and control goes to Catch.
            For I = 0 To Num - 1
                Xv = DataGridView1.Item(0, I).Value
                Yv = DataGridView1.Item(1, I).Value
                Zv = DataGridView1.Item(2, I).Value
                Dv = DataGridView1.Item(3, I).Value
                Hv = DataGridView1.Item(4, I).Value
                Rv = Dv / 2
                ApproachR = Rv - MinusRr    '円をＭＶする距離
                ' Root2 is the square root of 2, so Approach45 is the 45 degree X and Y share of
                ' ApproachR. The lead-in point (Xv+Approach45, Yv+MinusRr+Approach45) lies ApproachR
                ' away from the arc centre (Xv, Yv+MinusRr). Example: Dv 20 and MinusRr 4 give Rv
                ' 10, ApproachR 6 and Approach45 about 4.243.
                Approach45 = ApproachR / Root2
                sw.WriteLine("(----  NO " & Format(I + 1, "0") & "  ----)")
                sw.WriteLine("(X " & Format(Xv, "0.000") & "  Y " & Format(Yv, "0.000") & "  Z " & Format(Zv, "0.000") & ")")
                sw.WriteLine("(CIRCLE " & Format(Dv, "0.000") & " PAI  DEPTH " & Format(Hv, "0.000") & _
                            "  APPROACH " & Format(ApproachR, "0.000") & " R)")

                ' This rapid happens at RapidZ, because the setup block and the end of each circle
                ' both leave Z there.
                sw.WriteLine("G00X" & Format(Xv, "0.000") & "Y" & Format(Yv, "0.000"))
                ' These values are reset for each circle, so one circle's stepping never carries
                ' over into the next.
                ZPitch = Pitch
                ZSS = DepthPich
                ZNum = Zv
                DeepModeN = DeepMode
                ' A single step as deep as the whole circle would be the same as one pass, so this
                ' circle uses the single-pass branch. DeepMode itself is left unchanged, and the
                ' header still says intermittent.
                If DeepMode = 1 And ZSS >= Hv Then DeepModeN = 0

                If DeepModeN = 1 Then           '間欠あり-------------------------------------------

                    ' ZSS is the bottom of the current depth step. It grows by DepthPich and is
                    ' clamped to Hv by the same rule as ZPitch, so the last step ends exactly at
                    ' Hv.
                    While ZSS <= Hv

                        ' ZPitch is not reset between depth steps, so each step resumes one Pitch
                        ' below the previous step's bottom. This clamp stops that first pass from
                        ' going past ZSS when Pitch exceeds DepthPich. Example with DepthPich 3,
                        ' Pitch 2 and Hv 7: passes at 2 and 3, then 5 and 6, then 8 is clamped to
                        ' 7.
                        If ZPitch > ZSS Then ZPitch = ZSS

                        ' The approach stops ZFchange above the start height, so the final
                        ' ZFchange is fed at the cutting feed. With ZFchange 1 and ZNum 0, the
                        ' approach goes to Z1 and then feeds down to Z0.
                        If ZFchange > 0 Then
                            Zf = ZNum + ZFchange
                        Else
                            Zf = ZNum
                        End If

                        ' The Z approach uses ZFeed. Feed is written again right away, because
                        ' otherwise the modal F would leave the later cutting moves at ZFeed.
                        If G01Mode = 1 Then
                            sw.WriteLine("G01Z" & Format(Zf, "0.000") & "F" & Format(ZFeed, "0"))
                            sw.WriteLine("F" & Format(Feed, "0"))
                        Else
                            sw.WriteLine("G00Z" & Format(Zf, "0.000"))
                        End If

                        If ZFchange > 0 Then
                            sw.WriteLine("G01Z" & Format(ZNum, "0.000"))
                        End If

                        ' In each step the helical branch starts with a new lead-in at the step's
                        ' start height, spirals down to ZSS, cleans the bottom and leads out to
                        ' the centre, so the retract below starts from the centre.
                        If Herical = 1 Then
                            sw.WriteLine("G01G41X" & Format(Xv + Approach45, "0.000") & "Y" & Format(Yv + MinusRr + Approach45, "0.000") & "D" & Format(OfsD, "0"))
                            ' The lead-in arc has its centre at (Xv, Yv+MinusRr) and radius
                            ' ApproachR, and ends at the top of the hole (Xv, Yv+Rv). It only has a
                            ' positive radius while MinusRr is less than Rv.
                            sw.WriteLine("G03X" & Format(Xv, "0.000") & "Y" & Format(Yv + Rv, "0.000") & "I" & Format(-1 * Approach45, "0.000") & "J" & Format(-1 * Approach45, "0.000"))
                            ' Each full G03 circle starts and ends at (Xv, Yv+Rv) around the
                            ' centre (Xv, Yv). The added Z makes it a helix that ends at
                            ' Zv-ZPitch.
                            While ZPitch <= ZSS
                                sw.WriteLine("G03X" & Format(Xv, "0.000") & "Y" & Format(Yv + Rv, "0.000") & "I0J" & Format(-1 * Rv, "0.000") & "Z" & Format(Zv - ZPitch, "0.000"))
                                ' Add Pitch while more than one Pitch remains, otherwise land
                                ' exactly on ZSS; once ZPitch equals ZSS, adding Pitch ends the
                                ' loop. Example with ZSS 5 and Pitch 2: passes at 2, 4 and 5.
                                ' Pitch must be above zero or this loop never ends.
                                If ZSS - ZPitch > Pitch Then
                                    ZPitch += Pitch
                                Else
                                    If ZSS = ZPitch Then
                                        ZPitch += Pitch
                                    Else
                                        ZPitch = ZSS
                                    End If
                                End If
                            End While
                            ' One more full circle without a Z word cuts a flat pass at the final
                            ' depth of the helix.
                            sw.WriteLine("G03X" & Format(Xv, "0.000") & "Y" & Format(Yv + Rv, "0.000") & "I0J" & Format(-1 * Rv, "0.000"))
                            ' The lead-out arc mirrors the lead-in across X = Xv. Its centre is
                            ' again (Xv, Yv+MinusRr), reached with J of -ApproachR from the top of
                            ' the circle, and it ends at (Xv-Approach45, Yv+MinusRr+Approach45).
                            sw.WriteLine("G03X" & Format(Xv - Approach45, "0.000") & "Y" & Format(Yv + MinusRr + Approach45, "0.000") & "I0J" & Format(-1 * ApproachR, "0.000"))
                            ' Compensation is cancelled on the straight move back to the centre,
                            ' so the next plunge or retract happens with G40 active.
                            sw.WriteLine("G01G40X" & Format(Xv, "0.000") & "Y" & Format(Yv, "0.000"))

                        Else
                            ' In constant interval mode, each Z level gets its own plunge at the
                            ' centre and then a full lead-in, circle and lead-out at that fixed
                            ' depth.
                            While ZPitch <= ZSS
                                sw.WriteLine("G01Z" & Format(Zv - ZPitch, "0.000"))
                                sw.WriteLine("G01G41X" & Format(Xv + Approach45, "0.000") & "Y" & Format(Yv + MinusRr + Approach45, "0.000") & "D" & Format(OfsD, "0"))
                                sw.WriteLine("G03X" & Format(Xv, "0.000") & "Y" & Format(Yv + Rv, "0.000") & "I" & Format(-1 * Approach45, "0.000") & "J" & Format(-1 * Approach45, "0.000"))
                                sw.WriteLine("G03X" & Format(Xv, "0.000") & "Y" & Format(Yv + Rv, "0.000") & "I0J" & Format(-1 * Rv, "0.000"))
                                sw.WriteLine("G03X" & Format(Xv - Approach45, "0.000") & "Y" & Format(Yv + MinusRr + Approach45, "0.000") & "I0J" & Format(-1 * ApproachR, "0.000"))
                                sw.WriteLine("G01G40X" & Format(Xv, "0.000") & "Y" & Format(Yv, "0.000"))
                                If ZSS - ZPitch > Pitch Then
                                    ZPitch += Pitch
                                Else
                                    If ZSS = ZPitch Then
                                        ZPitch += Pitch
                                    Else
                                        ZPitch = ZSS
                                    End If
                                End If
                            End While
                        End If

                        ' The retract and inserted lines come only between steps. After the final
                        ' step ZSS equals Hv, so the hole ends with the G00 to RapidZ below.
                        If ZSS < Hv Then
                            If ZUpFlag = 1 Then
                                sw.WriteLine("G00Z" & Format(Zv + Zup, "0.000"))
                            Else
                                sw.WriteLine("G00Z" & Format(RapidZ, "0.000"))
                            End If
                            ' Each DwellStr entry from 1 to ListCount is copied into the program
                            ' as its own line, with no changes.
                            If DwellFlag = 1 Then
                                For J = 1 To ListCount
                                    sw.WriteLine(DwellStr(J))
                                Next
                            End If
                        End If

                        ' The next step starts at the previous nominal step bottom. Example: Zv 0
                        ' and DepthPich 3 give start heights 0, -3 and -6, while the helix keeps
                        ' going on from the ZPitch already reached.
                        ZNum -= DepthPich

                        If Hv - ZSS > DepthPich Then
                            ZSS += DepthPich
                        Else
                            If ZSS = Hv Then
                                ZSS += DepthPich
                            Else
                                ZSS = Hv
                            End If
                        End If
                    End While

                Else                            '間欠なし-------------------------------------------
                    ' In single-pass mode the circle is approached once from its top Z, with the
                    ' same ZFchange and G01Mode handling as in the intermittent steps.
                    If ZFchange > 0 Then
                        Zf = Zv + ZFchange
                    Else
                        Zf = Zv
                    End If
                    If G01Mode = 1 Then
                        sw.WriteLine("G01Z" & Format(Zf, "0.000") & "F" & Format(ZFeed, "0"))
                        sw.WriteLine("F" & Format(Feed, "0"))
                    Else
                        sw.WriteLine("G00Z" & Format(Zf, "0.000"))
                    End If

                    If ZFchange > 0 Then
                        sw.WriteLine("G01Z" & Format(Zv, "0.000"))
                    End If

                    ' A depth smaller than Pitch is cut in one step, as in intermittent mode.
                    If ZPitch > Hv Then ZPitch = Hv
                    If Herical = 1 Then
                        sw.WriteLine("G01G41X" & Format(Xv + Approach45, "0.000") & "Y" & Format(Yv + MinusRr + Approach45, "0.000") & "D" & Format(OfsD, "0"))
                        sw.WriteLine("G03X" & Format(Xv, "0.000") & "Y" & Format(Yv + Rv, "0.000") & "I" & Format(-1 * Approach45, "0.000") & "J" & Format(-1 * Approach45, "0.000"))
                        ' The same stepping as in the intermittent branch, with Hv as the limit.
                        ' Example: Hv 6 and Pitch 2 give helix ends at 2, 4 and 6. At 6 the
                        ' equality branch adds Pitch, which makes 8 and ends the loop.
                        While ZPitch <= Hv
                            sw.WriteLine("G03X" & Format(Xv, "0.000") & "Y" & Format(Yv + Rv, "0.000") & "I0J" & Format(-1 * Rv, "0.000") & "Z" & Format(Zv - ZPitch, "0.000"))
                            If Hv - ZPitch > Pitch Then
                                ZPitch += Pitch
                            Else
                                If Hv = ZPitch Then
                                    ZPitch += Pitch
                                Else
                                    ZPitch = Hv
                                End If
                            End If
                        End While
                        sw.WriteLine("G03X" & Format(Xv, "0.000") & "Y" & Format(Yv + Rv, "0.000") & "I0J" & Format(-1 * Rv, "0.000"))
                        sw.WriteLine("G03X" & Format(Xv - Approach45, "0.000") & "Y" & Format(Yv + MinusRr + Approach45, "0.000") & "I0J" & Format(-1 * ApproachR, "0.000"))
                        sw.WriteLine("G01G40X" & Format(Xv, "0.000") & "Y" & Format(Yv, "0.000"))
                    Else
                        ' Example: Hv 5 and Pitch 2 give plunges to Zv-2, Zv-4 and Zv-5, each
                        ' followed by a full circle at that level.
                        While ZPitch <= Hv
                            sw.WriteLine("G01Z" & Format(Zv - ZPitch, "0.000"))
                            sw.WriteLine("G01G41X" & Format(Xv + Approach45, "0.000") & "Y" & Format(Yv + MinusRr + Approach45, "0.000") & "D" & Format(OfsD, "0"))
                            sw.WriteLine("G03X" & Format(Xv, "0.000") & "Y" & Format(Yv + Rv, "0.000") & "I" & Format(-1 * Approach45, "0.000") & "J" & Format(-1 * Approach45, "0.000"))
                            sw.WriteLine("G03X" & Format(Xv, "0.000") & "Y" & Format(Yv + Rv, "0.000") & "I0J" & Format(-1 * Rv, "0.000"))
                            sw.WriteLine("G03X" & Format(Xv - Approach45, "0.000") & "Y" & Format(Yv + MinusRr + Approach45, "0.000") & "I0J" & Format(-1 * ApproachR, "0.000"))
                            sw.WriteLine("G01G40X" & Format(Xv, "0.000") & "Y" & Format(Yv, "0.000"))
                            If Hv - ZPitch > Pitch Then
                                ZPitch += Pitch
                            Else
                                If Hv = ZPitch Then
                                    ZPitch += Pitch
                                Else
                                    ZPitch = Hv
                                End If
                            End If
                        End While
                    End If

                End If

                ' Each circle ends at RapidZ, which makes the next G00 in X and Y a move at
                ' clearance height.
                sw.WriteLine("G00Z" & Format(RapidZ, "0.000"))
            Next I

            ' The tool returns over the origin whenever the program started there, either through
            ' G92 or through the X0Y0 move.
            If G92 = 1 Or X0Y0 = 1 Then
                sw.WriteLine("G00X0Y0")
            End If

            ' M05 stops the spindle and M02 ends the program.
            sw.WriteLine("M05")
            sw.WriteLine("M02")
            sw.WriteLine("%")
            sw.Close()

            '副---------------------------------------------------------------------------------
            Dim sw2 As StreamWriter = New StreamWriter(FilePath2)

            ' The second program has the same setup block but no intermittent header and no Z
            ' stepping.
            sw2.WriteLine("%")
            sw2.WriteLine("(CONFIRMATION.  CIRCLE CUT DEEP.  Z IS UP  --G41)")
            If Herical = 1 Then
                sw2.WriteLine("(HERICAL CUT)")
            Else
                sw2.WriteLine("(CONSTANT INTERVAL CUT)")
            End If

            sw2.WriteLine("(------------------------------------------)")
            sw2.WriteLine("(TOOL " & Format(CutD, "0.00") & " PAI  D" & Format(OfsD, "0") & ")")
            sw2.WriteLine("(RAPID MOVE Z HEIGHT " & Format(RapidZ, "0.00") & ")")
            If G92 = 1 Then
                sw2.WriteLine("G90G92X0Y0Z" & Format(RapidZ, "0.000"))
            Else
                sw2.WriteLine("G90G00Z" & Format(RapidZ, "0.000"))
                If X0Y0 = 1 Then
                    sw2.WriteLine("G00X0Y0")
                End If
            End If

            sw2.WriteLine("S" & Format(Speed, "0"))
            sw2.WriteLine("F" & Format(Feed, "0"))
            sw2.WriteLine("M03")

            ' Grid values and approach geometry are read again exactly as in the first program, so
            ' all three files use the same circles.
            For I = 0 To Num - 1
                Xv = DataGridView1.Item(0, I).Value
                Yv = DataGridView1.Item(1, I).Value
                Zv = DataGridView1.Item(2, I).Value
                Dv = DataGridView1.Item(3, I).Value
                Hv = DataGridView1.Item(4, I).Value
                Rv = Dv / 2
                ApproachR = Rv - MinusRr
                Approach45 = ApproachR / Root2

                If ZFchange > 0 Then
                    Zf = Zv + ZFchange
                Else
                    Zf = Zv
                End If

                sw2.WriteLine("(----  NO " & Format(I + 1, "0") & "  ----)")
                sw2.WriteLine("(X " & Format(Xv, "0.000") & "  Y " & Format(Yv, "0.000") & "  Z " & Format(Zv, "0.000") & ")")
                sw2.WriteLine("(CIRCLE " & Format(Dv, "0.000") & " PAI  DEPTH " & Format(Hv, "0.000") & _
                            "  APPROACH " & Format(ApproachR, "0.000") & " R)")
                sw2.WriteLine("G00X" & Format(Xv, "0.000") & "Y" & Format(Yv, "0.000"))

                If G01Mode = 1 Then
                    sw2.WriteLine("G01Z" & Format(Zf, "0.000") & "F" & Format(ZFeed, "0"))
                    sw2.WriteLine("F" & Format(Feed, "0"))
                Else
                    sw2.WriteLine("G00Z" & Format(Zf, "0.000"))
                End If

                If ZFchange > 0 Then
                    sw2.WriteLine("G01Z" & Format(Zv, "0.000"))
                End If

                ' M01 is an optional stop after the approach, and M03 restarts the spindle in case
                ' it was stopped there.
                sw2.WriteLine("M01")
                sw2.WriteLine("M03")

                ' One lead-in, full circle and lead-out at Zv, the top of the circle, with no
                ' depth. This traces the same XY path the first program cuts.
                sw2.WriteLine("G01G41X" & Format(Xv + Approach45, "0.000") & "Y" & Format(Yv + MinusRr + Approach45, "0.000") & "D" & Format(OfsD, "0"))
                sw2.WriteLine("G03X" & Format(Xv, "0.000") & "Y" & Format(Yv + Rv, "0.000") & "I" & Format(-1 * Approach45, "0.000") & "J" & Format(-1 * Approach45, "0.000"))
                sw2.WriteLine("G03X" & Format(Xv, "0.000") & "Y" & Format(Yv + Rv, "0.000") & "I0J" & Format(-1 * Rv, "0.000"))
                sw2.WriteLine("G03X" & Format(Xv - Approach45, "0.000") & "Y" & Format(Yv + MinusRr + Approach45, "0.000") & "I0J" & Format(-1 * ApproachR, "0.000"))
                sw2.WriteLine("G01G40X" & Format(Xv, "0.000") & "Y" & Format(Yv, "0.000"))

                sw2.WriteLine("G00Z" & Format(RapidZ, "0.000"))
            Next I

            If G92 = 1 Or X0Y0 = 1 Then
                sw2.WriteLine("G00X0Y0")
            End If

            sw2.WriteLine("M05")
            sw2.WriteLine("M02")
            sw2.WriteLine("%")
            sw2.Close()

            '再---------------------------------------------------------------------------------

            Dim sw3 As StreamWriter = New StreamWriter(FilePath3)

            ' The third program repeats the single-pass logic of the first program, but uses NumUp
            ' as the depth for every row instead of that row's Hv.
            sw3.WriteLine("%")
            sw3.WriteLine("(CONFIRMATION2.  CIRCLE CUT DEEP. Z IS UP  --G41)")
            If Herical = 1 Then
                sw3.WriteLine("(HERICAL CUT)")
            Else
                sw3.WriteLine("(CONSTANT INTERVAL CUT)")
            End If

            sw3.WriteLine("(------------------------------------------)")
            sw3.WriteLine("(TOOL " & Format(CutD, "0.00") & " PAI  D" & Format(OfsD, "0") & ")")
            sw3.WriteLine("(RAPID MOVE Z HEIGHT " & Format(RapidZ, "0.00") & ")")

            If G92 = 1 Then
                sw3.WriteLine("G90G92X0Y0Z" & Format(RapidZ, "0.000"))
            Else
                sw3.WriteLine("G90G00Z" & Format(RapidZ, "0.000"))
                If X0Y0 = 1 Then
                    sw3.WriteLine("G00X0Y0")
                End If
            End If

            sw3.WriteLine("S" & Format(Speed, "0"))
            sw3.WriteLine("F" & Format(Feed, "0"))
            sw3.WriteLine("M03")

            For I = 0 To Num - 1
                Xv = DataGridView1.Item(0, I).Value
                Yv = DataGridView1.Item(1, I).Value
                Zv = DataGridView1.Item(2, I).Value
                Dv = DataGridView1.Item(3, I).Value
                Hv = DataGridView1.Item(4, I).Value
                Rv = Dv / 2
                ApproachR = Rv - MinusRr
                Approach45 = ApproachR / Root2
                sw3.WriteLine("(----  NO " & Format(I + 1, "0") & "  ----)")
                sw3.WriteLine("(X " & Format(Xv, "0.000") & "  Y " & Format(Yv, "0.000") & "  Z " & Format(Zv, "0.000") & ")")
                ' The DEPTH comment shows NumUp, because that value, not the grid depth, is what
                ' this program cuts to.
                sw3.WriteLine("(CIRCLE " & Format(Dv, "0.000") & " PAI  DEPTH " & Format(NumUp, "0.000") & _
                            "  APPROACH " & Format(ApproachR, "0.000") & " R)")

                sw3.WriteLine("G00X" & Format(Xv, "0.000") & "Y" & Format(Yv, "0.000"))

                ' ZPitch is reset for each circle. No ZSS or ZNum is needed here, because this
                ' program never steps intermittently.
                ZPitch = Pitch
                If ZFchange > 0 Then
                    Zf = Zv + ZFchange
                Else
                    Zf = Zv
                End If
                If G01Mode = 1 Then
                    sw3.WriteLine("G01Z" & Format(Zf, "0.000") & "F" & Format(ZFeed, "0"))
                    sw3.WriteLine("F" & Format(Feed, "0"))
                Else
                    sw3.WriteLine("G00Z" & Format(Zf, "0.000"))
                End If

                If ZFchange > 0 Then
                    sw3.WriteLine("G01Z" & Format(Zv, "0.000"))
                End If

                ' A NumUp smaller than Pitch is cut in a single pass at NumUp.
                If ZPitch > NumUp Then ZPitch = NumUp
                If Herical = 1 Then
                    sw3.WriteLine("G01G41X" & Format(Xv + Approach45, "0.000") & "Y" & Format(Yv + MinusRr + Approach45, "0.000") & "D" & Format(OfsD, "0"))
                    sw3.WriteLine("G03X" & Format(Xv, "0.000") & "Y" & Format(Yv + Rv, "0.000") & "I" & Format(-1 * Approach45, "0.000") & "J" & Format(-1 * Approach45, "0.000"))
                    ' Stepping works as in the first program, with NumUp as the limit. Example:
                    ' NumUp 3 and Pitch 2 give helix ends at 2 and 3.
                    While ZPitch <= NumUp
                        sw3.WriteLine("G03X" & Format(Xv, "0.000") & "Y" & Format(Yv + Rv, "0.000") & "I0J" & Format(-1 * Rv, "0.000") & "Z" & Format(Zv - ZPitch, "0.000"))
                        If NumUp - ZPitch > Pitch Then
                            ZPitch += Pitch
                        Else
                            If NumUp = ZPitch Then
                                ZPitch += Pitch
                            Else
                                ZPitch = NumUp
                            End If
                        End If
                    End While
                    sw3.WriteLine("G03X" & Format(Xv, "0.000") & "Y" & Format(Yv + Rv, "0.000") & "I0J" & Format(-1 * Rv, "0.000"))
                    sw3.WriteLine("G03X" & Format(Xv - Approach45, "0.000") & "Y" & Format(Yv + MinusRr + Approach45, "0.000") & "I0J" & Format(-1 * ApproachR, "0.000"))
                    sw3.WriteLine("G01G40X" & Format(Xv, "0.000") & "Y" & Format(Yv, "0.000"))

                Else
                    ' Constant interval levels go down to NumUp, with a plunge at the centre and a
                    ' full lead-in, circle and lead-out at each level.
                    While ZPitch <= NumUp
                        sw3.WriteLine("G01Z" & Format(Zv - ZPitch, "0.000"))
                        sw3.WriteLine("G01G41X" & Format(Xv + Approach45, "0.000") & "Y" & Format(Yv + MinusRr + Approach45, "0.000") & "D" & Format(OfsD, "0"))
                        sw3.WriteLine("G03X" & Format(Xv, "0.000") & "Y" & Format(Yv + Rv, "0.000") & "I" & Format(-1 * Approach45, "0.000") & "J" & Format(-1 * Approach45, "0.000"))
                        sw3.WriteLine("G03X" & Format(Xv, "0.000") & "Y" & Format(Yv + Rv, "0.000") & "I0J" & Format(-1 * Rv, "0.000"))
                        sw3.WriteLine("G03X" & Format(Xv - Approach45, "0.000") & "Y" & Format(Yv + MinusRr + Approach45, "0.000") & "I0J" & Format(-1 * ApproachR, "0.000"))
                        sw3.WriteLine("G01G40X" & Format(Xv, "0.000") & "Y" & Format(Yv, "0.000"))
                        If NumUp - ZPitch > Pitch Then
                            ZPitch += Pitch
                        Else
                            If NumUp = ZPitch Then
                                ZPitch += Pitch
                            Else
                                ZPitch = NumUp
                            End If
                        End If
                    End While
                End If

                ' A retract to RapidZ after each circle, as in the other two programs.
                sw3.WriteLine("G00Z" & Format(RapidZ, "0.000"))
            Next I

            If G92 = 1 Or X0Y0 = 1 Then
                sw3.WriteLine("G00X0Y0")
            End If

            sw3.WriteLine("M05")
            sw3.WriteLine("M02")
            sw3.WriteLine("%")
            sw3.Close()


            ' The completion message is shown only after all three files are closed.
            If English = True Then
                MessageBox.Show("finished!", "Confirmation")
            Else
                MessageBox.Show("完了！", "確認")
            End If

        Catch ex As Exception
            ' The exception text is shown in a message box and the method returns.
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
