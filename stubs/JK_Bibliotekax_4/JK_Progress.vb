' Replaces the maker's library JK_Bibliotekax_4: the progress window.

Public Class JK_Progress
    Inherits Form

    Public Label As New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter}

    Public Sub New()
        FormBorderStyle = FormBorderStyle.FixedToolWindow
        ShowInTaskbar = False
        StartPosition = FormStartPosition.Manual
        Size = New Size(400, 80)
        Controls.Add(Label)
    End Sub
End Class

Public Module Module_jk_progres

    Public Sub JK_Progres_Pokaz_Center_Form(_Forma As Form, _Progres As JK_Progress)
        _Progres.Location = New Point(_Forma.Left + (_Forma.Width - _Progres.Width) \ 2, _Forma.Top + (_Forma.Height - _Progres.Height) \ 2)
        _Progres.Show(_Forma)
        _Progres.Refresh()
    End Sub

    Public Sub JK_Progres_Ukryj(_Progres As JK_Progress)
        _Progres.Hide()
    End Sub
End Module
