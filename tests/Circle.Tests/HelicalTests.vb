Public Class HelicalTests
    ''' <summary>
    ''' Job 8: FormCirDown writes its three programs with the deep-cut settings, mirrors the table,
    ''' writes the low data, previews each program and keeps its settings.
    ''' </summary>
    <Fact>
    Public Sub FormCirDown_Job()
        Dim work = Boxes.Start()
        Dim f As New FormCirDown
        Boxes.Show(f)
        f.txtDia.Text = "6" : f.txtD.Text = "1" : f.txtPitch.Text = "2" : f.txtFeed.Text = "600"
        f.txtSpeed.Text = "1000" : f.txtZrapid.Text = "50" : f.txtRr.Text = "5" : f.txtZFchange.Text = "0"
        f.txtDir.Text = work : f.txtFile.Text = "down.nc" : f.txtFile2.Text = "down2.nc"
        f.txtFile3.Text = "down3.nc" : f.txtUp3.Text = "3"
        f.rbnHerical.Checked = True : f.rbnG00.Checked = True
        f.RbnDeepYes.Checked = True
        Dim d As New FormDeepSet
        Boxes.Show(d)
        d.TxtDepthPich.Text = "3" : d.TxtZUp.Text = "1" : d.RbnDwellYes.Checked = True : d.TextBox1.Text = "M00"
        d.btnEnd.PerformClick()
        Assert.Equal(3.0, DepthPich)
        f.DataGridView1.Rows.Clear()
        f.DataGridView1.Rows.Add(10.0, 20.0, 0.0, 20.0, 4.0)
        Boxes.Run(Sub() f.btnExe.PerformClick())
        Dim cut = File.ReadAllLines(Path.Combine(work, "down.nc"))
        Assert.Contains("(CUT DEEP INTERMITTENT MODE)", cut)
        Assert.Contains("G03X10.000Y30.000I0J-10.000Z-2.000", cut)
        Assert.Contains("M00", cut)
        Assert.True(File.Exists(Path.Combine(work, "down3.nc")))

        For Each b In {f.BtnDisp, f.btnKakunin, f.btnKakunin2}
            Boxes.Shown.Clear()
            Boxes.Run(Sub() b.PerformClick())
            Assert.Equal({"FormGraphCircle"}, Boxes.Shown)
        Next
        Assert.Contains(Boxes.Records(Curdr & "\File10"), Function(r) r.Item1 = 1014)

        Boxes.Run(Sub() f.btnXmirr.PerformClick())
        Assert.Equal(-10.0, CDbl(f.DataGridView1(0, 0).Value))
        Boxes.Run(Sub() f.btnYmirr.PerformClick())
        Assert.Equal(-20.0, CDbl(f.DataGridView1(1, 0).Value))
        f.SaveFileDialog1.InitialDirectory = work
        Boxes.Run(Sub() f.btnLowWrite.PerformClick())
        Assert.NotEmpty(Directory.GetFiles(work).Where(Function(p) Not p.EndsWith(".nc")))
        f.Close()

        Dim g As New FormCirDown
        Boxes.Show(g)
        Assert.Equal("2", g.txtPitch.Text)
        Assert.True(g.RbnDeepYes.Checked)
        Assert.Equal(4.0, CDbl(g.DataGridView1(4, 0).Value))
        g.Close()
    End Sub

    ''' <summary>
    ''' Job 10 (issue 6): FormCirUp, behind the check, writes its programs from a small table.
    ''' </summary>
    <Fact>
    Public Sub FormCirUp_Job()
        Dim work = Boxes.Start()
        Dim f As New FormCirUp
        Boxes.Show(f)
        f.txtDia.Text = "6" : f.txtD.Text = "1" : f.txtPitch.Text = "2" : f.txtFeed.Text = "600"
        f.txtSpeed.Text = "1000" : f.txtZrapid.Text = "50" : f.txtRr.Text = "5" : f.txtZFchange.Text = "0"
        f.txtDir.Text = work : f.txtFile.Text = "up.nc" : f.txtFile2.Text = "up2.nc"
        f.txtFile3.Text = "up3.nc" : f.txtUp3.Text = "3"
        f.rbnHerical.Checked = True : f.rbnG00.Checked = True : f.RbnDeepNo.Checked = True
        f.DataGridView1.Rows.Clear()
        f.DataGridView1.Rows.Add(10.0, 20.0, 0.0, 20.0, 4.0)
        Boxes.Run(Sub() f.btnExe.PerformClick())
        Dim cut = File.ReadAllText(Path.Combine(work, "up.nc"))
        Assert.Contains("G41", cut)
        For Each b In {f.BtnDisp, f.btnKakunin, f.btnKakunin2, f.BtnTimeA}
            Boxes.Shown.Clear()
            Boxes.Run(Sub() b.PerformClick())
            Assert.Single(Boxes.Shown)
        Next
        Assert.Contains("FormNcTime", Boxes.Shown)
        f.Close()
        Dim g As New FormCirUp
        Boxes.Show(g)
        Assert.Equal("up.nc", g.txtFile.Text)
        g.Close()
    End Sub

    ''' <summary>
    ''' Job 9: FormCirDownC writes the tool-centre helical programs and previews them.
    ''' </summary>
    <Fact>
    Public Sub FormCirDownC_Job()
        Dim work = Boxes.Start()
        Dim f As New FormCirDownC
        Boxes.Show(f)
        f.txtDia.Text = "6" : f.txtD.Text = "0.5" : f.txtPitch.Text = "2" : f.txtFeed.Text = "600"
        f.txtSpeed.Text = "1000" : f.txtZrapid.Text = "50" : f.txtRr.Text = "2" : f.txtZFchange.Text = "0"
        f.txtCorner.Text = "0" : f.txtInCircle.Text = "1"
        f.txtDir.Text = work : f.txtFile.Text = "downc.nc" : f.txtFile2.Text = "downc2.nc"
        f.txtFile3.Text = "downc3.nc" : f.txtUp3.Text = "3"
        f.rbnHerical.Checked = True : f.rbnG00.Checked = True : f.RbnDeepNo.Checked = True
        f.DataGridView1.Rows.Clear()
        f.DataGridView1.Rows.Add(10.0, 20.0, 0.0, 20.0, 4.0)
        Boxes.Run(Sub() f.btnExe.PerformClick())
        Dim cut = File.ReadAllText(Path.Combine(work, "downc.nc"))
        Assert.DoesNotContain("G41", cut)
        ' The tool-centre lap: 10 - 3 - 0.5.
        Assert.Contains("J-6.500", cut)
        For Each b In {f.BtnDisp, f.btnKakunin, f.btnKakunin2, f.BtnTimeA}
            Boxes.Shown.Clear()
            Boxes.Run(Sub() b.PerformClick())
            Assert.Single(Boxes.Shown)
        Next
        f.Close()
    End Sub
End Class
