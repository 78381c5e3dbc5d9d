Imports System.IO
Imports System.Text
Imports JK_Bibliotekax_4

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class Form1Testy
    Implements IDisposable

    Public Sub New()
        ' Dane clears the answer queue, the stored parameters and the program's table, then seeds
        ' documents 10 to 17 again, so each test starts from the same eight documents.
        Dane()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The forms are copied into a list first because disposing a form removes it from
        ' Application.OpenForms. Disposing also runs the Disposed handler that Eksportuj adds,
        ' which deletes the exported file.
        For Each _Forma As Form In Application.OpenForms.Cast(Of Form).ToList
            _Forma.Dispose()
        Next
    End Sub

    <Fact>
    Public Sub Start_tworzy_tabele_i_wczytuje_aktywne_magazyny()
        ' Uruchom has already queued the OK answer to the demo notice, so Show returns with the
        ' form loaded.
        Dim f = Uruchom()

        ' The database stores unquoted names in lowercase, so the table is looked up as
        ' jk_opt2amavat.
        Assert.Equal(1L, Sql("SELECT count(*) FROM information_schema.tables WHERE table_name = 'jk_opt2amavat'"))
        ' STARY, the warehouse seeded with 1 in its last column, is not offered.
        Assert.Equal({"MAG", "MAG2"}, K(Of ComboBox)(f, "ComboBox_Magazyny").Items.Cast(Of DataRowView).Select(Function(r) r("Mag_Symbol")))
        ' The stub licence always reports demo, so the title carries the DEMO mark.
        Assert.StartsWith("OPT 2 AMAVAT [DEMO ver.", f.Text)
        Assert.Equal(New Date(Today.Year, Today.Month, 1), K(Of DateTimePicker)(f, "DateTimePicker1").Value)
        Assert.Equal(New Date(Today.Year, Today.Month, 10), K(Of DateTimePicker)(f, "DateTimePicker2").Value)
        Assert.NotEqual("", Module_JK_Funkcje.Rejestr_Odczytaj("Parametry2", False))
    End Sub

    <Fact>
    Public Sub Wczytaj_wybiera_okres_typy_magazyn_i_rejestr_VAT()
        Dim f = Uruchom()
        f.Button_Wczytaj.PerformClick()
        ' Four of the eight seeded documents are left out. FS/2/PL fails the default filter
        ' Trn_NumerPelny like '%/DE'. FS/3/DE is not in the VAT register. FS/4/DE is in the
        ' buffer. FS/5/DE falls on day 3 + 17 = 20, past the demo's day 10.
        Assert.Equal({"FS/1/DE", "FSK/1/DE", "PA/1/DE", "PAK/1/DE"}, Numery(f))
        Assert.Equal("Rozpocznij eksport do pliku (dokumentów: 4)", f.Button_Zapisz.Text)
        Assert.True(f.Button_Zapisz.Enabled)

        K(Of CheckBox)(f, "CheckBox_FSkor").Checked = False
        K(Of CheckBox)(f, "CheckBox_PA").Checked = False
        K(Of CheckBox)(f, "CheckBox_rVAT").Checked = False
        f.Button_Wczytaj.PerformClick()
        ' With these three boxes cleared, FSK/1/DE and PA/1/DE drop out but PAK/1/DE stays.
        ' FS/3/DE now counts even though it has no VatNag row.
        Assert.Equal({"FS/1/DE", "FS/3/DE", "PAK/1/DE"}, Numery(f))

        K(Of RadioButton)(f, "RadioButton_Magazyn").Checked = True
        K(Of ComboBox)(f, "ComboBox_Magazyny").SelectedValue = 2
        f.Button_Wczytaj.PerformClick()
        ' Warehouse 2 holds only PA/1/DE and PAK/1/DE, and the PA box is still cleared.
        Assert.Equal({"PAK/1/DE"}, Numery(f))
    End Sub

    <Fact>
    Public Sub Wybor_magazynu_nie_zalezy_od_rodzaju_eksportu()
        Dim f = Uruchom()
        Dim _Magazyny = K(Of ComboBox)(f, "ComboBox_Magazyny")
        K(Of RadioButton)(f, "RadioButton_ALL").Checked = True

        K(Of RadioButton)(f, "RadioButton_Magazyn").Checked = True
        Assert.True(_Magazyny.Enabled)
        K(Of RadioButton)(f, "RadioButton_Magazyn_ALL").Checked = True
        ' The combo follows only the two warehouse radio buttons, even with RadioButton_ALL
        ' chosen.
        Assert.False(_Magazyny.Enabled)
    End Sub

    <Fact>
    Public Sub Tylko_nowe_pomija_wyeksportowane_a_wszystkie_je_oznaczaja()
        Dim f = Uruchom()
        ' Marking document 10 as exported hides FS/1/DE under the default choice of new documents
        ' only.
        Sql("INSERT INTO JK_OPT2AMAVAT (JK_OPT2AMAVAT_TrNID, JK_OPT2AMAVAT_Eksport) VALUES (@p0, @p1)", 10, 1)
        f.Button_Wczytaj.PerformClick()
        Assert.Equal({"FSK/1/DE", "PA/1/DE", "PAK/1/DE"}, Numery(f))

        K(Of RadioButton)(f, "RadioButton_ALL").Checked = True
        f.Button_Wczytaj.PerformClick()
        Assert.True(K(Of DataGridView)(f, "DGV_Dok").Columns("DGV_Dok_Eksport").Visible)
        Assert.Equal(4, Numery(f).Length)
        ' With all documents chosen, the export column is shown and only the row marked above
        ' holds 1.
        Assert.Equal({"FS/1/DE"}, Numery(f, Function(w) CInt(w.Cells("DGV_Dok_Eksport").Value) = 1))
    End Sub

    <Fact>
    Public Sub Zmiana_filtra_po_wczytaniu_wymaga_odswiezenia()
        Dim f = Uruchom()
        f.Button_Wczytaj.PerformClick()
        K(Of DateTimePicker)(f, "DateTimePicker1").Value = New Date(Today.Year, Today.Month, 20)

        ' Changing a date after a load marks the list as stale and blocks export until the next
        ' load.
        Assert.Equal("! Odśwież dokumenty !", K(Of GroupBox)(f, "GroupBox5").Text)
        Assert.Equal(Color.Red, K(Of GroupBox)(f, "GroupBox5").ForeColor)
        Assert.False(f.Button_Zapisz.Enabled)
        ' The demo version keeps days 1 to 10.
        Assert.Equal(New Date(Today.Year, Today.Month, 1), K(Of DateTimePicker)(f, "DateTimePicker1").Value)
        Assert.Equal(New Date(Today.Year, Today.Month, 10), K(Of DateTimePicker)(f, "DateTimePicker2").Value)
    End Sub

    <Fact>
    Public Sub Zaznaczone_licza_sie_i_tylko_one_sa_eksportowane()
        Dim f = Uruchom()
        K(Of RadioButton)(f, "RadioButton_Check").Checked = True
        f.Button_Wczytaj.PerformClick()
        ' In ticked mode nothing is ticked after loading, so export is off.
        Assert.False(f.Button_Zapisz.Enabled)

        Zaznacz(f, "FSK/1/DE")
        Zaznacz(f, "PA/1/DE")
        Assert.Equal("Rozpocznij eksport do pliku (zaznaczonych dokumentów: 2)", f.Button_Zapisz.Text)
        ' A second click on the same cell unticks it, taking the count from 2 back to 1.
        Zaznacz(f, "PA/1/DE")
        Assert.Equal("Rozpocznij eksport do pliku (zaznaczonych dokumentów: 1)", f.Button_Zapisz.Text)
        Assert.True(f.Button_Zapisz.Enabled)

        Dim _Plik = Eksportuj(f)
        ' Field 10 of each line after the header is the document number. Only the ticked document
        ' is written, and only its id, 11, enters the table.
        Assert.Equal({"FSK/1/DE"}, File.ReadAllLines(_Plik).Skip(1).Select(Function(l) l.Split(";"c)(10)).ToArray)
        Assert.Equal(11, Sql("SELECT JK_OPT2AMAVAT_TrNID FROM JK_OPT2AMAVAT"))

        Zaznacz(f, "FSK/1/DE")
        ' Unticking the last ticked row turns export off again.
        Assert.False(f.Button_Zapisz.Enabled)
    End Sub

    <Fact>
    Public Sub Eksport_zapisuje_pozycje_i_rejestruje_dokumenty()
        Dim f = Uruchom()
        f.Button_Wczytaj.PerformClick()
        Dim _Plik = Eksportuj(f)

        ' 999 is the default customer number shown in the configuration window. The rest of the
        ' name is the month loaded and the time of export.
        Assert.Matches("^A999_" & Format(Today, "yyyy-MM") & "_\d{4}-\d\d-\d\d \d\d-\d\d-\d\d\.csv$", Path.GetFileName(_Plik))
        ' A UTF-8 file cannot contain byte FC, so this shows that the file is written in
        ' windows-1250.
        Assert.Contains(CByte(&HFC), File.ReadAllBytes(_Plik))  ' ü of Müller in windows-1250
        Dim _Linie = File.ReadAllLines(_Plik, Encoding.GetEncoding("windows-1250")).Select(Function(l) l.Split(";"c)).ToArray
        ' The file holds a header plus one line per item: document 10 has two items and documents
        ' 11, 12 and 13 have one each.
        Assert.Equal(6, _Linie.Length)
        Assert.Equal(39, _Linie(0).Length)
        Dim _FS = _Linie.Single(Function(l) l(2) = "10" AndAlso l(4) = "Goods"), _FSkor = _Linie.Single(Function(l) l(2) = "11")
        Assert.Equal({"10", "SALE", "Goods", "PL", "00-950"}, _FS.Skip(2).Take(5))  ' SentFromZIP: the company's postal code
        ' Field 35 carries the constant CN code, because that parameter defaults to Tak. Field 36
        ' is the weight listed for that code in the Intrastat rows.
        Assert.Equal({"Müller GmbH", 123.45D.ToString, "99999999050", 0.75D.ToString("0.000")}, {_FS(28), _FS(21), _FS(35), _FS(36)})
        Assert.Single(_Linie, Function(l) l(2) = "10" AndAlso l(4) = "Services")
        Assert.Equal({"11", "REFUND"}, _FSkor.Skip(2).Take(2))
        ' Fields 11 and 12 of the correction name the corrected document, 10, and its date, day 3.
        Assert.Equal({"10", Format(New Date(Today.Year, Today.Month, 3), "yyyy-MM-dd")}, _FSkor.Skip(11).Take(2))
        ' The correction's gross is -23.45 in TraElem, yet both fields hold 23.45 with no sign.
        Assert.Equal({23.45D.ToString, 23.45D.ToString}, {_FSkor(21), _FSkor(24)})
        Assert.Equal(4L, Sql("SELECT count(*) FROM JK_OPT2AMAVAT WHERE JK_OPT2AMAVAT_TrNID IN (10, 11, 12, 13) AND JK_OPT2AMAVAT_Eksport = 1"))

        f.Button_Wczytaj.PerformClick()
        ' All four documents are now marked as exported, so a reload under the default lists
        ' nothing.
        Assert.Empty(Numery(f))
    End Sub

    <Fact>
    Public Sub Anulowanie_folderu_nic_nie_zapisuje()
        Dim f = Uruchom()
        f.Button_Wczytaj.PerformClick()
        ' Cancelling the folder dialog leaves no file and no table row, and the form is enabled
        ' again.
        Odpowiedz(Nacisnij("Cancel"))
        f.Button_Zapisz.PerformClick()

        Assert.Empty(Pliki())
        Assert.Equal(0L, Sql("SELECT count(*) FROM JK_OPT2AMAVAT"))
        Assert.True(f.Enabled)
    End Sub

    <Fact>
    Public Sub Bledny_filtr_jest_zglaszany_a_lista_pusta()
        ' The bad filter is stored before the start so that Form1 reads it. File.Delete raises
        ' nothing when the log is missing.
        Module_JK_Funkcje.Rejestr_Zapisz("Dodatkowy filtr SQL dokumentów", "Brak_Kolumny = 1", False)
        Dim _Log = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "JK_Bledy.log")
        File.Delete(_Log)
        Dim f = Uruchom()
        f.Button_Wczytaj.PerformClick()

        Assert.Empty(Numery(f))
        ' The name appears in lowercase, as the database reports unquoted names.
        Assert.Contains("brak_kolumny", f.TSL_Status.Text)
        Assert.Contains("Brak_Kolumny = 1", File.ReadAllText(_Log))
        Assert.Equal("Rozpocznij eksport do pliku (dokumentów: 0)", f.Button_Zapisz.Text)
    End Sub

    <Fact>
    Public Sub Konfiguracja_zapisuje_parametry_ktore_Form1_stosuje()
        Dim f = Uruchom()
        Dim _Pokazane As String() = Nothing
        ' The answer is queued before the clicks because the configuration window opens modally
        ' and blocks; the timer answers it from inside that window's message loop. Row 1 becomes
        ' 123 and row 3 becomes Nie. Each value is committed through the editing control so that
        ' Form2's CellValueChanged stores it.
        Odpowiedz(Sub(_Okno)
                      Dim _Par = K(Of DataGridView)(_Okno, "DGV_Parametry")
                      _Pokazane = _Par.Rows.Cast(Of DataGridViewRow).Select(Function(w) $"{w.Cells(0).Value}={w.Cells(1).Value}").ToArray
                      For Each _Zmiana In {({1, "123"}), ({3, "Nie"})}
                          _Par.CurrentCell = _Par.Rows(_Zmiana(0)).Cells(1)
                          _Par.BeginEdit(True)
                          _Par.EditingControl.Text = _Zmiana(1)
                          _Par.EndEdit()
                      Next
                      _Okno.Close()
                  End Sub)
        f.TSB_Opcje.PerformClick()
        f.Button_Konfiguracja.PerformClick()

        ' The grid showed the defaults, read before the changes were made.
        Assert.Equal({"Eksportuj dokumenty od dnia=2019-10-01", "internal customer no. provided by amavat=999",
                      "Dodatkowy filtr SQL dokumentów=Trn_NumerPelny like '%/DE'", "Stały kod CN (99999999050) <Tak/Nie>=Tak"}, _Pokazane)
        f.Dispose()
        ' The new form reads the stored parameters, since the registry is not reset between the
        ' two starts.
        f = Uruchom()
        f.Button_Wczytaj.PerformClick()
        Dim _Plik = Eksportuj(f)
        Assert.StartsWith("A123_", Path.GetFileName(_Plik))
        Dim _Linie = File.ReadAllLines(_Plik).Select(Function(l) l.Split(";"c)).ToArray
        ' With the constant code off, goods 1 gets its own code 85171300 and the weight 2.25
        ' listed under the second Intrastat header, not the 1.5 listed under the first.
        Assert.Equal({"85171300", 2.25D.ToString("0.000")}, {_Linie(1)(35), _Linie(1)(36)})
        ' Goods without a CN code: an empty code, so no Intrastat weight.
        Assert.Equal({"", "0"}, _Linie.Single(Function(l) l(2) = "13").Skip(35).Take(2))
        Assert.Equal(4L, Sql("SELECT count(*) FROM JK_OPT2AMAVAT"))
    End Sub

    <Fact>
    Public Sub Przycisk_zmienia_sie_pod_myszka()
        Dim f = Uruchom()
        ' Raising the protected method runs the handlers as a real mouse would: entering makes the
        ' button flat and leaving restores Standard.
        Mysz(f.Button_Wczytaj, "OnMouseEnter", EventArgs.Empty)
        Assert.Equal(FlatStyle.Flat, f.Button_Wczytaj.FlatStyle)
        Mysz(f.Button_Wczytaj, "OnMouseLeave", EventArgs.Empty)
        Assert.Equal(FlatStyle.Standard, f.Button_Wczytaj.FlatStyle)
    End Sub

    Private Function Pliki() As String()
        ' Personal is the user's documents folder, and the mask matches export files such as
        ' A999_....csv.
        Return Directory.GetFiles(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "A*_*.csv")
    End Function

    ''' <summary>Exports to the user's own folder through the real folder dialog and returns the file.</summary>
    Private Function Eksportuj(f As Form1) As String
        ' Old exports are removed so that Single finds exactly the new file.
        For Each _Stary In Pliki()
            File.Delete(_Stary)
        Next
        ' There are two OK answers: one for the folder dialog, where Nacisnij picks Personal, and
        ' one for the next modal window.
        Odpowiedz(Nacisnij("OK"), Nacisnij("OK"))
        f.Button_Zapisz.PerformClick()
        Dim _Plik = Pliki().Single
        ' The file is deleted when the form is disposed, at the latest in Dispose.
        AddHandler f.Disposed, Sub() File.Delete(_Plik)
        Return _Plik
    End Function
End Class
