Imports System.Security.Cryptography

' A post's password is kept as a salted PBKDF2 hash, "salt:hash" in Base64, never as its text.
Module Password

    Private Const Iterations As Integer = 100000

    Function Hash(ByVal strPassword As String) As String
        Dim kdf As New Rfc2898DeriveBytes(strPassword, 16, Iterations, HashAlgorithmName.SHA256)
        Return Convert.ToBase64String(kdf.Salt) & ":" & Convert.ToBase64String(kdf.GetBytes(32))
    End Function

    ' True when strPassword is the password that Hash turned into strStored.
    Function Matches(ByVal strPassword As String, ByVal strStored As String) As Boolean
        Dim parts() As String = strStored.Split(":"c)
        Dim kdf As New Rfc2898DeriveBytes(strPassword, Convert.FromBase64String(parts(0)), Iterations, HashAlgorithmName.SHA256)
        Return Convert.ToBase64String(kdf.GetBytes(32)) = parts(1)
    End Function

End Module
