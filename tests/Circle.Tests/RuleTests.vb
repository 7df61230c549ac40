Public Class RuleTests
    ''' <summary>
    ''' Analysis refuses an empty field and a table with no rows, and nothing is written.
    ''' </summary>
    <Fact>
    Public Sub Analysis_RejectsEmptyFieldAndEmptyTable()
        Dim work = Boxes.Start()
        Dim f = CircleTests.NewCircle(work)
        Boxes.Run(Sub() f.btnExe.PerformClick())
        Assert.Equal({"エラー！: 切削データがありません。"}, Boxes.Shown)
        f.DataGridView1.Rows.Add(10.0, 20.0, 0.0, 20.0)
        f.txtFeed.Text = ""
        Boxes.Shown.Clear()
        Boxes.Run(Sub() f.btnExe.PerformClick())
        Assert.Equal({"エラー！: 空白のデータがあります。水色以外の空白部分を入力してください。"}, Boxes.Shown)
        Assert.False(File.Exists(Path.Combine(work, "cut.nc")))
        ' The preview tells of a field that is not a number.
        f.txtFeed.Text = "x"
        Boxes.Shown.Clear()
        Boxes.Run(Sub() f.BtnDisp.PerformClick())
        Assert.Contains("""x""", Assert.Single(Boxes.Shown))
        f.Close()
    End Sub

    ''' <summary>
    ''' Preview and TIME refuse a program that has not been written.
    ''' </summary>
    <Fact>
    Public Sub PreviewAndTime_RefuseMissingFile()
        Dim work = Boxes.Start()
        Dim f = CircleTests.NewCircle(work)
        f.DataGridView1.Rows.Add(10.0, 20.0, 0.0, 20.0)
        Boxes.Run(Sub()
                      f.BtnDisp.PerformClick()
                      f.BtnTimeA.PerformClick()
                  End Sub)
        Assert.Equal({"確認: ＮＣファイル名が存在しません。", "確認: ＮＣファイル名が存在しません。"}, Boxes.Shown)
        f.Close()
    End Sub

    ''' <summary>
    ''' The data-file reader scales numbers without a decimal point by the unit chosen: 1/1, 1/1000,
    ''' 1/100.
    ''' </summary>
    <Fact>
    Public Sub ReadData_Units()
        Dim work = Boxes.Start()
        File.WriteAllLines(Path.Combine(work, "holes.txt"), {"1500 2500 0 20000", "X1.5Y2.5"})
        Dim f = CircleTests.NewCircle(work)
        f.rbnNoNC.Checked = True
        For Each u In {(f.rbnUnit1, 1500.0), (f.rbnUnit1000, 1.5), (f.rbnUnit100, 15.0)}
            f.DataGridView1.Rows.Clear()
            u.Item1.Checked = True
            f.OpenFileDialog1.FileName = Path.Combine(work, "holes.txt")
            Boxes.Run(Sub() f.btnRead.PerformClick())
            Assert.Equal(u.Item2, CDbl(f.DataGridView1(0, 0).Value))
            Assert.Equal(u.Item2 * 40 / 3, CDbl(f.DataGridView1(3, 0).Value), 9)
            ' A lettered line in the "others" format keeps its decimal point.
            Assert.Equal(2.5, CDbl(f.DataGridView1(1, 1).Value))
        Next
        f.Close()
    End Sub

    ''' <summary>
    ''' FormNcTime shows the file name and the rapid and cutting figures that GetNcTime
    ''' works out from the rapid speeds and the fixed revisions of Parameter.ini.
    ''' </summary>
    <Fact>
    Public Sub Time_ShowsRapidAndCuttingFigures()
        Dim work = Boxes.Start()
        G00Hosei = 0.5 : G01Hosei = 0.25
        File.WriteAllLines(Path.Combine(work, "t.nc"), {"%", "G00X100.Y0", "G01X100.Y50.F600", "M30"})
        Dim f As New FormNCdisp
        Boxes.Show(f)
        f.TxtName2.Text = Path.Combine(work, "t.nc")
        f.rbn1b.Checked = True
        Boxes.Run(Sub() f.btnTime2.PerformClick())
        Dim t = Boxes.Windows.OfType(Of FormNcTime)().Single()
        Assert.Equal("t.nc", t.LblFile.Text)
        ' 100 at 6000/min is 1 s, plus 0.5; 50 at F600 is 5 s, plus 0.25.
        Assert.Equal("加工時間 ： 6.8 秒" & vbCrLf & "  早送り（Ｇ００） ： 1.5 秒" & vbCrLf & "  切削送り（Ｇ０１～Ｇ０３） ： 5.3 秒", t.LblTime.Text)
        Assert.Equal({6.75, 1.5, 5.25, 150.0, 100.0, 50.0}, {NcTime, NcTime0, NcTime1, NcLeng, NcLeng0, NcLeng1})
        f.Close()
    End Sub
End Class
