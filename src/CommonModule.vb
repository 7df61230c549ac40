''' <summary>
''' Holds program-wide settings as Public module fields, so any code in the project reads and writes
''' them without qualification. Machining parameters such as cut depth, radii, feed, speed and pitch
''' sit alongside output options coded as integer flags, dwell commands and two display colours.
''' Together they form one mutable state that callers set before use. Only English and LangButton
''' get explicit initial values. Other numeric fields start at zero, the other Booleans at False,
''' and strings at Nothing until assigned.
''' </summary>
Module CommonModule
    Public ProgDate As New DateTime(2023, 7, 10)      '制作達成日時
    Public Curdr As String                  ' 現在のディレクトリー
    Public English As Boolean = False
    Public LangButton As Boolean = True
    Public UseEditor As String              '使用エディタ
    Public RapidZ As Double                 'ラピッド下降Ｚ
    Public MinusRr As Double                 '基本半径補正
    Public CutD As Double                   '切り込み量
    Public CutR As Double                   '切り込み半径
    Public CutCorner As Double                   '切り込みコーナー半径
    Public NokoriFlag As Boolean                   '残し有り
    Public InnerFlag As Integer                   '内側工具
    Public OfsD As Integer                   'オフセット値
    Public Kaisu As Integer                   '加工回数
    Public SiageSiro As Double                ' 仕上げ白
    Public Feed As Integer                   '送り
    Public Speed As Integer                   '速度
    Public G92 As Integer                   'G92コマンドの原点設定
    Public DataUnit As Integer                   'データ単位（0:mm、1:inch）0001
    Public OutXYZ As Integer                   'XYZの座標（1:出力，0:出力しない）
    Public G01Mode As Integer                   'G01でのスキャンデータ変換（1:補間, 0:変換）
    Public NCflag As Integer                   'NC装置（1:プノから マシニングセンタ）
    Public ZFeed As Integer                   'Z軸の送りの変化（1:有り、0:無し）0004
    Public ZFchange As Integer                   'Z上の送りの変化直交座標（1:有り、0:無し）
    Public ZConf As Integer                   'Zが奥行き方向（0:Y軸、1:X軸）
    Public X0Y0 As Integer                   '座標軸平面（1:X-Y 平面、0:X-Z平面）
    Public Pitch As Double                 '切り込みのピッチ
    Public Herical As Integer                   'Helical Computation Output (1:Yes)
    Public InCircle As Double                 ' 刃物下がる逃げ半径
    Public DeepMode As Integer                   '切込の深さ（1:通常加工、2:切込深さ設定加工）
    Public ZUpFlag As Integer                   'Z軸上起き（1:Z軸上に上げる）
    Public DwellFlag As Integer                   'ドエル（1:入れる）
    Public DepthPich As Double                 ' 深加工の一工程
    Public Zup As Double                 'Ｚ上起きの高さ
    ''' <summary>
    ''' Holds 21 slots, indexed 0 to 20.
    ''' </summary>
    Public DwellStr(20) As String                  'ドエル指令
    Public ListCount As Integer               'リストの個数
    Public DispNC1 As Boolean
    Public DispNC2 As Boolean
    ''' <summary>
    ''' Until assigned, both colours hold the empty Color value.
    ''' </summary>
    Public ColorNC1 As System.Drawing.Color
    Public ColorNC2 As System.Drawing.Color
    Public DirName As String

End Module
