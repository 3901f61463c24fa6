' Encrypts or decrypts a whole file into another file with a Rijndael cipher whose key and IV are
' derived from a password and salt by PBKDF2. EncryptFile and DecryptFile build the same algorithm
' through GetAlgorithm, so a matching salt and password let decryption reverse encryption. Both
' pass their transform to HandleCryptoWork, which reads the whole source through FileToByteArr and
' writes it out through a CryptoStream.
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

Public Module FileEncryption
    Public Sub EncryptFile(ByVal fileName As String, ByVal encryptedFileName As String, ByVal salt As String, ByVal password As String)
        Dim algorithm As SymmetricAlgorithm = GetAlgorithm(salt, password)
        Dim method As ICryptoTransform = algorithm.CreateEncryptor()
        HandleCryptoWork(fileName, encryptedFileName, method)
    End Sub

    Public Sub DecryptFile(ByVal fileName As String, ByVal decryptedFileName As String, ByVal salt As String, ByVal password As String)
        Dim algorithm As SymmetricAlgorithm = GetAlgorithm(salt, password)
        Dim method As ICryptoTransform = algorithm.CreateDecryptor()
        HandleCryptoWork(fileName, decryptedFileName, method)
    End Sub

    Private Sub HandleCryptoWork(ByVal fileName As String, ByVal encryptionFileName As String, ByVal method As ICryptoTransform)
        Dim arr As Byte() = FileToByteArr(fileName)
        ' FileMode.Create makes or overwrites the target before any bytes are transformed.
        Dim encryptionStream = New FileStream(encryptionFileName, FileMode.Create, FileAccess.Write)
        Try
            Dim encryptStream = New CryptoStream(encryptionStream, method, CryptoStreamMode.Write)
            encryptStream.Write(arr, 0, arr.Length)
            ' Closing the CryptoStream flushes the final padded block, so it must happen before
            ' the underlying FileStream closes.
            encryptStream.Close()
        Finally
            encryptionStream.Close()
        End Try
        method.Dispose()
    End Sub

    Private Function GetAlgorithm(ByVal salt As String, ByVal password As String) As SymmetricAlgorithm
        Dim saltBytes As Byte() = Encoding.ASCII.GetBytes(salt)
        Dim key = New Rfc2898DeriveBytes(password, saltBytes)
        Dim algorithm = New RijndaelManaged()
        ' Key and IV come one after another from the same derived byte stream: with the default
        ' 256-bit key and 128-bit block, the first 32 bytes become the key and the next 16 the IV.
        algorithm.Key = key.GetBytes(CInt(algorithm.KeySize / 8))
        algorithm.IV = key.GetBytes(CInt(algorithm.BlockSize / 8))
        Return algorithm
    End Function

    Private Function FileToByteArr(ByVal file As String) As Byte()
        Using fileStream = New FileStream(file, FileMode.Open, FileAccess.Read)
            ' The upper bound is Length - 1, so the array holds exactly Length bytes; an empty
            ' file yields a zero-length array.
            Dim bytes = New Byte(CInt(fileStream.Length - 1)) {}
            fileStream.Read(bytes, 0, bytes.Length)
            Return bytes
        End Using
    End Function
End Module
