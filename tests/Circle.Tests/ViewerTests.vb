Public Class ViewerTests
    ''' <summary>
    ''' Job 13: FormGraphCircle draws the plot file in every view and toggle without an error, and a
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
        v.ToolXY.PerformClick()
        Dim before = Scal
        Dim mouse = Sub(name As String, x As Integer, y As Integer)
                        GetType(Control).GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(v.PictureBox1, {New MouseEventArgs(MouseButtons.Left, 1, x, y, 0)})
                    End Sub
        Boxes.Run(Sub()
                      mouse("OnMouseDown", 100, 100)
                      mouse("OnMouseMove", 300, 250)
                      mouse("OnMouseUp", 300, 250)
                  End Sub)
        Assert.True(Scal > before * 2)
        Assert.Empty(Boxes.Shown)
        v.ToolEnd.PerformClick()
        Assert.False(v.Visible)
    End Sub
End Class
