' A settings window of the options menu: a text box for each {registry name, label} pair (a name
' with "Haslo" is masked and stored through JK_Kr) or, given Nothing, a grid of DGV_Par_Dodatkowe.
Public Class Form_Ustawienia
    Inherits Form

    ''' <summary>
    ''' Each pair is {registry value name, label}; the name also becomes the TextBox's Name, which
    ''' Zapisz later uses as the registry key, and any name containing "Haslo" turns on both masking
    ''' and encryption.
    ''' </summary>
    Public Shared Polaczenie As String(,) = {{"Serwer", "Serwer"}, {"Serwer_Baza_Akronim", "Baza danych"},
        {"Serwer_Uzytkownik", "Użytkownik bazy"}, {"Serwer_Haslo", "Hasło bazy"}, {"Nakladka_Operator", "Operator"},
        {"Nakladka_Haslo", "Hasło operatora"}, {"Sciezka_Optima", "Folder programu"}}
    Public Shared SMTP As String(,) = {{"SMTP_Serwer", "Serwer SMTP"}, {"SMTP_Port", "Port"},
        {"SMTP_Uzytkownik", "Użytkownik"}, {"SMTP_Haslo", "Hasło"}, {"SMTP_Nadawca", "Nadawca"}}

    ''' <summary>
    ''' Two columns make each label and text box added in turn land on one row, label on the left.
    ''' </summary>
    Private Pola As New TableLayoutPanel With {.ColumnCount = 2, .Dock = DockStyle.Fill}
    Private Parametry As New DataGridView With {.Name = "DGV_Par_Dodatkowe", .Dock = DockStyle.Fill,
        .AllowUserToAddRows = False, .RowHeadersVisible = False}

    Public Sub New(ustawienia As String(,))
        Text = "Ustawienia"
        Size = New Size(600, 300)
        If ustawienia Is Nothing Then
            Parametry.Columns.Add("Nazwa", "Parametr")
            Parametry.Columns.Add("Wartosc", "Wartość")
            Parametry.Columns(0).ReadOnly = True
            Parametry.Columns(0).Width = 400
            ' Entry (0) of each DGV_Par_Dodatkowe item is taken as the registry name, and the
            ' value shown is what is stored, or "" when that name has no value yet.
            For Each parametr In DGV_Par_Dodatkowe
                Parametry.Rows.Add(parametr(0), Rejestr_Odczytaj(parametr(0), False))
            Next
            Controls.Add(Parametry)
        Else
            For i = 0 To ustawienia.GetUpperBound(0)
                Dim pole As New TextBox With {.Name = ustawienia(i, 0), .Width = 300, .UseSystemPasswordChar = ustawienia(i, 0).Contains("Haslo")}
                pole.Text = Rejestr_Odczytaj(pole.Name, False)
                ' Stored passwords are Base64 text from JK_Kr, so they are decrypted for display;
                ' an empty stored value stays "" because JK_Kr returns "" for empty input.
                If pole.UseSystemPasswordChar Then pole.Text = JK_Kr(pole.Text, False, "")
                Pola.Controls.Add(New Label With {.Text = ustawienia(i, 1), .AutoSize = True})
                Pola.Controls.Add(pole)
            Next
            Controls.Add(Pola)
        End If
        Dim ok As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Dock = DockStyle.Bottom}
        Dim anuluj As New Button With {.Text = "Anuluj", .DialogResult = DialogResult.Cancel, .Dock = DockStyle.Bottom}
        ' Zapisz runs on the OK click before the dialog closes with DialogResult.OK, so Cancel or
        ' closing the window stores nothing.
        AddHandler ok.Click, AddressOf Zapisz
        Controls.AddRange({ok, anuluj})
        AcceptButton = ok
        CancelButton = anuluj
    End Sub

    ''' <summary>
    ''' Both loops always run, but the constructor filled only the grid or only the panel, so one of
    ''' them goes over no items.
    ''' </summary>
    Private Sub Zapisz(sender As Object, e As EventArgs)
        For Each wiersz As DataGridViewRow In Parametry.Rows
            ' Appending "" turns a cell holding Nothing into "", so a cleared value is stored as
            ' an empty string.
            Rejestr_Zapisz(wiersz.Cells(0).Value, wiersz.Cells(1).Value & "", False)
        Next
        For Each pole In Pola.Controls.OfType(Of TextBox)
            ' Password fields are encrypted again with the library's own key, which undoes the
            ' decryption done in the constructor.
            Rejestr_Zapisz(pole.Name, IIf(pole.UseSystemPasswordChar, JK_Kr(pole.Text, True, ""), pole.Text), False)
        Next
    End Sub

End Class
