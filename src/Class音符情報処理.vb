''' <summary>
''' Converts a staff note index into a keyboard number for the chosen clef and key signature. Each
''' call first rebuilds the per-letter sharp and flat offsets from the settings. It then adds three
''' parts: the clef's base key from Class共通定数, the semitone distance of the note above that clef's
''' lowest staff note, and the offset for the note's letter. Indices step through the letters in
''' staff order, so every seven indices span 12 semitones. The offsets field is overwritten by each
''' conversion, so the result depends only on the arguments.
''' </summary>
Public Class Class音符情報処理
    ''' <summary>
    ''' Semitone offset per note letter: +1 for a sharp, -1 for a flat, 0 when the key signature
    ''' leaves the letter natural.
    ''' </summary>
    Public Class Classシャープフラット情報
        Public C As Integer
        Public D As Integer
        Public E As Integer
        Public F As Integer
        Public G As Integer
        Public A As Integer
        Public B As Integer
    End Class
    ''' <summary>
    ''' One set of offsets is kept per instance and set again by every conversion it makes.
    ''' </summary>
    Private dtシャープフラット As New Classシャープフラット情報

    ''' <summary>
    ''' Applies the key signature for counts 1..7. Sharps are added in the order F C G D A E B,
    ''' and flats in the order B E A D G C F. Sharps take priority when both are set, and any
    ''' other count adds nothing. Offsets from a signature applied earlier on this instance are
    ''' cleared first.
    ''' </summary>
    Private Sub mt臨時記号セット(ByVal dt選択音設定 As Class設定)
        dtシャープフラット = New Classシャープフラット情報
        ' Only -1 is tested here, so a sharp count of 0 or above 7 still skips the flat branch
        ' while adding nothing itself.
        If dt選択音設定.Dtシャープ <> -1 Then
            Select Case dt選択音設定.Dtシャープ
                Case 1
                    dtシャープフラット.F = 1
                Case 2
                    dtシャープフラット.F = 1
                    dtシャープフラット.C = 1
                Case 3
                    dtシャープフラット.F = 1
                    dtシャープフラット.C = 1
                    dtシャープフラット.G = 1
                Case 4
                    dtシャープフラット.F = 1
                    dtシャープフラット.C = 1
                    dtシャープフラット.G = 1
                    dtシャープフラット.D = 1
                Case 5
                    dtシャープフラット.F = 1
                    dtシャープフラット.C = 1
                    dtシャープフラット.G = 1
                    dtシャープフラット.D = 1
                    dtシャープフラット.A = 1
                Case 6
                    dtシャープフラット.F = 1
                    dtシャープフラット.C = 1
                    dtシャープフラット.G = 1
                    dtシャープフラット.D = 1
                    dtシャープフラット.A = 1
                    dtシャープフラット.E = 1
                Case 7
                    dtシャープフラット.F = 1
                    dtシャープフラット.C = 1
                    dtシャープフラット.G = 1
                    dtシャープフラット.D = 1
                    dtシャープフラット.A = 1
                    dtシャープフラット.E = 1
                    dtシャープフラット.B = 1
            End Select
        ElseIf dt選択音設定.Dtフラット <> -1 Then
            Select Case dt選択音設定.Dtフラット
                Case 1
                    ' A flat lowers a letter by one key. With one flat, treble index 4 (B) maps to
                    ' 7 - 1 = 6, the key that index 3 (A) reaches with a sharp (5 + 1).
                    dtシャープフラット.B = -1
                Case 2
                    dtシャープフラット.B = -1
                    dtシャープフラット.E = -1
                Case 3
                    dtシャープフラット.B = -1
                    dtシャープフラット.E = -1
                    dtシャープフラット.A = -1
                Case 4
                    dtシャープフラット.B = -1
                    dtシャープフラット.E = -1
                    dtシャープフラット.A = -1
                    dtシャープフラット.D = -1
                Case 5
                    dtシャープフラット.B = -1
                    dtシャープフラット.E = -1
                    dtシャープフラット.A = -1
                    dtシャープフラット.D = -1
                    dtシャープフラット.G = -1
                Case 6
                    dtシャープフラット.B = -1
                    dtシャープフラット.E = -1
                    dtシャープフラット.A = -1
                    dtシャープフラット.D = -1
                    dtシャープフラット.G = -1
                    dtシャープフラット.C = -1
                Case 7
                    dtシャープフラット.B = -1
                    dtシャープフラット.E = -1
                    dtシャープフラット.A = -1
                    dtシャープフラット.D = -1
                    dtシャープフラット.G = -1
                    dtシャープフラット.C = -1
                    dtシャープフラット.F = -1
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Returns the clef base plus the table offset. An index outside 0 to 22 matches no case and
    ''' leaves the offset at 0, so it returns the bare clef base. A clef value outside the two
    ''' listed returns 0.
    ''' </summary>
    Public Function mt音符番号から鍵盤番号変換(ByVal dt音符番号 As Integer, ByVal dt選択音設定 As Class設定) As Integer
        Dim dt鍵盤番号 As Integer
        Dim dt基本音 As Integer
        ' Must run before the tables below read dtシャープフラット; otherwise offsets left from the
        ' previous call's settings would be used.
        mt臨時記号セット(dt選択音設定)
        If dt選択音設定.Dt選択音部記号 = Class設定.Enum音部記号.ト音記号 Then
            ' dt鍵盤番号 starts at 0, so this sets it to the treble base key.
            dt鍵盤番号 += Class共通定数.dt鍵盤ト音記号最低音程
            Select Case dt音符番号
                ' Treble index 0 is E. The bases follow E F G A B C D with steps of 1 2 2 2 1 2 2,
                ' giving 0 1 3 5 7 8 10 12, and each seventh index adds 12.
                Case 0
                    dt基本音 = 0
                    dt基本音 += dtシャープフラット.E
                Case 1
                    dt基本音 = 1
                    dt基本音 += dtシャープフラット.F
                Case 2
                    dt基本音 = 3
                    dt基本音 += dtシャープフラット.G
                Case 3
                    dt基本音 = 5
                    dt基本音 += dtシャープフラット.A
                Case 4
                    dt基本音 = 7
                    dt基本音 += dtシャープフラット.B
                Case 5
                    dt基本音 = 8
                    dt基本音 += dtシャープフラット.C
                Case 6
                    dt基本音 = 10
                    dt基本音 += dtシャープフラット.D
                Case 7
                    dt基本音 = 12
                    dt基本音 += dtシャープフラット.E
                ' Example with two sharps: index 8 (F) gives 13 + 1 = 14, while index 9 (G) stays
                ' at 15, so the sharpened F sits one key below G.
                Case 8
                    dt基本音 = 13
                    dt基本音 += dtシャープフラット.F
                Case 9
                    dt基本音 = 15
                    dt基本音 += dtシャープフラット.G
                Case 10
                    dt基本音 = 17
                    dt基本音 += dtシャープフラット.A
                Case 11
                    dt基本音 = 19
                    dt基本音 += dtシャープフラット.B
                Case 12
                    dt基本音 = 20
                    dt基本音 += dtシャープフラット.C
                Case 13
                    dt基本音 = 22
                    dt基本音 += dtシャープフラット.D
                Case 14
                    dt基本音 = 24
                    dt基本音 += dtシャープフラット.E
                Case 15
                    dt基本音 = 25
                    dt基本音 += dtシャープフラット.F
                Case 16
                    dt基本音 = 27
                    dt基本音 += dtシャープフラット.G
                Case 17
                    dt基本音 = 29
                    dt基本音 += dtシャープフラット.A
                Case 18
                    dt基本音 = 31
                    dt基本音 += dtシャープフラット.B
                Case 19
                    dt基本音 = 32
                    dt基本音 += dtシャープフラット.C
                Case 20
                    dt基本音 = 34
                    dt基本音 += dtシャープフラット.D
                Case 21
                    dt基本音 = 36
                    dt基本音 += dtシャープフラット.E
                Case 22
                    dt基本音 = 37
                    dt基本音 += dtシャープフラット.F
            End Select
            ' dt基本音 already includes the letter's offset, so base and accidental are added
            ' together. Each letter recurs every seven indices, 12 higher, with the same offset,
            ' so a key signature shifts every octave alike.
            dt鍵盤番号 += dt基本音
        ElseIf dt選択音設定.Dt選択音部記号 = Class設定.Enum音部記号.ヘ音記号 Then
            dt鍵盤番号 += Class共通定数.dt鍵盤ヘ音記号最低音程
            Select Case dt音符番号
                ' Bass index 0 is G. Steps of 2 2 1 2 2 1 2 through G A B C D E F give 0 2 4 5 7 9
                ' 10 12, repeating 12 higher every seven indices.
                Case 0
                    dt基本音 = 0
                    dt基本音 += dtシャープフラット.G
                Case 1
                    dt基本音 = 2
                    dt基本音 += dtシャープフラット.A
                Case 2
                    dt基本音 = 4
                    ' Example with three flats: index 2 (B) gives 4 - 1 = 3 and index 1 (A) gives
                    ' 2 - 1 = 1, still two keys apart because both letters are lowered.
                    dt基本音 += dtシャープフラット.B
                Case 3
                    dt基本音 = 5
                    dt基本音 += dtシャープフラット.C
                Case 4
                    dt基本音 = 7
                    dt基本音 += dtシャープフラット.D
                Case 5
                    dt基本音 = 9
                    dt基本音 += dtシャープフラット.E
                Case 6
                    dt基本音 = 10
                    dt基本音 += dtシャープフラット.F
                Case 7
                    dt基本音 = 12
                    dt基本音 += dtシャープフラット.G
                Case 8
                    dt基本音 = 14
                    dt基本音 += dtシャープフラット.A
                Case 9
                    dt基本音 = 16
                    dt基本音 += dtシャープフラット.B
                Case 10
                    dt基本音 = 17
                    dt基本音 += dtシャープフラット.C
                Case 11
                    dt基本音 = 19
                    dt基本音 += dtシャープフラット.D
                Case 12
                    dt基本音 = 21
                    dt基本音 += dtシャープフラット.E
                Case 13
                    dt基本音 = 22
                    dt基本音 += dtシャープフラット.F
                Case 14
                    dt基本音 = 24
                    dt基本音 += dtシャープフラット.G
                Case 15
                    dt基本音 = 26
                    dt基本音 += dtシャープフラット.A
                Case 16
                    dt基本音 = 28
                    dt基本音 += dtシャープフラット.B
                Case 17
                    dt基本音 = 29
                    dt基本音 += dtシャープフラット.C
                Case 18
                    dt基本音 = 31
                    dt基本音 += dtシャープフラット.D
                Case 19
                    dt基本音 = 33
                    dt基本音 += dtシャープフラット.E
                Case 20
                    dt基本音 = 34
                    dt基本音 += dtシャープフラット.F
                Case 21
                    dt基本音 = 36
                    dt基本音 += dtシャープフラット.G
                Case 22
                    dt基本音 = 38
                    dt基本音 += dtシャープフラット.A
            End Select
            dt鍵盤番号 += dt基本音
        End If
        Return dt鍵盤番号
    End Function
End Class
