' Defines the opponents of a battle. Each concrete class fixes a level, name, face text, entry,
' victory and parting lines, and a list of attack lines. Each one also has its own Class設定 with
' difficulty, speed, key signature and clef. Every constructor runs Mt初期化, which fills those
' values and then calls Mt最大HPセット, so HP comes from the settings just assigned. During play,
' mtダメージヒット lowers HP and clears dt生死 once HP reaches zero, and mt攻撃 returns a random attack line.
' Levels 1 to 5 use かんたん, 6 to 9 use ふつう, and 10 to 13 use むずかしい.
Namespace Class敵情報
#Region "抽象"
Public MustInherit Class ClassBase敵情報
    Public LV As Integer '敵強さ
    Public Name As String '名前
    Public Face As String '絵
    Public HP As Integer '体力
    Public Dt登場台詞 As String
    Public Dt捨て台詞 As String
    Public Dt勝利台詞 As String
    ''' <summary>
    ''' Each enemy gets its own settings object. Subclasses change only some fields, so the others
    ''' keep whatever Class設定 gives by default, such as the clef for モル作.
    ''' </summary>
    Public Dt設定情報 As New Class設定
    ''' <summary>
    ''' Holds the rounded question count computed in Mt最大HPセット, which is also the base of the HP
    ''' formula.
    ''' </summary>
    Public dtデバッグ問題数 As Integer
    ''' <summary>
    ''' The share of the full pool that becomes HP. Protected Friend lets a subclass change it
    ''' before Mt最大HPセット runs, though none of the classes here does.
    ''' </summary>
    Protected Friend HP割合 As Single = 0.7
    ''' <summary>
    ''' Must hold at least one line before mt攻撃 is called, because an empty list leaves no index to
    ''' return.
    ''' </summary>
    Protected Friend _dt攻撃台詞 As New List(Of String)
    Public dt生死 As Boolean = True

    ''' <summary>
    ''' Reads the interval, move amount and difficulty from Dt設定情報, so it must run after those are
    ''' set. Each call overwrites dtデバッグ問題数 and HP.
    ''' </summary>
    Protected Sub Mt最大HPセット()
        With Me
            'HP
            '難易度速度関係
            Dim dt1分あたりの問題数 As Integer = 110 * (.Dt設定情報.dt速度インターバル + 6)
            ' "/" gives a Double, which is rounded when stored. For example, interval 4 and move
            ' amount 2 give 110 × 10 = 1100 per minute, then 60000 / 1100 × 2 − 1 ≈ 108.09, stored
            ' as 108.
            .dtデバッグ問題数 = ((60000 / dt1分あたりの問題数) * .Dt設定情報.dt速度移動量) - 1
            ' The full pool is questions × difficulty × 100. With 108 questions and a difficulty
            ' value of 2, that is 21600.
            Dim dt体力 As Integer = .dtデバッグ問題数 * .Dt設定情報.Dt難易度 * 100
            ' Integer times Single gives a Single, which is rounded when assigned. For example,
            ' 21600 × 0.7 gives an HP of about 15120.
            .HP = dt体力 * .HP割合

        End With
    End Sub
    Function mtダメージヒット(ByVal dtダメージ) As Boolean
        ' Damage is ignored once dead. HP may end below zero and is not clamped. Returns whether the
        ' opponent is still alive.
        If Me.dt生死 Then
            Me.HP -= dtダメージ
            If Me.HP <= 0 Then
                Me.dt生死 = False
            End If
        End If
        Return Me.dt生死
    End Function
    Function mt攻撃() As String
        ' A new generator is seeded from the tick count on every call, so two calls within the
        ' same tick return the same line.
        Dim dt乱数 = New System.Random(1432 + System.Environment.TickCount)
        ' The upper bound of Next is exclusive, so the index runs from 0 to Count − 1.
        Dim rndInt = dt乱数.Next(0, _dt攻撃台詞.Count)
        Return _dt攻撃台詞(rndInt)
    End Function

End Class
#End Region

