Imports System.Text
Imports System.Security.Cryptography
''' <summary>
''' Encrypts and decrypts strings with AES at a 128-bit key and block size, in CBC mode with PKCS7
''' padding, and passes ciphertext around as Base64 text. Encrypt and Decrypt use the module's key
''' field, while the functions taking ckey use the caller's key string. Every function builds its
''' 16-byte key the same way and reuses it as the IV, so text decrypts only with the same key string
''' that encrypted it. isEncryptDES runs the same decryption but returns False instead of throwing.
''' </summary>
Module Security
    ''' <summary>
    ''' Key text shared by Encrypt and Decrypt; only its first 16 UTF-8 bytes are used.
    ''' </summary>
    Private sKey As String = "CHANGE_ME_ENCRYPTION_KEY"

    ' Encrypt using AES 128bits 

    Public Function Encrypt(data As String) As String
        Dim AES As New RijndaelManaged
        AES.Mode = CipherMode.CBC
        AES.Padding = PaddingMode.PKCS7
        AES.KeySize = 128
        AES.BlockSize = 128


        Dim keyBytes As Byte() = Encoding.UTF8.GetBytes(sKey)
        ' The key is always 16 bytes: a shorter key string leaves trailing zero bytes, and a
        ' longer one is cut off. For example, "abc" gives 61 62 63 followed by 13 zeros.
        Dim key As Byte() = New Byte(15) {}
        Dim len As Integer = keyBytes.Length
        If len > key.Length Then
            len = key.Length
        End If
        Array.Copy(keyBytes, key, len)
        AES.Key = key
        ' The IV equals the key, so the same plaintext and key always give the same Base64 output.
        ' The decrypting functions must set the IV the same way.
        AES.IV = key

        Dim DESEncrypter As ICryptoTransform = AES.CreateEncryptor
        Dim Buffer As Byte() = Encoding.UTF8.GetBytes(data)
        ' PKCS7 pads to whole 16-byte blocks, so 5 input bytes become 16 cipher bytes and 24
        ' Base64 characters. An empty string yields one full padding block.
        Return Convert.ToBase64String(DESEncrypter.TransformFinalBlock(Buffer, 0, Buffer.Length))
    End Function
    ' Decrypt Data
    Public Function Decrypt(data As String) As String
        Dim AES As New RijndaelManaged
        AES.Mode = CipherMode.CBC
        AES.Padding = PaddingMode.PKCS7
        AES.KeySize = 128
        AES.BlockSize = 128
        ' Invalid Base64 throws here; a wrong key or altered data can throw from the padding check
        ' at TransformFinalBlock.
        Dim Buffer As Byte() = Convert.FromBase64String(data)
        Dim keyBytes As Byte() = Encoding.UTF8.GetBytes(sKey)
        Dim key As Byte() = New Byte(15) {}
        Dim len As Integer = keyBytes.Length
        If len > key.Length Then
            len = key.Length
        End If
        Array.Copy(keyBytes, key, len)
        AES.Key = key
        AES.IV = key

        Dim bytes() As Byte = AES.CreateDecryptor.TransformFinalBlock(Buffer, 0, Buffer.Length)
        Return Encoding.UTF8.GetString(bytes)
    End Function

    Public Function isEncryptDES(data As String, ckey As String) As Boolean
        Try
            Dim AES As New RijndaelManaged
            AES.Mode = CipherMode.CBC
            AES.Padding = PaddingMode.PKCS7
            AES.KeySize = 128
            AES.BlockSize = 128
            Dim Buffer As Byte() = Convert.FromBase64String(data)
            Dim keyBytes As Byte() = Encoding.UTF8.GetBytes(ckey)
            Dim key As Byte() = New Byte(15) {}
            Dim len As Integer = keyBytes.Length
            If len > key.Length Then
                len = key.Length
            End If
            Array.Copy(keyBytes, key, len)
            AES.Key = key
            AES.IV = key

            ' The plaintext is discarded, and True only means that decoding and the padding check
            ' succeeded under this key.
            Dim bytes() As Byte = AES.CreateDecryptor.TransformFinalBlock(Buffer, 0, Buffer.Length)
            Return True
        Catch ex As Exception
            ' Any failure gives False, including bad Base64 or a decryption error.
            Return False
        End Try

    End Function

    Public Function EncryptTripleDES(ByVal data As String, ByVal ckey As String) As String
        Dim AES As New RijndaelManaged
        AES.Mode = CipherMode.CBC
        AES.Padding = PaddingMode.PKCS7
        AES.KeySize = 128
        AES.BlockSize = 128


        Dim keyBytes As Byte() = Encoding.UTF8.GetBytes(ckey)
        Dim key As Byte() = New Byte(15) {}
        Dim len As Integer = keyBytes.Length
        If len > key.Length Then
            len = key.Length
        End If
        Array.Copy(keyBytes, key, len)
        AES.Key = key
        AES.IV = key

        Dim DESEncrypter As ICryptoTransform = AES.CreateEncryptor
        Dim Buffer As Byte() = Encoding.UTF8.GetBytes(data)
        Return Convert.ToBase64String(DESEncrypter.TransformFinalBlock(Buffer, 0, Buffer.Length))
    End Function
    ''' <summary>
    ''' Reverses EncryptTripleDES; the same ckey must be given.
    ''' </summary>
    Public Function DecryptTripleDES(ByVal data As String, ckey As String) As String
        Dim AES As New RijndaelManaged
        AES.Mode = CipherMode.CBC
        AES.Padding = PaddingMode.PKCS7
        AES.KeySize = 128
        AES.BlockSize = 128
        Dim Buffer As Byte() = Convert.FromBase64String(data)
        Dim keyBytes As Byte() = Encoding.UTF8.GetBytes(ckey)
        Dim key As Byte() = New Byte(15) {}
        Dim len As Integer = keyBytes.Length
        If len > key.Length Then
            len = key.Length
        End If
        Array.Copy(keyBytes, key, len)
        AES.Key = key
        AES.IV = key

        Dim bytes() As Byte = AES.CreateDecryptor.TransformFinalBlock(Buffer, 0, Buffer.Length)

        Return Encoding.UTF8.GetString(bytes)
    End Function



End Module
