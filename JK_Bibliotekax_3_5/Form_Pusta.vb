' The author's empty base form: its options menu opens on a right-click.
Public Class Form_Pusta

    Private Sub TSMI_Polaczenie_Click(sender As Object, e As EventArgs) Handles TSMI_Polaczenie.Click
        Call New Form_Ustawienia(Form_Ustawienia.Polaczenie).ShowDialog()
    End Sub

    Private Sub TSMI_Parametry_Click(sender As Object, e As EventArgs) Handles TSMI_Parametry.Click
        Call New Form_Ustawienia(Nothing).ShowDialog()
    End Sub

    Private Sub TSMI_UstawieniaSMTP_Click(sender As Object, e As EventArgs) Handles TSMI_UstawieniaSMTP.Click
        Call New Form_Ustawienia(Form_Ustawienia.SMTP).ShowDialog()
    End Sub

End Class