Public Class Class敵_モル作
    Inherits ClassBase敵情報
    Sub New()
        Call Mt初期化()
    End Sub
    ''' <summary>
    ''' Each call appends to the attack list, so running it a second time would list every attack
    ''' line twice. HP is computed last because it depends on the settings above it.
    ''' </summary>
    Sub Mt初期化()
        With Me
            .LV = 1
            .Name = "モル作"
            .Face = "(＠∑＠;)"
            .Dt登場台詞 = "クルックー！！！"
            .Dt勝利台詞 = "ピョッピョッ"
            .Dt捨て台詞 = "キュイーッ"
            ._dt攻撃台詞.Add("シュクシュクチキチキ")
            ._dt攻撃台詞.Add("クルックー")
            ._dt攻撃台詞.Add("フォィッフォェッ")
            ._dt攻撃台詞.Add("プイプイ")
            .Dt設定情報.Dt難易度 = Class設定.Enum難易度.かんたん
            .Dt設定情報.Dt速度 = Class設定.Enum速度.ゆっくり

            'HP 
            Me.Mt最大HPセット()
        End With
    End Sub
End Class

Public Class Class敵_あやしいおじさん
    Inherits ClassBase敵情報
    Sub New()
        Call Mt初期化()
    End Sub
    Sub Mt初期化()
        With Me
            .LV = 2
            .Name = "あやしいおじさん"
            .Face = "(๑ʘ∆ʘ๑)"
            .Dt登場台詞 = "げへっ！！！"
            .Dt勝利台詞 = "げっへっへ"
            .Dt捨て台詞 = "･･･げへ？"
            ._dt攻撃台詞.Add("ゲッへヘ")
            ._dt攻撃台詞.Add("ゲへ")
            .Dt設定情報.Dt難易度 = Class設定.Enum難易度.かんたん
            .Dt設定情報.Dt速度 = Class設定.Enum速度.まあまあ
            ' Switches this enemy to the bass clef. Enemies without this line keep the default
            ' clef of Class設定.
            .Dt設定情報.Dt選択音部記号 = Class設定.Enum音部記号.ヘ音記号
            'HP
            Me.Mt最大HPセット()
        End With
    End Sub
End Class

Public Class Class敵_らぷこー
    Inherits ClassBase敵情報

    Sub New()
        Call Mt初期化()
    End Sub
    Sub Mt初期化()
        With Me
            .LV = 3
            .Name = "ラプコー"
            .Face = "(´-﹏-`;)"
            .Dt登場台詞 = "ラプコーです！"
            .Dt勝利台詞 = "ぱ　ひゅ　う　む！"
            .Dt捨て台詞 = "やかましわ！"
            ._dt攻撃台詞.Add("劉邦と項羽！")
            ._dt攻撃台詞.Add("ええ？！")
            .Dt設定情報.Dt難易度 = Class設定.Enum難易度.かんたん
            .Dt設定情報.Dt速度 = Class設定.Enum速度.まあまあ
            ' Sets a key signature of two sharps and leaves Dtフラット untouched.
            .Dt設定情報.Dtシャープ = 2

            'HP
            Me.Mt最大HPセット()
        End With
    End Sub
End Class

Public Class Class敵_ポラン
    Inherits ClassBase敵情報
    Sub New()
        Call Mt初期化()
    End Sub
    Sub Mt初期化()
        With Me
            .LV = 4
            .Name = "ポラン"
            .Face = "(*´꒳`*)"
            .Dt登場台詞 = "☆☆☆♪"
            .Dt勝利台詞 = "惜しかったですね"
            .Dt捨て台詞 = "もうちょっとだった･･･"
            ._dt攻撃台詞.Add("表現力を！")
            .Dt設定情報.Dt難易度 = Class設定.Enum難易度.かんたん
            .Dt設定情報.Dt速度 = Class設定.Enum速度.まあまあ
            .Dt設定情報.Dtフラット = 2
            .Dt設定情報.Dt選択音部記号 = Class設定.Enum音部記号.ヘ音記号

            'HP
            Me.Mt最大HPセット()
        End With
    End Sub
End Class

Public Class Class敵_待雪
    Inherits ClassBase敵情報
    Sub New()
        Call Mt初期化()
    End Sub
    Sub Mt初期化()
        With Me
            .LV = 5
            .Name = "待雪"
            .Face = "(*ꏿ⊿ꏿ)"
            .Dt登場台詞 = "お相手しましょう"
            .Dt勝利台詞 = "SeeYou！"
            .Dt捨て台詞 = "GOOD JOB！"
            ._dt攻撃台詞.Add("継続は力なり！")
            ._dt攻撃台詞.Add("へたっぴですね！")
            .Dt設定情報.Dt難易度 = Class設定.Enum難易度.かんたん
            .Dt設定情報.Dt速度 = Class設定.Enum速度.まあまあ
            .Dt設定情報.Dtシャープ = 3

            'HP
            Me.Mt最大HPセット()
        End With
    End Sub
