Imports System.Security.Cryptography
Imports System.Text

Module modHashing

    Sub test()
        ' Create a plaintext secret.
        Dim plainSecret As String = "myP@5sw0rd"

        ' Create hash values of a secret computed by different hash algorithms.
        Dim hashMD5 As String = SimpleHash.ComputeHash(plainSecret, "MD5", Nothing)
        Dim hashSHA1 As String = SimpleHash.ComputeHash(plainSecret, "SHA1", Nothing)
        Dim hashSHA256 As String = SimpleHash.ComputeHash(plainSecret, "SHA256", Nothing)
        Dim hashSHA384 As String = SimpleHash.ComputeHash(plainSecret, "SHA384", Nothing)
        Dim hashSHA512 As String = SimpleHash.ComputeHash(plainSecret, "SHA512", Nothing)

        Console.WriteLine("COMPUTING HASH VALUES")
        Console.WriteLine("")
        Console.WriteLine("MD5   : {0}", hashMD5)
        Console.WriteLine("SHA1  : {0}", hashSHA1)
        Console.WriteLine("SHA256: {0}", hashSHA256)
        Console.WriteLine("SHA384: {0}", hashSHA384)
        Console.WriteLine("SHA512: {0}", hashSHA512)

        Console.WriteLine("")
        Console.WriteLine("COMPARING PASSWORD HASHES")
        Console.WriteLine("")
        Console.WriteLine("MD5    (good): {0}", SimpleHash.VerifyHash(plainSecret, "MD5", hashMD5).ToString)
        Console.WriteLine("MD5    (bad) : {0}", SimpleHash.VerifyHash("password", "MD5", hashMD5).ToString)
        Console.WriteLine("SHA1   (good): {0}", SimpleHash.VerifyHash(plainSecret, "SHA1", hashSHA1).ToString)
        Console.WriteLine("SHA1   (bad) : {0}", SimpleHash.VerifyHash("password", "SHA1", hashSHA1).ToString)
        Console.WriteLine("SHA256 (good): {0}", SimpleHash.VerifyHash(plainSecret, "SHA256", hashSHA256).ToString)
        Console.WriteLine("SHA256 (bad) : {0}", SimpleHash.VerifyHash("password", "SHA256", hashSHA256).ToString)
        Console.WriteLine("SHA384 (good): {0}", SimpleHash.VerifyHash(plainSecret, "SHA384", hashSHA384).ToString)
        Console.WriteLine("SHA384 (bad) : {0}", SimpleHash.VerifyHash("password", "SHA384", hashSHA384).ToString)
        Console.WriteLine("SHA512 (good): {0}", SimpleHash.VerifyHash(plainSecret, "SHA512", hashSHA512).ToString)
        Console.WriteLine("SHA512 (bad) : {0}", SimpleHash.VerifyHash("password", "SHA512", hashSHA512).ToString)

    End Sub


    Public Class SimpleHash

        Public Shared Function ComputeHash(ByVal plainText As String, _
                                           ByVal hashAlgorithm As String, _
                                           ByVal saltBytes() As Byte) As String

            ' If salt is not specified, generate it on the fly.
            If saltBytes Is Nothing Then

                ' Define min and max salt sizes.
                Dim minSaltSize As Integer
                Dim maxSaltSize As Integer

                minSaltSize = 4
                maxSaltSize = 8

                ' Generate a random number for the size of the salt.
                Dim random As Random = New Random()
                Dim saltSize As Integer
                saltSize = random.Next(minSaltSize, maxSaltSize)

                ' Allocate a byte array, which will hold the salt.
                saltBytes = New Byte(saltSize - 1) {}

                ' Initialize a random number generator.
                Dim rng As RNGCryptoServiceProvider = New RNGCryptoServiceProvider()

                ' Fill the salt with cryptographically strong byte values.
                rng.GetNonZeroBytes(saltBytes)
            End If

            ' Convert plain text into a byte array.
            Dim plainTextBytes As Byte()
            plainTextBytes = Encoding.UTF8.GetBytes(plainText)

            ' Allocate array, which will hold plain text and salt.
            Dim plainTextWithSaltBytes() As Byte = _
                    New Byte(plainTextBytes.Length + saltBytes.Length - 1) {}

            ' Copy plain text bytes into resulting array.
            Dim I As Integer
            For I = 0 To plainTextBytes.Length - 1
                plainTextWithSaltBytes(I) = plainTextBytes(I)
            Next I

            ' Append salt bytes to the resulting array.
            For I = 0 To saltBytes.Length - 1
                plainTextWithSaltBytes _
                    (plainTextBytes.Length + I) = _
                            saltBytes(I)
            Next I

            If hashAlgorithm Is Nothing Then hashAlgorithm = ""

            ' Make sure hashing algorithm name is specified.
            Dim hash As HashAlgorithm
            Select Case hashAlgorithm.ToUpper
                Case "SHA1"
                    hash = New SHA1Managed()

                Case "SHA256"
                    hash = New SHA256Managed()

                Case "SHA384"
                    hash = New SHA384Managed()

                Case "SHA512"
                    hash = New SHA512Managed()

                Case Else
                    hash = New MD5CryptoServiceProvider()

            End Select

            ' Compute hash value of our plain text with appended salt.
            Dim hashBytes As Byte()
            hashBytes = hash.ComputeHash(plainTextWithSaltBytes)

            ' Create array which will hold hash and original salt bytes.
            Dim hashWithSaltBytes() As Byte = _
                            New Byte(hashBytes.Length + saltBytes.Length - 1) {}

            ' Copy hash bytes into resulting array.
            For I = 0 To hashBytes.Length - 1
                hashWithSaltBytes(I) = hashBytes(I)
            Next I

            ' Append salt bytes to the result.
            For I = 0 To saltBytes.Length - 1
                hashWithSaltBytes _
                    (hashBytes.Length + I) = _
                        saltBytes(I)
            Next I

            ' Convert result into a base64-encoded string.
            Dim hashValue As String
            hashValue = Convert.ToBase64String(hashWithSaltBytes)

            ' Return the result.
            ComputeHash = hashValue
        End Function

        Public Shared Function VerifyHash(ByVal plainText As String, _
                                          ByVal hashAlgorithm As String, _
                                          ByVal hashValue As String) As Boolean
            ' Convert base64-encoded hash value into a byte array.
            Dim hashWithSaltBytes() As Byte = _
                                Convert.FromBase64String(hashValue)

            ' We must know size of hash (without salt).
            Dim hashSizeInBits As Integer
            Dim hashSizeInBytes As Integer

            If hashAlgorithm Is Nothing Then hashAlgorithm = ""

            ' Make sure hashing algorithm name is specified.
            Select Case hashAlgorithm.ToUpper
                Case "SHA1"
                    hashSizeInBits = 160

                Case "SHA256"
                    hashSizeInBits = 256

                Case "SHA384"
                    hashSizeInBits = 384

                Case "SHA512"
                    hashSizeInBits = 512

                Case Else
                    hashSizeInBits = 128

            End Select

            ' Convert size of hash from bits to bytes.
            hashSizeInBytes = hashSizeInBits / 8

            ' Make sure that the specified hash value is long enough.
            If hashWithSaltBytes.Length < hashSizeInBytes Then Return False


            ' Allocate array to hold original salt bytes retrieved from hash.
            Dim saltBytes() As Byte = _
                    New Byte(hashWithSaltBytes.Length - hashSizeInBytes - 1) {}

            ' Copy salt from the end of the hash to the new array.
            For I As Integer = 0 To saltBytes.Length - 1
                saltBytes(I) = hashWithSaltBytes(hashSizeInBytes + I)
            Next I

            ' Compute a new hash string.
            Dim expectedHashString As String
            expectedHashString = ComputeHash(plainText, hashAlgorithm, saltBytes)

            ' If the computed hash matches the specified hash,
            ' the plain text value must be correct.
            Return (hashValue = expectedHashString)
        End Function
    End Class
End Module
