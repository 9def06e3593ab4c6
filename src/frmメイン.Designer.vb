<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmメイン
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.cmbモード = New System.Windows.Forms.ComboBox()
        Me.cmb音部記号 = New System.Windows.Forms.ComboBox()
        Me.cmb調号 = New System.Windows.Forms.ComboBox()
        Me.cmb難易度 = New System.Windows.Forms.ComboBox()
        Me.cmb速度 = New System.Windows.Forms.ComboBox()
        Me.btnスタート = New System.Windows.Forms.Button()
        Me.chkミュート = New System.Windows.Forms.CheckBox()
        Me.btnデータ消去 = New System.Windows.Forms.Button()
        Me.lblスコア = New System.Windows.Forms.Label()
        Me.lbl残り時間 = New System.Windows.Forms.Label()
        Me.lblベストスコア = New System.Windows.Forms.Label()
        Me.lblメッセージ = New System.Windows.Forms.Label()
        Me.pnl楽譜 = New System.Windows.Forms.Panel()
        Me.pic音符 = New System.Windows.Forms.PictureBox()
        Me.lbl加線上1 = New System.Windows.Forms.Label()
        Me.lbl加線上2 = New System.Windows.Forms.Label()
        Me.lbl加線上3 = New System.Windows.Forms.Label()
        Me.lbl加線下1 = New System.Windows.Forms.Label()
        Me.lbl加線下2 = New System.Windows.Forms.Label()
        Me.lbl加線下3 = New System.Windows.Forms.Label()
        Me.lbl判定線 = New System.Windows.Forms.Label()
        Me.lbl音部記号 = New System.Windows.Forms.Label()
        Me.grp敵 = New System.Windows.Forms.GroupBox()
        Me.lbl敵顔 = New System.Windows.Forms.Label()
        Me.lbl敵名 = New System.Windows.Forms.Label()
        Me.lbl敵LV = New System.Windows.Forms.Label()
        Me.lbl敵HP = New System.Windows.Forms.Label()
        Me.lbl敵台詞 = New System.Windows.Forms.Label()
        Me.pnl鍵盤 = New System.Windows.Forms.Panel()
        Me.tmr音符移動 = New System.Windows.Forms.Timer(Me.components)
        Me.pnl楽譜.SuspendLayout()
        CType(Me.pic音符, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp敵.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmbモード
        '
        Me.cmbモード.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbモード.Location = New System.Drawing.Point(10, 8)
        Me.cmbモード.Name = "cmbモード"
        Me.cmbモード.Size = New System.Drawing.Size(170, 20)
        Me.cmbモード.TabIndex = 0
        '
        'cmb音部記号
        '
        Me.cmb音部記号.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb音部記号.Location = New System.Drawing.Point(190, 8)
        Me.cmb音部記号.Name = "cmb音部記号"
        Me.cmb音部記号.Size = New System.Drawing.Size(100, 20)
        Me.cmb音部記号.TabIndex = 1
        '
        'cmb調号
        '
        Me.cmb調号.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb調号.Items.AddRange(New Object() {"なし", "♯1", "♯2", "♯3", "♯4", "♯5", "♯6", "♯7", "♭1", "♭2", "♭3", "♭4", "♭5", "♭6", "♭7"})
        Me.cmb調号.Location = New System.Drawing.Point(300, 8)
        Me.cmb調号.Name = "cmb調号"
        Me.cmb調号.Size = New System.Drawing.Size(70, 20)
        Me.cmb調号.TabIndex = 2
        '
        'cmb難易度
        '
        Me.cmb難易度.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb難易度.Location = New System.Drawing.Point(380, 8)
        Me.cmb難易度.Name = "cmb難易度"
        Me.cmb難易度.Size = New System.Drawing.Size(100, 20)
        Me.cmb難易度.TabIndex = 3
        '
        'cmb速度
        '
        Me.cmb速度.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb速度.Location = New System.Drawing.Point(490, 8)
        Me.cmb速度.Name = "cmb速度"
        Me.cmb速度.Size = New System.Drawing.Size(90, 20)
        Me.cmb速度.TabIndex = 4
        '
        'btnスタート
        '
        Me.btnスタート.Location = New System.Drawing.Point(590, 6)
        Me.btnスタート.Name = "btnスタート"
        Me.btnスタート.Size = New System.Drawing.Size(90, 26)
        Me.btnスタート.TabIndex = 5
        Me.btnスタート.Text = "スタート"
        '
        'chkミュート
        '
        Me.chkミュート.AutoSize = True
        Me.chkミュート.Location = New System.Drawing.Point(700, 10)
        Me.chkミュート.Name = "chkミュート"
        Me.chkミュート.TabIndex = 6
        Me.chkミュート.Text = "ミュート"
        '
        'btnデータ消去
        '
        Me.btnデータ消去.Location = New System.Drawing.Point(800, 6)
        Me.btnデータ消去.Name = "btnデータ消去"
        Me.btnデータ消去.Size = New System.Drawing.Size(100, 26)
        Me.btnデータ消去.TabIndex = 7
        Me.btnデータ消去.Text = "データ消去"
        '
        'lblスコア
        '
        Me.lblスコア.AutoSize = True
        Me.lblスコア.Location = New System.Drawing.Point(10, 42)
        Me.lblスコア.Name = "lblスコア"
        Me.lblスコア.Text = "スコア 0"
        '
        'lbl残り時間
        '
        Me.lbl残り時間.AutoSize = True
        Me.lbl残り時間.Location = New System.Drawing.Point(190, 42)
        Me.lbl残り時間.Name = "lbl残り時間"
        Me.lbl残り時間.Text = "残り 60 秒"
        '
        'lblベストスコア
        '
        Me.lblベストスコア.AutoSize = True
        Me.lblベストスコア.Location = New System.Drawing.Point(380, 42)
        Me.lblベストスコア.Name = "lblベストスコア"
        Me.lblベストスコア.Text = "ベスト 0"
        '
        'lblメッセージ
        '
        Me.lblメッセージ.AutoSize = True
        Me.lblメッセージ.ForeColor = System.Drawing.Color.Red
        Me.lblメッセージ.Location = New System.Drawing.Point(590, 42)
        Me.lblメッセージ.Name = "lblメッセージ"
        '
        'pnl楽譜
        '
        Me.pnl楽譜.BackColor = System.Drawing.Color.White
        Me.pnl楽譜.Controls.Add(Me.pic音符)
        Me.pnl楽譜.Controls.Add(Me.lbl加線上1)
        Me.pnl楽譜.Controls.Add(Me.lbl加線上2)
        Me.pnl楽譜.Controls.Add(Me.lbl加線上3)
        Me.pnl楽譜.Controls.Add(Me.lbl加線下1)
        Me.pnl楽譜.Controls.Add(Me.lbl加線下2)
        Me.pnl楽譜.Controls.Add(Me.lbl加線下3)
        Me.pnl楽譜.Controls.Add(Me.lbl判定線)
        Me.pnl楽譜.Controls.Add(Me.lbl音部記号)
        Me.pnl楽譜.Location = New System.Drawing.Point(10, 70)
        Me.pnl楽譜.Name = "pnl楽譜"
        Me.pnl楽譜.Size = New System.Drawing.Size(680, 345)
        '
        'pic音符
        '
        Me.pic音符.BackColor = System.Drawing.Color.Transparent
        Me.pic音符.Location = New System.Drawing.Point(393, 212)
        Me.pic音符.Name = "pic音符"
        Me.pic音符.Size = New System.Drawing.Size(34, 26)
        Me.pic音符.Visible = False
        '
        'lbl加線上1
        '
        Me.lbl加線上1.BackColor = System.Drawing.Color.Black
        Me.lbl加線上1.Location = New System.Drawing.Point(385, 84)
        Me.lbl加線上1.Name = "lbl加線上1"
        Me.lbl加線上1.Size = New System.Drawing.Size(50, 2)
        Me.lbl加線上1.Text = "1"
        Me.lbl加線上1.Visible = False
        '
        'lbl加線上2
        '
        Me.lbl加線上2.BackColor = System.Drawing.Color.Black
        Me.lbl加線上2.Location = New System.Drawing.Point(385, 56)
        Me.lbl加線上2.Name = "lbl加線上2"
        Me.lbl加線上2.Size = New System.Drawing.Size(50, 2)
        Me.lbl加線上2.Text = "2"
        Me.lbl加線上2.Visible = False
        '
        'lbl加線上3
        '
        Me.lbl加線上3.BackColor = System.Drawing.Color.Black
        Me.lbl加線上3.Location = New System.Drawing.Point(385, 28)
        Me.lbl加線上3.Name = "lbl加線上3"
        Me.lbl加線上3.Size = New System.Drawing.Size(50, 2)
        Me.lbl加線上3.Text = "3"
        Me.lbl加線上3.Visible = False
        '
        'lbl加線下1
        '
        Me.lbl加線下1.BackColor = System.Drawing.Color.Black
        Me.lbl加線下1.Location = New System.Drawing.Point(385, 252)
        Me.lbl加線下1.Name = "lbl加線下1"
        Me.lbl加線下1.Size = New System.Drawing.Size(50, 2)
        Me.lbl加線下1.Text = "1"
        Me.lbl加線下1.Visible = False
        '
        'lbl加線下2
        '
        Me.lbl加線下2.BackColor = System.Drawing.Color.Black
        Me.lbl加線下2.Location = New System.Drawing.Point(385, 280)
        Me.lbl加線下2.Name = "lbl加線下2"
        Me.lbl加線下2.Size = New System.Drawing.Size(50, 2)
        Me.lbl加線下2.Text = "2"
        Me.lbl加線下2.Visible = False
        '
        'lbl加線下3
        '
        Me.lbl加線下3.BackColor = System.Drawing.Color.Black
        Me.lbl加線下3.Location = New System.Drawing.Point(385, 308)
        Me.lbl加線下3.Name = "lbl加線下3"
        Me.lbl加線下3.Size = New System.Drawing.Size(50, 2)
        Me.lbl加線下3.Text = "3"
        Me.lbl加線下3.Visible = False
        '
        'lbl判定線
        '
        Me.lbl判定線.BackColor = System.Drawing.Color.Red
        Me.lbl判定線.Location = New System.Drawing.Point(299, 0)
        Me.lbl判定線.Name = "lbl判定線"
        Me.lbl判定線.Size = New System.Drawing.Size(2, 345)
        '
        'lbl音部記号
        '
        Me.lbl音部記号.AutoSize = True
        Me.lbl音部記号.Location = New System.Drawing.Point(6, 150)
        Me.lbl音部記号.Name = "lbl音部記号"
        '
        'grp敵
        '
        Me.grp敵.Controls.Add(Me.lbl敵顔)
        Me.grp敵.Controls.Add(Me.lbl敵名)
        Me.grp敵.Controls.Add(Me.lbl敵LV)
        Me.grp敵.Controls.Add(Me.lbl敵HP)
        Me.grp敵.Controls.Add(Me.lbl敵台詞)
        Me.grp敵.Location = New System.Drawing.Point(700, 70)
        Me.grp敵.Name = "grp敵"
        Me.grp敵.Size = New System.Drawing.Size(350, 345)
        Me.grp敵.Text = "対戦相手"
        '
        'lbl敵顔
        '
        Me.lbl敵顔.Font = New System.Drawing.Font(Me.Font.FontFamily, 28.0!)
        Me.lbl敵顔.Location = New System.Drawing.Point(10, 25)
        Me.lbl敵顔.Name = "lbl敵顔"
        Me.lbl敵顔.Size = New System.Drawing.Size(330, 70)
        Me.lbl敵顔.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl敵名
        '
        Me.lbl敵名.AutoSize = True
        Me.lbl敵名.Location = New System.Drawing.Point(10, 110)
        Me.lbl敵名.Name = "lbl敵名"
        '
        'lbl敵LV
        '
        Me.lbl敵LV.AutoSize = True
        Me.lbl敵LV.Location = New System.Drawing.Point(10, 135)
        Me.lbl敵LV.Name = "lbl敵LV"
        '
        'lbl敵HP
        '
        Me.lbl敵HP.AutoSize = True
        Me.lbl敵HP.Location = New System.Drawing.Point(10, 160)
        Me.lbl敵HP.Name = "lbl敵HP"
        '
        'lbl敵台詞
        '
        Me.lbl敵台詞.Location = New System.Drawing.Point(10, 195)
        Me.lbl敵台詞.Name = "lbl敵台詞"
        Me.lbl敵台詞.Size = New System.Drawing.Size(330, 60)
        '
        'pnl鍵盤
        '
        Me.pnl鍵盤.Location = New System.Drawing.Point(10, 425)
        Me.pnl鍵盤.Name = "pnl鍵盤"
        '
        'frmメイン
        '
        Me.ClientSize = New System.Drawing.Size(1060, 590)
        Me.Controls.Add(Me.cmbモード)
        Me.Controls.Add(Me.cmb音部記号)
        Me.Controls.Add(Me.cmb調号)
        Me.Controls.Add(Me.cmb難易度)
        Me.Controls.Add(Me.cmb速度)
        Me.Controls.Add(Me.btnスタート)
        Me.Controls.Add(Me.chkミュート)
        Me.Controls.Add(Me.btnデータ消去)
        Me.Controls.Add(Me.lblスコア)
        Me.Controls.Add(Me.lbl残り時間)
        Me.Controls.Add(Me.lblベストスコア)
        Me.Controls.Add(Me.lblメッセージ)
        Me.Controls.Add(Me.pnl楽譜)
        Me.Controls.Add(Me.grp敵)
        Me.Controls.Add(Me.pnl鍵盤)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmメイン"
        Me.Text = "ピアノ音符練習"
        Me.pnl楽譜.ResumeLayout(False)
        Me.pnl楽譜.PerformLayout()
        CType(Me.pic音符, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp敵.ResumeLayout(False)
        Me.grp敵.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents cmbモード As System.Windows.Forms.ComboBox
    Friend WithEvents cmb音部記号 As System.Windows.Forms.ComboBox
    Friend WithEvents cmb調号 As System.Windows.Forms.ComboBox
    Friend WithEvents cmb難易度 As System.Windows.Forms.ComboBox
    Friend WithEvents cmb速度 As System.Windows.Forms.ComboBox
    Friend WithEvents btnスタート As System.Windows.Forms.Button
    Friend WithEvents chkミュート As System.Windows.Forms.CheckBox
    Friend WithEvents btnデータ消去 As System.Windows.Forms.Button
    Friend WithEvents lblスコア As System.Windows.Forms.Label
    Friend WithEvents lbl残り時間 As System.Windows.Forms.Label
    Friend WithEvents lblベストスコア As System.Windows.Forms.Label
    Friend WithEvents lblメッセージ As System.Windows.Forms.Label
    Friend WithEvents pnl楽譜 As System.Windows.Forms.Panel
    Friend WithEvents pic音符 As System.Windows.Forms.PictureBox
    Friend WithEvents lbl加線上1 As System.Windows.Forms.Label
    Friend WithEvents lbl加線上2 As System.Windows.Forms.Label
    Friend WithEvents lbl加線上3 As System.Windows.Forms.Label
    Friend WithEvents lbl加線下1 As System.Windows.Forms.Label
    Friend WithEvents lbl加線下2 As System.Windows.Forms.Label
    Friend WithEvents lbl加線下3 As System.Windows.Forms.Label
    Friend WithEvents lbl判定線 As System.Windows.Forms.Label
    Friend WithEvents lbl音部記号 As System.Windows.Forms.Label
    Friend WithEvents grp敵 As System.Windows.Forms.GroupBox
    Friend WithEvents lbl敵顔 As System.Windows.Forms.Label
    Friend WithEvents lbl敵名 As System.Windows.Forms.Label
    Friend WithEvents lbl敵LV As System.Windows.Forms.Label
    Friend WithEvents lbl敵HP As System.Windows.Forms.Label
    Friend WithEvents lbl敵台詞 As System.Windows.Forms.Label
    Friend WithEvents pnl鍵盤 As System.Windows.Forms.Panel
    Friend WithEvents tmr音符移動 As System.Windows.Forms.Timer
End Class
