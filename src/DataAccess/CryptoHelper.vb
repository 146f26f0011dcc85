Imports System.Security.Cryptography
Imports System.Text
Namespace DataAccess
''' <summary>
''' All five cipher pairs are Shared, so callers use them without an instance. EncryptPreset,
''' OLD_EncryptText and EncryptText apply the same AES-style settings. Output from any of them can
''' be read by DecryptPreset, OLD_DecryptText or DecryptText.
''' </summary>
Public Class CryptoHelper
    Inherits RuntimeHost
    ''' <summary>
    ''' Combined with each caller's Word: it goes before Word when hashing the key and after Word
    ''' when hashing the IV. Changing it makes every string already encrypted by this class
    ''' unreadable.
    ''' </summary>
    Private Shared PalabraBase As String = "REPLACE_WITH_KEY_BASE"
    ''' <summary>
    ''' Null or empty input returns String.Empty without encrypting. The key and IV come only from
    ''' PalabraBase and Word, so the same cmd and Word always give the same standard Base64 string.
    ''' A 5-byte command pads to one 16-byte block and comes back as 24 characters.
    ''' </summary>
    Public Shared Function EncryptPreset(ByVal cmd As String, ByVal Word As String) As String
        If String.IsNullOrEmpty(cmd) Then
            Return String.Empty
        End If

        Dim clearBytes As Byte() = System.Text.Encoding.UTF8.GetBytes(cmd)
        Using encryptor As RijndaelManaged = New RijndaelManaged()
            Using sha As SHA256CryptoServiceProvider = New SHA256CryptoServiceProvider()
                ' SHA-256 yields 32 bytes, so Rijndael runs with a 256-bit key.
                Dim key As Byte() = sha.ComputeHash(System.Text.Encoding.UTF8.GetBytes((PalabraBase & Word)))
                encryptor.Key = key
            End Using

            Using md5 As MD5CryptoServiceProvider = New MD5CryptoServiceProvider()
                ' MD5 yields 16 bytes, which matches Rijndael's default 128-bit block and so is a
                ' valid CBC IV. Reversing the concatenation order gives the IV a different hash
                ' input from the key.
                Dim iv As Byte() = md5.ComputeHash(System.Text.Encoding.UTF8.GetBytes((Word & PalabraBase)))
                encryptor.IV = iv
            End Using

            encryptor.Mode = CipherMode.CBC
            ' PKCS7 always adds 1 to 16 bytes, so the ciphertext grows to the next multiple of 16
            ' above the input length. A 16-byte input becomes 32 bytes.
            encryptor.Padding = PaddingMode.PKCS7
            Using transform As ICryptoTransform = encryptor.CreateEncryptor()
                Dim encBytes As Byte() = transform.TransformFinalBlock(clearBytes, 0, clearBytes.Length)
                Return Convert.ToBase64String(encBytes)
            End Using
        End Using

    End Function

    ''' <summary>
    ''' Tries the same Rijndael CBC settings used by the encrypt methods first. Only a
    ''' CryptographicException, typically a padding failure under a wrong Word, triggers the
    ''' TripleDES ECB retry. Malformed Base64 raises FormatException, skips the retry and reaches
    ''' the outer catch. Every failure returns the literal "Invalid Key", so callers detect failure
    ''' by comparing against that text.
    ''' </summary>
    Public Shared Function DecryptPreset(ByVal cryptedCMD As String, ByVal Word As String) As String
        If String.IsNullOrEmpty(cryptedCMD) Then
            Return String.Empty
        End If

        Try
            Dim cipherBytes As Byte() = Convert.FromBase64String(cryptedCMD)
            Using encryptor As RijndaelManaged = New RijndaelManaged()
                Using sha As SHA256CryptoServiceProvider = New SHA256CryptoServiceProvider()
                    Dim key As Byte() = sha.ComputeHash(System.Text.Encoding.UTF8.GetBytes((PalabraBase & Word)))
                    encryptor.Key = key
                End Using

                Using md5 As MD5CryptoServiceProvider = New MD5CryptoServiceProvider()
                    Dim iv As Byte() = md5.ComputeHash(System.Text.Encoding.UTF8.GetBytes((Word & PalabraBase)))
                    encryptor.IV = iv
                End Using

                encryptor.Mode = CipherMode.CBC
                encryptor.Padding = PaddingMode.PKCS7
                Using transform As ICryptoTransform = encryptor.CreateDecryptor()
                    Dim clearBytes As Byte() = transform.TransformFinalBlock(cipherBytes, 0, cipherBytes.Length)
                    Return System.Text.Encoding.UTF8.GetString(clearBytes)
                End Using
            End Using
        Catch ex As CryptographicException
            ' Second attempt reads bytes produced by TripleDES in ECB mode, keyed by an MD5 hash
            ' of PalabraBase & Word. ECB uses no IV. A wrong Word under CBC usually fails the
            ' padding check and lands here, but it can also pass the check and return unreadable
            ' text instead.
            Try
                Dim cipherBytes As Byte() = Convert.FromBase64String(cryptedCMD)
                Using encryptor As TripleDESCryptoServiceProvider = New TripleDESCryptoServiceProvider()

                    Using md5 As MD5CryptoServiceProvider = New MD5CryptoServiceProvider()
                        ' The 16-byte MD5 hash is used directly as a two-part TripleDES key.
                        encryptor.Key = md5.ComputeHash(System.Text.Encoding.UTF8.GetBytes((PalabraBase & Word)))
                    End Using

                    encryptor.Mode = CipherMode.ECB
                    encryptor.Padding = PaddingMode.PKCS7
                    Using transform As ICryptoTransform = encryptor.CreateDecryptor()
                        Dim clearBytes As Byte() = transform.TransformFinalBlock(cipherBytes, 0, cipherBytes.Length)
                        Return System.Text.Encoding.UTF8.GetString(clearBytes)
                    End Using
                End Using
            Catch ex2 As Exception
                ' Any failure of the fallback, including bad padding or a length that is not a
                ' multiple of 8, ends in the same marker string.
                Return "Invalid Key"
            End Try

        Catch ex3 As Exception
            Return "Invalid Key"
        End Try

    End Function
    ''' <summary>
    ''' Follows exactly the same steps as EncryptPreset and EncryptText before their final encoding.
    ''' For equal inputs its output is identical to EncryptPreset's.
    ''' </summary>
    Public Shared Function OLD_EncryptText(ByVal cmd As String, ByVal Word As String) As String
        If String.IsNullOrEmpty(cmd) Then
            Return String.Empty
        End If

        Dim clearBytes As Byte() = System.Text.Encoding.UTF8.GetBytes(cmd)
        Using encryptor As RijndaelManaged = New RijndaelManaged()
            Using sha As SHA256CryptoServiceProvider = New SHA256CryptoServiceProvider()
                Dim key As Byte() = sha.ComputeHash(System.Text.Encoding.UTF8.GetBytes((PalabraBase & Word)))
                encryptor.Key = key
            End Using

            Using md5 As MD5CryptoServiceProvider = New MD5CryptoServiceProvider()
                Dim iv As Byte() = md5.ComputeHash(System.Text.Encoding.UTF8.GetBytes((Word & PalabraBase)))
                encryptor.IV = iv
            End Using

            encryptor.Mode = CipherMode.CBC
            encryptor.Padding = PaddingMode.PKCS7
            Using transform As ICryptoTransform = encryptor.CreateEncryptor()
                Dim encBytes As Byte() = transform.TransformFinalBlock(clearBytes, 0, clearBytes.Length)
                Return Convert.ToBase64String(encBytes)
            End Using
        End Using

    End Function

    ''' <summary>
    ''' Same two-stage decrypt as DecryptPreset, reading standard Base64 that contains '+', '/' and
    ''' '=' padding.
    ''' </summary>
    Public Shared Function OLD_DecryptText(ByVal cryptedText As String, ByVal Word As String) As String
        If String.IsNullOrEmpty(cryptedText) Then
            Return String.Empty
        End If

        Try
            Dim cipherBytes As Byte() = Convert.FromBase64String(cryptedText)
            Using encryptor As RijndaelManaged = New RijndaelManaged()
                Using sha As SHA256CryptoServiceProvider = New SHA256CryptoServiceProvider()
                    Dim key As Byte() = sha.ComputeHash(System.Text.Encoding.UTF8.GetBytes((PalabraBase & Word)))
                    encryptor.Key = key
                End Using

                Using md5 As MD5CryptoServiceProvider = New MD5CryptoServiceProvider()
                    Dim iv As Byte() = md5.ComputeHash(System.Text.Encoding.UTF8.GetBytes((Word & PalabraBase)))
                    encryptor.IV = iv
                End Using

                encryptor.Mode = CipherMode.CBC
                encryptor.Padding = PaddingMode.PKCS7
                Using transform As ICryptoTransform = encryptor.CreateDecryptor()
                    Dim clearBytes As Byte() = transform.TransformFinalBlock(cipherBytes, 0, cipherBytes.Length)
                    Return System.Text.Encoding.UTF8.GetString(clearBytes)
                End Using
            End Using
        Catch ex As CryptographicException
            Try
                Dim cipherBytes As Byte() = Convert.FromBase64String(cryptedText)
                Using encryptor As TripleDESCryptoServiceProvider = New TripleDESCryptoServiceProvider()
                    Using md5 As MD5CryptoServiceProvider = New MD5CryptoServiceProvider()
                        encryptor.Key = md5.ComputeHash(System.Text.Encoding.UTF8.GetBytes((PalabraBase & Word)))
                    End Using

                    encryptor.Mode = CipherMode.ECB
                    encryptor.Padding = PaddingMode.PKCS7
                    Using transform As ICryptoTransform = encryptor.CreateDecryptor()
                        Dim clearBytes As Byte() = transform.TransformFinalBlock(cipherBytes, 0, cipherBytes.Length)
                        Return System.Text.Encoding.UTF8.GetString(clearBytes)
                    End Using
                End Using
            Catch ex2 As Exception
                Return "Invalid Key"
            End Try

        Catch ex3 As Exception
            Return "Invalid Key"
        End Try

    End Function

    ''' <summary>
    ''' Uses the same cipher as EncryptPreset but makes the Base64 safe for URLs and file names. '+'
    ''' becomes '-', '/' becomes '_', and trailing '=' characters are removed. Only DecryptText
    ''' reverses this encoding.
    ''' </summary>
    Public Shared Function EncryptText(ByVal cmd As String, ByVal Word As String) As String
        If String.IsNullOrEmpty(cmd) Then
            Return String.Empty
        End If

        Dim clearBytes As Byte() = System.Text.Encoding.UTF8.GetBytes(cmd)
        Using encryptor As RijndaelManaged = New RijndaelManaged()
            Using sha As SHA256CryptoServiceProvider = New SHA256CryptoServiceProvider()
                Dim key As Byte() = sha.ComputeHash(System.Text.Encoding.UTF8.GetBytes((PalabraBase & Word)))
                encryptor.Key = key
            End Using

            Using md5 As MD5CryptoServiceProvider = New MD5CryptoServiceProvider()
                Dim iv As Byte() = md5.ComputeHash(System.Text.Encoding.UTF8.GetBytes((Word & PalabraBase)))
                encryptor.IV = iv
            End Using

            encryptor.Mode = CipherMode.CBC
            encryptor.Padding = PaddingMode.PKCS7
            Using transform As ICryptoTransform = encryptor.CreateEncryptor()
                Dim encBytes As Byte() = transform.TransformFinalBlock(clearBytes, 0, clearBytes.Length)
                ' 16 cipher bytes encode to 24 characters ending in "==". After trimming, 22
                ' characters remain.
                Return Convert.ToBase64String(encBytes).Replace("+", "-").Replace("/", "_").TrimEnd("="c)
            End Using
        End Using

    End Function

    ''' <summary>
    ''' Reverses EncryptText's character swaps and restores the stripped padding, then decrypts as
    ''' DecryptPreset does. Standard Base64 also passes through unchanged, so output from
    ''' EncryptPreset can be read here too. cipherBytes is declared outside the Try so the fallback
    ''' can reuse the decoded bytes without decoding again.
    ''' </summary>
    Public Shared Function DecryptText(ByVal cryptedText As String, ByVal Word As String) As String
        If String.IsNullOrEmpty(cryptedText) Then
            Return String.Empty
        End If
        Dim cipherBytes As Byte() = Nothing
        Try

            Dim incoming As String = cryptedText.Replace("-", "+").Replace("_", "/")
            ' Pads the length up to a multiple of 4. For 22 characters, 22 Mod 4 = 2 and (4 - 2)
            ' Mod 4 = 2, so "==" is added. For 24 characters, (4 - 0) Mod 4 = 0 adds nothing. A
            ' length with remainder 1 gets three '=', which FromBase64String rejects, so it falls
            ' to the outer catch.
            incoming += New String("="c, (4 - incoming.Length Mod 4) Mod 4)
            cipherBytes = Convert.FromBase64String(incoming)
            Using encryptor As RijndaelManaged = New RijndaelManaged()
                Using sha As SHA256CryptoServiceProvider = New SHA256CryptoServiceProvider()
                    Dim key As Byte() = sha.ComputeHash(System.Text.Encoding.UTF8.GetBytes((PalabraBase & Word)))
                    encryptor.Key = key
                End Using

                Using md5 As MD5CryptoServiceProvider = New MD5CryptoServiceProvider()
                    Dim iv As Byte() = md5.ComputeHash(System.Text.Encoding.UTF8.GetBytes((Word & PalabraBase)))
                    encryptor.IV = iv
                End Using

                encryptor.Mode = CipherMode.CBC
                encryptor.Padding = PaddingMode.PKCS7
                Using transform As ICryptoTransform = encryptor.CreateDecryptor()
                    Dim clearBytes As Byte() = transform.TransformFinalBlock(cipherBytes, 0, cipherBytes.Length)
                    Return System.Text.Encoding.UTF8.GetString(clearBytes)
                End Using
            End Using
        Catch ex As CryptographicException
            Try
                ' The fallback runs only on bytes already decoded above.
                If cipherBytes Is Nothing Then
                    Return "Invalid Key"
                End If
                Using encryptor As TripleDESCryptoServiceProvider = New TripleDESCryptoServiceProvider()

                    Using md5 As MD5CryptoServiceProvider = New MD5CryptoServiceProvider()
                        encryptor.Key = md5.ComputeHash(System.Text.Encoding.UTF8.GetBytes((PalabraBase & Word)))
                    End Using

                    encryptor.Mode = CipherMode.ECB
                    encryptor.Padding = PaddingMode.PKCS7
                    Using transform As ICryptoTransform = encryptor.CreateDecryptor()
                        Dim clearBytes As Byte() = transform.TransformFinalBlock(cipherBytes, 0, cipherBytes.Length)
                        ' Success here means the input was TripleDES ECB ciphertext rather than
                        ' the Rijndael CBC form.
                        Return System.Text.Encoding.UTF8.GetString(clearBytes)
                    End Using
                End Using
            Catch ex2 As Exception
                Return "Invalid Key"
            End Try

        Catch ex3 As Exception
            Return "Invalid Key"
        End Try

    End Function

End Class
End Namespace
