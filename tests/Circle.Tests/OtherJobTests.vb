Public Class OtherJobTests
    ''' <summary>
    ''' FormCircleC writes tool-centre programs (no G41) and previews and times them.
    ''' </summary>
    <Fact>
    Public Sub FormCircleC_Job()
        Dim work = Boxes.Start()
        Dim f As New FormCircleC
        Boxes.Show(f)
        f.txtDia.Text = "6" : f.txtD.Text = "0.5" : f.txtKaisu.Text = "1" : f.txtFeed.Text = "600"
        f.txtSpeed.Text = "1000" : f.txtZrapid.Text = "50" : f.txtRr.Text = "2"
        f.txtZFchange.Text = "0" : f.txtConfirm.Text = "10"
        f.txtDir.Text = work : f.txtFile.Text = "c.nc" : f.txtFile2.Text = "c2.nc"
        f.rbnG00.Checked = True
        f.DataGridView1.Rows.Clear()
        f.DataGridView1.Rows.Add(10.0, 20.0, 0.0, 20.0)
        Boxes.Run(Sub() f.btnExe.PerformClick())
        Dim cut = File.ReadAllLines(Path.Combine(work, "c.nc"))
        Assert.Contains("G03X10.000Y26.500I0J-6.500", cut)
        For Each b In {f.BtnDisp, f.btnKakunin, f.BtnTimeA}
            Boxes.Shown.Clear()
            Boxes.Run(Sub() b.PerformClick())
            Assert.Single(Boxes.Shown)
        Next
        ' No offset here: the lap is drawn where it is programmed.
        Assert.Contains(Boxes.Records(Curdr & "\File10"), Function(r) r.Item1 = -9988 AndAlso r.Item2(2) = 6.5)
        ' The time button tells of a field that is not a number.
        f.txtSpeed.Text = "x"
        Boxes.Shown.Clear()
        Boxes.Run(Sub() f.BtnTimeA.PerformClick())
        Assert.Contains("""x""", Assert.Single(Boxes.Shown))
        f.txtSpeed.Text = "1000"
        f.Close()
        Dim g As New FormCircleC
        Boxes.Show(g)
        Assert.Equal("0.5", g.txtD.Text)
        g.Close()
    End Sub

    ''' <summary>
    ''' FormLocate writes the point table between the saved header and trailer, and previews
    ''' it.
    ''' </summary>
    <Fact>
    Public Sub FormLocate_Job()
        Dim work = Boxes.Start()
        Dim f As New FormLocate
        Boxes.Show(f)
        f.txtDir.Text = work : f.txtFile.Text = "pos.nc"
        f.rbnXYZ.Checked = True
        f.TextPre.Text = "G90G00"
        f.TextPost.Text = "M30"
        f.DataGridView1.Rows.Clear()
        f.DataGridView1.Rows.Add(10.0, 20.0, 5.0)
        f.DataGridView1.Rows.Add(30.0, 40.0, 5.0)
        Boxes.Run(Sub() f.btnExe.PerformClick())
        Assert.Equal({"G90G00", "X10.000Y20.000Z5.000", "X30.000Y40.000Z5.000", "M30"}, File.ReadAllLines(Path.Combine(work, "pos.nc")))
        ' An emptied header is no longer written; a Z that is not a number is refused.
        f.TextPre.Text = "" : f.txtFile.Text = "nohead.nc"
        Boxes.Run(Sub() f.btnExe.PerformClick())
        Assert.Equal("X10.000Y20.000Z5.000", File.ReadLines(Path.Combine(work, "nohead.nc")).First())
        f.TextZ.Text = "x"
        Boxes.Shown.Clear()
        Boxes.Run(Sub() f.btnInputZ.PerformClick())
        Assert.Equal({"エラー！: 入力するＺ値がありません。"}, Boxes.Shown)
        f.TextPre.Text = "G90G00" : f.txtFile.Text = "pos.nc"
        Boxes.Run(Sub() f.BtnDisp.PerformClick())
        Assert.Contains("FormGraphCircle", Boxes.Shown)
        Assert.Contains(Boxes.Records(Curdr & "\File10"), Function(r) r.Item1 = 1012 AndAlso r.Item2(3) = 30 AndAlso r.Item2(4) = 40)
        UseEditor = "touch"
        f.txtFile.Text = "posedit.nc"
        f.btnEditF.PerformClick()
        Boxes.WaitFor(Function() File.Exists(Path.Combine(work, "posedit.nc")))
        f.Close()
        Dim g As New FormLocate
        Boxes.Show(g)
        Assert.Equal("G90G00", g.TextPre.Text)
        Assert.Equal(30.0, CDbl(g.DataGridView1(0, 1).Value))
        g.Close()
    End Sub

    ''' <summary>
    ''' FormNCdisp draws two files in their units into one view, times each, and keeps
    ''' DispNC.ini, shipped with the program; the viewer redraws every view and toggle.
    ''' </summary>
    <Fact>
    Public Sub FormNCdisp_Job()
        Dim work = Boxes.Start()
        File.Copy(Path.Combine(Path.GetDirectoryName(New Uri(GetType(FormNCdisp).Assembly.CodeBase).LocalPath), "DispNC.ini"), Curdr & "\DispNC.ini", True)
        File.WriteAllLines(Path.Combine(work, "a.nc"), {"%", "G90G00X0Y0Z10", "G01Z0F600", "G01X100000Y0", "G02X100000Y0I-50000J0", "M30"})
        File.WriteAllLines(Path.Combine(work, "b.nc"), {"G00X-50.Y-20.", "G03X-30.Y-20.R10."})
        Dim f As New FormNCdisp
        Boxes.Show(f)
        Assert.True(f.rbn1.Checked And f.rbn1b.Checked And f.CkbNC1.Checked And f.CkbNC2.Checked)
        Assert.Equal(Color.Cyan.ToArgb(), f.PnlNC1.BackColor.ToArgb())
        f.TxtName1.Text = Path.Combine(work, "a.nc") : f.rbn1000.Checked = True : f.CkbNC1.Checked = True
        f.TxtName2.Text = Path.Combine(work, "b.nc") : f.rbn1b.Checked = True : f.CkbNC2.Checked = True
        Boxes.Run(Sub() f.btnExe.PerformClick())
        Assert.Equal({"FormGraphDispNC"}, Boxes.Shown)
        Dim a = Boxes.Records(Curdr & "\File30")
        Assert.Contains(a, Function(r) r.Item1 = 1011 AndAlso r.Item2(3) = 100)
        Assert.Contains(Boxes.Records(Curdr & "\File40"), Function(r) r.Item1 = 1012 AndAlso r.Item2(3) = -50)
        ' Both files fit the one view.
        Assert.Equal(-50.0, Area1.Xmin)
        Assert.Equal(100.0, Area1.Xmax)

        Boxes.Run(Sub() f.btnTime.PerformClick())
        Assert.Equal("a.nc", Boxes.Windows.OfType(Of FormNcTime)().Last().LblFile.Text)
        Assert.Equal(0.01 + 0.01 + 100 + Math.PI * 100, NcLeng, 6)
        f.Close()
        Dim g As New FormNCdisp
        Boxes.Show(g)
        Assert.True(g.rbn1000.Checked)
        Assert.Equal(Color.Cyan.ToArgb(), ColorNC2.ToArgb())
        g.Close()

        DispNC1 = True : DispNC2 = True
        Dim v As New FormGraphDispNC
        Boxes.Show(v)
        Boxes.Run(Sub() v.ToolDisplay.PerformClick())
        ' The cutting moves are on the screen in the colour read from DispNC.ini.
        Dim seen = Rectangle.Intersect(v.PictureBox1.RectangleToScreen(v.PictureBox1.ClientRectangle), Screen.PrimaryScreen.Bounds)
        Dim shot As New Bitmap(seen.Width, seen.Height)
        Graphics.FromImage(shot).CopyFromScreen(seen.Location, Point.Empty, seen.Size)
        Assert.Contains(Enumerable.Range(0, shot.Width * shot.Height), Function(k) shot.GetPixel(k Mod shot.Width, k \ shot.Width).ToArgb() = Color.Cyan.ToArgb())
        For Each b As ToolStripItem In {v.ToolXY, v.ToolXZ, v.ToolYZ, v.ToolView1, v.ToolView1a, v.ToolView2, v.ToolView3, v.ToolView3a, v.ToolView4, v.ToolBtnCarline, v.ToolBtnCentLine, v.ToolBtnAxis, v.ToolBNC1, v.ToolBNC2, v.ToolDisplay}
            Boxes.Run(Sub() b.PerformClick())
        Next
        ' A drag too small to zoom, then a click elsewhere, leaves the scale as it is.
        Dim kept = Scal
        Boxes.Run(Sub()
                      Boxes.Mouse(v.PictureBox1, "OnMouseDown", 100, 100)
                      Boxes.Mouse(v.PictureBox1, "OnMouseMove", 300, 105)
                      Boxes.Mouse(v.PictureBox1, "OnMouseUp", 300, 105)
                      Boxes.Mouse(v.PictureBox1, "OnMouseDown", 100, 300)
                      Boxes.Mouse(v.PictureBox1, "OnMouseUp", 100, 300)
                  End Sub)
        Assert.Equal(kept, Scal)
        Assert.Empty(Boxes.Shown.Skip(2))
        v.Close()
    End Sub
End Class
