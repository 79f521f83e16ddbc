Imports System.Security.Cryptography
Imports System.Text

Public Module Module_JK_Funkcje

    ' True encrypts the text to Base64, False turns such text back; an empty key is the library's own.
    Public Function JK_Kr(tekst As String, szyfruj As Boolean, klucz As String) As String
        ' Empty input gives "" both ways, so an unset stored password decrypts to "" rather than
        ' failing as Base64.
        If tekst = "" Then Return ""
        ' The key is the 16-byte MD5 hash of the key text, which TripleDES accepts as a two-key
        ' key; ECB uses no IV, so the same text always encrypts to the same Base64.
        Dim des As New TripleDESCryptoServiceProvider With {
            .Key = MD5.Create().ComputeHash(Encoding.UTF8.GetBytes(IIf(klucz = "", "JK_Bibliotekax_3_5", klucz))),
            .Mode = CipherMode.ECB}
        If szyfruj Then
            Dim dane = Encoding.UTF8.GetBytes(tekst)
            Return Convert.ToBase64String(des.CreateEncryptor().TransformFinalBlock(dane, 0, dane.Length))
        End If
        Dim szyfr = Convert.FromBase64String(tekst)
        Return Encoding.UTF8.GetString(des.CreateDecryptor().TransformFinalBlock(szyfr, 0, szyfr.Length))
    End Function

    Public Sub JK_Redukuj_Pamiec()
        GC.Collect()
        ' This lets finalizers of the objects just collected run before the call returns.
        GC.WaitForPendingFinalizers()
    End Sub

End Module
