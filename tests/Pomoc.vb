Imports System.Configuration
Imports System.Reflection
Imports Npgsql

''' <summary>The stand-in database, the program's controls, and a user answering its windows.</summary>
Friend Module Pomoc

    ''' <summary>Runs parameterised SQL (@p0, @p1, ...) on the stand-in and returns the first value.</summary>
    Function Sql(_Polecenie As String, ParamArray _Wartosci As Object()) As Object
        Using _Polaczenie As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("KB").ConnectionString)
            _Polaczenie.Open()
            Using _Komenda As New NpgsqlCommand(_Polecenie, _Polaczenie)
                For i = 0 To _Wartosci.Length - 1
                    _Komenda.Parameters.AddWithValue("p" & i, _Wartosci(i))
                Next
                Return _Komenda.ExecuteScalar()
            End Using
        End Using
    End Function

    Function K(Of T)(_Forma As Form, _Nazwa As String) As T
        Return CType(CObj(_Forma.Controls.Find(_Nazwa, True)(0)), T)
    End Function

    ''' <summary>Raises a protected event method (OnMouseDown, OnMouseEnter, ...) as the mouse would.</summary>
    Sub Mysz(_Kontrolka As Control, _Metoda As String, _Argumenty As EventArgs)
        _Kontrolka.GetType.GetMethod(_Metoda, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {_Argumenty.GetType}, Nothing).Invoke(_Kontrolka, {_Argumenty})
    End Sub

    ''' <summary>The numbers of the listed documents (those of the rows that _Warunek takes), sorted: the query has no ORDER BY.</summary>
    Function Numery(_Forma As Form, Optional _Warunek As Func(Of DataGridViewRow, Boolean) = Nothing) As String()
        Return K(Of DataGridView)(_Forma, "DGV_Dok").Rows.Cast(Of DataGridViewRow).Where(If(_Warunek, Function(w) True)).
            Select(Function(w) CStr(w.Cells("DGV_Dok_NumerPelny").Value)).OrderBy(Function(n) n, StringComparer.Ordinal).ToArray
    End Function

    ''' <summary>Clicks the tick cell of the document's row through the grid's own mouse handling.</summary>
    Sub Zaznacz(_Forma As Form, _Numer As String)
        Dim _Dok = K(Of DataGridView)(_Forma, "DGV_Dok")
        Dim _Komorka = _Dok.GetCellDisplayRectangle(0, _Dok.Rows.Cast(Of DataGridViewRow).First(Function(w) CStr(w.Cells("DGV_Dok_NumerPelny").Value) = _Numer).Index, False)
        Dim _Klik As New MouseEventArgs(MouseButtons.Left, 1, _Komorka.X + _Komorka.Width \ 2, _Komorka.Y + _Komorka.Height \ 2, 0)
        Mysz(_Dok, "OnMouseDown", _Klik)
        Mysz(_Dok, "OnMouseUp", _Klik)
    End Sub

    Private ReadOnly _Odpowiedzi As New Queue(Of Action(Of Form))
    Private _Ostatnie As Form
    Private WithEvents _Zegar As New Timer With {.Interval = 100}

    ''' <summary>Answers the next modal windows, one action a window, in order.</summary>
    Sub Odpowiedz(ParamArray _Akcje As Action(Of Form)())
        For Each _Akcja In _Akcje
            _Odpowiedzi.Enqueue(_Akcja)
        Next
        _Zegar.Start()
    End Sub

    ''' <summary>Presses the button with that text; in the folder dialog it first picks the user's own folder.</summary>
    Function Nacisnij(_Tekst As String) As Action(Of Form)
        Return Sub(_Okno)
                   For Each _Drzewo As TreeView In Wszystkie(_Okno).OfType(Of TreeView)
                       _Drzewo.SelectedNode = _Drzewo.Nodes(0).Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "Personal")
                   Next
                   Wszystkie(_Okno).OfType(Of Button).First(Function(b) b.Text = _Tekst).PerformClick()
               End Sub
    End Function

    Private Function Wszystkie(_Kontrolka As Control) As IEnumerable(Of Control)
        Return _Kontrolka.Controls.Cast(Of Control).SelectMany(Function(c) {c}.Concat(Wszystkie(c)))
    End Function

    Private Sub _Zegar_Tick(sender As Object, e As EventArgs) Handles _Zegar.Tick
        If _Odpowiedzi.Count = 0 Then
            _Zegar.Stop()
            Return
        End If
        Dim _Okno As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Modal AndAlso f.Visible AndAlso f IsNot _Ostatnie)
        If _Okno Is Nothing Then Return
        _Ostatnie = _Okno
        _Odpowiedzi.Dequeue()(_Okno)
    End Sub

    ''' <summary>A fresh stand-in: the program's table dropped, its stored parameters gone, the documents laid anew.</summary>
    Sub Dane()
        _Odpowiedzi.Clear()
        Using _Rejestr = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\JK_Bibliotekax_4\JKOPT2AMAVAT")
            For Each _Klucz In _Rejestr.GetValueNames
                _Rejestr.DeleteValue(_Klucz)
            Next
        End Using
        Sql("DROP TABLE IF EXISTS JK_OPT2AMAVAT")
        Sql("TRUNCATE cdn.Magazyny, cdn.FormyPlatnosci, cdn.Kontrahenci, cdn.TraNag, cdn.TraElem, cdn.Towary, cdn.KodyCN, cdn.VatNag, cdn.Firma, cdn.IntrastatNag, cdn.IntrastatElem")
        Wstaw("cdn.Magazyny", {1, "MAG", "Magazyn główny", "R1", 0}, {2, "MAG2", "Drugi", "R2", 0}, {3, "STARY", "Stary", "R3", 1})
        Wstaw("cdn.FormyPlatnosci", {1, "gotówka"})
        Wstaw("cdn.Kontrahenci", {1, "KLIENT"})
        Wstaw("cdn.Firma", {1153, "5250000001"}, {1156, "00-950"}, {1101, "Firma"})
        Dim _Dzien As New Date(Today.Year, Today.Month, 3)
        ' id, type, correction, corrected id, buffer, number, day, warehouse, in the VAT register
        For Each d In {({10, 302, 0, DBNull.Value, 0, "FS/1/DE", 0, 1, True}), ({11, 302, 1, 10, 0, "FSK/1/DE", 1, 1, True}),
                       ({12, 305, 0, DBNull.Value, 0, "PA/1/DE", 1, 2, True}), ({13, 305, 1, 12, 0, "PAK/1/DE", 2, 2, True}),
                       ({14, 302, 0, DBNull.Value, 0, "FS/2/PL", 0, 1, True}), ({15, 302, 0, DBNull.Value, 0, "FS/3/DE", 0, 1, False}),
                       ({16, 302, 0, DBNull.Value, 1, "FS/4/DE", 0, 1, True}), ({17, 302, 0, DBNull.Value, 0, "FS/5/DE", 17, 1, True})}
            Sql("INSERT INTO cdn.TraNag (TrN_TrNID, TrN_TypDokumentu, TrN_Korekta, TrN_ZwrId, TrN_Bufor, TrN_NumerPelny, TrN_DataDok, TrN_MagZrdId, " &
                "TrN_FPlId, TrN_PodID, TrN_PodNazwa1, TrN_PodKodPocztowy) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p8, @p9, @p10)",
                d(0), d(1), d(2), d(3), d(4), d(5), _Dzien.AddDays(d(6)), d(7), 1, "Müller GmbH", "10115")
            If d(8) Then Wstaw("cdn.VatNag", {d(0)})
        Next
        Wstaw("cdn.KodyCN", {1, "85171300"}, {2, "99831300"})
        Wstaw("cdn.Towary", {1, 1, 1}, {2, 4, 2}, {3, 1, DBNull.Value})
        ' document, goods, code, name, unit, quantity, VAT rate, net, gross
        Wstaw("cdn.TraElem", {10, 1, "KOD1", "Towar 1", "szt", 1, 23, 100.37D, 123.45D}, {10, 2, "KOD2", "Usługa 2", "szt", 1, 23, 40.65D, 50D},
              {11, 1, "KOD1", "Towar 1", "szt", 1, 23, -19.07D, -23.45D}, {12, 1, "KOD1", "Towar 1", "szt", 1, 23, 8.13D, 10D},
              {13, 3, "KOD3", "Towar bez kodu CN", "szt", 1, 23, -8.13D, -10D})
        Wstaw("cdn.IntrastatNag", {1, 1, 2020, 5, 1, 0}, {2, 1, 2020, 6, 1, 0})
        Wstaw("cdn.IntrastatElem", {1, "85171300", "DE", 1.5D}, {2, "85171300", "DE", 2.25D}, {1, "99999999050", "DE", 0.75D})
    End Sub

    Sub Wstaw(_Tabela As String, ParamArray _Wiersze As Object()())
        For Each _Wiersz In _Wiersze
            Sql("INSERT INTO " & _Tabela & " VALUES (" & String.Join(", ", _Wiersz.Select(Function(w, i) "@p" & i)) & ")", _Wiersz)
        Next
    End Sub

    ''' <summary>Starts the program's main form as the program does, answering the demo notice.</summary>
    Function Uruchom() As Form1
        Dim _Forma As New Form1
        Odpowiedz(Nacisnij("OK"))
        _Forma.Show()
        Return _Forma
    End Function
End Module
