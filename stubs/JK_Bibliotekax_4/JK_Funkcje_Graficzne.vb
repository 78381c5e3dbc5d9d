' Replaces the maker's library JK_Bibliotekax_4: hover effect of the buttons.

Public Module JK_Funkcje_Graficzne

    ''' <summary>
    ''' Every button on _Forma turns flat while the mouse is over it, which shows the border colour of its
    ''' FlatAppearance, and turns back when the mouse leaves.
    ''' </summary>
    Public Sub JK_Dodaj_Handler_MouseEnter_Leave(_Forma As Control)
        For Each _Kontrolka As Control In _Forma.Controls
            If TypeOf _Kontrolka Is Button Then
                AddHandler _Kontrolka.MouseEnter, Sub(sender, e) DirectCast(sender, Button).FlatStyle = FlatStyle.Flat
                AddHandler _Kontrolka.MouseLeave, Sub(sender, e) DirectCast(sender, Button).FlatStyle = FlatStyle.Standard
            End If
            JK_Dodaj_Handler_MouseEnter_Leave(_Kontrolka)
        Next
    End Sub
End Module
