Public Class PlotTests
    Private Shared Function Plot(work As String, ParamArray program() As String) As Integer
        File.WriteAllLines(Path.Combine(work, "p.nc"), program)
        Dim ret As Integer
        Boxes.Run(Sub() ret = ncplotC(Path.Combine(work, "p.nc")))
        Return ret
    End Function

    ''' <summary>
    ''' A G41 inside corner through tk300: the entry arrow, both lines cut at their crossing, the
    ''' exit arrow, and Area1 holding the tool-centre path.
    ''' </summary>
    <Fact>
    Public Sub NcplotC_G41Corner()
        Dim work = Boxes.Start()
        CutR = 1
        Area1.clear()
        Assert.Equal(0, Plot(work, "%", "(corner)", "G90G00X0Y0Z0", "G01G41X10.Y0D1F100", "X10.Y10.", "X0Y10.", "G40X0Y0", "M30"))
        Dim recs = Boxes.Records(Curdr & "\File10").Select(Function(r) r.Item1 & ":" & String.Join(" ", r.Item2)).ToList()
        Assert.Equal({"1012:0 0 0 0 0 0", "1013:0 0 0 9 0 0 1", "1011:9 0 0 9 9 0", "1011:9 9 0 0 9 0", "1013:0 9 0 0 0 0 1"}, recs)
        Assert.Equal({0.0, 0.0, 9.0, 9.0}, {Area1.Xmin, Area1.Ymin, Area1.Xmax, Area1.Ymax})
        Assert.Empty(Boxes.Shown)
    End Sub

    ''' <summary>
    ''' Full laps in G41 follow each other unchanged, each with its hole circle.
    ''' </summary>
    <Fact>
    Public Sub NcplotC_FullLaps()
        Dim work = Boxes.Start()
        CutR = 1
        Assert.Equal(0, Plot(work, "G00X0Y0", "G01G41X10.Y0D1F100", "G03X10.Y0I-10.J0", "G03X10.Y0I-10.J0", "G01G40X0Y0"))
        Dim recs = Boxes.Records(Curdr & "\File10")
        Assert.Equal(2, recs.Where(Function(r) r.Item1 = 1014 AndAlso r.Item2(3) = 10).Count())
        Dim laps = recs.Where(Function(r) r.Item1 = -9988).ToList()
        Assert.Equal(2, laps.Count)
        For Each lap In laps
            Assert.Equal({0.0, 0.0, 9.0, 3.0, 9.0, 0.0, 0.0, 9.0, 0.0, 0.0}, lap.Item2)
        Next
    End Sub

    ''' <summary>
    ''' ncplotX: the unit scale applies to numbers without a decimal point, and a second plot widens
    ''' the first one's extent.
    ''' </summary>
    <Fact>
    Public Sub NcplotX_ScaleAndSharedExtent()
        Dim work = Boxes.Start()
        File.WriteAllLines(Path.Combine(work, "x1.nc"), {"G00X1500Y0"})
        File.WriteAllLines(Path.Combine(work, "x2.nc"), {"G00X-2.Y0"})
        Ssw = New StreamWriter(Path.Combine(work, "File30"))
        Assert.Equal(0, ncplotX(1, 0.001, Path.Combine(work, "x1.nc")))
        Ssw.WriteLine("-9999")
        Ssw.Close()
        Assert.Equal({0.0, 0.0, 0.0, 1.5, 0.0, 0.0}, Boxes.Records(Path.Combine(work, "File30")).Single().Item2)
        Ssw = New StreamWriter(Path.Combine(work, "File40"))
        Assert.Equal(0, ncplotX(2, 1, Path.Combine(work, "x2.nc")))
        Ssw.Close()
        Assert.Equal({-2.0, 1.5}, {Area1.Xmin, Area1.Xmax})
    End Sub

    ''' <summary>
    ''' Compensation switched on in an arc block is rejected: the result is 1 and the file still
    ''' ends.
    ''' </summary>
    <Fact>
    Public Sub NcplotC_RejectsG41OnArc()
        Dim work = Boxes.Start()
        Assert.Equal(1, Plot(work, "G00X0Y0", "G03G41X10.Y0I5.J0D1F100"))
        Assert.Contains("Circle:  **エラー**　G02,G03 モードで G41,G42,G40 がある。", Boxes.Shown)
        Assert.Equal("-9999", File.ReadAllLines(Curdr & "\File10").Last())
    End Sub
End Class
