' Checks the cutting parameters typed on the form, converts them into the form's fields, then
' walks the hole table to draw each circle and count the usable rows. The checks run in a fixed
' order. The first failure shows a message in English or Japanese, chosen by English, and returns
' False, so fields set by earlier steps keep their new values. Any conversion error, whether from
' a box or a table cell, falls to the single Catch, which also returns False.
Partial Public Class FormCirDown
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' データチェック
    ''' </summary>
    ''' <param name="ist">検査するときのみにする。移動で常に検査をすると時間がかかる。</param>
    Private Function analysis(ByVal ist As Integer) As Boolean   'データチェック

        Dim i As Integer
        ' Slots 1 to 3 carry centre X, centre Y and radius to Area1.Crcl; slot 0 is never set.
        Dim xxy(3) As Double

        Try
            ' The required boxes are all tested before any conversion, so a blank gives a clear
            ' message instead of a conversion exception; txtZFeed is checked later, and only when
            ' G01 is chosen.
            If txtZrapid.Text = "" Or txtRr.Text = "" Or txtZFchange.Text = "" Or txtDia.Text = "" Or txtD.Text = "" _
                Or txtFeed.Text = "" Or txtSpeed.Text = "" Or txtPitch.Text = "" Then
                If English = True Then
                    MsgBox("Fill out the Blank, except light blue blank.", , "Error!")
                Else
                    MsgBox("空白のデータがあります。水色以外の空白部分を入力してください。", , "エラー！")
                End If
                Return False
            End If

            CutD = CDbl(txtDia.Text)   '直径
            If CutD <= 0 Then
                If English = True Then
                    MsgBox("There is no Tool Diameter or Minus Value.", , "Error!")
                Else
                    MsgBox("直径が入っていないか、マイナス値が入っています。", , "エラー！")
                End If
                Return False
            End If
            ' CutR is later compared with each circle's approach radius; a diameter of 10 gives 5.
            CutR = CutD / 2      '半径

            Pitch = CDbl(txtPitch.Text)    '切込み量寸法（+値のみ）
            If Pitch <= 0 Then
                If English = True Then
                    MsgBox("Cutting Deep Rate is Zero, or Minus Value.", , "Error!")
                Else
                    MsgBox("切込ピッチが０かマイナスです。", , "エラー！")
                End If
                Return False
            End If

            ' CInt rounds to the nearest whole number, with halves going to the even neighbour, so
            ' an entry such as 0.4 becomes 0 and is rejected by the check below.
            OfsD = CInt(txtD.Text)       'オフセットＤ
            Feed = CInt(txtFeed.Text)  '送り速度
            Speed = CInt(txtSpeed.Text)    '回転数
            If OfsD <= 0 Or Feed <= 0 Or Speed <= 0 Then
                If English = True Then
                    MsgBox("Offset D No. or Feed Rate or Spindle Speed is Zero, or Minus Value.", , "Error!")
                Else
                    MsgBox("オフセットＤ、送り速度　または　回転数が０か、マイナス値が入っています。", , "エラー！")
                End If
                Return False
            End If

            ' Zero is allowed for the rapid height, the feed-change height and R-r; only negative
            ' values are refused.
            RapidZ = CDbl(txtZrapid.Text)                  '早送りの高さ
            If RapidZ < 0 Then
                If English = True Then
                    MsgBox("Hight of Rapid Move is Minus Value.", , "Error!")
                Else
                    MsgBox("早送り高さに、マイナス値が入っています。", , "エラー！")
                End If
                Return False
            End If
            ZFchange = CInt(txtZFchange.Text)                '切込みの手前高さ（Ｚ０を含める）
            If ZFchange < 0 Then
                If English = True Then
                    MsgBox("Cutting Feed Add Height is Minus Value.", , "Error!")
                Else
                    MsgBox("切削送り高さに、マイナス値が入っています。", , "エラー！")
                End If
                Return False
            End If
            MinusRr = CDbl(txtRr.Text)                      '半径差分
            If MinusRr < 0 Then
                If English = True Then
                    MsgBox("Deference between Circle R and Approach r (R-r) is Minus Value.", , "Error!")
                Else
                    MsgBox("円の半径とアプローチ円の半径の差に、マイナス値が入っています。", , "エラー！")
                End If
                Return False
            End If

            ' G92, NCflag, Herical and DeepMode are each stored as 1 when their first button is
            ' checked and 0 otherwise.
            If RdoBtnYes.Checked Then       'Ｇ９２を使う
                G92 = 1
            Else
                G92 = 0
            End If

            ' DataUnit is coded 1, 2 or 3, with the third value as the fallback when neither of
            ' the first two buttons is checked.
            If rbnUnit1.Checked = True Then
                DataUnit = 1
            ElseIf rbnUnit1000.Checked Then
                DataUnit = 2
            Else
                DataUnit = 3
            End If

            ' G01Mode becomes 1 only after a positive Z feed is read; if the Z feed is blank or
            ' not positive, the function returns before G01Mode is changed.
            If rbnG01.Checked = True Then    'ＧＯ１にする場合はチェック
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
                    End If
                    G01Mode = 1
                End If
            Else                      'G0
                G01Mode = 0
            End If

            If rbnNC.Checked Then     'ＮＣ半径補正
                NCflag = 1
            Else                      'Ｇ４２半径補正
                NCflag = 0
            End If

            If rbnHerical.Checked Then      'ヘリカル補間
                Herical = 1
            Else
                Herical = 0
            End If

            If RbnDeepYes.Checked Then   '深い穴
                DeepMode = 1
            Else
                DeepMode = 0
            End If

            If txtDir.Text = "" Or txtFile.Text = "" Or txtFile2.Text = "" Or txtFile3.Text = "" Or txtUp3.Text = "" Then
                If English = True Then
                    MessageBox.Show("There is no Folder or File name or mm.", "Error!")
                Else
                    MessageBox.Show("ディレクトリ、ファイル名または寸法がありません。", "エラー！")
                End If
                Return False
            End If
            ' Paths join the folder and each file name with a backslash; nothing here checks that
            ' they exist.
            FilePath = txtDir.Text & "\" & txtFile.Text
            FilePath2 = txtDir.Text & "\" & txtFile2.Text
            FilePath3 = txtDir.Text & "\" & txtFile3.Text
            NumUp = CDbl(txtUp3.Text)

            '//分析ルーチン
            Num = 0    '初期化
            ' Num2 bounds the loop, while Num, reset just above, counts only the rows before the
            ' end row.
            Num2 = DataGridView1.RowCount          '全行数
            ' Clearing Area1 first keeps circles from an earlier check out of the drawing.
            Area1.clear()                  'クリア

            ' Columns are read in the order X, Y, Z, diameter, H.
            For i = 0 To Num2 - 1
                Xv = DataGridView1(0, i).Value
                Yv = DataGridView1(1, i).Value
                Zv = DataGridView1(2, i).Value
                Dv = DataGridView1(3, i).Value
                Hv = DataGridView1(4, i).Value
                xxy(1) = Xv : xxy(2) = Yv : xxy(3) = Dv / 2
                Area1.Crcl(xxy)         '描画
                ' A row whose five values are all zero ends the table; it is drawn before this
                ' test but is neither checked nor counted.
                If Xv = 0 And Yv = 0 And Zv = 0 And Dv = 0 And Hv = 0 Then Exit For

                ' The tool must fit inside the approach circle, whose radius is Dv/2 minus R-r.
                ' With CutR 5 and R-r 3, a diameter of 20 gives 7 and passes, while 14 gives 4 and
                ' fails.
                If CutR > (Dv / 2 - MinusRr) Then
                    If English = True Then
                        MsgBox("Cutter Radius is bigger than Approach Radius.  Circle Diameter = " & Dv, , "Error!")
                    Else
                        MsgBox("工具径がアプローチ円弧より大きいです。 円直径 ＝ " & Dv, , "エラー！")
                    End If
                    Return False
                End If

                Num += 1    '行数加算
            Next i

            ' Num stays 0 when the first row is the all-zero end row or the table has no rows.
            If Num = 0 Then
                If English = True Then
                    MsgBox("There is no data for cutting.", , "Error!")
                Else
                    MsgBox("切削データがありません。", , "エラー！")
                End If
                Return False    '...未入力
            End If

            ' Passing 1 shows the row count; other values stay silent, so repeated checks don't
            ' stop for a message.
            If ist = 1 Then           'データチェックを表示する
                If English = True Then
                    MsgBox("Data is " & Num & " Lines.")
                Else
                    MsgBox("データは " & Num & " 行です。")
                End If
            End If

            ' True is reached only after every box and every table row before the end row has
            ' passed.
            Return True   'データがある
        Catch ex As Exception
            ' Text that is not a number, in a box or in the table, cannot be converted.
            MsgBox(ex.Message)
            Return False
        End Try
    End Function
End Class
