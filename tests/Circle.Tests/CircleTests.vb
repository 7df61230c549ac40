Public Class CircleTests
    ''' <summary>
    ''' FormCircle open with its fields filled and an empty table.
    ''' </summary>
    Friend Shared Function NewCircle(work As String) As FormCircle
        Dim f As New FormCircle
        Boxes.Show(f)
        f.txtDia.Text = "6" : f.txtD.Text = "1" : f.txtKaisu.Text = "1" : f.txtFeed.Text = "600"
        f.txtSpeed.Text = "1000" : f.txtZrapid.Text = "50" : f.txtRr.Text = "5"
        f.txtZFchange.Text = "0" : f.txtConfirm.Text = "10"
        f.txtDir.Text = work : f.txtFile.Text = "cut.nc" : f.txtFile2.Text = "check.nc"
        f.rbnG00.Checked = True
        f.DataGridView1.Rows.Clear()
        Return f
    End Function

    ''' <summary>
    ''' FormCircle writes both programs, previews them as the tool-centre path, times them,
    ''' edits, reads and writes data files, and keeps its settings for the next opening.
    ''' </summary>
    <Fact>
    Public Sub FormCircle_Job()
        Dim work = Boxes.Start()
        Dim f = NewCircle(work)
        f.DataGridView1.Rows.Add(10.0, 20.0, 0.0, 20.0)
        Boxes.Run(Sub() f.btnExe.PerformClick())
        Dim cut = File.ReadAllLines(Path.Combine(work, "cut.nc"))
        Assert.Contains("G01G41X13.536Y28.536D1", cut)
        Assert.Contains("G03X10.000Y30.000I0J-10.000", cut)
        Assert.True(File.Exists(Path.Combine(work, "check.nc")))

        Boxes.Run(Sub() f.BtnDisp.PerformClick())
        Assert.Contains("FormGraphCircle", Boxes.Shown)
        Dim recs = Boxes.Records(Curdr & "\File10")
        ' The hole circle, and the cut at the tool centre: radius 10 - 3.
        Assert.Contains(recs, Function(r) r.Item1 = 1014 AndAlso r.Item2(3) = 10)
        Assert.Contains(recs, Function(r) r.Item1 = -9988 AndAlso Math.Abs(r.Item2(2) - 7) < 0.001)
        Assert.Contains(recs, Function(r) r.Item1 = 1013)

        Boxes.Run(Sub() f.BtnTimeA.PerformClick())
        Dim tf As FormNcTime = Boxes.Windows.OfType(Of FormNcTime)().Single()
        Assert.Equal("cut.nc", tf.LblFile.Text)
        Assert.Contains(Format(NcTime, "0.0"), tf.LblTime.Text)
        ' The program starts at the rapid height, so its first G00Z50 travels nothing: the rapid
        ' length is the move to the hole and the two Z moves of 50.
        Assert.Equal(Math.Sqrt(10 ^ 2 + 20 ^ 2) + 50 + 50, NcLeng0, 6)

        ' Data files: write the table, clear it, read it back.
        f.SaveFileDialog1.InitialDirectory = work
        Boxes.Run(Sub() f.btnWrite.PerformClick())
        Boxes.Run(Sub() f.btnClear.PerformClick())
        Assert.Equal(1, f.DataGridView1.RowCount)
        f.rbnUnit1.Checked = True
        f.OpenFileDialog1.FileName = Path.Combine(work, "CircleData")
        Boxes.Run(Sub() f.btnRead.PerformClick())
        Assert.Equal(20.0, CDbl(f.DataGridView1(1, 0).Value))
        f.TextZ.Text = "-5"
        f.TextD.Text = "30"
        f.TxtZadd.Text = "1"
        Boxes.Run(Sub()
                      f.btnInputZ.PerformClick()
                      f.btnInputD.PerformClick()
                      f.btnZadd.PerformClick()
                  End Sub)
        Assert.Equal(-4.0, CDbl(f.DataGridView1(2, 0).Value))
        Assert.Equal(30.0, CDbl(f.DataGridView1(3, 0).Value))
        f.DataGridView1.CurrentCell = f.DataGridView1(0, 0)
        f.btnInsert.PerformClick()
        Assert.Equal("0", f.DataGridView1(0, 0).Value)
        f.DataGridView1.Rows.RemoveAt(0)
        ' EDIT hands the program to the editor of Parameter.ini.
        UseEditor = "touch"
        f.txtFile.Text = "edit.nc"
        f.btnEditF.PerformClick()
        Boxes.WaitFor(Function() File.Exists(Path.Combine(work, "edit.nc")))
        f.Close()

        Dim g As New FormCircle
        Boxes.Show(g)
        Assert.Equal("6", g.txtDia.Text)
        Assert.Equal(work, g.txtDir.Text)
        Assert.Equal(30.0, CDbl(g.DataGridView1(3, 0).Value))
        g.Close()
    End Sub
End Class
