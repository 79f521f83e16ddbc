Imports System.Security.Cryptography
Imports System.Text

Public Module Module_JK_Licencja

    Public _Czy_Wersja_Demo As Boolean = True

    ' The licence stored in the registry must match the value derived from the company database's name.
    Public Sub Sprawdz_Licencje(baza As String)
        Dim wyliczona = BitConverter.ToString(SHA256.Create().ComputeHash(Encoding.UTF8.GetBytes("JK_Licencja:" & baza.ToUpper)))
        _Czy_Wersja_Demo = Rejestr_Odczytaj("Licencja", False).ToString.Trim <> wyliczona
    End Sub

End Module
