''' <summary>
'''  点（２次元ベクトル）
''' </summary>
Public Class Pnt
    ''' <summary>
    ''' Operators and methods return new points; only the X and Y setters and Chgpnt change a point
    ''' in place, so a point shared by two lines stays shared.
    ''' </summary>
    Dim PX As Double        ' Ｘ座標
    Dim PY As Double        ' Ｙ座標

    Public Sub New()
        PX = 0.0
        PY = 0.0
    End Sub

    Public Sub New(ByVal x As Double, ByVal y As Double)
        PX = x
        PY = y
    End Sub

    Public Property X() As Double
        Get
            Return PX
        End Get
        Set(ByVal Value As Double)
            PX = Value
        End Set
    End Property

    Public Property Y() As Double
        Get
            Return PY
        End Get
        Set(ByVal Value As Double)
            PY = Value
        End Set
    End Property

    Public Shared Operator +(ByVal p1 As Pnt, ByVal p2 As Pnt) As Pnt
        Return New Pnt(p1.X + p2.X, p1.Y + p2.Y)
    End Operator

    Public Shared Operator -(ByVal p1 As Pnt, ByVal p2 As Pnt) As Pnt
        Return New Pnt(p1.X - p2.X, p1.Y - p2.Y)
    End Operator

    Public Shared Operator -(ByVal p1 As Pnt) As Pnt
        Return New Pnt(-p1.X, -p1.Y)
    End Operator

    Public Shared Operator *(ByVal a As Double, ByVal p1 As Pnt) As Pnt
        Return New Pnt(a * p1.X, a * p1.Y)
    End Operator

    ''' <summary>
    ''' ベクトルの長さ
    ''' </summary>
    Public Function Leng() As Double
        Return Math.Sqrt(PX * PX + PY * PY)
    End Function

    ''' <summary>
    ''' 点ｐとの距離
    ''' </summary>
    Public Function Leng(ByVal p As Pnt) As Double
        Return Vect(p).Leng()
    End Function

    ''' <summary>
    ''' 角度（ラジアン、atan2(Y, X)）
    ''' </summary>
    Public Function ang() As Double
        Return Math.Atan2(PY, PX)
    End Function

    ''' <summary>
    ''' この点から点ｐへのベクトル（ｐ − Me）
    ''' </summary>
    Public Function Vect(ByVal p As Pnt) As Pnt
        Return p - Me
    End Function

    ''' <summary>
    ''' 単位ベクトル. A zero vector gives NaN, which the on-arc tests read as "not on the arc".
    ''' </summary>
    Public Function Init() As Pnt
        Return (1.0 / Leng()) * Me
    End Function

    ''' <summary>
    ''' 交換: p1 = p2.Chgpnt(p1) swaps the values of p1 and p2.
    ''' </summary>
    Public Function Chgpnt(ByRef p As Pnt) As Pnt
        Dim old As New Pnt(PX, PY)
        PX = p.X
        PY = p.Y
        Return old
    End Function
End Class
