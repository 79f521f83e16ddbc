' Stand-in for the host ERP's COM API: only the members that JK_OPT_WZ2FPF calls. It signs no
' one in: Login opens the company's database "CDN_" & company on the PostgreSQL server that the
' file serwer.txt in the current folder (the host ERP folder setting) names.
Imports Npgsql

Namespace CDNBase
    Public Class Application
        ''' <summary>
        ''' LockApp and UnlockApp do nothing in this stub and ignore their arguments, unlike the
        ''' host ERP's API, which takes and releases a lock on the application.
        ''' </summary>
        Public Sub LockApp(tryb As Integer, czas As Integer)
        End Sub

        Public Sub UnlockApp()
        End Sub

        Public Function Login(uzytkownik As String, haslo As String, firma As String) As ILogin
            Dim polaczenie As New NpgsqlConnection(IO.File.ReadAllText("serwer.txt").Trim & ";Database=CDN_" & firma)
            polaczenie.Open()
            Return New ILogin With {.Polaczenie = polaczenie}
        End Function
    End Class

    Public Class ILogin
        Friend Polaczenie As NpgsqlConnection

        Public Function CreateSession() As AdoSession
            Return New AdoSession With {.Polaczenie = Polaczenie}
        End Function
    End Class

    Public Class AdoSession
        Friend Polaczenie As NpgsqlConnection
        Friend Nowe As New List(Of CDNHlmn.IDokumentHaMag)

        ''' <summary>
        ''' The optional argument is ignored in this stub.
        ''' </summary>
        Public Function CreateObject(nazwa As String, Optional argument As Object = Nothing) As Object
            If nazwa = "CDN.DokumentyHaMag" Then Return New CDNHlmn.DokumentyHaMag With {.Sesja = Me}
            Return New Kolekcja With {.Sesja = Me, .Nazwa = nazwa}
        End Function

        ' Writes every new document and its lines in one transaction and gives each its full number.
        Public Sub Save()
            Using transakcja = Polaczenie.BeginTransaction()
                For Each dok In Nowe
                    Dim definicja As DefinicjaDokumentu = dok.Numerator.DefinicjaDokumentu
                    Dim numer = Wykonaj("SELECT COUNT(*) + 1 FROM cdn.tranag WHERE trn_ddfid = @p0", definicja.ID)
                    dok.NumerPelny = definicja.Symbol & "/" & numer & "/" & dok.DataWys.Year
                    Dim id = Wykonaj("INSERT INTO cdn.tranag (trn_ddfid, trn_numerpelny, trn_podid, trn_bufor, trn_datadok, trn_uwagi) " &
                                     "VALUES (@p0, @p1, @p2, @p3, @p4, @p5) RETURNING trn_trnid",
                                     definicja.ID, dok.NumerPelny, dok.Podmiot.ID, dok.Bufor, dok.DataWys.Date, dok.Uwagi)
                    For Each element In dok.Elementy
                        Wykonaj("INSERT INTO cdn.traelem (tre_trnid, tre_twrid, tre_twrkod, tre_iloscjm, tre_cenat) VALUES (@p0, @p1, @p2, @p3, @p4)",
                                id, element.Towar.ID, element.Towar.Kod, element.Ilosc, element.CenaT)
                    Next
                Next
                transakcja.Commit()
            End Using
            Nowe.Clear()
        End Sub

        Friend Function Wykonaj(sql As String, ParamArray wartosci() As Object) As Object
            Using polecenie As New NpgsqlCommand(sql, Polaczenie)
                For i = 0 To wartosci.Length - 1
                    polecenie.Parameters.AddWithValue("p" & i, If(wartosci(i), DBNull.Value))
                Next
                Return polecenie.ExecuteScalar()
            End Using
        End Function
    End Class

    ' The host's collections: Item reads the one row that the given filter selects.
    Public Class Kolekcja
        Friend Sesja As AdoSession
        Friend Nazwa As String

        Public Function Item(filtr As String) As Object
            Dim tabela As New DataTable
            Using adapter As New NpgsqlDataAdapter("SELECT * FROM " & Replace(Nazwa, "DefinicjeDokumentow", "DokDefinicje") & " WHERE " & filtr, Sesja.Polaczenie)
                adapter.Fill(tabela)
            End Using
            Dim wiersz = tabela.Rows(0)
            Select Case Nazwa
                Case "CDN.DefinicjeDokumentow" : Return New DefinicjaDokumentu With {.ID = wiersz(0), .Symbol = wiersz("ddf_symbol"), .Klasa = wiersz("ddf_klasa")}
                Case "CDN.Towary" : Return New CDNTwrb1.Towar With {.ID = wiersz(0), .Kod = wiersz("twr_kod")}
                ' Any collection name other than the two above gives a Kontrahent that carries
                ' only the row's first column as ID, unlike the host's collections, which each
                ' give objects of their own type.
                Case Else : Return New CDNHeal.Kontrahent With {.ID = wiersz(0)}
            End Select
        End Function
    End Class

    Public Class DefinicjaDokumentu
        Public ID, Klasa As Integer
        Public Symbol As String
    End Class
End Namespace

Namespace CDNHlmn
    Public Class DokumentyHaMag
        Friend Sesja As CDNBase.AdoSession

        Public Function AddNew() As IDokumentHaMag
            AddNew = New IDokumentHaMag
            Sesja.Nowe.Add(AddNew)
        End Function
    End Class

    Public Class IDokumentHaMag
        Public Numerator As New OP_KASBOLib.Numerator
        Public Rodzaj, TypDokumentu, Bufor As Integer
        Public DataWys As Date
        Public Podmiot As CDNHeal.Kontrahent
        Public Uwagi, NumerPelny As String
        Public Elementy As New Elementy
    End Class

    Public Class Elementy
        Inherits List(Of IElementHaMag)

        Public Function AddNew() As IElementHaMag
            AddNew = New IElementHaMag
            Add(AddNew)
        End Function
    End Class

    Public Class IElementHaMag
        Public Towar As CDNTwrb1.Towar
        Public Ilosc, CenaT As Decimal
    End Class
End Namespace

Namespace CDNHeal
    Public Class Kontrahent
        Public ID As Integer
    End Class
End Namespace

Namespace CDNTwrb1
    Public Class Towar
        Public ID As Integer
        Public Kod As String
    End Class
End Namespace

Namespace OP_KASBOLib
    Public Class Numerator
        Public DefinicjaDokumentu As Object
    End Class
End Namespace
