''' <summary>
'''  xmin,ymin,zminからxmax,ymax,zmaxまでの領域を示す配列[1～9]
''' </summary>
Public Class Area
    ''' <summary>
    ''' Indices 1 to 9 are used and index 0 is not: 1 to 3 hold the minimum x, y and z, 4 to 6 the
    ''' maximum x, y and z, and 7 to 9 the extents (max minus min). Every min or max setter and
    ''' every call to Pnt recomputes the matching extent, so the extents stay in step with the
    ''' bounds.
    ''' </summary>
    Dim MaxMin(9) As Double
    ''' <summary>
    ''' 初期化
    ''' </summary>
    Public Sub New()
        ' This is the empty state: the minimum starts at 10000 and the maximum at -10000. The
        ' first point inside ±10000 therefore replaces both bounds on each axis. The lengths stay
        ' at -10000 until the first Pnt call recomputes them.
        MaxMin(1) = 10000.0#                    ' xmin
        MaxMin(2) = 10000.0#                    ' ymin
        MaxMin(3) = 10000.0#                    ' zmin
        MaxMin(4) = -10000.0#                   ' xmax
        MaxMin(5) = -10000.0#                   ' ymax
        MaxMin(6) = -10000.0#                   ' zmax
        MaxMin(7) = -10000.0#                   ' xlen
        MaxMin(8) = -10000.0#                   ' ylen
        MaxMin(9) = -10000.0#                   ' zlen
    End Sub
    ''' <summary>
    ''' ３次元の一点で初期化
    ''' </summary>
    ''' <param name="ax"></param>
    ''' <param name="ay"></param>
    ''' <param name="az"></param>
    Public Sub New(ByVal ax As Double, ByVal ay As Double, ByVal az As Double)
        ' A box around one point has equal minimum and maximum on each axis and zero extents.
        MaxMin(1) = ax                   ' xmin
        MaxMin(2) = ay                   ' ymin
        MaxMin(3) = az                   ' zmin
        MaxMin(4) = ax                   ' xmax
        MaxMin(5) = ay                   ' ymax
        MaxMin(6) = az                   ' zmax
        MaxMin(7) = 0.0#                 ' xlen =  xmax - xmin
        MaxMin(8) = 0.0#                 ' ylen =  ymax - ymin
        MaxMin(9) = 0.0#                 ' zlen =  zmax - zmin

    End Sub
    Public Property Xmin() As Double
        Get
            Return MaxMin(1)
        End Get
        Set(ByVal Value As Double)
            MaxMin(1) = Value
            ' Each setter recomputes its axis extent. For example, setting Xmin to 2 while Xmax is
            ' 5 gives XLen 3.
            MaxMin(7) = MaxMin(4) - MaxMin(1)
        End Set
    End Property
    Public Property Ymin() As Double
        Get
            Return MaxMin(2)
        End Get
        Set(ByVal Value As Double)
            MaxMin(2) = Value
            MaxMin(8) = MaxMin(5) - MaxMin(2)

        End Set
    End Property
    Public Property Zmin() As Double
        Get
            Return MaxMin(3)
        End Get
        Set(ByVal Value As Double)
            MaxMin(3) = Value
            MaxMin(9) = MaxMin(6) - MaxMin(3)
        End Set
    End Property
    Public Property Xmax() As Double
        Get
            Return MaxMin(4)
        End Get
        Set(ByVal Value As Double)
            MaxMin(4) = Value
            MaxMin(7) = MaxMin(4) - MaxMin(1)
        End Set
    End Property
    Public Property Ymax() As Double
        Get
            Return MaxMin(5)
        End Get
        Set(ByVal Value As Double)
            MaxMin(5) = Value
            MaxMin(8) = MaxMin(5) - MaxMin(2)
        End Set
    End Property
    Public Property Zmax() As Double
        Get
            Return MaxMin(6)
        End Get
        Set(ByVal Value As Double)
            MaxMin(6) = Value
            MaxMin(9) = MaxMin(6) - MaxMin(3)
        End Set
    End Property
    ''' <summary>
    ''' The value passed in is ignored. The lengths change only through the min and max setters, Pnt
    ''' and clear.
    ''' </summary>
    Public Property XLen() As Double
        Get
            Return MaxMin(7)
        End Get
        Set(ByVal Value As Double)
        End Set

    End Property
    Public Property YLen() As Double
        Get
            Return MaxMin(8)
        End Get
        Set(ByVal Value As Double)
        End Set
    End Property
    Public Property ZLen() As Double
        Get
            Return MaxMin(9)
        End Get
        Set(ByVal Value As Double)
        End Set
    End Property

    ''' <summary>
    ''' クリアー
    ''' </summary>
    Public Sub clear()
        ' This restores the same empty state as the parameterless constructor.
        MaxMin(1) = 10000.0#                 ' xmin
        MaxMin(2) = 10000.0#                 ' ymin
        MaxMin(3) = 10000.0#                 ' zmin
        MaxMin(4) = -10000.0#                ' xmax
        MaxMin(5) = -10000.0#                ' ymax
        MaxMin(6) = -10000.0#                ' zmax
        MaxMin(7) = -10000.0#                ' xlen
        MaxMin(8) = -10000.0#                ' ylen
        MaxMin(9) = -10000.0#                ' zlen
    End Sub
    ''' <summary>
    ''' Arrayにコピー
    ''' </summary>
    ''' <param name="V">配列</param>
    Public Sub GetAll(ByRef V() As Double)
        ' Copies indices 1 to 9 in the same layout as MaxMin, so V needs an upper bound of at
        ' least 9.
        For i = 1 To 9
            V(i) = MaxMin(i)
        Next
    End Sub

    ''' <summary>
    ''' 点登録
    ''' </summary>
    ''' <param name="x">Ｘ座標</param>
    ''' <param name="y">Ｙ座標</param>
    ''' <param name="z">Ｚ座標</param>
    Public Sub Pnt(ByVal x As Double, ByVal y As Double, ByVal z As Double)
        ' Each axis widens on its own. For example, with bounds x 0 to 4, registering x = 6
        ' changes only xmax, and XLen becomes 6.
        If x < MaxMin(1) Then MaxMin(1) = x
        If y < MaxMin(2) Then MaxMin(2) = y
        If z < MaxMin(3) Then MaxMin(3) = z

        If x > MaxMin(4) Then MaxMin(4) = x
        If y > MaxMin(5) Then MaxMin(5) = y
        If z > MaxMin(6) Then MaxMin(6) = z

        MaxMin(7) = MaxMin(4) - MaxMin(1)
        MaxMin(8) = MaxMin(5) - MaxMin(2)
        MaxMin(9) = MaxMin(6) - MaxMin(3)


    End Sub
    ''' <summary>
    ''' 点登録
    ''' </summary>
    ''' <param name="Lin1">線</param>
    Public Sub Line(ByVal Lin1 As Line)
        ' Line.toArray fills ax. Elements 1 and 2 are registered with DispModule.az as z, and
        ' elements 3 and 4 with DispModule.bz.
        Dim ax(4) As Double
        Call Lin1.toArray(ax)
        Call Pnt(ax(1), ax(2), DispModule.az)
        Call Pnt(ax(3), ax(4), DispModule.bz)

    End Sub
    ''' <summary>
    ''' Arcの領域を登録する
    ''' </summary>
    ''' <param name="arc1">Arc</param>
    Public Sub Arc(ByVal arc1() As Double)
        Dim x1 As Double
        Dim y1 As Double               ' 計算座標
        Dim Sigma_End As Double        ' 計算角度
        Dim J As Double                ' 角度の増分
        '
        Dim Vs As Pnt
        Dim Ve As Pnt                  ' 始点・終点
        Dim Cp As Pnt
        Dim Vsi As Double
        Dim VEi As Double

        Dim LineV As Line              ' 計算直線
        Dim LineCpE As Line                  ' 円弧の中心点からの直線
        '


        Cp = New Pnt(arc1(1), arc1(2))
        ' The array follows the Arc.toArray layout: centre in 1 and 2, radius in 3, direction code
        ' in 4, start in 5 and 6, end in 7 and 8.
        Vs = New Pnt(arc1(5), arc1(6))
        Ve = New Pnt(arc1(7), arc1(8))
        Call Pnt(arc1(5), arc1(6), DispModule.az)     ' 始点
        Call Pnt(arc1(7), arc1(8), DispModule.bz)     ' 終点


        ' For direction 2 the start and end are swapped. This way the sweep below always runs
        ' counterclockwise from LineV to LineCpE.
        If CInt(arc1(4) + 0.1) = 2 Then     ' 時計回　CW
            LineV = New Line(Cp, Ve)
            LineCpE = New Line(Cp, Vs)
        Else                             ' 反時計回　CCW
            LineV = New Line(Cp, Vs)
            LineCpE = New Line(Cp, Ve)
        End If

        Vsi = LineV.Ang                                  '計算直線のθ０
        VEi = LineCpE.Ang                                '計算直線の終わりの角度
        '
        ' VEi can reach nearly 3π, so the sweep below runs from -π to 5π/2.
        If VEi - Vsi < 0.0 Then VEi = VEi + 2.0 * Math.PI      ' 第４Ｑ
        '
        J = Math.PI / 2.0
        ' The loop tests the eight quarter-turn angles from -π to 5π/2. Each angle greater than
        ' Vsi and not past VEi adds the circle's extreme point in that direction. For example, a
        ' counterclockwise arc from 0 to π adds the top point (cx, cy+r) and the left point (cx-r,
        ' cy).
        Sigma_End = -Math.PI

        '
        For i = 1 To 8
            If Sigma_End > VEi Then Exit For
            If Sigma_End > Vsi Then
                x1 = arc1(1) + arc1(3) * Math.Cos(Sigma_End)
                y1 = arc1(2) + arc1(3) * Math.Sin(Sigma_End)
                ' Extreme points are registered with z = 0, while the endpoints use DispModule.az
                ' and DispModule.bz.
                Call Pnt(x1, y1, 0.0)
            End If
            Sigma_End = Sigma_End + J
        Next i

    End Sub
    ''' <summary>
    ''' 円の外接矩形で新しい領域を作る
    ''' </summary>
    ''' <param name="cir">円の中心点とその半径の配列</param>
    Public Sub Crcl(ByVal cir() As Double)              ' 円の領域
        Dim x1 As Double                   ' 円の外接長方形
        Dim y1 As Double
        '
        Dim R As Double
        ' cir holds the centre x and y in 1 and 2 and the radius in 3. Registering the corners
        ' (cx-r, cy-r) and (cx+r, cy+r) covers the whole circle.
        R = cir(3)
        x1 = cir(1) - R
        y1 = cir(2) - R
        Call Pnt(x1, y1, 0.0)
        x1 = cir(1) + R
        y1 = cir(2) + R
        Call Pnt(x1, y1, 0.0)
    End Sub

End Class
