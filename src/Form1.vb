' Lists stock documents whose definition symbols come from stored parameters and merges the ticked
' ones into one new document of a configured symbol for a contractor picked in the combo box,
' copying every item. The constructor registers the default parameters and checks the connection.
' Load turns those parameters into query filters, fills the contractor list and runs the first
' refresh. Generating logs in through the CDNBase COM objects, builds and saves the document, then
' logs out and refreshes. The Application, Login and Sesja fields are filled only by
' LogowanieAutomatyczne and cleared by Wylogowanie, so any object creation must happen between
' those two calls.
Imports CDNHeal
Imports CDNHlmn
Imports CDNTwrb1

Imports CDNBase

Imports JK_Bibliotekax_3_5.Module_Form_Status
Imports JK_Bibliotekax_3_5.Module_JK_Funkcje
Imports JK_Bibliotekax_3_5.JK_Rejestry
Imports JK_Bibliotekax_3_5.Module_JK_Tabele
Imports JK_Bibliotekax_3_5.Module_JK_Licencja
Imports JK_Bibliotekax_3_5.JK_Module1

Imports JK_Bibliotekax_3_5.module_jk_progres

Public Class Form1

    Public __czas As Long

    Private _load As Boolean = True

    ''' <summary>
    ''' Comma-separated DDf_DDfID values, built once in Load and placed inside the IN list of the
    ''' refresh query.
    ''' </summary>
    Private filtr_dokumentow_DDfID As String = ""
    Private filtr_dokumentow_dod As String = ""
    ''' <summary>
    ''' True when buffered documents are listed too; when False the refresh query adds "(Trn_Bufor =
    ''' 0)".
    ''' </summary>
    Private _Bufor As Boolean = False

    Public JK_Progres As New JK_Bibliotekax_3_5.JK_Progres

    ''' <summary>
    ''' COM objects shared by the login, generation and logout methods; they are valid only while a
    ''' login is active.
    ''' </summary>
    Dim Application As CDNBase.Application = Nothing
    Dim Login As CDNBase.ILogin
    Dim Sesja As CDNBase.AdoSession
    Dim Dokumenty As CDNHlmn.DokumentyHaMag
    Dim Podmiot As Object


    Public Sub New()

        ' Ta wywołanie jest niezbędne dla projektanta.
        InitializeComponent()

        ' Each entry pairs a parameter caption with its default value, and the captions are the
        ' exact keys read back later with Rejestr_Odczytaj.
        DGV_Par_Dodatkowe = New ArrayList

        DGV_Par_Dodatkowe.Add({"Czy wyświetlać dokumenty w buforze <Tak/Nie>", "Tak"})
        DGV_Par_Dodatkowe.Add({"Symbole dokumentów przeznaczonych do generowania <'WZ','WZ1'>", "'WZ','WZ1'"})
        DGV_Par_Dodatkowe.Add({"Symbol dokumentu wynikowego", "FPF"})
        DGV_Par_Dodatkowe.Add({"Dodatkowy filtr dokumentów", ""})

        Ustal_Connection(Me, True)
        ' If the connection setup leaves Tag False, End stops the whole application before the
        ' form is shown.
        If Me.Tag = False Then
            End
        End If

        _Bledy_Do_Logu = True
        _Bledy_Do_Statusu = True
        _Bledy_Do_Komunikatu = False


    End Sub

    Private Sub Form1_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        TSMI_UstawieniaSMTP.Visible = True

        Rejestr_Zapisz("Parametry2", JK_Kr(JK_Kr(Now.ToString & 12345, True, ""), True, ""), False)

        Me.Text = "OPT WZ do FPF " & _
                  "[ver." & My.Application.Info.Version.ToString & "]" & _
                  IIf(_Czy_Wersja_Demo, "  wersja demo", "")

        Me.Refresh()


        ' The stored symbol list, for example 'WZ','WZ1', goes straight into an SQL IN clause, so
        ' it must stay quoted and comma-separated.
        Dim DT_ As DataTable = _
                   Tabela_Select("DDf_DDfID", "CDN.DokDefinicje", "(DDf_Symbol in (" & Rejestr_Odczytaj("Symbole dokumentów przeznaczonych do generowania <'WZ','WZ1'>", False).ToString & "))", "", False, 0)

        For Each row As DataRow In DT_.Rows
            ' A comma goes in only after the first ID, so IDs 3 and 7 give "3,7"; if nothing
            ' matches, the string stays empty.
            filtr_dokumentow_DDfID = filtr_dokumentow_DDfID & IIf(filtr_dokumentow_DDfID.Trim <> "", ",", "") & row("DDf_DDfID")
        Next

        ' Only "TAK" after trimming and upper-casing turns this on, so " tak" counts but "Yes"
        ' does not.
        _Bufor = Rejestr_Odczytaj("Czy wyświetlać dokumenty w buforze <Tak/Nie>", False).ToString.Trim.ToUpper = "TAK"
        filtr_dokumentow_dod = Rejestr_Odczytaj("Dodatkowy filtr dokumentów", False).ToString.Trim


        Me.ComboBox1.DataSource = Tabela_Select("Knt_KntId, " & _
                                                              " Knt_Kod + ' - ' + Knt_Nazwa1 AS knt", "CDN.Kontrahenci", "", " Knt_Kod + ' - ' + Knt_Nazwa1", False, 0)
        Me.ComboBox1.AutoCompleteMode = AutoCompleteMode.Suggest
        Me.ComboBox1.AutoCompleteSource = AutoCompleteSource.ListItems

        ComboBox1.DisplayMember = "knt"
        ComboBox1.ValueMember = "Knt_KntId"

        _load = False
        ' The first list load has to wait until the filters above are built, because the refresh
        ' query uses them.
        Me.Button_Odswiez_Dok.PerformClick()

    End Sub

    Private Sub Button_Generuj_Click(sender As System.Object, e As System.EventArgs) Handles Button_Generuj.Click

        JK_Progres_Pokaz_Center_Form(Me, Me.JK_Progres)
        ' Disabling the form blocks a second click while the document is being built.
        Me.Enabled = False


        Try

            If LogowanieAutomatyczne() Then


                Dokumenty = Sesja.CreateObject("CDN.DokumentyHaMag", Nothing)
                Dim dok As IDokumentHaMag
                dok = Dokumenty.AddNew

                ' The result symbol is wrapped in single quotes to look up its document
                ' definition, which then drives the numerator, kind and type.
                Dim DefinicjaDokumentu = Sesja.CreateObject("CDN.DefinicjeDokumentow").Item("DDf_Symbol='" & Rejestr_Odczytaj("Symbol dokumentu wynikowego", False) & "'")
                Dim Numerator As OP_KASBOLib.Numerator = dok.Numerator
                Numerator.DefinicjaDokumentu = DefinicjaDokumentu

                ' Rodzaj is the definition class times 1000, so class 302 gives 302000.
                dok.Rodzaj = DefinicjaDokumentu.Klasa * 1000
                dok.TypDokumentu = DefinicjaDokumentu.Klasa

                ' The new document is stored with bufor flag 1, which the list query shows as 'B'.
                dok.Bufor = 1
                dok.DataWys = Now

                ' The contractor comes from the combo's Knt_KntId value; with nothing selected the
                ' filter is incomplete, the lookup throws and the Catch reports it.
                Podmiot = Sesja.CreateObject("CDN.Kontrahenci").Item("Knt_KntID = " & ComboBox1.SelectedValue)
                dok.Podmiot = Podmiot


                For Each row As DataGridViewRow In DGV_Dok.Rows
                    If row.Cells("DGV_Dok_Check").Value = True Then

                        ' Each ticked document number is appended after " ; " to whatever Uwagi
                        ' already holds, so two sources give " ; A ; B" on an empty note.
                        dok.Uwagi = dok.Uwagi & " ; " & row.Cells("DGV_Dok_Dokument").Value

                        'post pozycje
                        Dim DT_ As DataTable = _
                                 Tabela_Select("*", "CDN.Traelem", "TrE_TrNId = " & row.Cells("DGV_Dok_ID").Value, "", False, 0)

                        ' Only the item, its quantity in units and its price are copied from each
                        ' source line of CDN.TraElem.
                        For Each Rowdok As DataRow In DT_.Rows

                            Dim element As IElementHaMag = dok.Elementy.AddNew

                            Dim towar As Towar = Sesja.CreateObject("CDN.Towary").item("Twr_TwrId = " & Rowdok("Tre_TwrId"))

                            element.Towar = towar
                            element.Ilosc = Rowdok("TrE_IloscJM")
                            element.CenaT = Rowdok("TrE_CenaT")


                            Form_Status_Dodaj_Opis("Dodano pozycje: " & Rowdok("Tre_TwrKod") & " ilość: " & Rowdok("TrE_IloscJM") & " cena: " & Rowdok("TrE_CenaT"))

                        Next

                    End If
                Next

                Form_Status_Dodaj_Opis("Zapisuję dokument do bazy...")
                ' In demo mode nothing is saved, and the built document is simply dropped at
                ' logout.
                If Not _Czy_Wersja_Demo Then
                    Sesja.Save()
                    Form_Status_Dodaj_Opis("Zapisano dokument " & dok.NumerPelny & " do bazy.")
                Else
                    Form_Status_Dodaj_Opis("#CWersja DEMO nie zapisuje dokumentów do bazy.")
                End If

                JK_Redukuj_Pamiec()


            End If

        Catch ex As Exception
            Form_Status_Dodaj_Opis("#CBłąd: " & ex.Message)
        End Try

        ' Logout runs after a failed generation as well, because the Catch above only reports the
        ' error.
        Wylogowanie()

        JK_Progres_Ukryj(Me.JK_Progres)

        Me.Enabled = True

        ' Refreshing rebinds the grid, which shows the new document and clears the ticks.
        Me.Button_Odswiez_Dok.PerformClick()


    End Sub

    Private Sub DGV_Dok_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV_Dok.CellClick

        ' The grid is read-only and edited only in code, so a click in the tick column toggles the
        ' tick here.
        If e.ColumnIndex = DGV_Dok_Check.Index And e.RowIndex >= 0 Then
            DGV_Dok.Rows(e.RowIndex).Cells(DGV_Dok_Check.Index).Value = Not DGV_Dok.Rows(e.RowIndex).Cells(DGV_Dok_Check.Index).Value
        End If

    End Sub

    Private Sub DateTimePicker1_ValueChanged(sender As Object, e As System.EventArgs) Handles DateTimePicker1.ValueChanged
        ' The two pickers are kept ordered; moving one sets the other, whose own handler then
        ' finds the values equal and stops.
        If Me.DateTimePicker1.Value > Me.DateTimePicker2.Value Then
            Me.DateTimePicker2.Value = Me.DateTimePicker1.Value
        End If
    End Sub

    Private Sub DateTimePicker2_ValueChanged(sender As Object, e As System.EventArgs) Handles DateTimePicker2.ValueChanged
        If Me.DateTimePicker1.Value > Me.DateTimePicker2.Value Then
            Me.DateTimePicker1.Value = Me.DateTimePicker2.Value
        End If
    End Sub
    Public Function LogowanieAutomatyczne() As Boolean
        ' The result becomes True only after a session exists, so any failure during login leaves
        ' it False.
        LogowanieAutomatyczne = False
        Try
            Form_Status_Dodaj_Opis("Logowanie do Opt!my...")

            Application = New CDNBase.Application
            ' The working directory is set to the stored installation path before Login, and both
            ' ways of reading it are kept the same.
            System.Environment.CurrentDirectory = Rejestr_Odczytaj_Sciezka_Optima()
            My.Computer.FileSystem.CurrentDirectory = System.Environment.CurrentDirectory

            Application.LockApp(513, 5000)

            ' The stored password passes through JK_Kr with False before use, and "CDN_" is
            ' removed from the database acronym, so "CDN_Firma" becomes "Firma".
            Login = Application.Login( _
                                        Rejestr_Odczytaj("Nakladka_Operator", False), _
                                        JK_Kr(Rejestr_Odczytaj("Nakladka_Haslo", False), False, ""), _
                                        Replace(Rejestr_Odczytaj("Serwer_Baza_Akronim", False), "CDN_", ""))

            Form_Status_Dodaj_Opis("Logowanie do Opt!my poprawne.")

            Form_Status_Dodaj_Opis("Otwieram sesję...")
            Sesja = Login.CreateSession()
            Form_Status_Dodaj_Opis("Otworzyłem sesję.")

            LogowanieAutomatyczne = True
        Catch ex As Exception
            ' When an inner exception is present, its message is shown instead of the outer one.
            If Not IsNothing(ex.InnerException) Then
                Form_Status_Dodaj_Opis("#CBłąd: " & ex.InnerException.Message)
            Else
                Form_Status_Dodaj_Opis("#CBłąd: " & ex.Message)
            End If
        End Try

    End Function
    Public Sub Wylogowanie()
        Try
            Form_Status_Dodaj_Opis("Wylogowanie z Opt!my...")
            Sesja = Nothing
            Login = Nothing
            ' If Application is Nothing, this call throws; the empty Catch swallows the error and
            ' the success message is skipped.
            Application.UnlockApp()
            Application = Nothing
            Form_Status_Dodaj_Opis("Wylogowano z Opt!my.")
        Catch ex As Exception
        End Try
    End Sub


    Private Sub Button_Odswiez_Dok_Click(sender As Object, e As System.EventArgs) Handles Button_Odswiez_Dok.Click

        ' The WHERE clause is built from the optional extra filter, the buffer condition and the
        ' definition IDs. With no extra filter, _Bufor False and IDs "3,7" it reads "(Trn_Bufor =
        ' 0) and (CDN.TraNag.TrN_DDfId IN (3,7))". An empty ID list becomes IN (NULL), which
        ' matches nothing. Bufor maps 0 to '', 1 to 'B' and any other value to 'A'.
        Dim DT As DataTable = _
                     Tabela_Select("*, case TrN_Bufor when 0 then '' when 1 then'B' else 'A' end as Bufor", _
                                   "CDN.TraNag INNER JOIN CDN.Kontrahenci ON CDN.TraNag.TrN_PodID = CDN.Kontrahenci.Knt_KntId", _
                                   IIf(filtr_dokumentow_dod.Trim <> "", filtr_dokumentow_dod.Trim & " and ", "") & _
                                   IIf(_Bufor, "", "(Trn_Bufor = 0) and ") & _
                                   " (CDN.TraNag.TrN_DDfId IN (" & IIf(filtr_dokumentow_DDfID = "", "NULL", filtr_dokumentow_DDfID) & ")) ", _
                                   "CDN.TraNag.TrN_NumerPelny", False, 0)

        ' With automatic columns off, only the designer's columns are bound, matched by their
        ' DataPropertyName.
        DGV_Dok.AutoGenerateColumns = False
        DGV_Dok.DataSource = DT
        DGV_Dok.Refresh()


    End Sub


End Class
