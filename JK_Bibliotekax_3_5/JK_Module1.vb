Imports Npgsql

Public Module JK_Module1

    ' {name, default} pairs of the program's additional parameters.
    Public DGV_Par_Dodatkowe As New ArrayList
    Public _Polaczenie As NpgsqlConnection

    ' Opens the database named by the stored settings; form.Tag tells whether it succeeded.
    Public Sub Ustal_Connection(forma As Form, pokaz_ustawienia As Boolean)
        ' Any parameter whose stored value is missing or empty gets its default from entry (1), so
        ' a parameter emptied in the settings grid is reset to its default on the next connection.
        For Each parametr In DGV_Par_Dodatkowe
            If Rejestr_Odczytaj(parametr(0), False).ToString = "" Then Rejestr_Zapisz(parametr(0), parametr(1), False)
        Next
        ' Each pass rebuilds the connection string from the registry, so values saved in the
        ' settings window are used on the retry.
        Do
            Try
                _Polaczenie = New NpgsqlConnection(New NpgsqlConnectionStringBuilder With {
                    .Host = Rejestr_Odczytaj("Serwer", False),
                    .Database = Rejestr_Odczytaj("Serwer_Baza_Akronim", False),
                    .Username = Rejestr_Odczytaj("Serwer_Uzytkownik", False),
                    .Password = JK_Kr(Rejestr_Odczytaj("Serwer_Haslo", False), False, "")}.ToString)
                _Polaczenie.Open()
                ' The licence is checked against the name of the database actually opened, which
                ' sets _Czy_Wersja_Demo.
                Sprawdz_Licencje(_Polaczenie.Database)
                forma.Tag = True
                Return
            Catch ex As Exception
                Blad(ex.Message)
                ' Without pokaz_ustawienia the first failure ends with Tag False; with it, the
                ' loop repeats until the connection opens or the settings window is cancelled.
                If Not pokaz_ustawienia OrElse New Form_Ustawienia(Form_Ustawienia.Polaczenie).ShowDialog() <> DialogResult.OK Then
                    forma.Tag = False
                    Return
                End If
            End Try
        Loop
    End Sub

End Module
