Imports System.IO
Imports System.Text
Imports System.Security.Cryptography
Public Class Crypt
    ' 1st Key
    Dim TheKey() As Byte = {&H1, &H2, &H3, &H4, &H5, &H6, &H7, &H8}
	''' <summary>
	''' The caller supplies this vector; License fills it with the ASCII bytes of its private key.
	''' It must be 8 bytes long, which is the DES block size.
	''' </summary>
	Protected Friend Vector() As Byte

    ''' <summary>
    ''' Returns the ciphertext as Base64. Empty input returns "", and so does a
    ''' CryptographicException, so the caller cannot tell those cases apart.
    ''' </summary>
    Protected Friend Function Encrypt(ByVal message As String) As String

        ' This function encrypts a message and returns the encrypted string
        Dim DES As New DESCryptoServiceProvider
        Dim buffer() As Byte
        Dim mstream As New MemoryStream
        Dim cstream As CryptoStream
        Dim EncryptedMessage() As Byte


        If message = "" Then

            Return ""

        Else

            ' ASCII turns any non-ASCII character into "?", so such characters do not survive a
            ' round trip.
            buffer = System.Text.ASCIIEncoding.ASCII.GetBytes(message)

            Try
                ' In write mode, plaintext pushed in is encrypted and the ciphertext collects in
                ' mstream.
                cstream = New CryptoStream(mstream, DES.CreateEncryptor(TheKey, Vector), CryptoStreamMode.Write)
                cstream.Write(buffer, 0, buffer.Length)
                ' This step pads the data and emits the last block; without it ToArray would miss
                ' that block. A 10-byte message pads to 16 bytes, which gives 24 Base64
                ' characters.
                cstream.FlushFinalBlock()

                EncryptedMessage = mstream.ToArray()

                mstream.Close()
                cstream.Close()


            Catch ex As CryptographicException

                Return ""
            End Try

            Return Convert.ToBase64String(EncryptedMessage)

        End If


    End Function

    ''' <summary>
    ''' Reverses Encrypt: it decodes the Base64 text, decrypts it with the same key and Vector, and
    ''' reads the bytes back as ASCII.
    ''' </summary>
    Protected Friend Function Decrypt(ByVal message As String) As String

        ' This function decrypts a given string and returns the plain text string
        Dim DES As New DESCryptoServiceProvider
        Dim buffer() As Byte
        Dim mstream As New MemoryStream
        Dim cstream As CryptoStream

        If message = "" Then
            Return ""

        Else

            Try

                buffer = Convert.FromBase64String(message)

            Catch ex As System.FormatException
                ' Text that is not valid Base64 gives "" rather than an exception.
                Return ""
            End Try


            Dim DecryptedMessage() As Byte
            Try
                cstream = New CryptoStream(mstream, DES.CreateDecryptor(TheKey, Vector), CryptoStreamMode.Write)
                cstream.Write(buffer, 0, buffer.Length)
                ' Padding is checked and removed here. A key or vector that differs from the one
                ' used to encrypt usually fails here and leads to "".
                cstream.FlushFinalBlock()

                DecryptedMessage = mstream.ToArray()

                mstream.Close()
                cstream.Close()
			Catch ex As CryptographicException
                Return ""
			End Try

            Return System.Text.ASCIIEncoding.ASCII.GetString(DecryptedMessage)
        End If

    End Function

End Class
