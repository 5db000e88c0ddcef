Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' Symmetric encryption of the spin lines and the save file: a key derived from the pass phrase
''' and salt, Rijndael in CBC mode, and Base64 text, which never holds the "|" separator.
''' </summary>
Public Class CUtility
    ''' <summary>
    ''' Encrypt and Decrypt must get the same pass phrase, salt, hash name, iteration count, IV and
    ''' key size, since both build their cipher through CreateCipher from these; any difference
    ''' gives a different key or IV.
    ''' </summary>
    Public Shared Function Encrypt(ByVal plainText As String, ByVal passPhrase As String, ByVal saltValue As String,
                                   ByVal hashAlgorithm As String, ByVal passwordIterations As Integer,
                                   ByVal initVector As String, ByVal keySize As Integer) As String
        Dim plainTextBytes As Byte() = Encoding.UTF8.GetBytes(plainText)
        Using encryptor As ICryptoTransform = CreateCipher(passPhrase, saltValue, hashAlgorithm, passwordIterations, initVector, keySize).CreateEncryptor()
            ' The Base64 output uses only letters, digits, "+", "/" and "=".
            Return Convert.ToBase64String(encryptor.TransformFinalBlock(plainTextBytes, 0, plainTextBytes.Length))
        End Using
    End Function

    Public Shared Function Decrypt(ByVal cipherText As String, ByVal passPhrase As String, ByVal saltValue As String,
                                   ByVal hashAlgorithm As String, ByVal passwordIterations As Integer,
                                   ByVal initVector As String, ByVal keySize As Integer) As String
        ' FromBase64String throws on text that is not valid Base64, before any decryption is
        ' tried.
        Dim cipherTextBytes As Byte() = Convert.FromBase64String(cipherText)
        Using decryptor As ICryptoTransform = CreateCipher(passPhrase, saltValue, hashAlgorithm, passwordIterations, initVector, keySize).CreateDecryptor()
            Return Encoding.UTF8.GetString(decryptor.TransformFinalBlock(cipherTextBytes, 0, cipherTextBytes.Length))
        End Using
    End Function

    Private Shared Function CreateCipher(ByVal passPhrase As String, ByVal saltValue As String, ByVal hashAlgorithm As String,
                                         ByVal passwordIterations As Integer, ByVal initVector As String, ByVal keySize As Integer) As RijndaelManaged
        Dim password As New PasswordDeriveBytes(passPhrase, Encoding.ASCII.GetBytes(saltValue), hashAlgorithm, passwordIterations)
        Dim cipher As New RijndaelManaged()
        cipher.Mode = CipherMode.CBC
        ' keySize is in bits and is divided by 8 to get bytes; for example, 256 gives a 32-byte
        ' key, and Rijndael accepts 128, 192 or 256 bits.
        cipher.Key = password.GetBytes(keySize \ 8)
        ' The IV is the ASCII bytes of initVector, so that string must be 16 characters to match
        ' the default 128-bit block size.
        cipher.IV = Encoding.ASCII.GetBytes(initVector)
        Return cipher
    End Function
End Class
