Public Class ViewerTests
    ''' <summary>
    ''' FormGraphCircle draws the plot file in every view and toggle without an error, and a
    ''' drag across the picture zooms in on it.
    ''' </summary>
    <Fact>
    Public Sub FormGraphCircle_ViewsTogglesAndZoom()
        Dim work = Boxes.Start()
        File.WriteAllLines(Path.Combine(work, "v.nc"), {"G00X0Y0Z10.", "G01Z0F100", "G01G41X10.Y0D1", "G03X10.Y0I-10.J0", "G01G40X0Y0", "G00Z10."})
        CutR = 1
        Area1.clear()
        Assert.Equal(0, ncplotC(Path.Combine(work, "v.nc")))
        Dim v As New FormGraphCircle
        Boxes.Show(v)
        For Each b As ToolStripItem In {v.ToolXY, v.ToolXZ, v.ToolYZ, v.ToolView1, v.ToolView1a, v.ToolView2, v.ToolView3, v.ToolView3a, v.ToolView4, v.ToolBtnCarline, v.ToolBtnCentLine, v.ToolBtnAxis, v.ToolBtnCir, v.ToolDisplay}
            Boxes.Run(Sub() b.PerformClick())
        Next
        ' A 300 x 150 box, dragged either way, grows the scale by the larger of its fractions.
        For Each drag In {(100, 100, 400, 250), (400, 100, 100, 250)}
            v.ToolXY.PerformClick()
            Dim zoomed = Scal / Math.Max(300 / v.PictureBox1.Width, 150 / v.PictureBox1.Height)
            Boxes.Run(Sub()
                          Boxes.Mouse(v.PictureBox1, "OnMouseDown", drag.Item1, drag.Item2)
                          Boxes.Mouse(v.PictureBox1, "OnMouseMove", drag.Item3, drag.Item4)
                          Boxes.Mouse(v.PictureBox1, "OnMouseUp", drag.Item3, drag.Item4)
                      End Sub)
            Assert.Equal(zoomed, Scal, 9)
        Next
        Assert.Empty(Boxes.Shown)
        v.ToolEnd.PerformClick()
        Assert.False(v.Visible)
    End Sub

    ''' <summary>
    ''' A plot file that cannot be read is told once, however often the picture is repainted.
    ''' </summary>
    <Fact>
    Public Sub FormGraphCircle_BrokenFileToldOnce()
        Boxes.Start()
        ' The machining windows give Area1 its extent before they open the viewer.
        Area1.clear()
        Area1.Crcl(New Double() {0, 0, 0, 10})
        File.WriteAllLines(Curdr & "\File10", {"1011", "0 0 0 x 0 0", "-9999"})
        Dim v As New FormGraphCircle
        ' Should the box come back after each repaint, hiding the picture ends the repaints, so
        ' the test fails instead of waiting for ever.
        Dim guard As New Timer With {.Interval = 100}
        AddHandler guard.Tick, Sub() If Boxes.Shown.Count > 2 Then v.PictureBox1.Hide()
        guard.Start()
        Boxes.Run(Sub()
                      v.Show()
                      v.PictureBox1.Refresh()
                      v.PictureBox1.Refresh()
                      v.Close()
                  End Sub, v)
        guard.Dispose()
        Assert.Single(Boxes.Shown)
    End Sub
End Class
