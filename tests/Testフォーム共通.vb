''' <summary>
''' フォームのテスト用。HOMEはテスト実行ごとの一時フォルダー(README参照)なので、利用者の保存ファイルには触れない。
''' </summary>
Module Testフォーム共通
    ''' <summary>
    ''' Clears the saved data first; the file is written only when an initializer is given, so a
    ''' test without one starts from defaults.
    ''' </summary>
    Function Mt保存情報(Optional ByVal dt初期化 As Action(Of Class外部ファイル保存情報) = Nothing) As Class外部ファイル保存情報
        Dim dt保存情報 As New Class外部ファイル保存情報
        dt保存情報.Mtデータ消去()
        If dt初期化 IsNot Nothing Then
            dt初期化(dt保存情報)
            dt保存情報.設定書き込み()
        End If
        Return dt保存情報
    End Function

    Function Mt保存ファイル() As String
        Return IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "PianoClick", "設定データ.xml")
    End Function

    Function Mt読み込み() As Class外部ファイル保存情報
        Dim dt保存情報 As New Class外部ファイル保存情報
        Assert.True(dt保存情報.設定読み込み(dt保存情報))
        Return dt保存情報
    End Function

    Function Mt起動() As frmメイン
        Dim f As New frmメイン
        f.Show()
        Return f
    End Function

    Function Mt鍵(ByVal f As frmメイン, ByVal dt鍵盤番号 As Integer) As Button
        Return f.pnl鍵盤.Controls.Cast(Of Button)().Single(Function(b) CInt(b.Tag) = dt鍵盤番号)
    End Function

    ''' <summary>音符を判定線まで進めて、正しい鍵を押す。</summary>
    Sub Mt判定線で正解(ByVal f As frmメイン)
        ' The move is relative: subtracting the current center puts it exactly on the line, at
        ' distance 0, for full points.
        f.dt音符情報.Mtコントロール横移動(frmメイン.dt判定線X - (f.pic音符.Left + f.pic音符.Width \ 2))
        Mt鍵(f, f.dt音符情報.表示音鍵盤番号).PerformClick()
    End Sub

    Sub Mt時間切れ(ByVal f As frmメイン)
        ' Backdating the start by the whole limit makes this single tick end the round.
        f.dt開始時刻 = DateTime.Now.AddMilliseconds(-Class共通定数.dt最大時間)
        f.tmr音符移動_Tick(Nothing, Nothing)
    End Sub
End Module
