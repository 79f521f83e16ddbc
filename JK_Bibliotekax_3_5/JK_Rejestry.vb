Imports Microsoft.Win32

' The program's settings, kept under one registry key per program; True keeps a setting for every
' user of the machine.
Public Module JK_Rejestry

    Private Function Klucz(wszyscy As Boolean) As RegistryKey
        Return IIf(wszyscy, Registry.LocalMachine, Registry.CurrentUser).CreateSubKey("Software\JK\" & IO.Path.GetFileNameWithoutExtension(AppDomain.CurrentDomain.FriendlyName))
    End Function

    Public Sub Rejestr_Zapisz(nazwa As String, wartosc As String, wszyscy As Boolean)
        Using k = Klucz(wszyscy)
            k.SetValue(nazwa, wartosc)
        End Using
    End Sub

    Public Function Rejestr_Odczytaj(nazwa As String, wszyscy As Boolean) As Object
        Using k = Klucz(wszyscy)
            Return k.GetValue(nazwa, "")
        End Using
    End Function

    Public Function Rejestr_Odczytaj_Sciezka_Optima() As String
        Return Rejestr_Odczytaj("Sciezka_Optima", False)
    End Function

End Module
