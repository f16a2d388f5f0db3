' Encrypts a string to Base64 and decrypts it back, using Rijndael in CBC mode. The key comes from
' PasswordDeriveBytes, which is given the passphrase, the salt, the hash name and the iteration
' count. Text becomes UTF-8 bytes, passes through a CryptoStream writing into a MemoryStream, and
' is then Base64-encoded. Decrypt runs the same steps in reverse. It only recovers the text when
' every argument matches the ones passed to Encrypt.
Imports System
Imports System.IO
Imports System.Text
Imports System.Security.Cryptography


Module encyption

    Public Class RijndaelSimple

        Public Shared Function Encrypt(ByVal plainText As String,
                           ByVal passPhrase As String,
                           ByVal saltValue As String,
                           ByVal hashAlgorithm As String,
                           ByVal passwordIterations As Integer,
                           ByVal initVector As String,
                           ByVal keySize As Integer) As String
            ' In CBC mode the IV must match the 16-byte default block size of RijndaelManaged, so
            ' initVector should be 16 ASCII characters, or CreateEncryptor throws.
            Dim initVectorBytes As Byte()
            initVectorBytes = Encoding.ASCII.GetBytes(initVector)

            Dim saltValueBytes As Byte()
            saltValueBytes = Encoding.ASCII.GetBytes(saltValue)

            Dim plainTextBytes As Byte()
            plainTextBytes = Encoding.UTF8.GetBytes(plainText)

            Dim password As PasswordDeriveBytes
            password = New PasswordDeriveBytes(passPhrase,
                                               saltValueBytes,
                                               hashAlgorithm,
                                               passwordIterations)

            ' keySize is given in bits, so 256 yields 32 key bytes. Rijndael accepts 128, 192 or
            ' 256.
            Dim keyBytes As Byte()
            keyBytes = password.GetBytes(keySize / 8)

            Dim symmetricKey As RijndaelManaged
            symmetricKey = New RijndaelManaged()

            ' Padding stays at the PKCS7 default, so 5 bytes of plaintext become one 16-byte
            ' block, which is 24 Base64 characters.
            symmetricKey.Mode = CipherMode.CBC

            Dim encryptor As ICryptoTransform
            encryptor = symmetricKey.CreateEncryptor(keyBytes, initVectorBytes)

            Dim memoryStream As MemoryStream
            memoryStream = New MemoryStream()

            Dim cryptoStream As CryptoStream
            cryptoStream = New CryptoStream(memoryStream,
                                            encryptor,
                                            CryptoStreamMode.Write)

            cryptoStream.Write(plainTextBytes, 0, plainTextBytes.Length)
            ' Writes the padded final block. Without this call the last block never reaches
            ' memoryStream.
            cryptoStream.FlushFinalBlock()

            Dim cipherTextBytes As Byte()
            cipherTextBytes = memoryStream.ToArray()

            memoryStream.Close()
            cryptoStream.Close()

            Dim cipherText As String
            cipherText = Convert.ToBase64String(cipherTextBytes)

            Return cipherText
        End Function

        Public Shared Function Decrypt(ByVal cipherText As String,
                           ByVal passPhrase As String,
                           ByVal saltValue As String,
                           ByVal hashAlgorithm As String,
                           ByVal passwordIterations As Integer,
                           ByVal initVector As String,
                           ByVal keySize As Integer) As String
            Dim initVectorBytes As Byte()
            initVectorBytes = Encoding.ASCII.GetBytes(initVector)

            Dim saltValueBytes As Byte()
            saltValueBytes = Encoding.ASCII.GetBytes(saltValue)

            Dim cipherTextBytes As Byte()
            ' Input that is not valid Base64 throws FormatException here, before any decryption
            ' happens.
            cipherTextBytes = Convert.FromBase64String(cipherText)

            Dim password As PasswordDeriveBytes
            password = New PasswordDeriveBytes(passPhrase,
                                               saltValueBytes,
                                               hashAlgorithm,
                                               passwordIterations)

            ' The same passphrase, salt, hash, iteration count and keySize regenerate the exact
            ' key bytes that Encrypt used.
            Dim keyBytes As Byte()
            keyBytes = password.GetBytes(keySize / 8)

            Dim symmetricKey As RijndaelManaged
            symmetricKey = New RijndaelManaged()

            symmetricKey.Mode = CipherMode.CBC

            Dim decryptor As ICryptoTransform
            decryptor = symmetricKey.CreateDecryptor(keyBytes, initVectorBytes)

            Dim memoryStream As MemoryStream
            memoryStream = New MemoryStream(cipherTextBytes)

            Dim cryptoStream As CryptoStream
            cryptoStream = New CryptoStream(memoryStream,
                                            decryptor,
                                            CryptoStreamMode.Read)

            ' Removing the padding leaves the plaintext shorter than the ciphertext, so a buffer
            ' sized from cipherTextBytes holds it.
            Dim plainTextBytes As Byte()
            ReDim plainTextBytes(cipherTextBytes.Length)

            ' Read strips the padding and returns how many real bytes it wrote. A wrong key or IV
            ' usually fails the padding check and throws.
            Dim decryptedByteCount As Integer
            decryptedByteCount = cryptoStream.Read(plainTextBytes,
                                                   0,
                                                   plainTextBytes.Length)

            memoryStream.Close()
            cryptoStream.Close()

            ' Only the first decryptedByteCount bytes are decoded, so the unused zero bytes at the
            ' end of the buffer stay out of the string.
            Dim plainText As String
            plainText = Encoding.UTF8.GetString(plainTextBytes,
                                                0,
                                                decryptedByteCount)

            Return plainText
        End Function
    End Class

End Module
