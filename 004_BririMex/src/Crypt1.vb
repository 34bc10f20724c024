Imports System.Text
Imports System.Security.Cryptography
Imports System.IO


Public Class Crypt1

    ''' <summary>
    ''' This key differs from the one in Crypt, so text encrypted by one class cannot be read back
    ''' by the other.
    ''' </summary>
    Dim TheKey As Byte() = {8, 7, 6, 5, 4, 3, 2, 1}
    ''' <summary>
    ''' Unlike Crypt, the vector is fixed, so this class needs no setup and the same message always
    ''' encrypts to the same text.
    ''' </summary>
    Dim Vector As Byte() = {33, 67, 101, 135, 169, 203, 237, 255}

    Protected Friend Function Encrypt(ByVal message As String) As String
        Dim des As New DESCryptoServiceProvider()
        Dim mStream As New MemoryStream()
        Dim cryptoStream As CryptoStream
        Dim data As Byte()
        Dim result As String

        ' Nothing or empty input returns "" without touching DES.
        If message = "" Then
            Return ""
        End If

        data = Encoding.ASCII.GetBytes(message)
        Try

            cryptoStream = New CryptoStream(mStream, des.CreateEncryptor(TheKey, Vector), CryptoStreamMode.Write)

            cryptoStream.Write(data, 0, data.Length)
            ' Without this flush the padded last block is never written and the output would be
            ' cut short.
            cryptoStream.FlushFinalBlock()
            result = Convert.ToBase64String(mStream.ToArray)
            mStream.Close()
            cryptoStream.Close()
        Catch ex As CryptographicException
            MessageBox.Show(ex.Message.ToString)
            Return ""
        End Try
        'Return the result string of our encrypted data
        Return result
    End Function

    Protected Friend Function Decrypt(ByVal message As String) As String
        Dim des As New DESCryptoServiceProvider

        Dim mStream As New MemoryStream
        Dim cryptoStream As CryptoStream

        Dim result As String
        Dim data As Byte()

        If message = "" Then
            Return ""
        End If

        Try
            ' Bad Base64 yields "" with no message box.
            data = Convert.FromBase64String(message)
        Catch ex As FormatException
            Return ""
        End Try

        Try
            cryptoStream = New CryptoStream(mStream, des.CreateDecryptor(TheKey, Vector), CryptoStreamMode.Write)

            cryptoStream.Write(data, 0, data.Length)
            ' Mismatched or altered ciphertext typically throws here at the padding check, which
            ' is shown in a message box before returning "".
            cryptoStream.FlushFinalBlock()
            ' Decoded as ASCII to mirror the encoding used in Encrypt.
            result = Encoding.ASCII.GetString(mStream.ToArray)
            mStream.Close()
            cryptoStream.Close()
        Catch ex As CryptographicException
            MessageBox.Show(ex.Message.ToString)
            Return ""
        End Try
        Return result
    End Function

End Class
