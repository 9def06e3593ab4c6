''' <summary>
''' Holds fixed staff, keyboard and time limits, plus a settings record that is saved as XML in a
''' PianoClick folder under the user's Documents. The record keeps the names of defeated enemies
''' without duplicates and best scores split by clef and key signature. It also keeps the white-key
''' width and height and a mute flag. Mtベストスコア表示 and Mtベストスコア記録 share one slot mapping from a
''' Class設定. Recording a score only changes memory, so 設定書き込み must run afterwards to keep it. 設定読み込み
''' hands back a new instance through its ByRef argument instead of filling the current one.
''' </summary>
Public Class Class共通定数
    '音符位置参照のため変更不可
    Public Const dt楽譜最低音程 = 0
    Public Const dt楽譜最高音程 = 22
    Public Const dt鍵盤ヘ音記号最低音程 = 11
    Public Const dt鍵盤ト音記号最低音程 = 32
    Public Const dt最大時間 = 60000
End Class

<Serializable()> _
Public Class Class外部ファイル保存情報  'XMLシリアライズ用
    Private Const dt保存ファイル名 = "\設定データ.xml"


    '★ファイルに保存されるデータ
    '-------- ここから 共通設定項目------------
    Public dt倒した敵 As New List(Of String)
    ''' <summary>
    ''' Each clef has fifteen slots, with bounds 0 to 14. Slot 0 is for no sharps or flats, slot n
    ''' for n sharps, and slot n + 7 for n flats.
    ''' </summary>
    Public dt最高スコアト音記号(14) As Integer
    Public dt最高スコアヘ音記号(14) As Integer
    Public dt白鍵横幅 As Integer = 20
    Public dt白鍵高さ As Integer = 150
    ''' <summary>
    ''' This field is private, so XmlSerializer neither writes nor reads it. Every new instance,
    ''' including a deserialized one, computes it again from the Documents folder.
    ''' </summary>
    Private dtシステムパス = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\PianoClick"
    Public dtミュート As Boolean = True

    Sub Mtデータ消去()
        System.IO.File.Delete(dtシステムパス & dt保存ファイル名)
    End Sub

    ''' <summary>
    ''' A value of -1 means none, and sharps are checked before flats. For example, a treble setting
    ''' with Dtフラット 3 and Dtシャープ -1 reads dt最高スコアト音記号(10).
    ''' </summary>
    Public Function Mtベストスコア表示(ByVal dt現在設定 As Class設定) As Integer
        If dt現在設定.Dt選択音部記号 = Class設定.Enum音部記号.ト音記号 Then
            If dt現在設定.Dtシャープ = -1 And dt現在設定.Dtフラット = -1 Then
                Return Me.dt最高スコアト音記号(0)
            ElseIf dt現在設定.Dtシャープ <> -1 Then
                Return Me.dt最高スコアト音記号(dt現在設定.Dtシャープ)
            Else
                Return Me.dt最高スコアト音記号(dt現在設定.Dtフラット + 7)
            End If
        Else
            If dt現在設定.Dtシャープ = -1 And dt現在設定.Dtフラット = -1 Then
                Return Me.dt最高スコアヘ音記号(0)
            ElseIf dt現在設定.Dtシャープ <> -1 Then
                Return Me.dt最高スコアヘ音記号(dt現在設定.Dtシャープ)
            Else
                Return Me.dt最高スコアヘ音記号(dt現在設定.Dtフラット + 7)
            End If
        End If
    End Function
    ''' <summary>
    ''' Uses the same slot choice as Mtベストスコア表示. Returns True only when the new score is higher than
    ''' the stored one.
    ''' </summary>
    Public Function Mtベストスコア記録(ByVal dt現在設定 As Class設定, ByVal dtスコア As Integer) As Boolean
        If dt現在設定.Dt選択音部記号 = Class設定.Enum音部記号.ト音記号 Then
            If dt現在設定.Dtシャープ = -1 And dt現在設定.Dtフラット = -1 Then
                Return mt比較保存(Me.dt最高スコアト音記号(0), dtスコア)
            ElseIf dt現在設定.Dtシャープ <> -1 Then
                Return mt比較保存(Me.dt最高スコアト音記号(dt現在設定.Dtシャープ), dtスコア)
            Else
                Return mt比較保存(Me.dt最高スコアト音記号(dt現在設定.Dtフラット + 7), dtスコア)
            End If
        Else
            If dt現在設定.Dtシャープ = -1 And dt現在設定.Dtフラット = -1 Then
                Return mt比較保存(Me.dt最高スコアヘ音記号(0), dtスコア)
            ElseIf dt現在設定.Dtシャープ <> -1 Then
                Return mt比較保存(Me.dt最高スコアヘ音記号(dt現在設定.Dtシャープ), dtスコア)
            Else
                Return mt比較保存(Me.dt最高スコアヘ音記号(dt現在設定.Dtフラット + 7), dtスコア)
            End If
        End If
    End Function
    ''' <summary>
    ''' The array element is passed ByRef, so the assignment writes into the array itself. An equal
    ''' score returns False and leaves the slot unchanged.
    ''' </summary>
    Private Function mt比較保存(ByRef dt更新前値 As Integer, ByRef dt更新後値 As Integer) As Boolean
        If dt更新前値 < dt更新後値 Then
            dt更新前値 = dt更新後値
            Return True
        Else
            Return False
        End If
    End Function
    Public Sub Mt倒した敵名保存(ByVal dt敵名 As String)
        For Each dt登録済み敵名 As String In Me.dt倒した敵
            If dt登録済み敵名 = dt敵名 Then Exit Sub
        Next
        Me.dt倒した敵.Add(dt敵名)

    End Sub

    Public Function Mt倒した敵か照会(ByVal dt敵名 As String) As Boolean
        For Each dt登録済み敵名 As String In Me.dt倒した敵
            If dt登録済み敵名 = dt敵名 Then Return True
        Next
        Return False
    End Function
    '設定読み込み・書き込み
    Sub 設定書き込み()
        ' Any failure, such as a folder or file that cannot be created, is discarded without
        ' notice.
        Try
            Dim dt保存ファイルパス As String = Me.dtシステムパス & Class外部ファイル保存情報.dt保存ファイル名


            '保存先のフォルダーが存在しない場合、フォルダーを作成する
            '   例外が発生した時の対処を考慮せず、フォルダーが作成できる前提で記述している
            If System.IO.Directory.Exists(dtシステムパス) = False Then

                System.IO.Directory.CreateDirectory(dtシステムパス)

            End If

            'オブジェクトをシリアル化するクラス
            Dim serializer As New System.Xml.Serialization.XmlSerializer(GetType(Class外部ファイル保存情報))

            'ファイルを開く
            Dim stream As New System.IO.StreamWriter(dt保存ファイルパス, False, New System.Text.UTF8Encoding(False))

            'シリアル化し、XMLファイルに保存する
            serializer.Serialize(stream, Me)

            'ファイルを閉じる
            stream.Close()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' On success, the caller's variable is replaced with the deserialized object and True is
    ''' returned. On any exception, such as a missing file, it returns False and the variable keeps
    ''' its old value.
    ''' </summary>
    Function 設定読み込み(ByRef dt読み込みデータ As Class外部ファイル保存情報) As Boolean
        Try
            Dim dt保存ファイルパス As String = Me.dtシステムパス & Class外部ファイル保存情報.dt保存ファイル名

            'XmlSerializerオブジェクトを作成
            'オブジェクトの型を指定する
            Dim serializer As New System.Xml.Serialization.XmlSerializer( _
                GetType(Class外部ファイル保存情報))

            'StreamReaderオブジェクトを作成する
            Using stream As New System.IO.StreamReader(dt保存ファイルパス, New System.Text.UTF8Encoding(False))

                'DTDと外部エンティティを読まない
                Dim settings As New System.Xml.XmlReaderSettings()
                settings.DtdProcessing = System.Xml.DtdProcessing.Prohibit
                settings.XmlResolver = Nothing
                Dim reader As System.Xml.XmlReader = System.Xml.XmlReader.Create(stream, settings)

                'XMLファイルから読み込み、逆シリアル化する
                dt読み込みデータ = _
                    CType(serializer.Deserialize(reader), Class外部ファイル保存情報)

                '閉じる
                stream.Close()

                Return True
            End Using
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' XmlSerializer needs a public parameterless constructor to create the object when reading.
    ''' </summary>
    Public Sub New()
    End Sub

End Class
