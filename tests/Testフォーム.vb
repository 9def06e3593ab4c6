''' <summary>
''' Drives frmメイン through its controls and checks the keyboard layout, practice and opponent rounds,
''' data clearing and muting against the saved file. Each test first resets the saved data with
''' Mt保存情報 and closes the form at the end, since closing writes the file.
''' </summary>
Public Class Testフォーム
    <Fact>
    Sub 保存された白鍵サイズで88鍵を並べ閉じると保存する()
        Mt保存情報(Sub(d)
                  d.dt白鍵横幅 = 30
                  d.dt白鍵高さ = 200
              End Sub)
        Dim f As frmメイン = Mt起動()
        Assert.Equal(88, f.pnl鍵盤.Controls.Count)
        ' Key 32 is white and full size, key 31 is black and smaller, and key 88 starts after 51
        ' white keys.
        Assert.Equal(New Size(30, 200), Mt鍵(f, 32).Size)
        Assert.True(Mt鍵(f, 31).Width < 30 AndAlso Mt鍵(f, 31).Height < 200)
        Assert.Equal(51 * 30, Mt鍵(f, 88).Left)
        ' The file is deleted before closing, so the read below shows that closing writes it
        ' again.
        IO.File.Delete(Mt保存ファイル())
        f.Close()
        Assert.Equal(30, Mt読み込み().dt白鍵横幅)
    End Sub

    <Fact>
    Sub 練習ラウンドは正解だけ得点しベストスコアを残す()
        Mt保存情報()
        Dim f As frmメイン = Mt起動()
        ' Difficulty index 1, bass clef, and key index 10, which means three flats and best-score
        ' slot 10.
        f.cmb難易度.SelectedIndex = 1
        f.cmb音部記号.SelectedIndex = 1
        f.cmb調号.SelectedIndex = 10
        f.btnスタート.PerformClick()
        Assert.Equal("ヘ音記号", f.lbl音部記号.Text)
        Assert.Equal(3, f.pnl楽譜.Controls.Cast(Of Control)().Count(Function(c) c.Text = "♭"))
        Assert.True(f.lbl加線下2.Visible)
        Assert.False(f.lbl加線下3.Visible)
        Dim dt正解 As Integer = f.dt音符情報.表示音鍵盤番号
        ' A neighbouring key is always wrong: key 2 when the answer is key 1, otherwise the key
        ' below.
        Mt鍵(f, If(dt正解 = 1, 2, dt正解 - 1)).PerformClick()
        Assert.Equal(0, f.dtスコア)
        Mt判定線で正解(f)
        ' A hit exactly on the line scores 200 at this difficulty.
        Assert.Equal(200, f.dtスコア)
        Mt時間切れ(f)
        Assert.False(f.dtラウンド中)
        Assert.Equal("新記録！", f.lblメッセージ.Text)
        Assert.Equal(200, Mt読み込み().dt最高スコアヘ音記号(10))
        Assert.Equal("ベスト 200", f.lblベストスコア.Text)
        f.cmb調号.SelectedIndex = 0
        Assert.Equal("ベスト 0", f.lblベストスコア.Text)
        f.Close()
    End Sub

    <Fact>
    Sub 対戦で倒した相手は記録され印が付く()
        Mt保存情報()
        Dim f As frmメイン = Mt起動()
        f.cmbモード.SelectedIndex = 1
        f.btnスタート.PerformClick()
        Assert.Equal("(＠∑＠;)", f.lbl敵顔.Text)
        Assert.Equal("クルックー！！！", f.lbl敵台詞.Text)
        Dim dt開始HP As Integer = f.dt敵.HP
        Mt判定線で正解(f)
        ' One hit on the line costs モル作 100 HP; the loop below repeats hits until the defeat ends
        ' the round.
        Assert.Equal("HP " & (dt開始HP - 100), f.lbl敵HP.Text)
        While f.dtラウンド中
            Mt判定線で正解(f)
        End While
        Assert.False(f.dt敵.dt生死)
        Assert.Equal("キュイーッ", f.lbl敵台詞.Text)
        Assert.Equal("★モル作", f.cmbモード.Items(1))
        Assert.True(Mt読み込み().Mt倒した敵か照会("モル作"))
        f.Close()
    End Sub

    <Fact>
    Sub 対戦の誤答は攻撃され時間切れは相手の勝ち()
        Mt保存情報()
        Dim f As frmメイン = Mt起動()
        f.cmbモード.SelectedIndex = 1
        f.btnスタート.PerformClick()
        ' Key 1, or key 2 when the answer is key 1, so this click is always wrong.
        Mt鍵(f, If(f.dt音符情報.表示音鍵盤番号 = 1, 2, 1)).PerformClick()
        Assert.Contains(f.lbl敵台詞.Text, {"シュクシュクチキチキ", "クルックー", "フォィッフォェッ", "プイプイ"})
        Mt時間切れ(f)
        Assert.Equal("ピョッピョッ", f.lbl敵台詞.Text)
        Assert.Equal("モル作", f.cmbモード.Items(1))
        f.Close()
    End Sub

    <Fact>
    Sub データ消去でファイルとベストスコアと印が消える()
        Mt保存情報(Sub(d)
                  d.dt最高スコアト音記号(0) = 500
                  d.Mt倒した敵名保存("モル作")
                  d.dtミュート = False
              End Sub)
        Dim f As frmメイン = Mt起動()
        Assert.Equal("ベスト 500", f.lblベストスコア.Text)
        Assert.Equal("★モル作", f.cmbモード.Items(1))
        f.btnデータ消去.PerformClick()
        Assert.False(IO.File.Exists(Mt保存ファイル()))
        Assert.Equal("ベスト 0", f.lblベストスコア.Text)
        Assert.Equal("モル作", f.cmbモード.Items(1))
        ' The checkbox now follows a fresh object's mute default, which is expected to be checked.
        Assert.True(f.chkミュート.Checked)
        f.Close()
        Assert.Empty(Mt読み込み().dt倒した敵)
    End Sub

    <Fact>
    Sub ミュートの切り替えは保存される()
        Mt保存情報()
        Dim f As frmメイン = Mt起動()
        Assert.True(f.chkミュート.Checked)
        f.chkミュート.Checked = False
        Assert.False(f.dt保存情報.dtミュート)
        f.Close()
        Assert.False(Mt読み込み().dtミュート)
    End Sub
End Class
