''' <summary>
''' Drives three hole-cutting forms, FormCirDown, FormCirUp and FormCirDownC, through the Boxes
''' helpers: Start empties the work folder and the ini files, Show opens a form, and Run clicks
''' buttons while a timer records and closes every box or window they open. Each test fills the
''' fields and one table row, runs btnExe, then checks lines of the written programs and what each
''' preview or time button showed. Boxes.Shown is cleared before each group of clicks, so an
''' assertion sees only the boxes from those clicks, in the order they opened. A second instance,
''' opened after the first one closes, shows which settings were kept.
''' </summary>
Public Class HelicalTests
    ''' <summary>
    ''' FormCirDown writes its three programs with the deep-cut settings, mirrors the table,
    ''' writes the low data, previews each program and keeps its settings.
    ''' </summary>
    <Fact>
    Public Sub FormCirDown_Job()
        ' Start has to come first: it clears Shown and Windows and deletes Language.ini and
        ' Parameter.ini, so no kept setting from an earlier test reaches this form.
        Dim work = Boxes.Start()
        Dim f As New FormCirDown
        Boxes.Show(f)
        f.txtDia.Text = "6" : f.txtD.Text = "1" : f.txtPitch.Text = "2" : f.txtFeed.Text = "600"
        f.txtSpeed.Text = "1000" : f.txtZrapid.Text = "50" : f.txtRr.Text = "5" : f.txtZFchange.Text = "0"
        f.txtDir.Text = work : f.txtFile.Text = "down.nc" : f.txtFile2.Text = "down2.nc"
        f.txtFile3.Text = "down3.nc" : f.txtUp3.Text = "3"
        f.rbnHerical.Checked = True : f.rbnG00.Checked = True
        f.RbnDeepYes.Checked = True
        ' Starting at 0 lets the next assertion show that the refused entry stored nothing, even
        ' though RbnDwellYes is checked.
        DwellFlag = 0
        Dim d As New FormDeepSet
        Boxes.Show(d)
        d.TxtDepthPich.Text = "3" : d.TxtZUp.Text = "x" : d.RbnDwellYes.Checked = True : d.TextBox1.Text = "M00"
        ' A Z up point that is not a number stores nothing.
        Boxes.Run(Sub() d.btnEnd.PerformClick())
        ' Each entry is the box title, ": " and its text, joined that way by the Run timer.
        Assert.Equal({"エラー！: 一回当たり切削深さまたは戻り点が数値ではありません。"}, Boxes.Shown)
        Assert.Equal(0, DwellFlag)
        d.TxtZUp.Text = "1"
        ' Clicked outside Run, so nothing would close a box if one opened here.
        d.btnEnd.PerformClick()
        Assert.Equal(3.0, DepthPich)
        f.DataGridView1.Rows.Clear()
        ' Columns X 10, Y 20, Z 0, diameter 20 and depth 4; diameter 20 gives the radius 10 in
        ' J-10.000 and the lap top at Y 20 + 10 = 30.
        f.DataGridView1.Rows.Add(10.0, 20.0, 0.0, 20.0, 4.0)
        Boxes.Run(Sub() f.btnExe.PerformClick())
        Dim cut = File.ReadAllLines(Path.Combine(work, "down.nc"))
        Assert.Contains("(CUT DEEP INTERMITTENT MODE)", cut)
        ' The helical lap ends one pitch of 2 below Z 0.
        Assert.Contains("G03X10.000Y30.000I0J-10.000Z-2.000", cut)
        Assert.Contains("M00", cut)
        Assert.True(File.Exists(Path.Combine(work, "down3.nc")))

        ' Each preview button must open exactly one FormGraphCircle and nothing else.
        For Each b In {f.BtnDisp, f.btnKakunin, f.btnKakunin2}
            Boxes.Shown.Clear()
            Boxes.Run(Sub() b.PerformClick())
            Assert.Equal({"FormGraphCircle"}, Boxes.Shown)
        Next
        Assert.Contains(Boxes.Records(Curdr & "\File10"), Function(r) r.Item1 = 1014)

        ' The mirror buttons negate one column of the row: X 10 becomes -10, then Y 20 becomes
        ' -20.
        Boxes.Run(Sub() f.btnXmirr.PerformClick())
        Assert.Equal(-10.0, CDbl(f.DataGridView1(0, 0).Value))
        Boxes.Run(Sub() f.btnYmirr.PerformClick())
        Assert.Equal(-20.0, CDbl(f.DataGridView1(1, 0).Value))
        f.SaveFileDialog1.InitialDirectory = work
        Boxes.Run(Sub() f.btnLowWrite.PerformClick())
        ' The low data file's name is left to the dialog, so the test only checks that a file
        ' other than a program now exists in the folder that Start emptied.
        Assert.NotEmpty(Directory.GetFiles(work).Where(Function(p) Not p.EndsWith(".nc")))
        f.Close()

        ' This instance starts from what the closed form kept, including the mirrored row and its
        ' depth.
        Dim g As New FormCirDown
        Boxes.Show(g)
        Assert.Equal("2", g.txtPitch.Text)
        Assert.True(g.RbnDeepYes.Checked)
        Assert.Equal(4.0, CDbl(g.DataGridView1(4, 0).Value))

        ' A depth of 1 under a pitch of 2 is cut to its depth in one turn.
        g.RbnDeepNo.Checked = True
        g.txtFile.Text = "shallow.nc" : g.txtFile2.Text = "shallow2.nc" : g.txtFile3.Text = "shallow3.nc"
        g.DataGridView1(4, 0).Value = 1.0
        Boxes.Run(Sub() g.btnExe.PerformClick())
        ' After the mirrors the hole is at (-10, -20), so the lap top is Y -20 + 10 = -10, and the
        ' depth of 1 is reached in that one lap.
        Assert.Contains("G03X-10.000Y-10.000I0J-10.000Z-1.000", File.ReadAllLines(Path.Combine(work, "shallow.nc")))

        ' Add Z and depth refuse text that is not a number.
        g.TxtZadd.Text = "x" : g.TextH.Text = "x"
        Boxes.Shown.Clear()
        Boxes.Run(Sub()
                      g.btnZadd.PerformClick()
                      g.btnInputH.PerformClick()
                  End Sub)
        ' The order of the texts follows the order of the clicks.
        Assert.Equal({"エラー！: 追加する値がありません。", "エラー！: 入力する切削深さがありません。"}, Boxes.Shown)
        g.Close()
    End Sub

    ''' <summary>
    ''' FormCirUp, behind the check, writes its programs from a small table.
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
        ' ReadAllText gives one string, so Contains passes for G41 anywhere in the program.
        Assert.Contains("G41", cut)
        ' The last button, BtnTimeA, leaves FormNcTime in Shown, which the next assertion checks.
        For Each b In {f.BtnDisp, f.btnKakunin, f.btnKakunin2, f.BtnTimeA}
            Boxes.Shown.Clear()
            Boxes.Run(Sub() b.PerformClick())
            Assert.Single(Boxes.Shown)
        Next
        Assert.Contains("FormNcTime", Boxes.Shown)

        ' A depth of 1 under a pitch of 2 is cut to its depth, helically and at constant interval.
        f.DataGridView1(4, 0).Value = 1.0
        For Each m In {(f.rbnHerical, "G03X10.000Y30.000I0J-10.000Z0.000"), (f.rbnPitch, "G01Z0.000")}
            m.Item1.Checked = True
            ' The file names come from the radio button's Name, so each mode writes its own
            ' programs.
            f.txtFile.Text = m.Item1.Name & ".nc" : f.txtFile2.Text = m.Item1.Name & "2.nc" : f.txtFile3.Text = m.Item1.Name & "3.nc"
            Boxes.Run(Sub() f.btnExe.PerformClick())
            Assert.Contains(m.Item2, File.ReadAllLines(Path.Combine(work, m.Item1.Name & ".nc")))
        Next

        ' The preview tells of a diameter that is not a number; add Z refuses one.
        f.txtDia.Text = "x" : f.TxtZadd.Text = "x"
        Boxes.Shown.Clear()
        Boxes.Run(Sub()
                      f.BtnDisp.PerformClick()
                      f.btnZadd.PerformClick()
                  End Sub)
        Assert.Equal(2, Boxes.Shown.Count)
        ' The preview's box quotes the text it could not read as a number.
        Assert.Contains("""x""", Boxes.Shown(0))
        Assert.Equal("エラー！: 追加する値がありません。", Boxes.Shown(1))
        ' Restored before closing, so the reopened form shows the kept file name.
        f.txtDia.Text = "6" : f.txtFile.Text = "up.nc"
        f.Close()
        Dim g As New FormCirUp
        Boxes.Show(g)
        Assert.Equal("up.nc", g.txtFile.Text)
        g.Close()
    End Sub

    ''' <summary>
    ''' FormCirDownC writes the tool-centre helical programs and previews them.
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
        ' A tool-centre program carries no G41 offset.
        Assert.DoesNotContain("G41", cut)
        ' The tool-centre lap: 10 - 3 - 0.5.
        Assert.Contains("J-6.500", cut)
        For Each b In {f.BtnDisp, f.btnKakunin, f.btnKakunin2, f.BtnTimeA}
            Boxes.Shown.Clear()
            Boxes.Run(Sub() b.PerformClick())
            Assert.Single(Boxes.Shown)
        Next

        ' An empty corner radius is a blank field; add Z refuses text that is not a number.
        f.txtCorner.Text = "" : f.TxtZadd.Text = "x"
        Boxes.Shown.Clear()
        Boxes.Run(Sub()
                      f.BtnDisp.PerformClick()
                      f.btnZadd.PerformClick()
                  End Sub)
        ' The blank corner radius is reported by the preview first, then add Z refuses its text.
        Assert.Equal({"エラー！: 空白のデータがあります。水色以外の空白部分を入力してください。", "エラー！: 追加する値がありません。"}, Boxes.Shown)
        f.Close()
    End Sub
End Class
