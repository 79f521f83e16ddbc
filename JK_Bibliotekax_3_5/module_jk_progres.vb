''' <summary>
''' Shows a JK_Progres window with a marquee bar, centred over a given form, and hides it again; the
''' caller keeps one instance and passes it to both calls.
''' </summary>
Public Module module_jk_progres

    Public Sub JK_Progres_Pokaz_Center_Form(forma As Form, progres As JK_Progres)
        progres.StartPosition = FormStartPosition.Manual
        ' For example, an 800-wide form at Left 100 and the 300-wide window give Left 100 + (800 -
        ' 300) \ 2 = 350.
        progres.Location = New Point(forma.Left + (forma.Width - progres.Width) \ 2, forma.Top + (forma.Height - progres.Height) \ 2)
        progres.Show()
        progres.Refresh()
    End Sub

    Public Sub JK_Progres_Ukryj(progres As JK_Progres)
        progres.Hide()
    End Sub

End Module

Public Class JK_Progres
    Inherits Form

    Public Sub New()
        Text = "Proszę czekać..."
        Size = New Size(300, 80)
        FormBorderStyle = FormBorderStyle.FixedToolWindow
        Controls.Add(New ProgressBar With {.Dock = DockStyle.Fill, .Style = ProgressBarStyle.Marquee})
    End Sub
End Class
