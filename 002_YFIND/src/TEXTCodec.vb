' Encrypts and decrypts strings with Rijndael, using a key and IV derived by Rfc2898DeriveBytes
' (PBKDF2) from the PassWord constant and a fixed salt. Both methods call GenerateKeyFromPassword
' with the same inputs, so they get the same key and IV, and a string encrypted here decrypts
' here. The same plaintext therefore always encrypts to the same Base64 text. Text is UTF-8
' encoded before encryption, and ciphertext travels as Base64.
Imports System.Security.Cryptography
Imports System.Text
Public Class TEXTCodec
    ''' <summary>
    ''' Changing this value, the salt or the iteration count makes strings encrypted earlier
    ''' impossible to decrypt with this class.
    ''' </summary>
    Public Const PassWord As String = "Ug9Q1qdWxU7sjg2z5XmKb5iRx2P"

    Public Shared Function EncryptString(sourceString As String) As String
        'RijndaelManagedオブジェクトを作成
        Dim rijndael As New RijndaelManaged()
        '共有鍵と初期化ベクトルを生成
        Dim key As Byte() = New Byte(0) {}, iv As Byte() = New Byte(0) {}
        ' With the RijndaelManaged defaults, KeySize is 256 bits and BlockSize 128 bits, so this
        ' asks for 32 key bytes and 16 IV bytes; the one-byte arrays above are replaced through
        ' ByRef.
        GenerateKeyFromPassword(PassWord, rijndael.KeySize, key, rijndael.BlockSize, iv)
        rijndael.Key = key
        rijndael.IV = iv

        '文字列をバイト型配列に変換
        Dim strBytes As Byte() = Encoding.UTF8.GetBytes(sourceString)

        '対称暗号化オブジェクトの作成
        Dim encryptor As ICryptoTransform = rijndael.CreateEncryptor()
        Dim encBytes As Byte() = encryptor.TransformFinalBlock(strBytes, 0, strBytes.Length)
        encryptor.Dispose()
        Return Convert.ToBase64String(encBytes)
    End Function

    ''' <summary>
    ''' 文字列を復号化する
    ''' </summary>
    ''' <param name="sourceString">復号化する文字列</param>
    ''' <returns>復号化された文字列</returns>
    Public Shared Function DecryptString(sourceString As String) As String
        'RijndaelManagedオブジェクトを作成
        Dim rijndael As New RijndaelManaged()
        '共有鍵と初期化ベクトルを生成
        Dim key As Byte() = New Byte(0) {}, iv As Byte() = New Byte(0) {}
        GenerateKeyFromPassword(PassWord, rijndael.KeySize, key, rijndael.BlockSize, iv)
        rijndael.Key = key
        rijndael.IV = iv

        'Base64で文字列をバイト型配列に変換する
        Dim strBytes As Byte() = Convert.FromBase64String(sourceString)

        '対称暗号化オブジェクトの作成
        Dim decryptor As ICryptoTransform = rijndael.CreateDecryptor()
        ' Ciphertext that is damaged or was made with another key normally fails the padding check
        ' and throws CryptographicException.
        Dim decBytes As Byte() = decryptor.TransformFinalBlock(strBytes, 0, strBytes.Length)
        decryptor.Dispose()
        Return Encoding.UTF8.GetString(decBytes)
    End Function

    ''' <summary>
    ''' パスワードから共有鍵と初期化ベクトルを生成する
    ''' </summary>
    ''' <param name="password">基になるパスワード</param>
    ''' <param name="keySize">共有鍵のサイズ（ビット）</param>
    ''' <param name="key">共有鍵</param>
    ''' <param name="blockSize">初期化ベクトルのサイズ（ビット）</param>
    ''' <param name="iv">初期化ベクトル</param>
    Private Shared Sub GenerateKeyFromPassword(password As String, keySize As Integer, ByRef key As Byte(), blockSize As Integer, ByRef iv As Byte())
        'パスワードから共有鍵と初期化ベクトルを生成する
        'saltを決める
        'saltは必ず8バイト以上にすること
        Dim salt As Byte() = Encoding.UTF8.GetBytes("saltは必ず8バイト以上")
        'Rfc2898DeriveBytesオブジェクトを作成する
        Dim deriveBytes As New Rfc2898DeriveBytes(password, salt)
        deriveBytes.IterationCount = &H3E8
        '作成したRfc2898DeriveBytesオブジェクトを呼んで、共有鍵と初期化ベクトルを作成する
        '共有鍵を作る
        key = deriveBytes.GetBytes(keySize \ 8)
        '初期化ベクトルを作る
        iv = deriveBytes.GetBytes(blockSize \ 8)
    End Sub
End Class