End Class

Public Class Class敵_ぶんごろ
    Inherits ClassBase敵情報
    Sub New()
        Call Mt初期化()
    End Sub
    Sub Mt初期化()
        With Me
            .LV = 6
            .Name = "ぶんごろ"
            .Face = "( ´◡` )"
            .Dt登場台詞 = "ぶんごろです"
            .Dt勝利台詞 = "ふぅ。。。"
            .Dt捨て台詞 = "いそがしす！"
            ._dt攻撃台詞.Add("保持音意識して！")
            ._dt攻撃台詞.Add("ドビュッシー弾きたいなぁ")
            ' From level 6 the difficulty is ふつう. Mt最大HPセット multiplies by the difficulty value, so
            ' HP changes with this setting.
            .Dt設定情報.Dt難易度 = Class設定.Enum難易度.ふつう
            .Dt設定情報.Dt速度 = Class設定.Enum速度.まあまあ
            'HP
            Me.Mt最大HPセット()
        End With
    End Sub
End Class


Public Class Class敵_ねーみ
    Inherits ClassBase敵情報
    Sub New()
        Call Mt初期化()
    End Sub

    Sub Mt初期化()
        With Me
            .LV = 7
            .Name = "ね～み"
            .Face = "ξ°∀°ξ"
            .Dt登場台詞 = "指がコロコロ動けば･･･"
            .Dt勝利台詞 = "ツェルニーです"
            .Dt捨て台詞 = "レッスンが！"
            ._dt攻撃台詞.Add("まずいな～～")
            .Dt設定情報.Dt難易度 = Class設定.Enum難易度.ふつう
            .Dt設定情報.Dt速度 = Class設定.Enum速度.まあまあ
            .Dt設定情報.Dtシャープ = 2
            .Dt設定情報.Dt選択音部記号 = Class設定.Enum音部記号.ヘ音記号

            'HP
            Me.Mt最大HPセット()
        End With
    End Sub
End Class
Public Class Class敵_ゆにくあ
    Inherits ClassBase敵情報
    Sub New()
        Call Mt初期化()
    End Sub
    Sub Mt初期化()
        With Me
            .LV = 8
            .Name = "ゆにくあ"
            .Face = "ෆ╹ .̮ ╹ෆ"
            .Dt登場台詞 = "勝てますか？"
            .Dt勝利台詞 = "練習してください。"
            .Dt捨て台詞 = "一流ですね"
            ._dt攻撃台詞.Add("あ゛～～")
            ._dt攻撃台詞.Add("もーやだ！")
            .Dt設定情報.Dt難易度 = Class設定.Enum難易度.ふつう
            .Dt設定情報.Dt速度 = Class設定.Enum速度.まあまあ
            .Dt設定情報.Dtフラット = 3
            'HP
            Me.Mt最大HPセット()
        End With
    End Sub
End Class
Public Class Class敵_大竹
    Inherits ClassBase敵情報
    Sub New()
        Call Mt初期化()
    End Sub
    Sub Mt初期化()
        With Me
            .LV = 9
            .Name = "大竹"
            .Face = "( ･ิϖ･ิ)"
            .Dt登場台詞 = "サンデー・ローズ！"
            .Dt勝利台詞 = "まさにシャープです。"
            .Dt捨て台詞 = "でもアンドレはかっこいい"
            ._dt攻撃台詞.Add("リア充は吹き飛んでしまえ！")
            ._dt攻撃台詞.Add("新しいページを！")
            .Dt設定情報.Dt難易度 = Class設定.Enum難易度.ふつう
            .Dt設定情報.Dt速度 = Class設定.Enum速度.まあまあ
            .Dt設定情報.Dtフラット = 3
            .Dt設定情報.Dt選択音部記号 = Class設定.Enum音部記号.ヘ音記号

            'HP
            Me.Mt最大HPセット()
        End With
    End Sub
