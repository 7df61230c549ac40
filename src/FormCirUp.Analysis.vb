' Validates the form's cutting inputs and converts them into shared values: analysis reads each
' text box and option button, stores tool radius, pitch, feeds, mode flags, three file paths and
' the circle count, and stops at the first bad value with a message in English or Japanese
' depending on English. It then walks the grid of circles, drawing each one on DispModule.Area1
' and counting rows up to an all-zero row, and rejects any circle too small for the tool. The
' shared values are complete only when analysis returns True, since an early exit leaves later
' ones unset.
Partial Public Class FormCirUp
    Inherits System.Windows.Forms.Form

    Private Function analysis(ByVal ist As Integer) As Boolean
        Dim ii As Integer
        Dim aa(3) As Double

        ' Every early Exit Function and the Catch block leave this False, so True means every
        ' check passed.
        analysis = False

        Try
            ' Or does not short-circuit, so all eight boxes are tested. The Z feed box is checked
            ' separately below because it matters only in G01 mode.
            If txtZrapid.Text = "" Or txtRr.Text = "" Or txtZFchange.Text = "" Or txtDia.Text = "" Or txtD.Text = "" Or txtFeed.Text = "" Or txtSpeed.Text = "" Or txtPitch.Text = "" Then
                If English Then
                    MsgBox("Fill out the Blank, except light blue blank.", , "Error!")
                Else
                    MsgBox("空白のデータがあります。水色以外の空白部分を入力してください。", , "エラー！")
                End If
                Exit Function
            End If

            ' Assigning text to a numeric variable converts it implicitly. Text that is not a
            ' number throws and ends in the Catch block.
            CutD = txtDia.Text
            If CutD <= 0 Then
                If English Then
                    MsgBox("There is no Tool Diameter or Minus Value.", , "Error!")
                Else
                    MsgBox("直径が入っていないか、マイナス値が入っています。", , "エラー！")
                End If
                Exit Function
            End If
            ' The radius is what later gets compared against each approach radius.
            CutR = CutD / 2

            Pitch = txtPitch.Text
            If Pitch <= 0 Then
                If English Then
                    MsgBox("Cutting Deep Rate is Zero, or Minus Value.", , "Error!")
                Else
                    MsgBox("切込ピッチが０かマイナスです。", , "エラー！")
                End If
                Exit Function
            End If

            OfsD = txtD.Text
            Feed = txtFeed.Text
            Speed = txtSpeed.Text
            ' The three values are all converted before the test, so one message covers all of
            ' them.
            If OfsD <= 0 Or Feed <= 0 Or Speed <= 0 Then
                If English Then
                    MsgBox("Offset D No. or Feed Rate or Spindle Speed is Zero, or Minus Value.", , "Error!")
                Else
                    MsgBox("オフセットＤ、送り速度　または　回転数が０か、マイナス値が入っています。", , "エラー！")
                End If
                Exit Function
            End If

            RapidZ = txtZrapid.Text
            ' Zero is allowed here and in the next two checks. Only the tool diameter, pitch,
            ' offset, feed, speed and Z feed must be strictly positive.
            If RapidZ < 0 Then
                If English Then
                    MsgBox("Hight of Rapid Move is Minus Value.", , "Error!")
                Else
                    MsgBox("早送り高さに、マイナス値が入っています。", , "エラー！")
                End If
                Exit Function
            End If

            ZFchange = txtZFchange.Text
            If ZFchange < 0 Then
                If English Then
                    MsgBox("Cutting Feed Add Height is Minus Value.", , "Error!")
                Else
                    MsgBox("切削送り高さに、マイナス値が入っています。", , "エラー！")
                End If
                Exit Function
            End If

            MinusRr = txtRr.Text
            If MinusRr < 0 Then
                If English Then
                    MsgBox("Deference between Circle R and Approach r (R-r) is Minus Value.", , "Error!")
                Else
                    MsgBox("円の半径とアプローチ円の半径の差に、マイナス値が入っています。", , "エラー！")
                End If
                Exit Function
            End If

            If RdoBtnYes.Checked = True Then
                G92 = 1
            Else
                G92 = 0
            End If

            ' Three unit options map to the codes 1, 2 and 3. Any state other than the first two
            ' option buttons falls to 3.
            If rbnUnit1.Checked = True Then
                DataUnit = 1
            Else
                If rbnUnit1000.Checked = True Then
                    DataUnit = 2
                Else
                    DataUnit = 3
                End If
            End If

            If rbnG01.Checked = True Then
                ' The Z feed box is read and validated only when G01 is chosen. Otherwise ZFeed
                ' keeps whatever value it already had.
                If txtZFeed.Text = "" Then
                    If English Then
                        MsgBox("Z Down G01 is selected. and No Feed rate. ", , "Error!")
                    Else
                        MsgBox("Ｇ０１が選択されていて、送り速度がありません。", , "エラー！")
                    End If
                    Exit Function
                End If
                ZFeed = txtZFeed.Text
                If ZFeed <= 0 Then
                    If English Then
                        MsgBox("Z Down Feed Rate is Minus Value.", , "Error!")
                    Else
                        MsgBox("Ｚの下降の送り速度が０かマイナスです。", , "エラー！")
                    End If
                    Exit Function
                End If
                G01Mode = 1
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

            ' The three output paths share one folder. txtUp3 is required here as well.
            If txtDir.Text = "" Or txtFile.Text = "" Or txtFile2.Text = "" Or txtFile3.Text = "" Or txtUp3.Text = "" Then
                If English Then
                    MessageBox.Show("There is no Folder or File name or mm.", "Error!")
                Else
                    MessageBox.Show("ディレクトリ、ファイル名または寸法がありません。", "エラー！")
                End If
                Exit Function
            Else
                FilePath = txtDir.Text & "\" & txtFile.Text
                FilePath2 = txtDir.Text & "\" & txtFile2.Text
                FilePath3 = txtDir.Text & "\" & txtFile3.Text
                NumUp = txtUp3.Text
            End If

            Num = 0
            Num2 = DataGridView1.RowCount

            DispModule.Area1.clear()
            ' aa(0) is never set. Indices 1 to 3 carry centre X, centre Y and radius for Crcl.
            For ii = 0 To Num2 - 1
                Xv = DataGridView1(0, ii).Value
                Yv = DataGridView1(1, ii).Value
                Zv = DataGridView1(2, ii).Value
                Dv = DataGridView1(3, ii).Value
                Hv = DataGridView1(4, ii).Value
                aa(1) = Xv
                aa(2) = Yv
                aa(3) = Dv / 2
                ' The circle is drawn before the terminator test, so the all-zero row also gets a
                ' zero-radius circle.
                DispModule.Area1.Crcl(aa)
                ' A row whose five columns are all zero ends the list. Rows after it are neither
                ' drawn nor counted.
                If Xv = 0 And Yv = 0 And Zv = 0 And Dv = 0 And Hv = 0 Then
                    Exit For
                End If

                ' The approach radius is the circle radius minus R-r. For example, Dv = 20 and
                ' MinusRr = 3 give 10 - 3 = 7. A 16 mm tool (CutR 8) fails, and a 14 mm tool (CutR
                ' 7) passes because the test is strictly greater.
                If CutR > (Dv / 2 - MinusRr) Then
                    If English Then
                        MsgBox("Cutter Radius is bigger than Approach Radius.  Circle Diameter = " & Dv, , "Error!")
                    Else
                        MsgBox("工具径がアプローチ円弧より大きいです。 円直径 ＝ " & Dv, , "エラー！")
                    End If
                    Exit Function
                End If
                Num = Num + 1
            Next

            ' This catches an all-zero first row or an empty grid.
            If Num = 0 Then
                If English Then
                    MsgBox("There is no data for cutting.", , "Error!")
                Else
                    MsgBox("切削データがありません。", , "エラー！")
                End If
                Exit Function
            End If

            ' Passing 1 for ist also reports the row count. Any other value validates silently.
            If ist = 1 Then
                If English Then
                    MsgBox("Data is " & Num & " Lines.")
                Else
                    MsgBox("データは " & Num & " 行です。")
                End If
            End If
            analysis = True
        Catch ex As Exception
            ' Text that is not a number, in a box or in the table, cannot be converted.
            MsgBox(ex.Message)
        End Try
    End Function

End Class
