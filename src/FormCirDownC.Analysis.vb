' Checks every input on the form, converts the text boxes and option buttons into numeric fields
' and flags kept outside this method, and then reads the grid rows of circle data. Any failed
' check shows an error in English or Japanese (chosen by English), stops at once and returns
' False. Rows are read top to bottom: each row's circle goes to Area1.Crcl, and an all-zero row
' ends the list. The method returns True only when every check passes and at least one row was
' counted, so the fields are complete only after a True result.
Partial Public Class FormCirDownC
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' ist = 1 adds a message with the row count on success; any other value succeeds silently.
    ''' </summary>
    Private Function analysis(ist As Integer) As Boolean

        ' Index 0 is never set; slots 1 to 3 carry X, Y and radius to Area1.Crcl.
        Dim CirD(3) As Double

        Try
            ' These boxes are tested only for being empty; txtZFeed is left out because it is
            ' needed only when G01 is selected.
            If txtZrapid.Text = "" Or txtRr.Text = "" Or txtZFchange.Text = "" Or txtInCircle.Text = "" Or txtCorner.Text = "" Or
               txtDia.Text = "" Or txtD.Text = "" Or txtFeed.Text = "" Or txtSpeed.Text = "" Or txtPitch.Text = "" Then

                If English = True Then
                    MsgBox("Fill out the Blank, except light blue blank.", , "Error!")
                Else
                    MsgBox("空白のデータがあります。水色以外の空白部分を入力してください。", , "エラー！")
                End If
                Return False

            End If

            CutD = CDbl(txtDia.Text)
            ' Zero is rejected for the diameter, but the corner radius below only rejects
            ' negatives, so a corner of 0 passes.
            If CutD <= 0 Then

                If English = True Then
                    MsgBox("There is no Tool Diameter or Minus Value.", , "Error!")
                Else
                    MsgBox("直径が入っていないか、マイナス値が入っています。", , "エラー！")
                End If

                Return False

            End If
            ' CutR is what each row's approach radius is compared against, e.g. diameter 10 gives
            ' 5.
            CutR = CutD / 2

            CutCorner = CDbl(txtCorner.Text)
            If CutCorner < 0 Then

                If English = True Then
                    MsgBox("There is no Tool Coner R or Minus Value.", , "Error!")
                Else
                    MsgBox("工具のコーナーＲが入っていないか、マイナス値が入っています。", , "エラー！")
                End If

                Return False

            End If

            Pitch = CDbl(txtPitch.Text)
            If Pitch <= 0 Then

                If English = True Then
                    MsgBox("Cutting Deep Rate is Zero, or Minus Value.", , "Error!")
                Else
                    MsgBox("切込ピッチが０かマイナスです。", , "エラー！")
                End If

                Return False

            End If

            SiageSiro = CDbl(txtD.Text)
            ' CInt rounds to a whole number, so "0.4" becomes 0 and then fails the check below.
            Feed = CInt(txtFeed.Text)
            Speed = CInt(txtSpeed.Text)
            If Feed <= 0 Or Speed <= 0 Then

                If English = True Then
                    MsgBox("Feed Rate or Spindle Speed is Zero, or Minus Value.", , "Error!")
                Else
                    MsgBox("送り速度　または　回転数に０か、マイナス値が入っています。", , "エラー！")
                End If

                Return False

            End If

            RapidZ = CDbl(txtZrapid.Text)
            If RapidZ < 0 Then

                If English = True Then
                    MsgBox("Hight of Rapid Move is Minus Value.", , "Error!")
                Else
                    MsgBox("早送り高さに、マイナス値が入っています。", , "エラー！")
                End If

                Return False

            End If

            ZFchange = CInt(txtZFchange.Text)
            If ZFchange < 0 Then

                If English = True Then
                    MsgBox("Cutting Feed Add Height is Minus Value.", , "Error!")
                Else
                    MsgBox("切削送り高さに、マイナス値が入っています。", , "エラー！")
                End If

                Return False

            End If

            MinusRr = CDbl(txtRr.Text)
            If MinusRr < 0 Then

                If English = True Then
                    MsgBox("Deference between Circle R and Approach r (R-r) is Minus Value.", , "Error!")
                Else
                    MsgBox("円の半径とアプローチ円の半径の差に、マイナス値が入っています。", , "エラー！")
                End If

                Return False

            End If

            InCircle = CDbl(txtInCircle.Text)
            ' A negative value is clamped to 0 instead of being reported.
            If InCircle < 0 Then InCircle = 0

            ' Each option pair is turned into a 1/0 flag in the same way.
            If RdoBtnYes.Checked = True Then
                G92 = 1
            Else
                G92 = 0
            End If

            If rbnInYes.Checked = True Then
                InnerFlag = 1
            Else
                InnerFlag = 0
            End If

            ' The unit field takes 1, 2 or 3, and 3 is chosen whenever neither of the first two
            ' buttons is checked.
            If rbnUnit1.Checked = True Then
                DataUnit = 1
            ElseIf rbnUnit1000.Checked = True Then
                DataUnit = 2
            Else
                DataUnit = 3
            End If

            If rbnG01.Checked = True Then
                ' txtZFeed is required only in G01 mode; otherwise G01Mode is 0 and the box is
                ' ignored.
                If txtZFeed.Text = "" Then

                    If English = True Then
                        MsgBox("Z Down G01 is selected. and No Feed rate. ", , "Error!")
                    Else
                        MsgBox("Ｇ０１が選択されていて、送り速度がありません。", , "エラー！")
                    End If

                    Return False
                Else

                    ZFeed = CInt(txtZFeed.Text)
                    If ZFeed <= 0 Then

                        If English = True Then
                            MsgBox("Z Down Feed Rate is Minus Value.", , "Error!")
                        Else
                            MsgBox("Ｚの下降の送り速度が０かマイナスです。", , "エラー！")
                        End If

                        Return False
                    Else
                        G01Mode = 1
                    End If
                End If
            Else
                G01Mode = 0
            End If

            If rbnNC.Checked = True Then
                NCflag = 1
            Else
                NCflag = 0
            End If

            If rbnHerical.Checked = True Then
                Herical = 1
            Else
                Herical = 0
            End If

            If RbnDeepYes.Checked = True Then
                DeepMode = 1
            Else
                DeepMode = 0
            End If

            ' The names are checked after the numeric fields, so a bad number is reported before a
            ' missing name.
            If (txtDir.Text = "" Or txtFile.Text = "") Or (txtFile2.Text = "") Or (txtFile3.Text = "") Or (txtUp3.Text = "") Then

                If English = True Then
                    MessageBox.Show("There is no Folder or File name or mm.", "Error!")
                Else
                    MessageBox.Show("ディレクトリ、ファイル名または寸法がありません。", "エラー！")
                End If
                Return False
            End If

            ' Each path is the folder and the file name joined by a backslash, e.g. folder D and
            ' file F give D\F.
            FilePath = txtDir.Text & "\" & txtFile.Text
            FilePath2 = txtDir.Text & "\" & txtFile2.Text
            FilePath3 = txtDir.Text & "\" & txtFile3.Text
            NumUp = CDbl(txtUp3.Text)

            ' Num counts the accepted rows, while Num2 only bounds the loop.
            Num = 0
            Num2 = DataGridView1.RowCount
            ' Clearing first keeps circles from an earlier call from piling up in Area1.
            Area1.clear()

            For i As Integer = 0 To Num2 - 1
                '条件
                Xv = DataGridView1.Item(0, i).Value
                Yv = DataGridView1.Item(1, i).Value
                Zv = DataGridView1.Item(2, i).Value
                Dv = DataGridView1.Item(3, i).Value
                Hv = DataGridView1.Item(4, i).Value

                CirD(1) = Xv
                CirD(2) = Yv
                ' The grid holds diameters, so the radius is half, e.g. 20 gives 10.
                CirD(3) = Dv / 2
                Area1.Crcl(CirD)

                ' An all-zero row ends the data, and rows below it are neither read nor counted.
                If Xv = 0 And Yv = 0 And Zv = 0 And Dv = 0 And Hv = 0 Then Exit For

                ' The cutter must fit inside the approach circle of radius Dv/2 − MinusRr, e.g. Dv
                ' = 20 and MinusRr = 3 give 7, so CutR 5 passes and CutR 8 fails.
                If CutR > ((Dv / 2) - MinusRr) Then

                    If English = True Then
                        MsgBox("Cutter Radius is bigger than Approach Radius.  Circle Diameter = " & Dv, , "Error!")
                    Else
                        MsgBox("工具径がアプローチ円弧より大きいです。 円直径 ＝ " & Dv, , "エラー！")
                    End If

                    Return False
                End If

                Num += 1
            Next i

            ' An all-zero first row or an empty grid leaves Num at 0.
            If Num = 0 Then

                If English = True Then
                    MsgBox("There is no data for cutting.", , "Error!")
                Else
                    MsgBox("切削データがありません。", , "エラー！")
                End If

                Return False
            End If

            ' The count shown is the number of rows accepted before the all-zero row, not Num2.
            If ist = 1 Then

                If English = True Then
                    MsgBox("Data is " & Num & " Lines.")
                Else
                    MsgBox("データは " & Num & " 行です。")
                End If

            End If
            Return True
        Catch ex As Exception
            ' Text that is not a number, in a box or in the table, cannot be converted.
            MsgBox(ex.Message)
            Return False
        End Try
    End Function
End Class
