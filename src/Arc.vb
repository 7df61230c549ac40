''' <summary>
'''  円弧
'''  注意：楕円と未対応
''' </summary>
Public Class Arc
    ''' <summary>
    ''' Hoko is 2 for clockwise and 3 for counter-clockwise. Rad must be nonzero, because the offset
    ''' methods divide by it.
    ''' </summary>
    Dim Cpnt As Pnt        ' "Cpnt"    中心点
    Dim Rad As Double      ' "r"       半径
    Dim Hoko As Integer    ' "HOKO"    方向  （ 2:時計回転　3:反時計回転 ）
    Dim SPnt As Pnt        ' "Spnt"    始点
    Dim EPnt As Pnt        ' "Ept"     終点
    
    ''' <summary>
    ''' 初期値
    ''' </summary>
    Public Sub New()
        ' The default is a quarter circle of radius 1, counter-clockwise from (1,0) to (0,1).
        Cpnt = New Pnt(0.0, 0.0)     ' "Cpnt"    中心点
        Rad = 1.0                    ' "r"       半径
        Hoko = 3                     ' "HOKO"    方向
        SPnt = New Pnt(1.0, 0.0)     ' "Spnt"    始点
        EPnt = New Pnt(0.0, 1.0)     ' "Ept"     終点
    End Sub
    ''' <summary>
    ''' コンストラクター
    ''' </summary>
    ''' <param name="Cp">中心点</param>
    ''' <param name="radius">半径</param>
    ''' <param name="hoko2">方向</param>
    ''' <param name="Sp">始点</param>
    ''' <param name="Ep">終点</param>
    Public Sub New(ByVal Cp As Pnt, ByVal radius As Double, ByVal hoko2 As Integer, ByVal Sp As Pnt, ByVal Ep As Pnt)
        Cpnt = Cp
        Rad = radius
        Hoko = hoko2
        SPnt = Sp
        EPnt = Ep
    End Sub
    ''' <summary>
    ''' コンストラクター
    ''' </summary>
    ''' <param name="Cpx">中心点Ｘ</param>
    ''' <param name="Cpy">中心点Ｙ</param>
    ''' <param name="radius">半径</param>
    ''' <param name="hoko2">方向</param>
    ''' <param name="Spx">始点のＸ</param>
    ''' <param name="Spy">始点のＹ</param>
    ''' <param name="Epx">終点のＸ</param>
    ''' <param name="Epy">終点のＹ</param>
    Public Sub New(ByVal Cpx As Double, ByVal Cpy As Double, ByVal radius As Double, ByVal hoko2 As Integer, ByVal Spx As Double, ByVal Spy As Double, ByVal Epx As Double, ByVal Epy As Double)
        Cpnt = New Pnt(Cpx, Cpy)
        Rad = radius
        Hoko = hoko2
        SPnt = New Pnt(Spx, Spy)
        EPnt = New Pnt(Epx, Epy)
    End Sub
    ''' <summary>
    ''' コンストラクター
    ''' </summary>
    ''' <param name="aa">Cpx, Cpy, radius, hoko2, Spx, Spy, Epx, Epyの配列</param>
    Public Sub New(ByVal aa() As Double)
        ' Index 0 is not used, and the array must reach index 8.
        Cpnt = New Pnt(aa(1), aa(2))  ' Cpx, Cpy    中心点
        Rad = aa(3)                   '半径
        ' The direction arrives as a Double. CInt rounds to the nearest integer, so a stored 2.0
        ' or 3.0 comes back as 2 or 3 even with small rounding error.
        Hoko = CInt(aa(4) + 0.1)      '方向
        SPnt = New Pnt(aa(5), aa(6))  ' Spx, Spy    開始点
        EPnt = New Pnt(aa(7), aa(8))  ' Epx, Epy    終点
    End Sub
    ''' <summary>
    ''' 中心点
    ''' </summary>
    ''' <returns></returns>
    Public Property Cpt() As Pnt
        Get
            Return Cpnt
        End Get
        Set(ByVal Value As Pnt)
            Cpnt = Value
        End Set
    End Property
    ''' <summary>
    ''' 半径
    ''' </summary>
    ''' <returns></returns>
    Public Property R() As Double
        Get
            R = Rad
        End Get
        Set(ByVal Value As Double)
            Rad = Value
        End Set
    End Property
    ''' <summary>
    ''' 方向
    ''' </summary>
    ''' <returns></returns>
    Public Property Hko() As Integer
        Get
            Hko = Hoko
        End Get
        Set(ByVal Value As Integer)
            Hoko = Value
        End Set
    End Property
    ''' <summary>
    ''' 始点
    ''' </summary>
    ''' <returns></returns>
    Public Property Spt() As Pnt
        Get
            Return SPnt
        End Get
        Set(ByVal Value As Pnt)
            SPnt = Value
        End Set
    End Property
    ''' <summary>
    ''' 終点
    ''' </summary>
    ''' <returns></returns>
    Public Property Ept() As Pnt
        Get
            Return EPnt
        End Get
        Set(ByVal Value As Pnt)
            EPnt = Value
        End Set
    End Property
    ''' <summary>
    ''' コピー
    ''' </summary>
    ''' <param name="ARC1"></param>
    Public Sub Copy(ByVal ARC1 As Arc)
        Cpnt = ARC1.Cpt
        Rad = ARC1.R
        Hoko = ARC1.Hko
        SPnt = ARC1.Spt
        EPnt = ARC1.Ept
    End Sub
    ''' <summary>
    ''' 円にする
    ''' </summary>
    ''' <returns></returns>
    Public Function toCir() As Circle
        Return New Circle With {
            .Cpt = Cpnt,
            .R = Rad
        }
    End Function
    ''' <summary>
    ''' Ｘ、Ｙ、半径、セット
    ''' </summary>
    ''' <param name="aa">Cpx, Cpy, radius, hoko2, Spx, Spy, Epx, Epyの配列</param>
    Public Sub toArray(ByRef aa() As Double)
        ' aa must have an upper bound of at least 8. Index 0 is left untouched, matching
        ' New(aa()).
        aa(1) = Cpnt.X           ' Cpx    中心点のX座標
        aa(2) = Cpnt.Y           ' Cpy         Y
        aa(3) = Rad              ' 半径
        aa(4) = Hoko             ' 方向
        aa(5) = SPnt.X           ' Spx    開始点の
        aa(6) = SPnt.Y           ' Spy 
        aa(7) = EPnt.X           ' 終点の
        aa(8) = EPnt.Y           '
    End Sub
    ''' <summary>
    ''' 絶対座標ｘを追加してセット
    ''' </summary>
    ''' <param name="vl">絶対座標ｘ又はｙ</param>
    ''' <param name="vv">Cpx, Cpy, radius, hoko2, Spx, Spy, 絶対座標ｘ, Epx, Epy, 絶対座標ｘの配列</param>
    Public Sub toArray3(ByVal vl As Double, ByRef vv() As Double)
        ' The layout is centre, radius, direction, then start and end, each followed by vl as a
        ' third coordinate, so vv needs an upper bound of 10. From index 7 on it differs from
        ' toArray, so New(aa()) cannot read it back.
        vv(1) = Cpnt.X           ' Cpx    中心点のX座標
        vv(2) = Cpnt.Y           ' Cpy         Y
        vv(3) = Rad              ' 半径
        vv(4) = Hoko             ' 方向
        vv(5) = SPnt.X           ' Spx    開始点の
        vv(6) = SPnt.Y           ' Spy 
        vv(7) = vl               ' 絶対座標
        vv(8) = EPnt.X           ' 終点の
        vv(9) = EPnt.Y           '
        vv(10) = vl             '
    End Sub
    ''' <summary>
    ''' 円弧のオフセット円弧
    ''' </summary>
    ''' <param name="ioff">オフセット係数</param>
    ''' <param name="off">オフセット</param>
    ''' <returns>新しい円弧</returns>
    Public Function offset(ByVal ioff As Integer, ByVal off As Double) As Arc
        ' ioff takes 41 or 42. Clockwise with 41, or counter-clockwise with 42, grows the radius
        ' by off; the other pairings shrink it. The end points move along their radii by off, in
        ' step with the radius change. Example: Rad 10 and off 2 give R 12 or R 8.
        Dim off1 As New Arc()
        '
        Dim vs As Pnt
        Dim ve As Pnt
        Dim dvs As New Pnt
        Dim dve As New Pnt
        '
        off1.Hko = Hoko
        off1.Cpt = Cpnt
        vs = SPnt.Vect(Cpnt)
        ve = EPnt.Vect(Cpnt)
        dvs.X = off * vs.X / Rad
        dvs.Y = off * vs.Y / Rad
        dve.X = off * ve.X / Rad
        dve.Y = off * ve.Y / Rad
        '
        If (Hoko = 2 And ioff = 41) Or (Hoko = 3 And ioff = 42) Then
            off1.Spt = SPnt - dvs
            off1.Ept = EPnt - dve
            off1.R = Rad + off
        Else
            off1.Spt = SPnt + dvs
            off1.Ept = EPnt + dve
            off1.R = Rad - off
            ' When off exceeds Rad, the shrunken radius would be negative, so it is mirrored
            ' instead. Example: Rad 10 and off 12 give R 2, with the end points carried past the
            ' centre.
            If off1.R < 0.0 Then
                off1.R = off - Rad
            End If
        End If
        Return off1

    End Function
    ''' <summary>
    ''' 円弧のオフセット点
    ''' </summary>
    ''' <param name="ichi">始点か終点か　1 or 2</param>
    ''' <param name="lor">右か左か(1 or 2)    ioffは41or42</param>
    ''' <param name="Kyori">オフセット</param>
    ''' <returns>オフセット点</returns>
    Public Function offPnt(ByVal ichi As Integer, ByVal lor As Integer, ByVal Kyori As Double) As Pnt
        ' This uses the same sign rule as offset, with lor 1 in place of 41 and 2 in place of 42.
        ' It returns one shifted end point and leaves the arc unchanged. Any ichi other than 1
        ' means the end point.
        Dim vv As Pnt                       ' 点−中心点のベクトル
        Dim dv As New Pnt                   ' オフセットベクトル
        '
        '   vvとdvを求める
        If ichi = 1 Then                ' SP
            vv = SPnt.Vect(Cpnt)
        Else                            ' EP
            vv = EPnt.Vect(Cpnt)
        End If
        dv.X = Kyori * vv.X / Rad
        dv.Y = Kyori * vv.Y / Rad
        '
        '   右・左から符号を決める
        If Hoko = 2 And lor = 1 Or Hoko = 3 And lor = 2 Then
            If ichi = 1 Then
                offPnt = SPnt - dv
            Else
                offPnt = EPnt - dv
            End If
        Else
            If ichi = 1 Then
                offPnt = SPnt + dv
            Else
                offPnt = EPnt + dv
            End If
        End If
    End Function
    ''' <summary>
    ''' 円弧の始点・終点の接線ベクトルを出す
    ''' </summary>
    ''' <param name="iss">1:Spt, それ以外:Ept</param>
    ''' <param name="ip">1:左　2:右</param>
    ''' <returns></returns>
    Public Function tanvec(ByVal iss As Integer, ByVal ip As Integer) As Pnt
        Dim jx As Double
        Dim jy As Double
        Dim vv As Pnt                       ' 中心点からのベクトル
        Dim r1 As Double                   ' 半径
        Dim tv As New Pnt
        '
        If iss = 1 Then    ' SP
            vv = SPnt - Cpnt
        Else             ' EP
            vv = EPnt - Cpnt
        End If
        ' The radial vector is divided by its own length, not by Rad, so the result is scaled by
        ' the actual point distance. An end point at the centre gives a zero length.
        r1 = vv.Leng()

        If ((Hoko = 3) And (ip = 2)) Or ((Hoko = 2) And (ip = 1)) Then
            jx = -1              ' 符号を決める
            jy = 1
        Else
            jx = 1
            jy = -1
        End If

        ' Swapping X and Y with one sign flipped turns the radial vector by 90 degrees. jx and jy
        ' pick which of the two perpendiculars is returned for the given direction and side.
        tv.X = jx * vv.Y / r1     '  Ｘ値
        tv.Y = jy * vv.X / r1     '  y値
        tanvec = tv.Init()
    End Function
    ''' <summary>
    ''' 円弧と一点の最小距離
    ''' </summary>
    ''' <param name="pnt1"></param>
    ''' <param name="dist"></param>
    Public Sub MinDist(ByVal pnt1 As Pnt, ByRef dist As Double)
        Dim p1 As New Pnt
        Dim p2 As New Pnt
        ' The line from pnt1 through the centre meets the circle at its nearest and farthest
        ' points. Results 4 and 5 are read as one or two usable points in p1 and p2; any other
        ' result falls back to the nearer end point. With result 4 the point on the arc may be the
        ' farthest one, and then an end point is nearer.
        Dim L1 As New Line(pnt1, Cpnt)
        Dim dist1, dist2 As Double
        Select Case L1.intLA(Me, p1, p2)
            Case 4
                dist = Math.Min(pnt1.Leng(p1), Math.Min(pnt1.Leng(SPnt), pnt1.Leng(EPnt)))
            Case 5
                dist1 = pnt1.Leng(p1)
                dist2 = pnt1.Leng(p2)
                If dist1 < dist2 Then
                    dist = dist1
                Else
                    dist = dist2
                End If
            Case Else
                dist1 = pnt1.Leng(Me.SPnt)
                dist2 = pnt1.Leng(Me.EPnt)
                If dist1 < dist2 Then
                    dist = dist1
                Else
                    dist = dist2
                End If
        End Select
    End Sub

    ''' <summary>
    ''' 円弧と円弧(Arc1)の交点
    ''' </summary>
    ''' <param name="Arc1">Arc</param>
    ''' <param name="p1">点１</param>
    ''' <param name="p2">点２</param>
    ''' <returns>0:なし、1:接する、2:交差する</returns>
    Public Function intAA(ByVal Arc1 As Arc, ByRef p1 As Pnt, ByRef p2 As Pnt) As Integer
        Dim K As Integer
        Dim K1 As Integer
        Dim r1 As Double
        Dim r2 As Double
        ' This tolerance lets an intersection lying exactly at an end point still count as on the
        ' arc.
        Dim rr As Double = 0.0001
        Dim l1, l2, l3 As Line
        Dim Line1, Line2, Line3 As Line
        '
        Dim Cc1 As New Circle             '円
        Dim Cc2 As New Circle             '円
        '
        Cc1.Cpt = Cpnt
        Cc1.R = Rad
        Cc2.Cpt = Arc1.Cpt
        Cc2.R = Arc1.R
        K = Cc1.Intsect(Cc2, p1, p2)
        If K = 0 Then
            intAA = 0
        Else
            ' Hoko is an Integer, so this separates 2 from 3. The chord starts at the end point
            ' for clockwise arcs and at the start point otherwise, so one sign test serves both
            ' directions.
            If Hoko < 2.5 Then
                l1 = New Line(EPnt, SPnt)
                l2 = New Line(EPnt, p1)
                l3 = New Line(EPnt, p2)
            Else
                l1 = New Line(SPnt, EPnt)
                l2 = New Line(SPnt, p1)
                l3 = New Line(SPnt, p2)
            End If
            If Arc1.Hko < 2.5 Then
                Line1 = New Line(Arc1.Ept, Arc1.Spt)
                Line2 = New Line(Arc1.Ept, p1)
                Line3 = New Line(Arc1.Ept, p2)
            Else
                Line1 = New Line(Arc1.Spt, Arc1.Ept)
                Line2 = New Line(Arc1.Spt, p1)
                Line3 = New Line(Arc1.Spt, p2)
            End If
            r1 = l1 / l2
            r2 = Line1 / Line2
            ' Result codes: 3 means the tangent point is on both arcs, 1 means tangent but off an
            ' arc, 5 means both crossing points are on both arcs, 4 means exactly one is, 2 means
            ' the circles cross but no point is on both arcs, and 0 means the circles do not meet.
            If K = 1 Then
                If (Math.Abs(r1) <= rr Or r1 < 0.0) And (Math.Abs(r2) <= rr Or r2 < 0.0) Then
                    intAA = 3
                Else
                    intAA = 1
                End If
            Else
                If (Math.Abs(r1) <= rr Or r1 < 0.0) And (Math.Abs(r2) <= rr Or r2 < 0.0) Then
                    K1 = 1
                Else
                    K1 = 0
                End If
                r1 = l1 / l3
                r2 = Line1 / Line3
                If (Math.Abs(r1) <= rr Or r1 < 0.0) And (Math.Abs(r2) <= rr Or r2 < 0.0) Then
                    If K1 = 1 Then
                        intAA = 5
                    Else
                        p1 = p2.Chgpnt(p1)
                        intAA = 4
                    End If
                Else
                    If K1 = 1 Then
                        intAA = 4
                    Else
                        intAA = 2
                    End If
                End If
            End If
        End If
    End Function
    ''' <summary>
    ''' 円弧の長さ
    ''' </summary>
    ''' <returns></returns>
    Public Function Leng() As Double         '
        Dim PI2 As Double = Math.PI * 2.0#
        Dim vect1 As Pnt
        Dim vect2 As Pnt
        Dim a1 As Double
        Dim a2 As Double                ' 中心角
        Dim r1 As Double
        '
        vect1 = SPnt - Cpnt
        vect2 = EPnt - Cpnt
        a1 = vect1.ang
        a2 = vect2.ang() - a1
        ' Below radius 500, a near-zero sweep means start equals end and is taken as a full
        ' circle. At radius 500 or more, a sweep under 0.0005 rad is kept as a short arc, since it
        ' can be 0.25 long or more.
        If Rad < 500.0 And Math.Abs(a2) < 0.0005 Then
            a2 = PI2
            '
        ElseIf a2 < 0.0 And Hoko = 3 Then
            a2 += PI2
            '
        ElseIf a2 > 0 And Hoko = 2 Then
            a2 -= PI2
        End If
        r1 = Math.Abs(a2)
        Leng = Rad * r1
    End Function
End Class
