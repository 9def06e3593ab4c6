' Defines five enemy types for levels 14 to 20, all built the same way: the constructor calls
' Mt初期化, which fills the inherited name, face and dialogue fields, appends attack lines to
' _dt攻撃台詞, and then configures the inherited Dt設定情報. Assigning Dt難易度 and Dt速度 there runs the
' Class設定 setters, which also fill the note range and the interval and step values. The sharp,
' flat and clef fields then decide how Class音符情報処理 maps note indices to keys. Mt最大HPセット comes last
' in every Mt初期化, after all settings are in place.
Namespace Class敵情報
    Public Class Class敵_タワシ
        Inherits ClassBase敵情報
        Public Sub New()
            Mt初期化()
        End Sub
        Public Sub Mt初期化()
            Me.LV = 14
            Me.Name = "タワシ"
            Me.Face = "(*-ω-*)"
            Me.Dt登場台詞 = "ようこそ！タワシワールドへ♪"
            Me.Dt勝利台詞 = "ピアノ！"
            Me.Dt捨て台詞 = "脱帽です"

            Me._dt攻撃台詞.Add("それでは、どうぞ♪")
            With Dt設定情報
                .Dt難易度 = Class設定.Enum難易度.むずかしい
                .Dt速度 = Class設定.Enum速度.はやい
                ' Two sharps make Class音符情報処理 raise every F and C by one key, so treble index 8
                ' (F) maps to 13 + 1 = 14 above the treble base.
                .Dtシャープ = 2
            End With

            Me.Mt最大HPセット()
        End Sub
    End Class

    Public Class Class敵_ゆきなぎ
        Inherits ClassBase敵情報

        Public Sub New()
            Mt初期化()
        End Sub
        Public Sub Mt初期化()
            Me.LV = 15
            Me.Name = "ゆきなぎ"
            Me.Face = "(･ω･｡)"
            Me.Dt登場台詞 = "うん？"
            Me.Dt勝利台詞 = "うーん！"
            Me.Dt捨て台詞 = "うっ･･･"

            Me._dt攻撃台詞.Add("うーん？")
            Me._dt攻撃台詞.Add("うーむ？")

            With Dt設定情報
                .Dt難易度 = Class設定.Enum難易度.むずかしい
                .Dt速度 = Class設定.Enum速度.はやい
                ' Three flats lower B, E and A by one key; with the bass clef chosen below, index
                ' 2 (B) maps to 4 - 1 = 3 above the bass base.
                .Dtフラット = 3
                .Dt選択音部記号 = Class設定.Enum音部記号.ヘ音記号
            End With
            Me.Mt最大HPセット()
        End Sub
    End Class

    Public Class Class敵_くだ
        Inherits ClassBase敵情報

        Public Sub New()
            Mt初期化()
        End Sub
        Public Sub Mt初期化()
            Me.LV = 18
            Me.Name = "くだダヰナ"
            Me.Face = "(°▽､°)ﾉ"
            Me.Dt登場台詞 = "さまよう鍵盤！"
            Me.Dt勝利台詞 = "さまよった!"
            Me.Dt捨て台詞 = "おどおど。。。"

            Me._dt攻撃台詞.Add("しちゃってくだだいな～")
            Me._dt攻撃台詞.Add("うっちゃれダイナ！")

            With Dt設定情報
                .Dt難易度 = Class設定.Enum難易度.むずかしい
                ' No sharps or flats are assigned here, so Dt設定情報 keeps whatever Dtシャープ and Dtフラット
                ' values it already holds.
                .Dt速度 = Class設定.Enum速度.高速
            End With
            Me.Mt最大HPセット()
        End Sub
    End Class

    Public Class Class敵_美娘ノ侍
        Inherits ClassBase敵情報

        Public Sub New()
            Mt初期化()
        End Sub
        Public Sub Mt初期化()
            Me.LV = 19
            Me.Name = "美娘ノ侍"
            Me.Face = "( ﾟдﾟ )"
            Me.Dt登場台詞 = "滅びなさい！!"
            Me.Dt勝利台詞 = "うふふふふ!"
            Me.Dt捨て台詞 = "あひゃ！！！！"

            Me._dt攻撃台詞.Add("へたっぴめ！")
            Me._dt攻撃台詞.Add("へたっぴが！")
            Me._dt攻撃台詞.Add("へたっぴよ！")

            With Dt設定情報
                .Dt選択音部記号 = Class設定.Enum音部記号.ヘ音記号
                .Dt難易度 = Class設定.Enum難易度.むずかしい
                .Dt速度 = Class設定.Enum速度.高速
            End With
            Me.Mt最大HPセット()

        End Sub
    End Class

    Public Class Class敵_びこ
        Inherits ClassBase敵情報

        Public Sub New()
            Me.Mt初期化()
        End Sub
        Public Sub Mt初期化()
            Me.LV = 20
            Me.Name = "sybetix"
            Me.Face = "(・∀・)"
            Me.Dt登場台詞 = "らすぼす!"
            Me.Dt勝利台詞 = "このチョモランマめ！！！"
            Me.Dt捨て台詞 = "Thank you for playing!"

            ' The list keeps repeated entries as separate items: 黒鍵好き？ five times, 白鍵好き？ four
            ' times and 緑盤好き？ once, in this order.
            Me._dt攻撃台詞.Add("黒鍵好き？")
            Me._dt攻撃台詞.Add("白鍵好き？")
            Me._dt攻撃台詞.Add("黒鍵好き？")
            Me._dt攻撃台詞.Add("白鍵好き？")
            Me._dt攻撃台詞.Add("黒鍵好き？")
            Me._dt攻撃台詞.Add("白鍵好き？")
            Me._dt攻撃台詞.Add("黒鍵好き？")
            Me._dt攻撃台詞.Add("白鍵好き？")
            Me._dt攻撃台詞.Add("黒鍵好き？")
            Me._dt攻撃台詞.Add("緑盤好き？")

            With Dt設定情報
                .Dt難易度 = Class設定.Enum難易度.むずかしい
                .Dt速度 = Class設定.Enum速度.高速
                .Dtシャープ = 4
            End With
            Me.Mt最大HPセット()
        End Sub
    End Class
End Namespace