End Class
Public Class Class敵_ピッピ
    Inherits ClassBase敵情報
    Sub New()
        Call Mt初期化()
    End Sub
    Sub Mt初期化()
        With Me
            ' Shares level 9 with Class敵_大竹.
            .LV = 9
            .Name = "ピッピ"
            .Face = "(･ε･`*)"
            .Dt登場台詞 = "ピアノ♡"
            .Dt勝利台詞 = "晩ご飯♡"
            .Dt捨て台詞 = "朝ごはん･･･？♡"
            ._dt攻撃台詞.Add("♡♡")
            ._dt攻撃台詞.Add("♡  ♡")
            .Dt設定情報.Dt難易度 = Class設定.Enum難易度.ふつう
            .Dt設定情報.Dt速度 = Class設定.Enum速度.まあまあ
            .Dt設定情報.Dtシャープ = 4

            'HP
            Me.Mt最大HPセット()
        End With
    End Sub
End Class

Public Class Class敵_けもねこ
    Inherits ClassBase敵情報
    Sub New()
        Call Mt初期化()
    End Sub
    Sub Mt初期化()
        With Me
            .LV = 10
            .Name = "けもネコ"
            .Face = "( •ㅈ• )"
            .Dt登場台詞 = "にゃーお！"
            .Dt勝利台詞 = "クラシックにゃ！"
            .Dt捨て台詞 = "にゃ？(は？)"
            ._dt攻撃台詞.Add("力を抜いて！")
            ._dt攻撃台詞.Add("脱力！！")
            ' From level 10 the difficulty is むずかしい.
            .Dt設定情報.Dt難易度 = Class設定.Enum難易度.むずかしい
            .Dt設定情報.Dt速度 = Class設定.Enum速度.まあまあ
            .Dt設定情報.Dt選択音部記号 = Class設定.Enum音部記号.ヘ音記号
            'HP
            Me.Mt最大HPセット()
        End With
    End Sub
End Class

Public Class Class敵_あーや
    Inherits ClassBase敵情報
    Sub New()
        Call Mt初期化()
    End Sub
    Sub Mt初期化()
        With Me
            .LV = 11
            .Name = "あ～や"
            .Face = "╰(･◡･╰)"
            .Dt登場台詞 = "レッスンです"
            .Dt勝利台詞 = "ハノンの練習です"
            .Dt捨て台詞 = "ハノンしないと"
            ._dt攻撃台詞.Add("スケール！")
            .Dt設定情報.Dt難易度 = Class設定.Enum難易度.むずかしい
            .Dt設定情報.Dt速度 = Class設定.Enum速度.まあまあ
            .Dt設定情報.Dtシャープ = 2
            'HP
            Me.Mt最大HPセット()

        End With
    End Sub
End Class

Public Class Class敵_ポーちゃん
    Inherits ClassBase敵情報
    Sub New()
        Call Mt初期化()
    End Sub
    Sub Mt初期化()
        With Me
            .LV = 12
            .Name = "ポーちゃん"
            .Face = "(‘v`◎)"
            .Dt登場台詞 = "ジャズピアノ？"
            .Dt勝利台詞 = "ミスが多い？"
            .Dt捨て台詞 = "ちっとも進みません。"
            ._dt攻撃台詞.Add("行けるかなー…")
            .Dt設定情報.Dt難易度 = Class設定.Enum難易度.むずかしい
            .Dt設定情報.Dt速度 = Class設定.Enum速度.まあまあ
            .Dt設定情報.Dtフラット = 2
            .Dt設定情報.Dt選択音部記号 = Class設定.Enum音部記号.ヘ音記号
            'HP
            Me.Mt最大HPセット()
        End With
    End Sub
End Class
Public Class Class敵_momo
    Inherits ClassBase敵情報
    Sub New()
        Call Mt初期化()
    End Sub

    Sub Mt初期化()
        With Me
            .LV = 13
            .Name = "momo"
            .Face = "(м･ω･ё)"
            .Dt登場台詞 = "常識がわからない。"
            .Dt勝利台詞 = "終わってしまった・・・"
            .Dt捨て台詞 = "がんばって練習します"
            ._dt攻撃台詞.Add("頑張らねば！")
            .Dt設定情報.Dt難易度 = Class設定.Enum難易度.むずかしい
            ' The only enemy here set to はやい speed.
            .Dt設定情報.Dt速度 = Class設定.Enum速度.はやい
            'HP
            Me.Mt最大HPセット()
        End With
    End Sub

End Class
End Namespace
