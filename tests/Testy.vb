Imports JK_OPT_WZ2FPF

' Form1 as the program starts it, on the sample database that stubs/baza.sh makes.
Public Class Testy
    Implements IDisposable

    ''' <summary>
    ''' Registry value names of the three additional parameters; the constructor empties them, and
    ''' Ustal_Connection treats an empty value as unset and stores the default.
    ''' </summary>
    Const Symbole = "Symbole dokumentów przeznaczonych do generowania <'WZ','WZ1'>"
    Const Bufor = "Czy wyświetlać dokumenty w buforze <Tak/Nie>"
    Const Filtr = "Dodatkowy filtr dokumentów"
    Private Okno As Form1

    ''' <summary>
    ''' xUnit builds a new instance for each test, so these writes reset the shared registry
    ''' settings before every test.
    ''' </summary>
    Public Sub New()
        Rejestr_Zapisz("Serwer", "localhost", False)
        Rejestr_Zapisz("Serwer_Baza_Akronim", "CDN_Demo", False)
        Rejestr_Zapisz("Serwer_Uzytkownik", "cdn", False)
        ' The password is stored encrypted, because the connection code decrypts it before use.
        Rejestr_Zapisz("Serwer_Haslo", JK_Kr("cdn", True, ""), False)
        Rejestr_Zapisz("Nakladka_Operator", "ADMIN", False)
        Rejestr_Zapisz("Sciezka_Optima", IO.Path.GetFullPath(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../stubs")), False)
        For Each nazwa In {Symbole, Bufor, Filtr}
            Rejestr_Zapisz(nazwa, "", False)
        Next
        ' Status windows left by earlier tests are closed, so that Status finds exactly one
        ' window, since Single throws on more than one.
        For Each stare In Application.OpenForms.OfType(Of Form_Status).ToList
            stare.Close()
        Next
    End Sub

    ''' <summary>
    ''' Closes the form and restores the shared demo flag, which Generuj_Licencja_ZapisujeFPF sets
    ''' to False.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Okno?.Close()
        _Czy_Wersja_Demo = True
    End Sub

    Private Function Otworz() As Form1
        Okno?.Close()
        Okno = New Form1
        Okno.Show()
        ' This lets messages queued during Show run before the test reads the form.
        Application.DoEvents()
        Return Okno
    End Function

    Private Function Dokumenty() As String()
        Return Okno.DGV_Dok.Rows.Cast(Of DataGridViewRow).Select(Function(w) w.Cells("DGV_Dok_Dokument").Value.ToString).ToArray
    End Function

    Private Function Status() As String()
        ' The "#C" prefix is rebuilt from the red colour, so expected lines match the strings
        ' passed to Form_Status_Dodaj_Opis.
        Return Application.OpenForms.OfType(Of Form_Status).Single.Opis.Items.Cast(Of ListViewItem).Select(
            Function(w) If(w.ForeColor = Drawing.Color.Red, "#C", "") & w.Text).ToArray
    End Function

    Private Function Kontrolka(nazwa As String) As Object
        ' The search includes nested controls; an unknown name throws at (0).
        Return Okno.Controls.Find(nazwa, True)(0)
    End Function

    Private Sub Kliknij(kolumna As Integer, wiersz As Integer)
        ' Calling the protected OnCellClick through reflection raises CellClick as a user's click
        ' would, without needing mouse coordinates or a laid-out grid.
        GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(
            Okno.DGV_Dok, {New DataGridViewCellEventArgs(kolumna, wiersz)})
    End Sub

    ' Fills the next settings window that opens and confirms it.
    Private Sub PrzyOknie(wpisz As Action(Of Form_Ustawienia))
        ' ShowDialog blocks the code that opens the window, so a timer is used; its ticks still
        ' run inside the dialog's message loop, checking every 100 ms.
        Dim zegar As New Timer With {.Interval = 100, .Enabled = True}
        AddHandler zegar.Tick, Sub()
                                   Dim okno = Application.OpenForms.OfType(Of Form_Ustawienia).FirstOrDefault
                                   If okno Is Nothing Then Return
                                   ' The timer is disposed first, which stops it, so each call
                                   ' fills only one window.
                                   zegar.Dispose()
                                   wpisz(okno)
                                   ' This click runs Zapisz through OK's handler and closes the
                                   ' dialog with DialogResult.OK.
                                   CType(okno.AcceptButton, Button).PerformClick()
                               End Sub
    End Sub

    Private Sub Opcja(nazwa As String, wpisz As Action(Of Form_Ustawienia))
        ' The timer has to be armed before the click, because the click opens the modal window and
        ' returns only after it closes.
        PrzyOknie(wpisz)
        Okno.ContextMenuStrip.Items(nazwa).PerformClick()
    End Sub

    <Fact>
    Public Sub Start_ListujeWZiWZ1_Kontrahentow_WersjeDemo()
        Otworz()
        Assert.Equal({"WZ/1/2026", "WZ/2/2026", "WZ1/1/2026"}, Dokumenty())
        Dim kontrahenci = CType(Kontrolka("ComboBox1"), ComboBox)
        Assert.Equal({"ALFA - Alfa Sp. z o.o.", "BETA - Beta S.A.", "KOWALSKI - Jan Kowalski"},
                     kontrahenci.Items.Cast(Of DataRowView).Select(Function(w) w("knt").ToString).ToArray)
        Assert.Equal(AutoCompleteMode.Suggest, kontrahenci.AutoCompleteMode)
        Assert.EndsWith("  wersja demo", Okno.Text)
        Assert.NotEqual("", Rejestr_Odczytaj("Parametry2", False))
    End Sub

    <Fact>
    Public Sub Start_BezPolaczenia_OtwieraUstawieniaPolaczenia()
        ' With the server name emptied, the first connection attempt fails; the timer armed next
        ' fills in the settings window that opens, and the retry then connects.
        Rejestr_Zapisz("Serwer", "", False)
        PrzyOknie(Sub(okno) okno.Controls.Find("Serwer", True)(0).Text = "localhost")
        Otworz()
        Assert.Equal(3, Dokumenty.Length)
    End Sub

    <Fact>
    Public Sub Zaznaczenie_KlikWKolumnieZaznaczenia()
        Otworz()
        Kliknij(1, 0)
        Assert.True(CBool(Okno.DGV_Dok.Rows(0).Cells(1).Value))
        ' A click in another column leaves the mark alone, so the next click in column 1 clears it
        ' again.
        Kliknij(4, 0)
        Kliknij(1, 0)
        Assert.False(CBool(Okno.DGV_Dok.Rows(0).Cells(1).Value))
        ' Windows raises CellClick for a header with row -1; Mono's grid never does, so the handler is called.
        GetType(Form1).GetMethod("DGV_Dok_CellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(
            Okno, {Okno.DGV_Dok, New DataGridViewCellEventArgs(1, -1)})
    End Sub

    <Fact>
    Public Sub Daty_PierwszaNiePozniejNizDruga()
        Otworz()
        Dim od As DateTimePicker = Kontrolka("DateTimePicker1"), do_ As DateTimePicker = Kontrolka("DateTimePicker2")
        ' Moving the end date three days before the start pulls the start down to it, and moving
        ' the start after the end pushes the end up.
        do_.Value = od.Value.AddDays(-3)
        Assert.Equal(do_.Value, od.Value)
        od.Value = do_.Value.AddDays(5)
        Assert.Equal(od.Value, do_.Value)
    End Sub

    <Fact>
    Public Sub Parametry_SymboleBuforFiltr_ZmieniajaListe()
        Otworz()
        Opcja("TSMI_Parametry", Sub(okno)
                                    Dim siatka As DataGridView = okno.Controls.Find("DGV_Par_Dodatkowe", True)(0)
                                    siatka.Rows(0).Cells(1).Value = "nie"
                                    ' Rows follow the order of DGV_Par_Dodatkowe; here the second
                                    ' row limits the symbols to WZ only.
                                    siatka.Rows(1).Cells(1).Value = "'WZ'"
                                End Sub)
        ' The list is read when the form opens, so the form is reopened to see the new settings.
        Otworz()
        Assert.Equal({"WZ/1/2026"}, Dokumenty())
        Rejestr_Zapisz(Symbole, "'WZ','WZ1'", False)
        Rejestr_Zapisz(Filtr, "Knt_Kod = 'BETA'", False)
        Otworz()
        Assert.Equal({"WZ1/1/2026"}, Dokumenty())
    End Sub

    <Fact>
    Public Sub Filtr_BlednySql_CzerwonyBladPustaListaLog()
        Dim log = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "JK_Bledy.log")
        ' File.Delete does not throw for a missing file; deleting it means the check below sees
        ' only this run's entries.
        IO.File.Delete(log)
        Rejestr_Zapisz(Filtr, "Brak_Kolumny = 1", False)
        Otworz()
        Assert.Empty(Dokumenty())
        Assert.StartsWith("#C", Status.Single)
        ' PostgreSQL folds unquoted identifiers to lower case, so the logged error names the
        ' column in lower case.
        Assert.Contains("brak_kolumny", IO.File.ReadAllText(log))
    End Sub

    <Fact>
    Public Sub Ustawienia_PolaczenieISMTP_Zapisane()
        Otworz()
        Opcja("TSMI_Polaczenie", Sub(okno) okno.Controls.Find("Nakladka_Haslo", True)(0).Text = "tajne")
        ' What is stored is the ciphertext, not the typed text.
        Assert.NotEqual("tajne", Rejestr_Odczytaj("Nakladka_Haslo", False))
        Assert.Equal("tajne", JK_Kr(Rejestr_Odczytaj("Nakladka_Haslo", False), False, ""))
        Assert.True(Okno.ContextMenuStrip.Items("TSMI_UstawieniaSMTP").Available)
        Opcja("TSMI_UstawieniaSMTP", Sub(okno) okno.Controls.Find("SMTP_Serwer", True)(0).Text = "smtp.test")
        Assert.Equal("smtp.test", Rejestr_Odczytaj("SMTP_Serwer", False))
    End Sub

    Private Function Faktury() As DataTable
        ' Newest first, so Rows(0) is the most recently written document with definition 4.
        Return Tabela_Select("*", "CDN.TraNag", "TrN_DDfId = 4", "TrN_TrNID DESC", False, 0)
    End Function

    <Fact>
    Public Sub Generuj_Demo_PokazujePozycjeNieZapisuje()
        Otworz()
        Dim przed = Faktury.Rows.Count
        Kliknij(1, 0)
        ' Rows 0 and 2 hold WZ/1/2026 and WZ1/1/2026.
        Kliknij(1, 2)
        CType(Kontrolka("Button_Generuj"), Button).PerformClick()
        Assert.Equal({"Dodano pozycje: SRUBA ilość: 10.0000 cena: 0.50", "Dodano pozycje: NAKRETKA ilość: 20.0000 cena: 0.25",
                      "Dodano pozycje: PODKLADKA ilość: 5.0000 cena: 0.10", "Zapisuję dokument do bazy...",
                      "#CWersja DEMO nie zapisuje dokumentów do bazy."}, Status.Skip(4).Take(5).ToArray)
        Assert.Equal(przed, Faktury.Rows.Count)
        ' The selection marks are cleared even though nothing was saved.
        Assert.All(Okno.DGV_Dok.Rows.Cast(Of DataGridViewRow), Sub(w) Assert.Null(w.Cells(1).Value))
        Assert.True(Okno.Enabled)
    End Sub

    <Fact>
    Public Sub Generuj_Licencja_ZapisujeFPF()
        Otworz()
        ' This is set after Otworz because opening runs the licence check, which overwrites the
        ' flag.
        _Czy_Wersja_Demo = False
        Kliknij(1, 0)
        CType(Kontrolka("Button_Generuj"), Button).PerformClick()
        Dim faktura = Faktury.Rows(0)
        Assert.Contains("Zapisano dokument " & faktura("TrN_NumerPelny") & " do bazy.", Status)
        Assert.Equal(2, faktura("TrN_PodID"))
        ' The remarks list the source document numbers after " ; ".
        Assert.Equal(" ; WZ/1/2026", faktura("TrN_Uwagi"))
        Assert.Equal({"SRUBA", "NAKRETKA"}, Tabela_Select("TrE_TwrKod", "CDN.TraElem", "TrE_TrNId = " & faktura("TrN_TrNID"), "TrE_TrEID", False, 0).
                     Rows.Cast(Of DataRow).Select(Function(w) w(0)).ToArray)
    End Sub

    <Fact>
    Public Sub Generuj_BrakKontrahentaLubZlaFirma_Blad()
        Otworz()
        ' Clearing the selection leaves the document with no contractor.
        CType(Kontrolka("ComboBox1"), ComboBox).SelectedIndex = -1
        CType(Kontrolka("Button_Generuj"), Button).PerformClick()
        Assert.StartsWith("#CBłąd: ", Status(4))
        ' A database name that does not exist makes the next generation fail too; its error is the
        ' ninth status line.
        Rejestr_Zapisz("Serwer_Baza_Akronim", "CDN_Brak", False)
        CType(Kontrolka("Button_Generuj"), Button).PerformClick()
        Assert.StartsWith("#CBłąd: ", Status(8))
    End Sub

End Class
