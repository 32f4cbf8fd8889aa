Imports System.Text
Imports System.Security.Cryptography
''' <summary>
''' 文字列の暗号化・復号クラス
''' </summary>
Public Class GetWord
    'Rijndaelアルゴリズムによる文字列の暗号化・復号
    ''' <summary>登録したいID</summary>
    Private strID As String

    ''' <summary>登録したいID</summary>
    Public Property ID() As String
        Get
            Return strID
        End Get
        Set(value As String)
            strID = value
        End Set
    End Property

    ''' <summary>登録パスワードの取得</summary>
    ''' <returns>パスワード</returns>
    Public Function Pass() As String
        Dim m As Integer                                                'カウンター
        Dim n As Integer                                                'カウンター
        Dim n1 As Integer                                               'カウンター
        Dim n2 As Integer                                               'カウンター
        Dim intKey(30) As Integer                                       '文字列を一時的に収納する配列
        Dim fuga(5, 6) As Integer                                       '入力されたデータを二次元配列に変換
        Dim catchar As Integer                                          'ひとつひとつの文字を一時的に収納
        Dim RPass As String = ""                                        '合成して取りだす文字
        ' Errors come back as ordinary text in place of a code, so callers only see them as a
        ' non-matching string and no exception is raised.
        If Me.ID.Length > 20 Then
            'IDの長すぎ
            Return "too Long ID"
        End If
        If Me.ID.Length < 5 Then
            'IDの短すぎ
            Return "too Short ID"
        End If
        For n = 0 To Me.ID.Length - 1
            ' Asc gives each character's code. Only digits, ASCII letters, underscore, hyphen and
            ' space are copied into intKey, and any other character ends the method with an error
            ' text.
            catchar = Asc(ID.Substring(n, 1))                           '一文字ずつ検証
            Select Case catchar
                Case 48 To 57, 65 To 90, 97 To 122, 95, 45, 32
                    '半角英数文字、-(ハイフン)、_(アンダーバー)、スペース
                    intKey(n) = catchar
                Case Else
                    '対象文字だけ登録
                    Return "Invvalid ID"
            End Select
        Next
        'データを二次元配列に変換
        n1 = 0
        ' Fills rows 0 to 4 of each of the 6 columns by cycling through the ID codes, with n1
        ' wrapping to 0 so short IDs repeat. For "abcde", cell (m, n2) gets character (n2*6+m) mod
        ' 5.
        For n2 = 0 To 4
            For m = 0 To 5
                fuga(m, n2) = intKey(n1)
                n1 = n1 + 1
                If n1 > Me.ID.Length - 1 Then
                    n1 = 0
                End If
            Next
        Next
        ' Row 5 holds fixed constants that are added into each column sum, so each one shifts its
        ' own digit.
        fuga(0, 5) = 8
        fuga(1, 5) = 3
        fuga(2, 5) = 1
        fuga(3, 5) = 4
        fuga(4, 5) = 9
        fuga(5, 5) = 1

        'パスワード列の合成
        For m = 0 To 5
            ' Row 6 is the accumulator, so it is reset before the sums.
            fuga(m, 6) = 0
        Next
        ' Each digit is the sum of rows 0 to 5 of column m, taken Mod 9, so it is always 0 to 8.
        ' For "abcde", each column holds all five codes (495) plus its constant, giving 503, 498,
        ' 496, 499, 504 and 496, which become 8, 3, 1, 4, 0 and 1.
        For m = 0 To 5
            For n2 = 0 To 5
                fuga(m, 6) += fuga(m, n2)
            Next
            fuga(m, 6) = fuga(m, 6) Mod 9
        Next
        '合成数の取りだし（6桁）
        For n1 = 0 To 5
            ' Joins the six digits in column order, giving "831401" for "abcde".
            RPass += fuga(n1, 6).ToString
        Next
        Return RPass
    End Function


    ''' <summary>文字列を暗号化する</summary>
    ''' <param name="sourceString">暗号化する文字列</param>
    ''' <param name="password">パスワードとして使用する文字列(キー文字列)</param>
    ''' <returns>暗号化された文字列</returns>
    Function EncryptString(ByVal sourceString As String, ByVal password As String) As String
        'RijndaelManagedオブジェクトを作成
        Dim aes As New RijndaelManaged()

        '共有キーと初期化ベクタを生成する
        'キーは必ず8バイト以上にすること
        Dim key As Byte() = New Byte() {}
        Dim iv As Byte() = New Byte() {}

        ' Key and IV come from the password rather than at random, so the same password and text
        ' always give the same Base64 result, and DecryptString can rebuild them without a stored
        ' IV. With RijndaelManaged's default 256-bit key and 128-bit block, this asks for 32 key
        ' bytes and 16 IV bytes.
        Call GenerateKeyFromPassword(password, aes.KeySize, key, aes.BlockSize, iv)
        aes.Key = key
        aes.IV = iv
        '文字列をバイト型配列に変換する
        Dim strBytes As Byte() = System.Text.Encoding.UTF8.GetBytes(sourceString)

        '対称暗号化オブジェクトの作成
        Dim encryptor As ICryptoTransform = aes.CreateEncryptor()

        '文字列を暗号化する
        Dim encBytes As Byte() = encryptor.TransformFinalBlock(strBytes, 0, strBytes.Length)

        '後始末
        encryptor.Dispose()

        'Base64で文字列に変更して結果を返す
        Return Convert.ToBase64String(encBytes)
    End Function

    ''' <summary>文字列を復号する</summary>
    ''' <param name="sourceString">復号する文字列</param>
    ''' <param name="password">パスワードとして使用する文字列(キー文字列)</param>
    ''' <returns>復号された文字列</returns>
    Public Function DecryptString(ByVal sourceString As String, ByVal password As String) As String
        'RijndaelManagedオブジェクトを作成
        Dim aes As New RijndaelManaged()

        '共有キーと初期化ベクタを生成する
        'キーが必ず8バイト以上にすること
        Dim key As Byte() = New Byte() {}
        Dim iv As Byte() = New Byte() {}
        ' This must derive exactly as EncryptString does. Another password yields other bytes, and
        ' TransformFinalBlock then typically throws a CryptographicException on the padding
        ' instead of returning text.
        Call GenerateKeyFromPassword(password, aes.KeySize, key, aes.BlockSize, iv)
        aes.Key = key
        aes.IV = iv

        '文字列をBase64でバイト型配列に変換する
        Dim strBytes As Byte() = Convert.FromBase64String(sourceString)

        '対称復号化オブジェクトの作成
        Dim decryptor As ICryptoTransform = aes.CreateDecryptor()

        '文字列を復号する
        Dim decBytes As Byte() = decryptor.TransformFinalBlock(strBytes, 0, strBytes.Length)

        '後始末
        decryptor.Dispose()

        'バイト型配列を文字列に変換して結果を返す
        Return System.Text.Encoding.UTF8.GetString(decBytes)

    End Function

    ''' <summary>パスワードから共有キーと初期化ベクタを生成する</summary>
    ''' <param name="password">基になるパスワード</param>
    ''' <param name="keySize">共有キーのサイズ(ビット)</param>
    ''' <param name="key">作成された共有キー</param>
    ''' <param name="blockSize">初期化ベクタのサイズ(ビット)</param>
    ''' <param name="iv">作成された初期化ベクタ</param>
    Private Sub GenerateKeyFromPassword(ByVal password As String,
        ByVal keySize As Integer, ByRef key As Byte(),
        ByVal blockSize As Integer, ByRef iv As Byte())
        'パスワードから共有キーと初期化ベクタを作成する
        'saltを決める
        Const salt As String = "saltは必ず8バイト以上"
        ' PBKDF2 stretches the password with the fixed salt. Changing the salt or the iteration
        ' count changes every derived key, so values saved earlier would no longer decrypt. The
        ' salt must be at least 8 bytes, or the constructor throws.
        Dim rgb As New System.Security.Cryptography.Rfc2898DeriveBytes(
                password, System.Text.Encoding.UTF8.GetBytes(salt))

        'ハッシュ値を求める繰り返し回数を指定する
        '少ないと解析されやすく、大きすぎると生成に時間がかかる
        rgb.IterationCount = 1000

        '共有キーと初期化ベクタを生成する
        key = rgb.GetBytes(keySize \ 8)
        ' GetBytes continues the same output stream, so the IV is the bytes that follow the key.
        ' Reversing these two calls would change both and break decryption of existing data.
        iv = rgb.GetBytes(blockSize \ 8)

    End Sub

End Class
