''' <summary>
''' Reports progress and errors. Form_Status_Dodaj_Opis keeps one status window, creates it again
''' once the user has closed it, and appends each line, scrolling to it and repainting at once. Blad
''' sends an error to any of three places chosen by the shared flags: a timestamped line in
''' JK_Bledy.log beside the program, a red status line through the "#C" prefix, or a message box.
''' </summary>
Public Module Module_Form_Status

    ' Where the library's errors go.
    Public _Bledy_Do_Logu As Boolean = True
    Public _Bledy_Do_Statusu As Boolean = False
    Public _Bledy_Do_Komunikatu As Boolean = False

    Private Okno As Form_Status

    ' Adds a line to the status window; a line beginning "#C" shows in red.
    Public Sub Form_Status_Dodaj_Opis(opis As String)
        If Okno Is Nothing OrElse Okno.IsDisposed Then Okno = New Form_Status
        ' The "#C" marker is dropped from the shown text and kept only as the red colour.
        Dim wiersz = Okno.Opis.Items.Add(IIf(opis.StartsWith("#C"), opis.Substring(2), opis))
        If opis.StartsWith("#C") Then wiersz.ForeColor = Color.Red
        Okno.Show()
        wiersz.EnsureVisible()
        Okno.Refresh()
    End Sub

    Friend Sub Blad(opis As String)
        If _Bledy_Do_Logu Then IO.File.AppendAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "JK_Bledy.log"), Now & " " & opis & vbCrLf)
        If _Bledy_Do_Statusu Then Form_Status_Dodaj_Opis("#C" & opis)
        If _Bledy_Do_Komunikatu Then MsgBox(opis, MsgBoxStyle.Critical)
    End Sub

End Module

Public Class Form_Status
    Inherits Form

    Public Opis As New ListView With {.Dock = DockStyle.Fill, .View = View.List}

    Public Sub New()
        Text = "Status"
        Size = New Size(500, 300)
        Controls.Add(Opis)
    End Sub
End Class
