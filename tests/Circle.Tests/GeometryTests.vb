Public Class GeometryTests
    ''' <summary>
    ''' Circle.Intsect: the worked examples in its comments.
    ''' </summary>
    <Fact>
    Public Sub CircleIntsect_Examples()
        Dim p1 As New Pnt, p2 As New Pnt
        Assert.Equal(1, New Circle(0, 0, 5).Intsect(New Circle(3, 0, 2), p1, p2))
        Assert.Equal({5.0, 0.0}, {p1.X, p1.Y})
        Assert.Equal(2, New Circle(0, 0, 5).Intsect(New Circle(6, 0, 5), p1, p2))
        Assert.Equal({3.0, 4.0, 3.0, -4.0}, {p1.X, Math.Round(p1.Y, 9), p2.X, Math.Round(p2.Y, 9)})
        Assert.Equal(0, New Circle(0, 0, 5).Intsect(New Circle(20, 0, 5), p1, p2))
    End Sub

    ''' <summary>
    ''' Arc.offset: radius 10, off 2 gives 12 on the outside (clockwise G41, counter-clockwise
    ''' G42) and 8 inside, with the end points moved along their radii.
    ''' </summary>
    <Fact>
    Public Sub ArcOffset_BySideAndDirection()
        Dim cw As New Arc(0, 0, 10, 2, 0, 10, 10, 0)
        Dim ccw As New Arc(0, 0, 10, 3, 10, 0, 0, 10)
        Assert.Equal(12.0, cw.offset(41, 2).R)
        Assert.Equal(12.0, cw.offset(41, 2).Spt.Y)
        Assert.Equal(8.0, cw.offset(42, 2).R)
        Assert.Equal(8.0, ccw.offset(41, 2).R)
        Assert.Equal(8.0, ccw.offset(41, 2).Spt.X)
        Assert.Equal(12.0, ccw.offset(42, 2).R)
    End Sub

    ''' <summary>
    ''' Arc.intAA and Line.intLA: which crossing points lie on the arcs. A point on the arc lies on
    ''' the arc side of its chord.
    ''' </summary>
    <Fact>
    Public Sub IntersectionCodes()
        Dim p1 As New Pnt, p2 As New Pnt
        ' Quarter arc of radius 10 from (10,0) to (0,10), counter-clockwise.
        Dim q As New Arc(0, 0, 10, 3, 10, 0, 0, 10)
        ' Both crossings are end points; only one at an end of each chord counts.
        Assert.Equal(4, q.intAA(New Arc(10, 10, 10, 3, 0, 10, 10, 0), p1, p2))
        Assert.Equal({0.0, 10.0}, {Math.Round(p1.X, 9), p1.Y})
        Assert.Equal(2, q.intAA(New Arc(0, -10, 10, 3, 10, -10, -10, -10), p1, p2))
        Assert.Equal(4, q.intAA(New Arc(10, 0, 10, 3, 20, 0, 0, 0), p1, p2))
        Assert.Equal(5.0, p1.X, 9)
        Assert.Equal(0, q.intAA(New Arc(30, 0, 5, 3, 35, 0, 25, 0), p1, p2))
        Assert.Equal(3, q.intAA(New Arc(0, 20, 10, 2, 0, 10, -10, 20), p1, p2))

        Assert.Equal(5, New Line(-20, 5, 20, 5).intLA(New Arc(0, 0, 10, 2, -10, 0, 10, 0), p1, p2))
        Assert.Equal(4, New Line(-20, 5, 20, 5).intLA(q, p1, p2))
        Assert.Equal({Math.Sqrt(75), 5.0}, {p1.X, p1.Y})
        Assert.Equal(2, New Line(-20, -5, 20, -5).intLA(q, p1, p2))
        Assert.Equal(3, New Line(-20, 10, 20, 10).intLA(q, p1, p2))
        Assert.Equal(1, New Line(-20, -10, 20, -10).intLA(q, p1, p2))
        Assert.Equal(0, New Line(-20, 20, 20, 20).intLA(q, p1, p2))
    End Sub

    ''' <summary>
    ''' Arc.MinDist: from a point below an upper half circle only the far crossing through the
    ''' centre is on the arc, and the nearer end point is the nearest.
    ''' </summary>
    <Fact>
    Public Sub ArcMinDist_FarCrossingOnly()
        Dim d As Double, upper As New Arc(0, 0, 10, 3, 10, 0, -10, 0)
        upper.MinDist(New Pnt(0, -20), d)
        Assert.Equal(Math.Sqrt(500), d, 9)
    End Sub

    ''' <summary>
    ''' Area.Arc takes the quadrant points that an arc passes, after the angle wraps too.
    ''' </summary>
    <Fact>
    Public Sub AreaArc_QuadrantPoints()
        Dim a170 = 170 * Math.PI / 180, a100 = 100 * Math.PI / 180
        Area1.clear()
        Area1.Arc(New Double() {0, 0, 0, 10, 3, 10 * Math.Cos(a170), 10 * Math.Sin(a170), 10 * Math.Cos(a100), 10 * Math.Sin(a100)})
        Assert.Equal({-10.0, -10.0, 10.0, 10.0}, {Area1.Xmin, Area1.Ymin, Area1.Xmax, Area1.Ymax})
    End Sub

    ''' <summary>
    ''' Line.Intsec: the crossing point, its parameters along both lines and the status code.
    ''' </summary>
    <Fact>
    Public Sub LineIntsec_CodesAndParameters()
        Dim p As Pnt = Nothing, sta As Integer, s1 As Double, s2 As Double
        Dim h As New Line(0, 0, 10, 0)
        h.Intsec(New Line(5, -5, 5, 5), p, sta, s1, s2)
        Assert.Equal({4.0, 5.0, 0.0, 0.5, 0.5}, {sta, p.X, p.Y, s1, s2})
        h.Intsec(New Line(20, 1, 20, 5), p, sta, s1, s2)
        Assert.Equal({1.0, 2.0, -0.25}, {CDbl(sta), s1, s2})
        h.Intsec(New Line(5, 1, 5, 5), p, sta, s1, s2)
        Assert.Equal(2, sta)
        h.Intsec(New Line(20, -5, 20, 5), p, sta, s1, s2)
        Assert.Equal(3, sta)
        h.Intsec(New Line(0, 1, 10, 1), p, sta, s1, s2)
        Assert.Equal(0, sta)
    End Sub

    ''' <summary>
    ''' trarc2: a G02 with positive R takes the centre of the short arc, a negative R the other.
    ''' </summary>
    <Fact>
    Public Sub Trarc2_CentreByRSign()
        Dim r = 5 * Math.Sqrt(2)
        For Each c In {(1.0, -5.0), (-1.0, 5.0)}
            igx(1) = 2 : igx(14) = 1
            out(1) = 10 : out(2) = 0 : out(7) = c.Item1 * r
            Dim a = trarc2(New Pnt(0, 0))
            Assert.Equal(5.0, a.Cpt.X, 9)
            Assert.Equal(c.Item2, a.Cpt.Y, 9)
            Assert.Equal(r, a.R, 9)
        Next
    End Sub
End Class
