Imports Npgsql

Public Module Module_JK_Tabele

    ' SELECT [DISTINCT] columns FROM table [WHERE where] [ORDER BY order] [LIMIT rows]; on an error the
    ' error is reported and the table comes back empty.
    Public Function Tabela_Select(kolumny As String, tabela As String, warunek As String, sortowanie As String,
                                  bez_powtorzen As Boolean, wierszy As Integer) As DataTable
        Dim sql = "SELECT " & IIf(bez_powtorzen, "DISTINCT ", "") & kolumny & " FROM " & tabela &
                  IIf(warunek.Trim <> "", " WHERE " & warunek, "") & IIf(sortowanie.Trim <> "", " ORDER BY " & sortowanie, "") &
                  IIf(wierszy > 0, " LIMIT " & wierszy, "")
        Tabela_Select = New DataTable
        Try
            Using adapter As New NpgsqlDataAdapter(sql, _Polaczenie)
                adapter.Fill(Tabela_Select)
            End Using
        Catch ex As Exception
            Blad(ex.Message & " (" & sql & ")")
        End Try
    End Function

End Module
