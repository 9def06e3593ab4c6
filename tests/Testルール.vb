''' <summary>
''' Checks the game rules without the form: note-to-key mapping for each clef and key signature,
''' points by distance and difficulty, best-score slots, opponent HP and damage, and storing
''' defeated names.
''' </summary>
Public Class Testルール
    ''' <summary>
    ''' -1 for both counts means no key signature.
    ''' </summary>
    Private Function Mt設定(ByVal dt音部記号 As Class設定.Enum音部記号, Optional ByVal dtシャープ As Integer = -1, Optional ByVal dtフラット As Integer = -1) As Class設定
        Return New Class設定 With {.Dt選択音部記号 = dt音部記号, .Dtシャープ = dtシャープ, .Dtフラット = dtフラット}
    End Function

    <Fact>
    Sub 音符番号から鍵盤番号_音部記号と調号()
        Assert.Equal(44, New Class音符情報処理().mt音符番号から鍵盤番号変換(7, Mt設定(Class設定.Enum音部記号.ト音記号)))
        ' Six sharps raise this note by one key, from 44 to 45.
        Assert.Equal(45, New Class音符情報処理().mt音符番号から鍵盤番号変換(7, Mt設定(Class設定.Enum音部記号.ト音記号, dtシャープ:=6)))
        Assert.Equal(11, New Class音符情報処理().mt音符番号から鍵盤番号変換(0, Mt設定(Class設定.Enum音部記号.ヘ音記号)))
        Assert.Equal(17, New Class音符情報処理().mt音符番号から鍵盤番号変換(4, Mt設定(Class設定.Enum音部記号.ヘ音記号, dtフラット:=4)))
        Dim dt情報処理 As New Class音符情報処理
        ' The result is discarded; the same instance then converts with one flat, so that answer
        ' must not depend on the earlier sharp-key call.
        dt情報処理.mt音符番号から鍵盤番号変換(0, Mt設定(Class設定.Enum音部記号.ト音記号, dtシャープ:=2))
        Assert.Equal(40, dt情報処理.mt音符番号から鍵盤番号変換(5, Mt設定(Class設定.Enum音部記号.ト音記号, dtフラット:=1)))
    End Sub

    <Fact>
    Sub 点数は誤差と難易度で決まる()
        Dim dt設定 As New Class設定 With {.Dt難易度 = Class設定.Enum難易度.むずかしい}
        ' Points fall with distance: a gap of 3 px gives 300, 10 gives 270, and 100 gives 0.
        Assert.Equal(300, dt設定.Mt点数算出(3))
        Assert.Equal(270, dt設定.Mt点数算出(10))
        Assert.Equal(0, dt設定.Mt点数算出(100))
    End Sub

    <Fact>
    Sub ベストスコアは音部記号と調号の枠に高いときだけ記録する()
        Dim dt保存情報 As New Class外部ファイル保存情報
        ' Slots: treble with no key is 0, two sharps is 2, bass with three flats is 10 (7 + 3). An
        ' equal score is not a new record, so the fourth call returns False.
        Assert.True(dt保存情報.Mtベストスコア記録(Mt設定(Class設定.Enum音部記号.ト音記号), 10))
        Assert.True(dt保存情報.Mtベストスコア記録(Mt設定(Class設定.Enum音部記号.ト音記号, dtシャープ:=2), 20))
        Assert.True(dt保存情報.Mtベストスコア記録(Mt設定(Class設定.Enum音部記号.ヘ音記号, dtフラット:=3), 30))
        Assert.False(dt保存情報.Mtベストスコア記録(Mt設定(Class設定.Enum音部記号.ヘ音記号, dtフラット:=3), 30))
        Assert.Equal(10, dt保存情報.dt最高スコアト音記号(0))
        Assert.Equal(20, dt保存情報.dt最高スコアト音記号(2))
        Assert.Equal(30, dt保存情報.dt最高スコアヘ音記号(10))
        Assert.Equal(30, dt保存情報.Mtベストスコア表示(Mt設定(Class設定.Enum音部記号.ヘ音記号, dtフラット:=3)))
    End Sub

    <Fact>
    Sub 最大HPは速度と難易度から決まる()
        Assert.Equal(770, New Class敵情報.Class敵_モル作().HP)
        Assert.Equal(14070, New Class敵情報.Class敵_くだ().HP)
    End Sub

    <Fact>
    Sub ダメージでHPが0以下になると倒れそれ以上減らない()
        Dim dt敵 As New Class敵情報.Class敵_モル作
        ' 700 leaves 70 of 770; the next 100 ends at -30 and defeats the opponent, and a further
        ' hit is ignored.
        Assert.True(dt敵.mtダメージヒット(700))
        Assert.True(dt敵.dt生死)
        Assert.False(dt敵.mtダメージヒット(100))
        Assert.False(dt敵.dt生死)
        Assert.False(dt敵.mtダメージヒット(100))
        Assert.Equal(-30, dt敵.HP)
    End Sub

    <Fact>
    Sub 倒した敵名は重複せず保存する()
        Dim dt保存情報 As New Class外部ファイル保存情報
        ' Saving the same name twice keeps a single entry.
        dt保存情報.Mt倒した敵名保存("モル作")
        dt保存情報.Mt倒した敵名保存("モル作")
        Assert.Equal({"モル作"}, dt保存情報.dt倒した敵)
    End Sub
End Class
