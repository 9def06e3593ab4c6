''' <summary>
''' Tracks one note on screen. Setting its pitch moves the note picture vertically and stores the
''' matching keyboard number, which is later compared with the key the player presses. The
''' constructor shows the picture and its related controls, hiding some of them by difficulty.
''' Horizontal moves shift every control in the list.
''' </summary>
Public Class Class画面表示音符情報
    Private _表示音 As Integer = 0
    Public 表示音鍵盤番号 As Integer
    Public dtコントロールリスト As New List(Of Control)
    Public Property 表示音() As Integer
        Get
            Return _表示音
        End Get
        Set(ByVal value As Integer)
            Dim 情報処理 As New Class音符情報処理
            _表示音 = value
            ' Pitch 0 puts the top at y=310, and each step up raises it 14 pixels, so pitch 5
            ' gives 240.
            Pic音符.Location = New Point(Pic音符.Location.X, mt音程から高さ算出(_表示音))
            表示音鍵盤番号 = 情報処理.mt音符番号から鍵盤番号変換(_表示音, dt音設定)
        End Set
    End Property
    Public Pic音符 As PictureBox
    Dim dt音設定 As Class設定
    Public Sub New(ByRef dtpic音符 As PictureBox, ByVal dt音記号情報 As Class設定, ByRef dtコントロールリスト情報 As List(Of Control))
        Pic音符 = dtpic音符
        dt音設定 = dt音記号情報
        dtコントロールリスト = dtコントロールリスト情報
        Pic音符.Visible = True
        For Each コントロール As Control In dtコントロールリスト情報
            コントロール.Visible = True
            ' Easy hides every control with non-empty text, normal hides only controls whose text
            ' is "3", and hard leaves all of them visible.
            Select Case dt音記号情報.Dt難易度
                Case Class設定.Enum難易度.かんたん
                    If コントロール.Text <> "" Then
                        コントロール.Visible = False
                    End If
                Case Class設定.Enum難易度.ふつう
                    If コントロール.Text = "3" Then
                        コントロール.Visible = False
                    End If
                Case Class設定.Enum難易度.むずかしい
            End Select
        Next
    End Sub
    Private Function mt音程から高さ算出(ByVal dt音程) As Integer
        Return 310 - 14 * dt音程
    End Function
    Public Function mt正否チェック(ByVal dt入力鍵盤番号) As Boolean
        If 表示音鍵盤番号 = dt入力鍵盤番号 Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Sub Mtコントロール横移動(ByVal dt移動X座標 As Integer)
        ' Only X changes, so the controls keep their heights while sliding together.
        For Each コントロール As Control In dtコントロールリスト
            コントロール.Location = New Point(コントロール.Location.X + dt移動X座標, コントロール.Location.Y)
        Next
    End Sub
End Class
