''' <summary>
''' Runs the note-reading game: it builds an 88-key on-screen keyboard, draws the staff and key
''' signature, and plays timed rounds either as practice or against an opponent from dt敵クラス.
''' btnスタート_Click fixes dt設定 from the combo boxes or from the opponent's own Dt設定情報, places the
''' first note and starts tmr音符移動. Each tick slides the note left, and a note that gets dt見逃し距離 past
''' the judgment line counts as a miss. Key clicks check the answer, score by the note's pixel
''' distance from the line and spend those points as damage. mtラウンド終了 ends every round: it records
''' the best score, saves and refreshes the opponent list.
''' </summary>
Public Class frmメイン
    ' 判定線のX座標(pnl楽譜内)。音符は中心が判定線の110px右から出て、100px過ぎると見逃し
    Public Const dt判定線X As Integer = 300
    Private Const dt出現距離 As Integer = 110
    Private Const dt見逃し距離 As Integer = 100
    ' 調号の位置(ト音記号の音程。ヘ音記号は2低い)
    Private Shared ReadOnly dtシャープ位置() As Integer = {15, 12, 16, 13, 10, 14, 11}
    Private Shared ReadOnly dtフラット位置() As Integer = {11, 14, 10, 13, 9, 12, 8}
    ''' <summary>
    ''' Order matters: cmbモード item i+1 is entry i, because item 0 is practice, and both mt敵一覧表示 and
    ''' btnスタート_Click rely on that offset.
    ''' </summary>
    Private Shared ReadOnly dt敵クラス() As Type = {
        GetType(Class敵情報.Class敵_モル作), GetType(Class敵情報.Class敵_あやしいおじさん),
        GetType(Class敵情報.Class敵_らぷこー), GetType(Class敵情報.Class敵_ポラン),
        GetType(Class敵情報.Class敵_待雪), GetType(Class敵情報.Class敵_ぶんごろ),
        GetType(Class敵情報.Class敵_ねーみ), GetType(Class敵情報.Class敵_ゆにくあ),
        GetType(Class敵情報.Class敵_大竹), GetType(Class敵情報.Class敵_ピッピ),
        GetType(Class敵情報.Class敵_けもねこ), GetType(Class敵情報.Class敵_あーや),
        GetType(Class敵情報.Class敵_ポーちゃん), GetType(Class敵情報.Class敵_momo),
        GetType(Class敵情報.Class敵_タワシ), GetType(Class敵情報.Class敵_ゆきなぎ),
        GetType(Class敵情報.Class敵_くだ), GetType(Class敵情報.Class敵_美娘ノ侍),
        GetType(Class敵情報.Class敵_びこ)}

    Friend dt保存情報 As New Class外部ファイル保存情報
    Friend dt設定 As Class設定
    Friend dt音符情報 As Class画面表示音符情報
    ''' <summary>
    ''' Nothing during practice; every use checks for that before touching the opponent.
    ''' </summary>
    Friend dt敵 As Class敵情報.ClassBase敵情報
    Friend dtスコア As Integer
    ''' <summary>
    ''' Set once per round, after the first note is placed; the tick measures elapsed time from it,
    ''' and the form tests move it back to force a time-out.
    ''' </summary>
    Friend dt開始時刻 As DateTime
    Friend dtラウンド中 As Boolean
    Private dt調号ラベル As New List(Of Label)
    Private dt乱数 As New Random

    Private Sub frmメイン_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        dt保存情報.設定読み込み(dt保存情報)
        cmb音部記号.Items.AddRange([Enum].GetNames(GetType(Class設定.Enum音部記号)))
        cmb難易度.Items.AddRange([Enum].GetNames(GetType(Class設定.Enum難易度)))
        cmb速度.Items.AddRange([Enum].GetNames(GetType(Class設定.Enum速度)))
        ' cmb難易度 and cmb速度 are set first because mt選択変更, raised by the clef and key combos below,
        ' parses their Text through mt選択設定.
        cmb難易度.SelectedIndex = 0
        cmb速度.SelectedIndex = 0
        cmb音部記号.SelectedIndex = 0
        cmb調号.SelectedIndex = 0
        ' cmbモード has no selection yet, so mt敵一覧表示 clamps -1 to 0 and practice ends up selected.
        mt敵一覧表示()
        chkミュート.Checked = dt保存情報.dtミュート

        Dim dt符頭 As New Bitmap(pic音符.Width, pic音符.Height)
        Using g As Graphics = Graphics.FromImage(dt符頭)
            g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            g.FillEllipse(Brushes.Black, 0, 0, pic音符.Width - 1, pic音符.Height - 1)
        End Using
        pic音符.Image = dt符頭

        ' 鍵盤: 1(A0)～88(C8)。白鍵の位置に黒鍵を上から重ねる
        Dim dt横幅 As Integer = dt保存情報.dt白鍵横幅
        Dim dt高さ As Integer = dt保存情報.dt白鍵高さ
        Dim dt白鍵数 As Integer = 0
        For dt鍵盤番号 As Integer = 1 To 88
            Dim dt鍵 As New Button With {.Tag = dt鍵盤番号, .FlatStyle = FlatStyle.Flat}
            pnl鍵盤.Controls.Add(dt鍵)
            ' (番号 + 8) Mod 12 はCからの半音数。C♯ D♯ F♯ G♯ A♯ が黒鍵
            If {1, 3, 6, 8, 10}.Contains((dt鍵盤番号 + 8) Mod 12) Then
                dt鍵.BackColor = Color.Black
                ' A black key is two thirds of a white key wide and centered on the boundary
                ' before the next white key: with width 30, A♯0 comes after one white key and
                ' spans 20 to 40. BringToFront keeps it above the white keys on both sides.
                dt鍵.Bounds = New Rectangle(dt白鍵数 * dt横幅 - dt横幅 \ 3, 0, dt横幅 * 2 \ 3, dt高さ * 3 \ 5)
                dt鍵.BringToFront()
            Else
                dt鍵.BackColor = Color.White
                dt鍵.Bounds = New Rectangle(dt白鍵数 * dt横幅, 0, dt横幅, dt高さ)
                ' Only white keys advance the position; the 88 keys hold 52 white ones, so C8 sits
                ' at 51 × width and the panel is 52 widths wide.
                dt白鍵数 += 1
            End If
            AddHandler dt鍵.Click, AddressOf mt鍵盤クリック
        Next
        pnl鍵盤.Size = New Size(dt白鍵数 * dt横幅, dt高さ)
        Me.ClientSize = New Size(Math.Max(1060, pnl鍵盤.Right + 10), pnl鍵盤.Bottom + 10)
    End Sub

    Private Sub frmメイン_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        tmr音符移動.Stop()
        dt保存情報.設定書き込み()
    End Sub

    Private Sub pnl楽譜_Paint(sender As Object, e As PaintEventArgs) Handles pnl楽譜.Paint
        ' 五線(音程7,9,11,13,15の符頭の中心を通る)
        For dt音程 As Integer = 7 To 15 Step 2
            e.Graphics.FillRectangle(Brushes.Black, 0, mt線の高さ(dt音程), pnl楽譜.Width, 2)
        Next
    End Sub

    Private Function mt線の高さ(ByVal dt音程 As Integer) As Integer
        ' Class画面表示音符情報の符頭の上端(310 - 14×音程)から符頭の中心へ
        Return 310 - 14 * dt音程 + pic音符.Height \ 2 - 1
    End Function

    Private Function mt選択設定() As Class設定
        Dim dt選択 As New Class設定
        ' Both combos hold the enum names added on Load, so Parse turns the shown text back into
        ' the value. The clef is set from the index instead, so item i must match enum value i.
        dt選択.Dt難易度 = [Enum].Parse(GetType(Class設定.Enum難易度), cmb難易度.Text)
        dt選択.Dt速度 = [Enum].Parse(GetType(Class設定.Enum速度), cmb速度.Text)
        dt選択.Dt選択音部記号 = cmb音部記号.SelectedIndex
        ' 調号の番号はそのままベストスコアの番号(なし=0, ♯1～7=1～7, ♭1～7=8～14)
        If cmb調号.SelectedIndex >= 8 Then
            dt選択.Dtフラット = cmb調号.SelectedIndex - 7
        ElseIf cmb調号.SelectedIndex >= 1 Then
            dt選択.Dtシャープ = cmb調号.SelectedIndex
        End If
        Return dt選択
    End Function

    Private Sub mt選択変更(sender As Object, e As EventArgs) Handles cmb音部記号.SelectedIndexChanged, cmb調号.SelectedIndexChanged
        ' Only clef and key changes refresh the preview, and not during a round. The early return
        ' also skips calls made while a combo still has no selection.
        If dtラウンド中 OrElse cmb音部記号.SelectedIndex < 0 OrElse cmb調号.SelectedIndex < 0 Then Return
        Dim dt選択 As Class設定 = mt選択設定()
        mt楽譜表示(dt選択)
        lblベストスコア.Text = "ベスト " & dt保存情報.Mtベストスコア表示(dt選択)
    End Sub

    Private Sub mt楽譜表示(ByVal dt表示設定 As Class設定)
        lbl音部記号.Text = dt表示設定.Dt選択音部記号.ToString()
        For Each dtラベル As Label In dt調号ラベル
            pnl楽譜.Controls.Remove(dtラベル)
        Next
        dt調号ラベル.Clear()
        ' The bass clef draws every accidental two steps lower, so three flats land on steps 9, 12
        ' and 8 instead of 11, 14 and 10.
        Dim dt下げ As Integer = If(dt表示設定.Dt選択音部記号 = Class設定.Enum音部記号.ヘ音記号, 2, 0)
        Dim dt数 As Integer = Math.Max(dt表示設定.Dtシャープ, 0)
        Dim dt位置() As Integer = dtシャープ位置
        Dim dt記号 As String = "♯"
        ' Flats are used only when Dtシャープ is -1 and Dtフラット is not; when both are -1 the sharp
        ' count clamps to 0 and no signs are drawn.
        If dt表示設定.Dtシャープ = -1 And dt表示設定.Dtフラット <> -1 Then
            dt数 = dt表示設定.Dtフラット
            dt位置 = dtフラット位置
            dt記号 = "♭"
        End If
        For i As Integer = 0 To dt数 - 1
            Dim dtラベル As New Label With {.Text = dt記号, .BackColor = Color.Transparent, .Font = New Font(Font.FontFamily, 16),
                .TextAlign = ContentAlignment.MiddleCenter, .Bounds = New Rectangle(90 + 20 * i, mt線の高さ(dt位置(i) - dt下げ) - 14, 20, 30)}
            dt調号ラベル.Add(dtラベル)
            pnl楽譜.Controls.Add(dtラベル)
            dtラベル.BringToFront()
        Next
    End Sub

    Private Sub mt敵一覧表示()
        ' The current selection is kept across the rebuild; every opponent is created just to read
        ' its Name, and defeated names get a ★ prefix.
        Dim dt選択 As Integer = Math.Max(cmbモード.SelectedIndex, 0)
        cmbモード.Items.Clear()
        cmbモード.Items.Add("練習")
        For Each dtクラス As Type In dt敵クラス
            Dim dt名前 As String = CType(Activator.CreateInstance(dtクラス), Class敵情報.ClassBase敵情報).Name
            cmbモード.Items.Add(If(dt保存情報.Mt倒した敵か照会(dt名前), "★", "") & dt名前)
        Next
        cmbモード.SelectedIndex = dt選択
    End Sub

    Private Sub btnスタート_Click(sender As Object, e As EventArgs) Handles btnスタート.Click
        If cmbモード.SelectedIndex = 0 Then
            dt敵 = Nothing
            dt設定 = mt選択設定()
            lbl敵顔.Text = "" : lbl敵名.Text = "" : lbl敵LV.Text = "" : lbl敵台詞.Text = ""
        Else
            ' A new instance each round starts at full HP, and the round runs on the opponent's
            ' own difficulty, speed, clef and key.
            dt敵 = Activator.CreateInstance(dt敵クラス(cmbモード.SelectedIndex - 1))
            dt設定 = dt敵.Dt設定情報
            lbl敵顔.Text = dt敵.Face : lbl敵名.Text = dt敵.Name : lbl敵LV.Text = "LV " & dt敵.LV : lbl敵台詞.Text = dt敵.Dt登場台詞
        End If
        mt敵HP表示()
        dt音符情報 = New Class画面表示音符情報(pic音符, dt設定, New List(Of Control) From {
            pic音符, lbl加線上1, lbl加線上2, lbl加線上3, lbl加線下1, lbl加線下2, lbl加線下3})
        mt楽譜表示(dt設定)
        dtスコア = 0
        lblスコア.Text = "スコア 0"
        lblメッセージ.Text = ""
        dtラウンド中 = True
        btnスタート.Enabled = False
        mt次の音符()
        ' Time starts only after the first note is placed, and the tick interval comes from the
        ' round's speed setting.
        dt開始時刻 = DateTime.Now
        tmr音符移動.Interval = dt設定.dt速度インターバル
        tmr音符移動.Start()
    End Sub

    Private Function mt音符中心X() As Integer
        Return pic音符.Left + pic音符.Width \ 2
    End Function

    Private Sub mt次の音符()
        ' Next excludes its upper bound, so +1 lets Dt最高音 itself be chosen.
        dt音符情報.表示音 = dt乱数.Next(dt設定.Dt最低音, dt設定.Dt最高音 + 1)
        ' The move is relative, so subtracting the current center puts the new note's center 110
        ' px right of the line, at x 410, wherever the last note stopped.
        dt音符情報.Mtコントロール横移動(dt判定線X + dt出現距離 - mt音符中心X())
    End Sub

    Private Sub mt敵HP表示()
        lbl敵HP.Text = If(dt敵 Is Nothing, "", "HP " & dt敵.HP)
    End Sub

    Friend Sub tmr音符移動_Tick(sender As Object, e As EventArgs) Handles tmr音符移動.Tick
        Dim dt経過 As Double = (DateTime.Now - dt開始時刻).TotalMilliseconds
        ' The time limit is checked before moving, so the final tick ends the round without
        ' counting a miss.
        If dt経過 >= Class共通定数.dt最大時間 Then
            mtラウンド終了()
            Return
        End If
        ' Remaining seconds round up: 2500 ms left shows 3.
        lbl残り時間.Text = "残り " & Math.Ceiling((Class共通定数.dt最大時間 - dt経過) / 1000) & " 秒"
        dt音符情報.Mtコントロール横移動(-dt設定.dt速度移動量)
        ' The note misses once its center reaches x 200, 100 px left of the line; the opponent
        ' attacks and a new note replaces it.
        If dt判定線X - mt音符中心X() >= dt見逃し距離 Then
            mt敵の攻撃()
            mt次の音符()
        End If
    End Sub

    Private Sub mt鍵盤クリック(sender As Object, e As EventArgs)
        If Not dt保存情報.dtミュート Then Beep()
        If Not dtラウンド中 Then Return
        ' A wrong key lets the opponent attack but keeps the same note moving.
        If Not dt音符情報.mt正否チェック(sender.Tag) Then
            mt敵の攻撃()
            Return
        End If
        ' The distance counts in either direction, and the same points become the opponent's
        ' damage.
        Dim dt点数 As Integer = dt設定.Mt点数算出(Math.Abs(mt音符中心X() - dt判定線X))
        dtスコア += dt点数
        lblスコア.Text = "スコア " & dtスコア
        If dt敵 IsNot Nothing Then
            dt敵.mtダメージヒット(dt点数)
            mt敵HP表示()
            If Not dt敵.dt生死 Then
                ' The defeat line is shown here because mtラウンド終了 sets the victory line only while
                ' the opponent is still alive.
                lbl敵台詞.Text = dt敵.Dt捨て台詞
                dt保存情報.Mt倒した敵名保存(dt敵.Name)
                mtラウンド終了()
                Return
            End If
        End If
        mt次の音符()
    End Sub

    Private Sub mt敵の攻撃()
        If dt敵 IsNot Nothing Then lbl敵台詞.Text = dt敵.mt攻撃()
    End Sub

    Private Sub mtラウンド終了()
        tmr音符移動.Stop()
        dtラウンド中 = False
        btnスタート.Enabled = True
        If dt敵 IsNot Nothing AndAlso dt敵.dt生死 Then lbl敵台詞.Text = dt敵.Dt勝利台詞
        lblメッセージ.Text = If(dt保存情報.Mtベストスコア記録(dt設定, dtスコア), "新記録！", "終了")
        dt保存情報.設定書き込み()
        lblベストスコア.Text = "ベスト " & dt保存情報.Mtベストスコア表示(dt設定)
        mt敵一覧表示()
    End Sub

    Private Sub chkミュート_CheckedChanged(sender As Object, e As EventArgs) Handles chkミュート.CheckedChanged
        dt保存情報.dtミュート = chkミュート.Checked
    End Sub

    Private Sub btnデータ消去_Click(sender As Object, e As EventArgs) Handles btnデータ消去.Click
        dt保存情報.Mtデータ消去()
        ' A fresh object drops the in-memory scores, defeated names and mute flag; the calls below
        ' redraw the checkbox, the list and the best score from it.
        dt保存情報 = New Class外部ファイル保存情報
        chkミュート.Checked = dt保存情報.dtミュート
        mt敵一覧表示()
        mt選択変更(Nothing, Nothing)
    End Sub
End Class
