''' <summary>
'''  直線（始点ＳＰから終点ＥＰ）
''' </summary>
Public Class Line
    ''' <summary>
    ''' Each New Line has points of its own. The SP and EP setters keep the point they are given,
    ''' so LL2.SP = LL1.EP shares one point; expand replaces a point instead of changing it.
    ''' </summary>
    Dim SPnt As Pnt        ' 始点
    Dim EPnt As Pnt        ' 終点

    Public Sub New()
        SPnt = New Pnt()
        EPnt = New Pnt()
    End Sub

    Public Sub New(ByVal p1 As Pnt, ByVal p2 As Pnt)
        SPnt = p1
        EPnt = p2
    End Sub

    Public Sub New(ByVal x1 As Double, ByVal y1 As Double, ByVal x2 As Double, ByVal y2 As Double)
        SPnt = New Pnt(x1, y1)
        EPnt = New Pnt(x2, y2)
    End Sub

    Public Property SP() As Pnt
        Get
            Return SPnt
        End Get
        Set(ByVal Value As Pnt)
            SPnt = Value
        End Set
    End Property

    Public Property EP() As Pnt
        Get
            Return EPnt
        End Get
        Set(ByVal Value As Pnt)
            EPnt = Value
        End Set
    End Property

    ''' <summary>
    ''' コピー（値をコピー）
    ''' </summary>
    Public Sub Copy(ByVal Lin1 As Line)
        SPnt = New Pnt(Lin1.SP.X, Lin1.SP.Y)
        EPnt = New Pnt(Lin1.EP.X, Lin1.EP.Y)
    End Sub

    ''' <summary>
    ''' a(1..4) に SP.X, SP.Y, EP.X, EP.Y をセット
    ''' </summary>
    Public Sub toArray(ByRef a() As Double)
        a(1) = SPnt.X
        a(2) = SPnt.Y
        a(3) = EPnt.X
        a(4) = EPnt.Y
    End Sub

    ''' <summary>
    ''' 長さ
    ''' </summary>
    Public Function Leng() As Double
        Return SPnt.Leng(EPnt)
    End Function

    ''' <summary>
    ''' 角度（ラジアン）
    ''' </summary>
    Public Function Ang() As Double
        Return SPnt.Vect(EPnt).ang()
    End Function

    ''' <summary>
    ''' 方向の単位ベクトル
    ''' </summary>
    Public Function Init() As Pnt
        Return SPnt.Vect(EPnt).Init()
    End Function

    ''' <summary>
    ''' 平行線: lor 1 is off to the left of SP→EP (G41), 2 to the right (G42).
    ''' </summary>
    Public Function Para(ByVal lor As Integer, ByVal off As Double) As Line
        Dim dv As Pnt = Init()
        Dim nv As New Pnt(-dv.Y, dv.X)          ' 左向きの法線
        If lor = 2 Then nv = -nv
        Return New Line(SPnt + off * nv, EPnt + off * nv)
    End Function

    ''' <summary>
    ''' 点ｐが左（1）か右（2）か
    ''' </summary>
    Public Function RorL(ByVal p As Pnt) As Integer
        If Me / New Line(SPnt, p) >= 0.0 Then
            Return 1
        Else
            Return 2
        End If
    End Function

    ''' <summary>
    ''' 延長: ichi 1 lengthens the line by d before SP, any other value beyond EP.
    ''' </summary>
    Public Sub expand(ByVal ichi As Integer, ByVal d As Double)
        Dim dv As Pnt = Init()
        If ichi = 1 Then
            SPnt = SPnt - d * dv
        Else
            EPnt = EPnt + d * dv
        End If
    End Sub

    ''' <summary>
    ''' 方向の内積
    ''' </summary>
    Public Shared Operator *(ByVal L1 As Line, ByVal L2 As Line) As Double
        Dim v1 As Pnt = L1.Init()
        Dim v2 As Pnt = L2.Init()
        Return v1.X * v2.X + v1.Y * v2.Y
    End Operator

    ''' <summary>
    ''' 方向の外積: positive when L2 turns left of L1.
    ''' </summary>
    Public Shared Operator /(ByVal L1 As Line, ByVal L2 As Line) As Double
        Dim v1 As Pnt = L1.Init()
        Dim v2 As Pnt = L2.Init()
        Return v1.X * v2.Y - v1.Y * v2.X
    End Operator

    ''' <summary>
    ''' 反転（SPとEPを入れ替える）
    ''' </summary>
    Public Shared Operator -(ByVal L1 As Line) As Line
        Return New Line(L1.EP, L1.SP)
    End Operator

    ''' <summary>
    ''' 直線同士の交点
    ''' </summary>
    ''' <param name="Lin2">相手の直線</param>
    ''' <param name="p">交点</param>
    ''' <param name="sta">0:平行 1:交差 +1:Me上 +2:Lin2上</param>
    ''' <param name="s1">Me上のパラメータ（SP 0, EP 1）</param>
    ''' <param name="s2">Lin2上のパラメータ</param>
    Public Sub Intsec(ByVal Lin2 As Line, ByRef p As Pnt, ByRef sta As Integer, ByRef s1 As Double, ByRef s2 As Double)
        Dim eps As Double = 0.000000001
        Dim d1 As Pnt = SPnt.Vect(EPnt)
        Dim d2 As Pnt = Lin2.SP.Vect(Lin2.EP)
        Dim w As Pnt = SPnt.Vect(Lin2.SP)
        Dim den As Double = d1.X * d2.Y - d1.Y * d2.X
        ' Parallel, or a line without length: no crossing point.
        If Not Math.Abs(den) > eps * d1.Leng() * d2.Leng() Then
            sta = 0
            Exit Sub
        End If
        s1 = (w.X * d2.Y - w.Y * d2.X) / den
        s2 = (w.X * d1.Y - w.Y * d1.X) / den
        p = SPnt + s1 * d1
        sta = 1
        If s1 >= -eps And s1 <= 1.0 + eps Then sta += 1
        If s2 >= -eps And s2 <= 1.0 + eps Then sta += 2
    End Sub

    ''' <summary>
    ''' 直線（延長線）と円弧の交点. Codes as Arc.intAA: 0 none, 1 tangent off the arc, 3 tangent on
    ''' it, 2 two points neither on it, 4 one on it (in p1), 5 both.
    ''' </summary>
    Public Function intLA(ByVal Arc1 As Arc, ByRef p1 As Pnt, ByRef p2 As Pnt) As Integer
        Dim tol As Double = 0.00052
        Dim dv As Pnt = Init()
        Dim w As Pnt = SPnt.Vect(Arc1.Cpt)
        Dim foot As Pnt = SPnt + (w.X * dv.X + w.Y * dv.Y) * dv   ' 中心からの垂線の足
        Dim h As Double = foot.Leng(Arc1.Cpt)
        Dim on1, on2 As Boolean
        If h > Arc1.R + tol Then
            Return 0
        ElseIf h >= Arc1.R - tol Then
            p1 = foot
            p2 = foot
            If OnArc(Arc1, p1) Then Return 3
            Return 1
        End If
        Dim hc As Double = Math.Sqrt(Arc1.R * Arc1.R - h * h)
        p1 = foot - hc * dv
        p2 = foot + hc * dv
        on1 = OnArc(Arc1, p1)
        on2 = OnArc(Arc1, p2)
        If on1 And on2 Then Return 5
        If on2 Then p1 = p2.Chgpnt(p1)
        If on1 Or on2 Then Return 4
        Return 2
    End Function

    ''' <summary>
    ''' The on-the-arc test of Arc.intAA: p lies on the arc side of its chord.
    ''' </summary>
    Private Shared Function OnArc(ByVal Arc1 As Arc, ByVal p As Pnt) As Boolean
        Dim r1 As Double
        If Arc1.Hko < 2.5 Then
            r1 = New Line(Arc1.Ept, Arc1.Spt) / New Line(Arc1.Ept, p)
        Else
            r1 = New Line(Arc1.Spt, Arc1.Ept) / New Line(Arc1.Spt, p)
        End If
        Return Math.Abs(r1) <= 0.0001 Or r1 < 0.0
    End Function
End Class
