''' <summary>
''' Holds one game's settings: the note range, key signature, clef, difficulty and speed, plus the
''' score formula. Assigning Dt難易度 or Dt速度 runs a setter that rewrites the derived note range or the
''' interval and step fields, so those fields follow the last assignment of each property.
''' </summary>
Public Class Class設定
    Public Dt最低音 As Integer = 7
    Public Dt最高音 As Integer = 15

    ''' <summary>
    ''' -1 means no sharps (or flats); Class音符情報処理 applies only counts 1 to 7 and tests sharps
    ''' before flats.
    ''' </summary>
    Public Dtシャープ As Integer = -1
    Public Dtフラット As Integer = -1

    Public Dt選択音部記号 As Enum音部記号 = Enum音部記号.ト音記号

    Public Enum Enum速度
        ゆっくり = 0
        まあまあ = 1
        はやい = 2
        高速 = 3
    End Enum

    Public Enum Enum難易度
        かんたん = 1
        ふつう = 2
        むずかしい = 3
    End Enum
    Public Enum Enum音部記号
        ト音記号
        ヘ音記号
    End Enum

    Public Const dt最大得点 As Integer = 100
    Public Function Mt点数算出(dtX誤差 As Integer) As Integer
        Dim dtPt As Integer

        ' An error of 3 or less, negatives included, scores full marks; 4 to 99 lose one point
        ' each; 100 or more scores 0. Example: error 10 on ふつう gives (100 - 10) × 2 = 180.
        If dtX誤差 <= 3 Then
            dtPt = dt最大得点
        ElseIf dtX誤差 < dt最大得点 Then
            dtPt = dt最大得点 - dtX誤差
        Else
            dtPt = 0
        End If
        dtPt *= Dt難易度
        Return dtPt
    End Function

    Public dt速度インターバル As Integer
    Public dt速度移動量 As Integer
    Private _dt難易度 As Enum難易度 = Enum難易度.かんたん
    Public Property Dt難易度 As Enum難易度
        Set(ByVal dt難易度 As Enum難易度)
            _dt難易度 = dt難易度
            ' The range is rewritten on every assignment, so a Dt最低音 or Dt最高音 set before this is
            ' overwritten.
            mt難易度による楽譜番号設定(_dt難易度)
        End Set
        Get
            Return _dt難易度
        End Get
    End Property

    Private Sub mt難易度による楽譜番号設定(ByVal dt難易度 As Enum難易度)
        Select Case dt難易度
            Case Enum難易度.かんたん
                Dt最低音 = 7
                Dt最高音 = 15
            Case Enum難易度.ふつう
                Dt最低音 = 3
                Dt最高音 = 19
            Case Enum難易度.むずかしい
                Dt最低音 = Class共通定数.dt楽譜最低音程
                Dt最高音 = Class共通定数.dt楽譜最高音程
        End Select
    End Sub

    Private _dt速度 As Enum速度
    Public Property Dt速度 As Enum速度
        Set(ByVal dt速度 As Enum速度)
            _dt速度 = dt速度
            Me.mt難易度による速度(_dt速度)
        End Set
        Get
            Return _dt速度
        End Get
    End Property

    Public Sub mt難易度による速度(ByVal dt速度 As Enum速度)
        Select Case dt速度
            Case Enum速度.ゆっくり
                dt速度インターバル = 40
                dt速度移動量 = 1
            Case Enum速度.まあまあ
                dt速度インターバル = 20
                dt速度移動量 = 1
            Case Enum速度.はやい
                dt速度インターバル = 10
                dt速度移動量 = 1
            Case Enum速度.高速
                dt速度インターバル = 10
                dt速度移動量 = 2
        End Select
    End Sub
End Class
