' Replaces the maker's library JK_Bibliotekax_4: the message window.

Public Module Module_Komunikat

    Public Enum _Tlo
        Zolte
        Seledynowy
    End Enum

    Public Enum _Ikona
        Wykrzyknik
    End Enum

    Public Enum _Button_Ikona
        Blank
        OK_Zielony
    End Enum

    ''' <summary>
    ''' Shows _Tekst ("|" breaks the line) on the colour _Kolor with up to three buttons: a button with
    ''' no text and a Blank icon is left out. The buttons answer _Wynik1, Cancel and Ignore.
    ''' </summary>
    ''' <remarks>The program always passes _Modalny True and _Szerokosc, _Wysokosc -1: a modal window fitted to its text.</remarks>
    Public Function JK_Komunikat(_Kolor As _Tlo, _Obraz As _Ikona, _Tytul As String, _Tekst As String,
                                 _Przycisk1 As String, _Ikona1 As _Button_Ikona, _Przycisk2 As String, _Ikona2 As _Button_Ikona,
                                 _Modalny As Boolean, _Szerokosc As Integer, _Wynik1 As DialogResult, _Wysokosc As Integer,
                                 _Przycisk3 As String, _Ikona3 As _Button_Ikona) As DialogResult
        Dim _Okno As New Form With {.Text = _Tytul, .FormBorderStyle = FormBorderStyle.FixedDialog, .MinimizeBox = False,
            .MaximizeBox = False, .ShowInTaskbar = False, .StartPosition = FormStartPosition.CenterScreen, .AutoSize = True,
            .AutoSizeMode = AutoSizeMode.GrowAndShrink, .Padding = New Padding(10),
            .BackColor = If(_Kolor = _Tlo.Zolte, Color.LightYellow, Color.FromArgb(172, 225, 175))}
        Dim _Uklad As New TableLayoutPanel With {.AutoSize = True, .ColumnCount = 2}
        _Uklad.Controls.Add(New PictureBox With {.Image = SystemIcons.Exclamation.ToBitmap, .SizeMode = PictureBoxSizeMode.AutoSize})
        _Uklad.Controls.Add(New Label With {.Text = _Tekst.Replace("|", vbNewLine), .AutoSize = True, .MaximumSize = New Size(500, 0)})
        Dim _Przyciski As New FlowLayoutPanel With {.AutoSize = True, .Anchor = AnchorStyles.Right}
        For Each _Przycisk In {Tuple.Create(_Przycisk1, _Ikona1, _Wynik1), Tuple.Create(_Przycisk2, _Ikona2, DialogResult.Cancel),
                               Tuple.Create(_Przycisk3, _Ikona3, DialogResult.Ignore)}
            If _Przycisk.Item1 = "" AndAlso _Przycisk.Item2 = _Button_Ikona.Blank Then Continue For
            Dim _Button As New Button With {.Text = If(_Przycisk.Item1 = "", "OK", _Przycisk.Item1), .DialogResult = _Przycisk.Item3,
                .BackColor = If(_Przycisk.Item2 = _Button_Ikona.OK_Zielony, Color.LightGreen, SystemColors.Control)}
            _Przyciski.Controls.Add(_Button)
            If _Okno.AcceptButton Is Nothing Then _Okno.AcceptButton = _Button
        Next
        _Uklad.Controls.Add(_Przyciski, 1, 1)
        _Okno.Controls.Add(_Uklad)
        Using _Okno
            Return _Okno.ShowDialog()
        End Using
    End Function
End Module
