' Writes three G-code programs from the circle rows in DataGridView1 when the execute button is
' clicked: the cutting program to FilePath, a one-pass check program to FilePath2 and a second
' check program cut only NumUp deep to FilePath3. Each row gives a centre X and Y, a Z, a diameter
' and a depth, which are loaded into the form fields Xv, Yv, Zv, Dv and Hv, so those fields hold
' the last row afterwards. Every circle is cut counterclockwise under G41 compensation and is
' entered and left by 45-degree arcs. Depth is stepped down by Pitch, either as a helix or as
' separate flat circles. In intermittent mode the depth is split into passes of DepthPich, with a
' retract and optional inserted lines between passes.
Option Explicit On

Imports System.IO

Partial Public Class FormCirUp
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Nothing is written unless analysis(1) is True. The files are written in order, and each
    ''' writer is closed before the next one opens. An exception ends the remaining output and its
    ''' message is shown.
    ''' </summary>
    Private Sub btnExe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExe.Click
        Dim pRi As Integer
        ' ZDn is Zv + Hv, the Z where cutting of a row starts. Every cut Z is ZDn minus a depth,
        ' so cutting the full depth Hv ends at Zv.
        Dim ZDn As Double
        Dim ZU As Double
        Dim ZUpStr As String
        Dim DwellsAll As String
        ' ZAx is the depth below ZDn that the current intermittent pass cuts to.
        Dim ZAx As Double
        ' RA is the Z that the current pass approaches before cutting. It starts at ZDn and drops
        ' by DepthPich after each pass.
        Dim RA As Double
        ' LoopSW is 1 for intermittent passes on the current row and 0 for a single continuous
        ' cut. It is set again for every row.
        Dim LoopSW As Integer
        Dim Approach45 As Double
        Dim ApproachR As Double
        ' Root2 is the square root of two. Dividing the approach radius by it gives the equal X and
        ' Y offsets of the 45-degree point on that arc.
        Dim Root2 As Double = 1.41421356
        Try
            If Not analysis(1) Then Exit Sub
            ' One prompt covers all three files, and Cancel returns before any file is opened.
            If (IO.File.Exists(FilePath) Or IO.File.Exists(FilePath2) Or IO.File.Exists(FilePath3)) Then
                If English Then
                    Dim res As DialogResult
                    res = MessageBox.Show("NC File is already exist.  Over Write? ", "Confirmation", MessageBoxButtons.OKCancel)
                    If res = DialogResult.Cancel Then Exit Sub
                Else
                    Dim res As DialogResult
                    res = MessageBox.Show("ＮＣファイル名が既に存在します。上書きしますか？", "確認", MessageBoxButtons.OKCancel)
                    If res = DialogResult.Cancel Then Exit Sub
                End If
            End If
            Dim ZPitch As Double
            Dim i As Integer

            'メイン
            '1段ずつ掘り込み
            Dim sw As New StreamWriter(FilePath)
            sw.WriteLine("%")
            sw.WriteLine("(CIRCLE CUT DEEP. Z IS DOWN  --G41)")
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
            ' This header line describes where the tool retracts between passes and lists the
            ' lines that are inserted there.
            If DeepMode = 1 Then
                If ZUpFlag = 1 Then
                    ZUpStr = Format(Zup, "0.00") & " UP"
                Else
                    ZUpStr = "RAPID MOVE Z HEIGHT"
                End If
                DwellsAll = ""
                If DwellFlag = 1 Then
                    ' DwellStr is read from 1 to ListCount, which is the same range the passes
                    ' write out.
                    For pRi = 1 To ListCount
                        DwellsAll = DwellsAll & " " & DwellStr(pRi)
                    Next pRi
                Else
                    DwellsAll = " NONE"
                End If
                sw.WriteLine("(DEPTH AT 1 TIME: " & Format(DepthPich, "0.00") & "  Z UP POINT: " & ZUpStr & "  INSERT:" & DwellsAll & " )")
            End If
            ' With G92 the current position becomes X0 Y0 and Z RapidZ, and the program returns to
            ' X0 Y0 at its end. Otherwise only Z is moved to RapidZ in the existing coordinates.
            If G92 = 1 Then
                sw.WriteLine("G90G92X0Y0Z" & Format(RapidZ, "0.000"))
            Else
                sw.WriteLine("G90G00Z" & Format(RapidZ, "0.000"))
            End If
            sw.WriteLine("S" & Format(Speed, "0"))
            sw.WriteLine("F" & Format(Feed, "0"))
            sw.WriteLine("M03")
            ' Rows 0 to Num-1 are read, and columns 0 to 4 hold X, Y, Z, diameter and depth in
            ' that order.
            For pRi = 0 To Num - 1
                Xv = DataGridView1.Item(0, pRi).Value
                Yv = DataGridView1.Item(1, pRi).Value
                Zv = DataGridView1.Item(2, pRi).Value
                Dv = DataGridView1.Item(3, pRi).Value
                Hv = DataGridView1.Item(4, pRi).Value
                ' Rv is the hole radius. Full circles start and end at (Xv, Yv+Rv) with J equal to
                ' -Rv, so their centre is the hole centre.
                Rv = Dv / 2
                ' ApproachR is the radius of the lead-in and lead-out arcs. Their centre lies
                ' MinusRr above the hole centre, so both arcs end exactly on the hole circle.
                ApproachR = Rv - MinusRr
                ' Example: Dv 20 and MinusRr 3 give Rv 10, ApproachR 7 and Approach45 4.950. The
                ' lead-in starts at (Xv+4.950, Yv+7.950) and arcs about (Xv, Yv+3) to (Xv, Yv+10).
                ' It meets the hole circle at its top on a shared tangent, and the lead-out mirrors
                ' it to (Xv-4.950, Yv+7.950).
                Approach45 = ApproachR / Root2
                ZDn = Zv + Hv
                sw.WriteLine("(----  NO " & Format(pRi + 1, "0") & "  ----)")
                sw.WriteLine("(X " & Format(Xv, "0.000") & "  Y " & Format(Yv, "0.000") & "  Z " & Format(Zv, "0.000") & ")")
                sw.WriteLine("(CIRCLE " & Format(Dv, "0.000") & " PAI  DEPTH " & Format(Hv, "0.000") & "  APPROACH " & Format(ApproachR, "0.000") & " R)")
                ' The rapid XY move to the centre is made at the current height, and the Z
                ' approach follows it.
                sw.WriteLine("G00X" & Format(Xv, "0.000") & "Y" & Format(Yv, "0.000"))
                ' ZPitch is the depth below ZDn of the next turn or level, and it starts at one
                ' Pitch for each row.
                ZPitch = Pitch
                ZAx = DepthPich
                RA = ZDn
                LoopSW = DeepMode
                ' When a single DepthPich already reaches the full depth, the row is cut in one
                ' continuous run, as when DeepMode is off.
                If DeepMode = 1 And ZAx >= Hv Then LoopSW = 0
                If LoopSW = 1 Then
                    ' Example: Hv 5, DepthPich 2 and Pitch 1 give passes to depths 2, 4 and 5. The
                    ' turns are at 1 and 2, then 3 and 4, then 5.
                    Do While ZAx <= Hv
                        ' ZPitch is not reset between passes, so the helix continues from where
                        ' the previous pass stopped. This clamp keeps the first turn of a pass
                        ' from going below that pass's depth ZAx.
                        If ZPitch > ZAx Then ZPitch = ZAx
                        ' When ZFchange is above zero, the Z approach stops ZFchange above the
                        ' start Z, and the rest is fed in with G01.
                        If ZFchange > 0 Then
                            ZU = RA + ZFchange
                        Else
                            ZU = RA
                        End If
                        ' In G01 mode the Z approach uses ZFeed, and F is then restored to Feed so
                        ' that the following XY cutting moves run at the cutting feed.
                        If G01Mode = 1 Then
                            sw.WriteLine("G01Z" & Format(ZU, "0.000") & "F" & Format(ZFeed, "0"))
                            sw.WriteLine("F" & Format(Feed, "0"))
                        Else
                            sw.WriteLine("G00Z" & Format(ZU, "0.000"))
                        End If
                        If ZFchange > 0 Then
                            sw.WriteLine("G01Z" & Format(RA, "0.000"))
                        End If
                        ' In the helical branch the lead-in is cut at the approach Z, and each
                        ' full circle then carries a Z word, so the tool descends Pitch per
                        ' revolution.
                        If Herical = 1 Then
                            ' The lead-in starts at 45 degrees on the approach arc, and G41 takes
                            ' its offset from register OfsD.
                            sw.WriteLine("G01G41X" & Format(Xv + Approach45, "0.000") & "Y" & Format(Yv + MinusRr + Approach45, "0.000") & "D" & Format(OfsD, "0"))
                            sw.WriteLine("G03X" & Format(Xv, "0.000") & "Y" & Format(Yv + Rv, "0.000") & "I" & Format(-Approach45, "0.000") & "J" & Format(-Approach45, "0.000"))

                            Do While ZPitch <= ZAx
                                sw.WriteLine("G03X" & Format(Xv, "0.000") & "Y" & Format(Yv + Rv, "0.000") & "I0J" & Format(-Rv, "0.000") & "Z" & Format(ZDn - ZPitch, "0.000"))
                                ' If more than one Pitch remains, the step is a full Pitch. If the
                                ' depth has just been reached, adding Pitch ends the loop.
                                ' Otherwise the step is shortened to land exactly on ZAx.
                                If (ZAx - ZPitch) > Pitch Then
                                    ZPitch = ZPitch + Pitch
                                ElseIf ZAx = ZPitch Then
                                    ZPitch = ZPitch + Pitch
                                Else
                                    ZPitch = ZAx
                                End If
                            Loop

                            ' A final flat circle with no Z word is cut at the reached depth, so
                            ' the helix leaves no ramp on the floor.
                            sw.WriteLine("G03X" & Format(Xv, "0.000") & "Y" & Format(Yv + Rv, "0.000") & "I0J" & Format(-Rv, "0.000"))
                            ' The lead-out has J equal to -ApproachR, which puts its centre at
                            ' (Xv, Yv+MinusRr). It ends at 135 degrees, mirroring the lead-in.
                            sw.WriteLine("G03X" & Format(Xv - Approach45, "0.000") & "Y" & Format(Yv + MinusRr + Approach45, "0.000") & "I0J" & Format(-ApproachR, "0.000"))
                            ' Compensation is cancelled on the straight move back to the hole
                            ' centre.
                            sw.WriteLine("G01G40X" & Format(Xv, "0.000") & "Y" & Format(Yv, "0.000"))
                        Else
                            ' Constant-interval mode feeds straight down to each level and cuts a
                            ' flat circle there, with its own lead-in and lead-out.
                            Do While ZPitch <= ZAx

                                sw.WriteLine("G01Z" & Format(ZDn - ZPitch, "0.000"))
                                sw.WriteLine("G01G41X" & Format(Xv + Approach45, "0.000") & "Y" & Format(Yv + MinusRr + Approach45, "0.000") & "D" & Format(OfsD, "0"))
                                sw.WriteLine("G03X" & Format(Xv, "0.000") & "Y" & Format(Yv + Rv, "0.000") & "I" & Format(-Approach45, "0.000") & "J" & Format(-Approach45, "0.000"))
                                sw.WriteLine("G03X" & Format(Xv, "0.000") & "Y" & Format(Yv + Rv, "0.000") & "I0J" & Format(-Rv, "0.000"))
                                sw.WriteLine("G03X" & Format(Xv - Approach45, "0.000") & "Y" & Format(Yv + MinusRr + Approach45, "0.000") & "I0J" & Format(-ApproachR, "0.000"))
                                sw.WriteLine("G01G40X" & Format(Xv, "0.000") & "Y" & Format(Yv, "0.000"))
                                If (ZAx - ZPitch) > Pitch Then
                                    ZPitch = ZPitch + Pitch
                                ElseIf ZAx = ZPitch Then
                                    ZPitch = ZPitch + Pitch
                                Else
                                    ZPitch = ZAx
                                End If
                            Loop
                        End If
                        ' The retract happens only between passes. The last pass stays down, and
                        ' the RapidZ move at the end of the row lifts it.
                        If ZAx < Hv Then
                            If ZUpFlag = 1 Then
                                sw.WriteLine("G00Z" & Format(ZDn + Zup, "0.000"))
                            Else
                                sw.WriteLine("G00Z" & Format(RapidZ, "0.000"))
                            End If
                            ' The inserted lines are written exactly as stored.
                            If DwellFlag = 1 Then
                                For i = 1 To ListCount
                                    sw.WriteLine(DwellStr(i))
                                Next
                            End If
                        End If
                        ' After a full step, RA equals the depth the pass just reached, so the
                        ' next pass approaches the floor that is already cut rather than ZDn.
                        RA = RA - DepthPich
                        ' ZAx steps by DepthPich and is clamped to Hv on the last pass. Once it
                        ' equals Hv, adding DepthPich ends the pass loop.
                        If (Hv - ZAx) > DepthPich Then
                            ZAx = ZAx + DepthPich
                        ElseIf ZAx = Hv Then
                            ZAx = ZAx + DepthPich
                        Else
                            ZAx = Hv
                        End If
                    Loop
                Else
                    ' The single continuous cut approaches ZDn directly, without passes.
                    If ZFchange > 0 Then
                        ZU = ZDn + ZFchange
                    Else
                        ZU = ZDn
                    End If
                    If G01Mode = 1 Then
                        sw.WriteLine("G01Z" & Format(ZU, "0.000") & "F" & Format(ZFeed, "0"))
                        sw.WriteLine("F" & Format(Feed, "0"))
                    Else
                        sw.WriteLine("G00Z" & Format(ZU, "0.000"))
                    End If
                    If ZFchange > 0 Then
                        sw.WriteLine("G01Z" & Format(ZDn, "0.000"))
                    End If
                    ' A depth smaller than Pitch is cut in one step, as in intermittent mode.
                    If ZPitch > Hv Then ZPitch = Hv
                    If Herical = 1 Then
                        sw.WriteLine("G01G41X" & Format(Xv + Approach45, "0.000") & "Y" & Format(Yv + MinusRr + Approach45, "0.000") & "D" & Format(OfsD, "0"))
                        sw.WriteLine("G03X" & Format(Xv, "0.000") & "Y" & Format(Yv + Rv, "0.000") & "I" & Format(-Approach45, "0.000") & "J" & Format(-Approach45, "0.000"))

                        ' Example: Hv 5 and Pitch 2 give turns at 2, 4 and 5 below ZDn, followed
                        ' by a flat circle at Zv.
                        Do While ZPitch <= Hv

                            sw.WriteLine("G03X" & Format(Xv, "0.000") & "Y" & Format(Yv + Rv, "0.000") & "I0J" & Format(-Rv, "0.000") & "Z" & Format(ZDn - ZPitch, "0.000"))
                            If (Hv - ZPitch) > Pitch Then
                                ZPitch = ZPitch + Pitch
                            ElseIf Hv = ZPitch Then
                                ZPitch = ZPitch + Pitch
                            Else
                                ZPitch = Hv
                            End If

                        Loop


                        sw.WriteLine("G03X" & Format(Xv, "0.000") & "Y" & Format(Yv + Rv, "0.000") & "I0J" & Format(-Rv, "0.000"))
                        sw.WriteLine("G03X" & Format(Xv - Approach45, "0.000") & "Y" & Format(Yv + MinusRr + Approach45, "0.000") & "I0J" & Format(-ApproachR, "0.000"))
                        sw.WriteLine("G01G40X" & Format(Xv, "0.000") & "Y" & Format(Yv, "0.000"))

                    Else

                        ' Each level repeats the full lead-in, circle and lead-out sequence, so a
                        ' depth of 5 with Pitch 2 gives three separate circles.
                        Do While ZPitch <= Hv

                            sw.WriteLine("G01Z" & Format(ZDn - ZPitch, "0.000"))
                            sw.WriteLine("G01G41X" & Format(Xv + Approach45, "0.000") & "Y" & Format(Yv + MinusRr + Approach45, "0.000") & "D" & Format(OfsD, "0"))
                            sw.WriteLine("G03X" & Format(Xv, "0.000") & "Y" & Format(Yv + Rv, "0.000") & "I" & Format(-Approach45, "0.000") & "J" & Format(-Approach45, "0.000"))
                            sw.WriteLine("G03X" & Format(Xv, "0.000") & "Y" & Format(Yv + Rv, "0.000") & "I0J" & Format(-Rv, "0.000"))
                            sw.WriteLine("G03X" & Format(Xv - Approach45, "0.000") & "Y" & Format(Yv + MinusRr + Approach45, "0.000") & "I0J" & Format(-ApproachR, "0.000"))
                            sw.WriteLine("G01G40X" & Format(Xv, "0.000") & "Y" & Format(Yv, "0.000"))
                            If (Hv - ZPitch) > Pitch Then
                                ZPitch = ZPitch + Pitch
                            ElseIf Hv = ZPitch Then
                                ZPitch = ZPitch + Pitch
                            Else
                                ZPitch = Hv
                            End If
                        Loop


                    End If
                End If
                ' Every row ends at RapidZ, so the rapid XY move to the next centre is made at the
                ' safe height.
                sw.WriteLine("G00Z" & Format(RapidZ, "0.000"))
            Next
            ' M05 stops the spindle, M02 ends the program and the % mark closes the tape.
            If G92 = 1 Then sw.WriteLine("G00X0Y0")
            sw.WriteLine("M05")
            sw.WriteLine("M02")
            sw.WriteLine("%")
            sw.Close()

            ' This program cuts one flat circle per row at ZDn, with no depth stepping, so the
            ' circle positions can be checked.
            Dim sw2 As New StreamWriter(FilePath2)
            sw2.WriteLine("%")
            sw2.WriteLine("(CONFIRMATION.  CIRCLE CUT DEEP.  Z IS DOWN  --G41)")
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
            End If
            sw2.WriteLine("S" & Format(Speed, "0"))
            sw2.WriteLine("F" & Format(Feed, "0"))
            sw2.WriteLine("M03")
            For pRi = 0 To Num - 1
                Xv = DataGridView1.Item(0, pRi).Value
                Yv = DataGridView1.Item(1, pRi).Value
                Zv = DataGridView1.Item(2, pRi).Value
                Dv = DataGridView1.Item(3, pRi).Value
                Hv = DataGridView1.Item(4, pRi).Value
                Rv = Dv / 2
                ApproachR = Rv - MinusRr
                Approach45 = ApproachR / Root2
                ZDn = Zv + Hv
                If ZFchange > 0 Then
                    ZU = ZDn + ZFchange
                Else
                    ZU = ZDn
                End If
                sw2.WriteLine("(----  NO " & Format(pRi + 1, "0") & "  ----)")
                sw2.WriteLine("(X " & Format(Xv, "0.000") & "  Y " & Format(Yv, "0.000") & "  Z " & Format(Zv, "0.000") & ")")
                sw2.WriteLine("(CIRCLE " & Format(Dv, "0.000") & " PAI  DEPTH " & Format(Hv, "0.000") & "  APPROACH " & Format(ApproachR, "0.000") & " R)")
                sw2.WriteLine("G00X" & Format(Xv, "0.000") & "Y" & Format(Yv, "0.000"))
                If G01Mode = 1 Then
                    sw2.WriteLine("G01Z" & Format(ZU, "0.000") & "F" & Format(ZFeed, "0"))
                    sw2.WriteLine("F" & Format(Feed, "0"))
                Else
                    sw2.WriteLine("G00Z" & Format(ZU, "0.000"))
                End If
                If ZFchange > 0 Then
                    sw2.WriteLine("G01Z" & Format(ZDn, "0.000"))
                End If
                ' M01 is an optional stop before each circle. M03 then starts the spindle again
                ' before the lead-in.
                sw2.WriteLine("M01")
                sw2.WriteLine("M03")
                ' The whole circle is cut at ZDn, the height reached by the Z approach.
                sw2.WriteLine("G01G41X" & Format(Xv + Approach45, "0.000") & "Y" & Format(Yv + MinusRr + Approach45, "0.000") & "D" & Format(OfsD, "0"))
                sw2.WriteLine("G03X" & Format(Xv, "0.000") & "Y" & Format(Yv + Rv, "0.000") & "I" & Format(-Approach45, "0.000") & "J" & Format(-Approach45, "0.000"))
                sw2.WriteLine("G03X" & Format(Xv, "0.000") & "Y" & Format(Yv + Rv, "0.000") & "I0J" & Format(-Rv, "0.000"))
                sw2.WriteLine("G03X" & Format(Xv - Approach45, "0.000") & "Y" & Format(Yv + MinusRr + Approach45, "0.000") & "I0J" & Format(-ApproachR, "0.000"))
                sw2.WriteLine("G01G40X" & Format(Xv, "0.000") & "Y" & Format(Yv, "0.000"))
                sw2.WriteLine("G00Z" & Format(RapidZ, "0.000"))

            Next


            If G92 = 1 Then sw2.WriteLine("G00X0Y0")
            sw2.WriteLine("M05")
            sw2.WriteLine("M02")
            sw2.WriteLine("%")
            sw2.Close()

            ' This program repeats the continuous single-run cut, but it uses NumUp in place of
            ' each row's depth Hv.
            Dim sw3 As New StreamWriter(FilePath3)
            sw3.WriteLine("%")
            sw3.WriteLine("(CONFIRMATION2.  CIRCLE CUT DEEP. Z IS DOWN  --G41)")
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
            End If
            sw3.WriteLine("S" & Format(Speed, "0"))
            sw3.WriteLine("F" & Format(Feed, "0"))
            sw3.WriteLine("M03")
            For pRi = 0 To Num - 1
                Xv = DataGridView1.Item(0, pRi).Value
                Yv = DataGridView1.Item(1, pRi).Value
                Zv = DataGridView1.Item(2, pRi).Value
                Dv = DataGridView1.Item(3, pRi).Value
                Hv = DataGridView1.Item(4, pRi).Value
                Rv = Dv / 2
                ApproachR = Rv - MinusRr
                Approach45 = ApproachR / Root2
                ZDn = Zv + Hv
                sw3.WriteLine("(----  NO " & Format(pRi + 1, "0") & "  ----)")
                sw3.WriteLine("(X " & Format(Xv, "0.000") & "  Y " & Format(Yv, "0.000") & "  Z " & Format(Zv, "0.000") & ")")
                ' The DEPTH comment prints NumUp, which is the depth this program actually cuts.
                sw3.WriteLine("(CIRCLE " & Format(Dv, "0.000") & " PAI  DEPTH " & Format(NumUp, "0.000") & "  APPROACH " & Format(ApproachR, "0.000") & " R)")
                sw3.WriteLine("G00X" & Format(Xv, "0.000") & "Y" & Format(Yv, "0.000"))

                ' ZPitch is reset for every row because each row starts from ZDn.
                ZPitch = Pitch

                If ZFchange > 0 Then
                    ZU = ZDn + ZFchange
                Else
                    ZU = ZDn
                End If
                If G01Mode = 1 Then
                    sw3.WriteLine("G01Z" & Format(ZU, "0.000") & "F" & Format(ZFeed, "0"))
                    sw3.WriteLine("F" & Format(Feed, "0"))
                Else
                    sw3.WriteLine("G00Z" & Format(ZU, "0.000"))
                End If
                If ZFchange > 0 Then
                    sw3.WriteLine("G01Z" & Format(ZDn, "0.000"))
                End If

                ' A NumUp smaller than Pitch is cut in a single step.
                If ZPitch > NumUp Then ZPitch = NumUp
                If Herical = 1 Then
                    sw3.WriteLine("G01G41X" & Format(Xv + Approach45, "0.000") & "Y" & Format(Yv + MinusRr + Approach45, "0.000") & "D" & Format(OfsD, "0"))
                    sw3.WriteLine("G03X" & Format(Xv, "0.000") & "Y" & Format(Yv + Rv, "0.000") & "I" & Format(-Approach45, "0.000") & "J" & Format(-Approach45, "0.000"))

                    ' The stepping here matches the main program, with NumUp as the target. Each
                    ' row finishes at ZDn - NumUp.
                    Do While ZPitch <= NumUp

                        sw3.WriteLine("G03X" & Format(Xv, "0.000") & "Y" & Format(Yv + Rv, "0.000") & "I0J" & Format(-Rv, "0.000") & "Z" & Format(ZDn - ZPitch, "0.000"))
                        If (NumUp - ZPitch) > Pitch Then
                            ZPitch = ZPitch + Pitch
                        ElseIf NumUp = ZPitch Then
                            ZPitch = ZPitch + Pitch
                        Else
                            ZPitch = NumUp
                        End If
                    Loop

                    sw3.WriteLine("G03X" & Format(Xv, "0.000") & "Y" & Format(Yv + Rv, "0.000") & "I0J" & Format(-Rv, "0.000"))
                    sw3.WriteLine("G03X" & Format(Xv - Approach45, "0.000") & "Y" & Format(Yv + MinusRr + Approach45, "0.000") & "I0J" & Format(-ApproachR, "0.000"))
                    sw3.WriteLine("G01G40X" & Format(Xv, "0.000") & "Y" & Format(Yv, "0.000"))
                Else
                    ' Each level gets its own lead-in, circle and lead-out, as in
                    ' constant-interval mode above.
                    Do While ZPitch <= NumUp

                        sw3.WriteLine("G01Z" & Format(ZDn - ZPitch, "0.000"))
                        sw3.WriteLine("G01G41X" & Format(Xv + Approach45, "0.000") & "Y" & Format(Yv + MinusRr + Approach45, "0.000") & "D" & Format(OfsD, "0"))
                        sw3.WriteLine("G03X" & Format(Xv, "0.000") & "Y" & Format(Yv + Rv, "0.000") & "I" & Format(-Approach45, "0.000") & "J" & Format(-Approach45, "0.000"))
                        sw3.WriteLine("G03X" & Format(Xv, "0.000") & "Y" & Format(Yv + Rv, "0.000") & "I0J" & Format(-Rv, "0.000"))
                        sw3.WriteLine("G03X" & Format(Xv - Approach45, "0.000") & "Y" & Format(Yv + MinusRr + Approach45, "0.000") & "I0J" & Format(-ApproachR, "0.000"))
                        sw3.WriteLine("G01G40X" & Format(Xv, "0.000") & "Y" & Format(Yv, "0.000"))
                        If (NumUp - ZPitch) > Pitch Then
                            ZPitch = ZPitch + Pitch
                        ElseIf NumUp = ZPitch Then
                            ZPitch = ZPitch + Pitch
                        Else
                            ZPitch = NumUp
                        End If

                    Loop
                End If
                ' The tool returns to RapidZ before the next row's rapid XY move.
                sw3.WriteLine("G00Z" & Format(RapidZ, "0.000"))

            Next


            If G92 = 1 Then sw3.WriteLine("G00X0Y0")
            sw3.WriteLine("M05")
            sw3.WriteLine("M02")
            sw3.WriteLine("%")
            sw3.Close()

            ' This message appears only after all three files have been written and closed.
            If English Then MessageBox.Show("finished!", "Confirmation") Else MessageBox.Show("完了！", "確認")

        Catch ex As Exception
            ' Any failure, including an unreadable grid cell or a file error, is reported here,
            ' and the files not yet written are skipped.
            MsgBox(ex.Message)
        End Try

    End Sub

End Class
