Public Class cEncryption

    Class TripleDES
        Dim key As Byte() = System.Text.Encoding.ASCII.GetBytes("TRIPLE_DES_KEY_24_BYTES!")

        Dim iv As Byte() = {65, 110, 68, 26, 69, 178, 200, 219}

        Function Encrypt(ByVal plainText As String) As Byte()

            Dim textConverter As New System.Text.UTF8Encoding()
            Dim inputInBytes As Byte()
            inputInBytes = textConverter.GetBytes(plainText)


            Dim desProvider As New System.Security.Cryptography.TripleDESCryptoServiceProvider()
            Dim encryptor As System.Security.Cryptography.ICryptoTransform
            encryptor = desProvider.CreateEncryptor(key, iv)


            Dim memStream As System.IO.MemoryStream
            Dim encryptStream As System.Security.Cryptography.CryptoStream
            memStream = New System.IO.MemoryStream()

            encryptStream = New System.Security.Cryptography.CryptoStream(memStream, encryptor, System.Security.Cryptography.CryptoStreamMode.Write)

            encryptStream.Write(inputInBytes, 0, inputInBytes.Length)
            encryptStream.FlushFinalBlock()


            Dim output As Byte()

            memStream.Position = 0
            ReDim output(memStream.Length - 1)

            memStream.Read(output, 0, memStream.Length)
            encryptStream.Close()

            Return output
        End Function

        Function Decrypt(ByVal inputInBytes As Byte()) As String
            Dim textConverter As New System.Text.UTF8Encoding()

            Dim desProvider As New System.Security.Cryptography.TripleDESCryptoServiceProvider()
            Dim decryptor As System.Security.Cryptography.ICryptoTransform
            decryptor = desProvider.CreateDecryptor(key, iv)

            Dim memStream As System.IO.MemoryStream
            Dim decryptStream As System.Security.Cryptography.CryptoStream
            memStream = New System.IO.MemoryStream()

            decryptStream = New System.Security.Cryptography.CryptoStream(memStream, decryptor, System.Security.Cryptography.CryptoStreamMode.Write)

            decryptStream.Write(inputInBytes, 0, inputInBytes.Length)
            decryptStream.FlushFinalBlock()

            Dim output As Byte()

            memStream.Position = 0
            ReDim output(memStream.Length - 1)

            memStream.Read(output, 0, memStream.Length)
            decryptStream.Close()

            Dim converter As New System.Text.UTF8Encoding()
            Return converter.GetString(output)
        End Function
    End Class

End Class

