' STAND-IN: a small replacement for the maker's MaxSecurity library, which no package registry
' serves. It offers only what the suite calls: MySecurity.Crypt and MySecurity.DeCrypt.
' It is a real reversible cipher (AES-256-CBC with a key fixed in this stand-in and a random IV
' put in front of the cipher text, all written as Base64); it does not read what the maker's
' library wrote.
Public Class MySecurity
    Private Shared ReadOnly Key As Byte() = SHA256.Create().ComputeHash(Encoding.UTF8.GetBytes("MaxSecurity stand-in key"))

    ''' <summary>Encrypts plain text; returns Base64 of IV + cipher text.</summary>
    Public Shared Function Crypt(ByVal text As String) As String
        Using aes As Aes = Aes.Create()
            aes.Key = Key
            aes.GenerateIV()
            Dim plain As Byte() = Encoding.UTF8.GetBytes(If(text, ""))
            Dim cipher As Byte() = aes.CreateEncryptor().TransformFinalBlock(plain, 0, plain.Length)
            Dim all(aes.IV.Length + cipher.Length - 1) As Byte
            aes.IV.CopyTo(all, 0)
            cipher.CopyTo(all, aes.IV.Length)
            Return Convert.ToBase64String(all)
        End Using
    End Function

    ''' <summary>Reverses Crypt. Text that Crypt did not make throws (bad Base64 or padding).</summary>
    Public Shared Function DeCrypt(ByVal text As String) As String
        Dim all As Byte() = Convert.FromBase64String(text)
        Using aes As Aes = Aes.Create()
            aes.Key = Key
            Dim iv(15) As Byte
            Array.Copy(all, iv, 16)
            aes.IV = iv
            Return Encoding.UTF8.GetString(aes.CreateDecryptor().TransformFinalBlock(all, 16, all.Length - 16))
        End Using
    End Function
End Class