' ************************************************************************
' *
' *  System.Security.Cryptography.DESCryptoServiceProvider
' *
' *  The following class offers access to the Data Encryption Standard
' *  block cypher.  IMPORTANT:
' *
' *  64bit DES has fallen beyond tolerance level for secure data communication.
' *  Be sure to use no less than 128bit encryption for all sensitive data.
' *  Triple DES (3DES) still provides marginal industry-accepted security but
' *  I suggest you move to AES (advanced encryption spec) which is fast,
' *  license-free and endorsed by the US government.
' *
' *  For other security platforms see:
' *
' *      System.Security.Cryptography.TripleDESCryptoServiceProvider
' *      System.Security.Cryptography.RijndaelManaged
' *
' ************************************************************************
' *
' *  usage:
' *      call encrypt passing in your string, or decrypt passing in the bytes
' *
' *  encrypt constraints: 
' *      input string; 
' *      output = byte array
' *
' *  decrypt constraints: 
' *      input = byte array; 
' *      output string
' *
' ************************************************************************
Public Class DESEncryption

    ' ********************************************************************
    ' *
    ' *  note: should be 8 bytes exactly
    ' *
    ' ********************************************************************

    Private key() As Byte = System.Text.Encoding.ASCII.GetBytes("DESKEY08")


    ' ********************************************************************
    ' *
    ' *  note: should be 8 bytes exactly
    ' *
    ' ********************************************************************

    Private iv() As Byte = {65, 110, 68, 26, 69, 178, 200, 219}


    ' ********************************************************************
    ' *
    ' *  convert the string into a byte array, encrypt, then output byte array
    ' *
    ' *  input: string
    ' *  output: byte array
    ' *
    ' ********************************************************************
    Function Encrypt(ByVal plainText As String) As Byte()


        ' the string must be converted to a byte array since the
        ' encryption is performed against a set of bytes
        Dim textConverter As New System.Text.UTF8Encoding()
        Dim inputInBytes As Byte()
        inputInBytes = textConverter.GetBytes(plainText)

        ' we are about to call upon Microsoft's .NET DES provider in the Security.Cryptography 
        ' namespace to do our heavy lifting.  We tell our encryption provider to 
        ' create an Encryptor object which we will then use to encrypt our array of bytes.  
        ' We use a "CryptoStream" object as our buffer in this function.

        Dim desProvider As New System.Security.Cryptography.DESCryptoServiceProvider()
        Dim encryptor As System.Security.Cryptography.ICryptoTransform

        encryptor = desProvider.CreateEncryptor(key, iv)


        ' bind a memory stream and our encryptor to the CryptoStream object
        Dim memStream As System.IO.MemoryStream
        Dim encryptStream As System.Security.Cryptography.CryptoStream
        memStream = New System.IO.MemoryStream()

        encryptStream = New _
            System.Security.Cryptography.CryptoStream(memStream, encryptor, _
            System.Security.Cryptography.CryptoStreamMode.Write)

        ' write the byte array to the stream and flush it (order does matter)
        ' the mode of the stream tells it to encrypt the passed in bytes as they
        ' are piped through to the MemoryStream
        encryptStream.Write(inputInBytes, 0, inputInBytes.Length)
        encryptStream.FlushFinalBlock()


        ' *** Read the (now) encrypted bytes out of the memory stream and close
        ' *** the encryption stream

        Dim output As Byte()

        memStream.Position = 0
        ReDim output(memStream.Length - 1)

        memStream.Read(output, 0, memStream.Length)
        encryptStream.Close()


        ' functions can only return one object so we'll return an array of bytes
        Return output

    End Function ' Encrypt(string) as byte()

    ' ********************************************************************
    ' *
    ' *  given an encrypted byte array, unencrypt and return a string
    ' *
    ' *  mechanics are identitical to encrypt above
    ' *
    ' *  input: byte array
    ' *  output: string
    ' *
    ' ********************************************************************
    Function Decrypt(ByVal inputInBytes As Byte()) As String
        Dim textConverter As New System.Text.UTF8Encoding()

        Dim desProvider As New System.Security.Cryptography.DESCryptoServiceProvider()
        Dim decryptor As System.Security.Cryptography.ICryptoTransform
        decryptor = desProvider.CreateDecryptor(key, iv)

        Dim memStream As System.IO.MemoryStream
        Dim decryptStream As System.Security.Cryptography.CryptoStream
        memStream = New System.IO.MemoryStream()

        decryptStream = New _
            System.Security.Cryptography.CryptoStream(memStream, decryptor, _
            System.Security.Cryptography.CryptoStreamMode.Write)

        decryptStream.Write(inputInBytes, 0, inputInBytes.Length)
        decryptStream.FlushFinalBlock()


        Dim output As Byte()

        memStream.Position = 0
        ReDim output(memStream.Length - 1)

        memStream.Read(output, 0, memStream.Length)
        decryptStream.Close()

        Dim converter As New System.Text.UTF8Encoding()
        Return converter.GetString(output)
    End Function ' decrypt(byte()) as String

End Class
' ************************************************************************
' *
' *  Data Encryption Standard (DES)
' *
' ************************************************************************
' *
' *  As a reversible encryption algorithm, DES introduces a shared
' *  secret architectual complexity. Where the algoritm is a hard-coded
' *  constant across all clients, it amounts to a private key. You
' *  therefore should distribute the compiled binary of your encryption
' *  class only to trusted clients. For higher security consider
' *  using a public key algorithm.
' *
' *  @see DESEncryption class for use.
' ************************************************************************
