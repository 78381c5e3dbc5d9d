' Exports sales documents from the accounting database to a semicolon-separated CSV file, writing
' one row per document line, and records each exported document in a tracking table so later runs
' can skip it or flag it. The constructor registers parameter defaults, sets connection options
' and makes sure the tracking table exists. Form1_Load then fills the warehouse list, sets the
' default month range and reads the settings used for the session. Changing any filter marks the
' grid as stale and disables export until Button_Wczytaj runs Wczytaj_Dane again, which builds the
' SQL query and caches its result in _Dokumenty. Zapisz_PLIK narrows that cached table and writes
' both the file and the tracking rows.
Imports JK_Bibliotekax_4.Module_JK_Tabele
Imports JK_Bibliotekax_4.Module_Komunikat
Imports JK_Bibliotekax_4.JK_Funkcje_Graficzne
Imports JK_Bibliotekax_4.Module_JK_Funkcje
Imports JK_Bibliotekax_4.Module_JK_Licencja
Imports JK_Bibliotekax_4

Public Class Form1

    Inherits Form_Pusta

    ''' <summary>
    ''' Progress window reused across exports. Zapisz_PLIK shows it centred over the form and hides
    ''' it again when the export ends.
    ''' </summary>
    Dim JK_Progres As New JK_Progress
    Public GenerujDokumenty_BLAD As Boolean = False

    ''' <summary>
    ''' True while the constructor and Form1_Load set up the controls. Every filter handler exits at
    ''' once while it is set, so the initial date and combo assignments do not mark the grid as
    ''' stale. It is cleared as the last setup step in Form1_Load.
    ''' </summary>
    Public _load As Boolean = True
    ''' <summary>
    ''' Holds the result of the last Wczytaj_Dane query and is the grid's data source. Zapisz_PLIK
    ''' exports from this cached table rather than from a fresh query, so an export reflects the
    ''' filters in force at the last load.
    ''' </summary>
    Dim _Dokumenty As New DataTable

    ''' <summary>
    ''' Lower date bound, read once in Form1_Load. Wczytaj_Dane applies it together with the picker
    ''' range, so the effective start is the later of the two.
    ''' </summary>
    Dim Data_Od_Dokumentow As String = ""
    ''' <summary>
    ''' Extra SQL condition, read once in Form1_Load and combined with AND onto the document query.
    ''' A blank value adds no condition.
    ''' </summary>
    Dim _Dodatkowy_Filtr_Dokumentow As String = ""
    ''' <summary>
    ''' Read in Form1_Load. It becomes part of the export file name, placed right after the letter
    ''' A.
    ''' </summary>
    Dim _customer_no As String

    Public Sub New()
        MyBase.New()
        InitializeComponent()

        ' Parameter name and default pairs. The names are the same keys that Form1_Load and
        ' Zapisz_PLIK pass to Rejestr_Odczytaj, so renaming one here means renaming it there too.
        JK_Module1.DGV_Par_Dodatkowe = New ArrayList()
        JK_Module1.DGV_Par_Dodatkowe.Add(New String() {"Eksportuj dokumenty od dnia", "2019-10-01"})
        JK_Module1.DGV_Par_Dodatkowe.Add(New String() {"internal customer no. provided by amavat", "999"})
        ' The default condition keeps only documents whose full number ends in "/DE".
        JK_Module1.DGV_Par_Dodatkowe.Add(New String() {"Dodatkowy filtr SQL dokumentów", "Trn_NumerPelny like '%/DE'"})
        ' "Tak" puts the fixed commodity code on every exported line. Any other value makes
        ' Zapisz_PLIK use each item's own CN code.
        JK_Module1.DGV_Par_Dodatkowe.Add(New String() {"Stały kod CN (99999999050) <Tak/Nie>", "Tak"})

        ' Ustalenie parametrow wspolpracy z Optima
        JK_Funkcje_Graficzne.JK_Dodaj_Handler_MouseEnter_Leave(Me)
        Module_JK_Tabele._Wspolpraca_Z_Optima = True
        Module_JK_Tabele._Sprawdzac_Wersje = True
        _Bledy_Do_Komunikatu = False
        _Bledy_Do_Logu = True
        _Bledy_Do_Statusu = True

        Module_JK_Tabele.Ustal_Connection(Me, "KB;KP", True)
        Sprawdz_Tabele()

        ' When the form's Tag is False after connection setup, End stops the process at once, so
        ' Form1_Load never runs.
        If Me.Tag = False Then
            End
        End If

    End Sub

    ''' <summary>
    ''' Creates the export-tracking table only when it does not exist yet, so running it at every
    ''' start leaves an existing table and its rows untouched. It has no unique constraint on the
    ''' document ID, so the same document can be recorded more than once. Readers in Wczytaj_Dane
    ''' only test whether a matching row exists.
    ''' </summary>
    Public Sub Sprawdz_Tabele()
        Dim _Sql_Tabela As String = ""

        _Sql_Tabela &= "SET ANSI_NULLS ON" & vbNewLine
        _Sql_Tabela &= "SET QUOTED_IDENTIFIER ON" & vbNewLine
        ' The IF NOT EXISTS guard covers only the single CREATE TABLE statement that follows it.
        _Sql_Tabela &= "IF not EXISTS (SELECT * FROM sys.objects WHERE object_id = OBJECT_ID(N'[dbo].[JK_OPT2AMAVAT]') AND type in (N'U'))" & vbNewLine
        _Sql_Tabela &= "CREATE TABLE [dbo].[JK_OPT2AMAVAT](" & vbNewLine
        _Sql_Tabela &= "[JK_OPT2AMAVAT_ID] [int] IDENTITY(1,1) NOT NULL," & vbNewLine
        _Sql_Tabela &= "[JK_OPT2AMAVAT_TrNID] [int] NOT NULL," & vbNewLine
        _Sql_Tabela &= "[JK_OPT2AMAVAT_Eksport] [bit] NOT NULL," & vbNewLine
        _Sql_Tabela &= "[JK_OPT2AMAVAT_Data] [datetime] NULL," & vbNewLine
        _Sql_Tabela &= "CONSTRAINT [PK_JK_OPT2AMAVAT] PRIMARY KEY CLUSTERED " & vbNewLine
        _Sql_Tabela &= "(" & vbNewLine
        _Sql_Tabela &= "[JK_OPT2AMAVAT_ID] Asc" & vbNewLine
        _Sql_Tabela &= ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" & vbNewLine
        _Sql_Tabela &= ") ON [PRIMARY]" & vbNewLine
        Module_JK_Tabele.Tabela_WykonajPolecenie(_Sql_Tabela, False, 0)
    End Sub

    ''' <summary>
    ''' Sets the title, warehouse list, default date range and session settings, then clears _load
    ''' so user changes start marking the grid as stale.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim _Temp = _Czy_Wersja_Demo

        SS_Dolny.Visible = True
        SS_Gorny.Visible = True


        Rejestr_Zapisz("Parametry2", JK_Kr(JK_Kr(Now().ToString & 12345, True, ""), True, ""), False)

        Me.Text = "OPT 2 AMAVAT [" & _Licencja_Wersja & " ver." & My.Application.Info.Version.ToString & "]"

        ' Only active warehouses are listed. The combo shows the symbol, and its value is the ID
        ' that Wczytaj_Dane uses in the TrN_MagZrdId condition.
        ComboBox_Magazyny.DataSource = Tabela_Select("Mag_MagId, Mag_Symbol", "cdn.Magazyny", "Mag_NieAktywny = 0", "", False, 0)
        ComboBox_Magazyny.DisplayMember = "Mag_Symbol"
        ComboBox_Magazyny.ValueMember = "Mag_MagId"

        ' Formatting with day 01 and parsing the text back gives the first day of the current
        ' month. Adding one month and subtracting one day gives its last day, for example the 30th
        ' in a 30-day month.
        DateTimePicker1.Value = CDate(Format(Now(), "yyyy-MM-01"))
        DateTimePicker2.Value = CDate(Format(Now(), "yyyy-MM-01")).AddMonths(1).AddDays(-1)

        ' In demo mode the range is forced to days 1 to 10 of the start month. Both date handlers
        ' apply the same rule again on every change.
        If _Czy_Wersja_Demo Then
            DateTimePicker1.Value = CDate(Format(DateTimePicker1.Value, "yyyy-MM-01"))
            DateTimePicker2.Value = CDate(Format(DateTimePicker1.Value, "yyyy-MM-10"))
            Module_Komunikat.JK_Komunikat(_Tlo.Zolte, _Ikona.Wykrzyknik,
                                          "",
                                          "||Wersja DEMO eksportuje dokumenty od pierwszego dnia miesiąca do dziesiątego (01 do 10)!",
                                          "", _Button_Ikona.OK_Zielony, "", _Button_Ikona.Blank,
                                         True, -1, DialogResult.OK, -1, "", _Button_Ikona.Blank)
        End If

        ' Both flag columns start hidden. The export-mode radio handlers show them according to
        ' the chosen mode.
        DGV_Dok.Columns("DGV_Dok_wyslij").Visible = False
        DGV_Dok.Columns("DGV_Dok_Eksport").Visible = False

        ' These settings are read only here, so later changes take effect on the next start. The
        ' fixed-CN setting is the exception, because Zapisz_PLIK re-reads it for every line.
        Data_Od_Dokumentow = Rejestr_Odczytaj("Eksportuj dokumenty od dnia", False).ToString.Trim
        _Dodatkowy_Filtr_Dokumentow = Rejestr_Odczytaj("Dodatkowy filtr SQL dokumentów", False).ToString.Trim

        ' Unlike the two settings above, this value is stored without Trim, and any spaces it
        ' contains go straight into the file name.
        _customer_no = Rejestr_Odczytaj("internal customer no. provided by amavat", False)

        _load = False

        TSL_Status.Visible = True
        TSL_Status.Text = ""
    End Sub


    ''' <summary>
    ''' Opens Form2 modally over this form with only its top status strip shown. Control returns
    ''' here only after Form2 closes.
    ''' </summary>
    Public Sub Konfiguracja_Call()
        Dim _Form2 As New Form2

        _Form2.SS_Dolny.Visible = False
        _Form2.SS_Gorny.Visible = True

        _Form2.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Reloads the documents and clears the stale marker. In check mode export stays disabled until
    ''' DGV_Dok_CellClick counts at least one ticked row. In the other modes it is enabled even when
    ''' the query returned no rows.
    ''' </summary>
    Private Sub Button_Wczytaj_Click(sender As Object, e As EventArgs) Handles Button_Wczytaj.Click
        Wczytaj_Dane()
        Button_Wczytaj.Image = My.Resources.PIORUN
        Button_Zapisz.Enabled = IIf(RadioButton_Check.Checked, False, True)
        GroupBox5.ForeColor = Color.Black
        GroupBox5.Text = "Dokumenty"
    End Sub

    ''' <summary>
    ''' Any filter change marks the grid as stale: the group caption turns red, the load button
    ''' shows a warning icon and export is disabled. This keeps Zapisz_PLIK from running against
    ''' rows loaded under other filters.
    ''' </summary>
    Private Sub DateTimePicker1_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePicker1.ValueChanged
        If _load Then Exit Sub

        If _Czy_Wersja_Demo Then
            ' Setting the pickers here raises ValueChanged again, but the nested call finds the
            ' values already snapped and changes nothing more. For example, picking the 17th moves
            ' the start to the 1st and the end to the 10th of the same month.
            DateTimePicker1.Value = CDate(Format(DateTimePicker1.Value, "yyyy-MM-01"))
            DateTimePicker2.Value = CDate(Format(DateTimePicker1.Value, "yyyy-MM-10"))
        End If

        ' Keeps the start no later than the end by moving the end date up to the start.
        If DateTimePicker1.Value > DateTimePicker2.Value Then
            DateTimePicker2.Value = DateTimePicker1.Value
        End If

        GroupBox5.ForeColor = Color.Red
        GroupBox5.Text = "! Odśwież dokumenty !"
        Button_Wczytaj.Image = My.Resources.POPRUN_WYKRZYKNIK
        Button_Zapisz.Enabled = False
    End Sub

    ''' <summary>
    ''' Applies the same rules as the first picker's handler, so a change in either picker leaves
    ''' the range consistent.
    ''' </summary>
    Private Sub DateTimePicker2_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePicker2.ValueChanged
        If _load Then Exit Sub

        If _Czy_Wersja_Demo Then
            DateTimePicker1.Value = CDate(Format(DateTimePicker1.Value, "yyyy-MM-01"))
            DateTimePicker2.Value = CDate(Format(DateTimePicker1.Value, "yyyy-MM-10"))
        End If

        If DateTimePicker1.Value > DateTimePicker2.Value Then
            DateTimePicker2.Value = DateTimePicker1.Value
        End If

        GroupBox5.ForeColor = Color.Red
        GroupBox5.Text = "! Odśwież dokumenty !"
        Button_Wczytaj.Image = My.Resources.POPRUN_WYKRZYKNIK
        Button_Zapisz.Enabled = False
    End Sub

    Private Sub RadioButton_Magazyn_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_Magazyn.CheckedChanged
        If _load Then Exit Sub

        ' CheckedChanged fires for both the newly checked and the newly unchecked button, so only
        ' the checked side touches the combo. The all-warehouses handler disables it again.
        If RadioButton_Magazyn.Checked = True Then
            ComboBox_Magazyny.Enabled = True
        End If

        GroupBox5.ForeColor = Color.Red
        GroupBox5.Text = "! Odśwież dokumenty !"
        Button_Wczytaj.Image = My.Resources.POPRUN_WYKRZYKNIK
        Button_Zapisz.Enabled = False
    End Sub

    Private Sub ComboBox_Magazyny_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Magazyny.SelectedIndexChanged
        If _load Then Exit Sub

        GroupBox5.ForeColor = Color.Red
        GroupBox5.Text = "! Odśwież dokumenty !"
        Button_Wczytaj.Image = My.Resources.POPRUN_WYKRZYKNIK
        Button_Zapisz.Enabled = False
    End Sub

    Private Sub RadioButton_Magazyn_ALL_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_Magazyn_ALL.CheckedChanged
        If _load Then Exit Sub

        If RadioButton_Magazyn_ALL.Checked = True Then
            ComboBox_Magazyny.Enabled = False
        End If

        GroupBox5.ForeColor = Color.Red
        GroupBox5.Text = "! Odśwież dokumenty !"
        Button_Wczytaj.Image = My.Resources.POPRUN_WYKRZYKNIK
        Button_Zapisz.Enabled = False
    End Sub

    ''' <summary>
    ''' NEW mode hides both flag columns, because the query then leaves out already-recorded
    ''' documents and adds no Eksport column.
    ''' </summary>
    Private Sub RadioButton_NEW_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_NEW.CheckedChanged
        If _load Then Exit Sub

        DGV_Dok.Columns("DGV_Dok_wyslij").Visible = False
        DGV_Dok.Columns("DGV_Dok_Eksport").Visible = False

        GroupBox5.ForeColor = Color.Red
        GroupBox5.Text = "! Odśwież dokumenty !"
        Button_Wczytaj.Image = My.Resources.POPRUN_WYKRZYKNIK
        Button_Zapisz.Enabled = False
    End Sub

    ''' <summary>
    ''' ALL mode shows the recorded flag but not the tick column, and every loaded document in the
    ''' chosen warehouse scope is exported.
    ''' </summary>
    Private Sub RadioButton_ALL_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_ALL.CheckedChanged
        If _load Then Exit Sub

        DGV_Dok.Columns("DGV_Dok_wyslij").Visible = False
        DGV_Dok.Columns("DGV_Dok_Eksport").Visible = True

        GroupBox5.ForeColor = Color.Red
        GroupBox5.Text = "! Odśwież dokumenty !"
        Button_Wczytaj.Image = My.Resources.POPRUN_WYKRZYKNIK
        Button_Zapisz.Enabled = False
    End Sub

    ''' <summary>
    ''' Check mode shows the tick column, so the user picks which loaded documents to export.
    ''' </summary>
    Private Sub RadioButton_Check_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_Check.CheckedChanged
        If _load Then Exit Sub

        DGV_Dok.Columns("DGV_Dok_wyslij").Visible = True
        DGV_Dok.Columns("DGV_Dok_Eksport").Visible = True

        GroupBox5.ForeColor = Color.Red
        GroupBox5.Text = "! Odśwież dokumenty !"
        Button_Wczytaj.Image = My.Resources.POPRUN_WYKRZYKNIK
        Button_Zapisz.Enabled = False
    End Sub

    ''' <summary>
    ''' Each document-type box adds or removes one OR clause in Wczytaj_Dane, so a change here makes
    ''' the loaded set stale.
    ''' </summary>
    Private Sub CheckBox_FS_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_FS.CheckedChanged
        If _load Then Exit Sub
        GroupBox5.ForeColor = Color.Red
        GroupBox5.Text = "! Odśwież dokumenty !"
        Button_Wczytaj.Image = My.Resources.POPRUN_WYKRZYKNIK
        Button_Zapisz.Enabled = False
    End Sub

    Private Sub CheckBox_FSkor_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_FSkor.CheckedChanged
        If _load Then Exit Sub
        GroupBox5.ForeColor = Color.Red
        GroupBox5.Text = "! Odśwież dokumenty !"
        Button_Wczytaj.Image = My.Resources.POPRUN_WYKRZYKNIK
        Button_Zapisz.Enabled = False
    End Sub

    Private Sub CheckBox_PA_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_PA.CheckedChanged
        If _load Then Exit Sub
        GroupBox5.ForeColor = Color.Red
        GroupBox5.Text = "! Odśwież dokumenty !"
        Button_Wczytaj.Image = My.Resources.POPRUN_WYKRZYKNIK
        Button_Zapisz.Enabled = False
    End Sub

    Private Sub CheckBox_PAkor_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_PAkor.CheckedChanged
        If _load Then Exit Sub
        GroupBox5.ForeColor = Color.Red
        GroupBox5.Text = "! Odśwież dokumenty !"
        Button_Wczytaj.Image = My.Resources.POPRUN_WYKRZYKNIK
        Button_Zapisz.Enabled = False
    End Sub

    Private Sub CheckBox_FZ_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_FZ.CheckedChanged
        If _load Then Exit Sub
        GroupBox5.ForeColor = Color.Red
        GroupBox5.Text = "! Odśwież dokumenty !"
        Button_Wczytaj.Image = My.Resources.POPRUN_WYKRZYKNIK
        Button_Zapisz.Enabled = False
    End Sub

    Private Sub CheckBox_FZkor_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_FZkor.CheckedChanged
        If _load Then Exit Sub
        GroupBox5.ForeColor = Color.Red
        GroupBox5.Text = "! Odśwież dokumenty !"
        Button_Wczytaj.Image = My.Resources.POPRUN_WYKRZYKNIK
        Button_Zapisz.Enabled = False
    End Sub

    Private Sub CheckBox_rVAT_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_rVAT.CheckedChanged
        If _load Then Exit Sub
        GroupBox5.ForeColor = Color.Red
        GroupBox5.Text = "! Odśwież dokumenty !"
        Button_Wczytaj.Image = My.Resources.POPRUN_WYKRZYKNIK
        Button_Zapisz.Enabled = False
    End Sub

    ''' <summary>
    ''' Header clicks have RowIndex -1 and are ignored. Only clicks in the send column flip that
    ''' row's tick.
    ''' </summary>
    Private Sub DGV_Dok_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGV_Dok.CellClick
        If e.RowIndex >= 0 Then
            If e.ColumnIndex = DGV_Dok.Columns("DGV_Dok_wyslij").Index Then
                DGV_Dok.Rows(e.RowIndex).Cells("DGV_Dok_wyslij").Value = Not DGV_Dok.Rows(e.RowIndex).Cells("DGV_Dok_wyslij").Value
            End If
        End If

        ' In check mode the ticks are recounted after every click. The caption shows the count,
        ' and export is enabled only when at least one row is ticked.
        If RadioButton_Check.Checked = True Then
            Dim _ilosc As Integer = 0
            For Each _wiersz As DataGridViewRow In DGV_Dok.Rows
                If _wiersz.Cells("DGV_Dok_wyslij").Value Then
                    _ilosc += 1
                End If
            Next

            Button_Zapisz.Text = "Rozpocznij eksport do pliku (zaznaczonych dokumentów: " & _ilosc & ")"
            Button_Zapisz.Enabled = _ilosc > 0
        End If

    End Sub

    Private Sub Button_Zapisz_Click(sender As Object, e As EventArgs) Handles Button_Zapisz.Click
        Zapisz_PLIK()
    End Sub


#Region "Funkcje"

    ''' <summary>
    ''' Builds the document query from the filter controls and loads the result into _Dokumenty and
    ''' the grid. The conditions are the stored lower date bound, the picker range, TrN_Bufor = 0,
    ''' the ticked types, the warehouse, the export mode and the extra filter.
    ''' </summary>
    Private Sub Wczytaj_Dane()
        ' A blank recipient name is replaced by the contractor code, and a blank currency becomes
        ' PLN. Zapisz_PLIK reads these columns by name.
        Dim _fields As String = " TrN_PodID, TrN_ZwrId, TrN_Export, TrN_TrNID, TrN_TypDokumentu, TrN_NumerPelny, TrN_DataDok, TrN_DataWys, " &
            " TrN_DataOpe, TrN_NumerObcy, TrN_DataKur, TrN_Korekta, case when ltrim(rtrim(TrN_PodNazwa1)) = '' then Knt_Kod else TrN_PodNazwa1 end as TrN_PodNazwa1, " &
            " TrN_PodNazwa2, TrN_PodNazwa3, TrN_PodKraj, TrN_PodWojewodztwo, TrN_PodPowiat, " &
            " TrN_PodGmina, TrN_PodUlica, TrN_PodNrDomu, TrN_PodNrLokalu, TrN_PodMiasto, " &
            " TrN_PodKodPocztowy, TrN_PodPoczta, TrN_PodAdres2, TrN_PodNipKraj, TrN_PodNipE, CDN.FormyPlatnosci.FPl_Nazwa," &
            " TrN_Termin, TrN_RazemNetto, TrN_RazemVAT, TrN_RazemBrutto, " &
            " TrN_RazemNettoWal, TrN_RazemVATWal, TrN_RazemBruttoWal, case when TrN_Waluta = '' then 'PLN' else TrN_Waluta end as TrN_Waluta, TrN_KursL, TrN_KursM, TrN_TypNB, Mag_Symbol"

        ' The inner joins keep only documents that have a matching payment form, source warehouse
        ' and contractor. With the rVAT box ticked, the extra join keeps only documents that have
        ' at least one VatNag row.
        Dim _from As String = " CDN.TraNag INNER JOIN CDN.FormyPlatnosci ON CDN.TraNag.TrN_FPlId = CDN.FormyPlatnosci.FPl_FPlId " &
                               "INNER JOIN CDN.Magazyny ON CDN.TraNag.TrN_MagZrdId = CDN.Magazyny.Mag_MagId " &
                               "INNER JOIN CDN.Kontrahenci ON CDN.TraNag.TrN_PodID = CDN.Kontrahenci.Knt_KntId " &
                               IIf(CheckBox_rVAT.Checked, " INNER JOIN CDN.VatNag ON CDN.TraNag.TrN_TrNID = CDN.VatNag.VaN_TrnID ", "")

        Dim _where As String = ""

        ' Quotes in the stored date are doubled so it stays a single SQL literal. The picker dates
        ' are written as yyyy-MM-dd, and BETWEEN includes both ends.
        _where = "(TrN_DataDok >= '" & Data_Od_Dokumentow.Replace("'", "''") & "') and (CDN.TraNag.TrN_Bufor = 0) and (TrN_DataDok BETWEEN '" & Format(DateTimePicker1.Value, "yyyy-MM-dd") & "' and '" & Format(DateTimePicker2.Value, "yyyy-MM-dd") & "' )"

        Dim _Typy As String = ""
        ' Each ticked type adds one clause joined with " or ". For example, ticking FS and PAkor
        ' gives type 302 and not corrective OR type 305 and corrective. With no box ticked, _Typy
        ' stays empty and no type condition is added.
        If CheckBox_FS.Checked Then _Typy = JK_Czy_Puste(_Typy, " or ", True) & " ( (CDN.TraNag.TrN_TypDokumentu = 302) AND (TrN_Korekta = 0 ) ) "
        If CheckBox_FSkor.Checked Then _Typy = JK_Czy_Puste(_Typy, " or ", True) & " ( (CDN.TraNag.TrN_TypDokumentu = 302) AND (TrN_Korekta <> 0 ) ) "
        If CheckBox_PA.Checked Then _Typy = JK_Czy_Puste(_Typy, " or ", True) & " ( (CDN.TraNag.TrN_TypDokumentu = 305) AND (TrN_Korekta = 0 ) ) "
        If CheckBox_PAkor.Checked Then _Typy = JK_Czy_Puste(_Typy, " or ", True) & " ( (CDN.TraNag.TrN_TypDokumentu = 305) AND (TrN_Korekta <> 0 ) ) "
        If CheckBox_FZ.Checked Then _Typy = JK_Czy_Puste(_Typy, " or ", True) & " ( (CDN.TraNag.TrN_TypDokumentu = 301) AND (TrN_Korekta = 0 ) ) "
        If CheckBox_FZkor.Checked Then _Typy = JK_Czy_Puste(_Typy, " or ", True) & " ( (CDN.TraNag.TrN_TypDokumentu = 301) AND (TrN_Korekta <> 0 ) ) "
        If Not _Typy.Trim = "" Then
            _where = JK_Czy_Puste(_where, " and ", True) & " ( " & _Typy & " ) "
        End If

        Dim _Magazyny As String = ""
        If RadioButton_Magazyn.Checked = True Then
            ' SelectedValue is the Mag_MagId bound in Form1_Load, so the condition compares IDs
            ' rather than symbols.
            _Magazyny = " ( TrN_MagZrdId = " & ComboBox_Magazyny.SelectedValue & " ) "
        End If
        If Not _Magazyny.Trim = "" Then
            _where = JK_Czy_Puste(_where, " and ", True) & " ( " & _Magazyny & " ) "
        End If

        Dim _Eksporty As String = ""
        ' NEW excludes documents that have any tracking row. Check and ALL keep them and add
        ' Eksport, which is 1 when a tracking row exists and 0 otherwise.
        If RadioButton_NEW.Checked Then
            _Eksporty = " ( not exists(SELECT JK_OPT2AMAVAT_ID FROM JK_OPT2AMAVAT WHERE (JK_OPT2AMAVAT_TrNID = TrN_TrNID)) ) "
        ElseIf RadioButton_Check.Checked Then
            _fields &= " , ( case when exists(SELECT JK_OPT2AMAVAT_ID FROM JK_OPT2AMAVAT WHERE (JK_OPT2AMAVAT_TrNID = TrN_TrNID)) then 1 else 0 end ) as  Eksport "
        ElseIf RadioButton_ALL.Checked Then
            _fields &= " , ( case when exists(SELECT JK_OPT2AMAVAT_ID FROM JK_OPT2AMAVAT WHERE (JK_OPT2AMAVAT_TrNID = TrN_TrNID)) then 1 else 0 end ) as  Eksport "
        End If
        If Not _Eksporty.Trim = "" Then
            _where = JK_Czy_Puste(_where, " and ", True) & " ( " & _Eksporty & " ) "
        End If

        If Not _Dodatkowy_Filtr_Dokumentow.Trim = "" Then
            ' Wrapping both sides in parentheses keeps an OR inside the extra filter from
            ' loosening the other conditions.
            _where = "(" & _where & ") and (" & _Dodatkowy_Filtr_Dokumentow & ")"
        End If

        _Dokumenty = Tabela_Select(_fields, _from, _where, "", False, 0)

        ' Shows the total row count. In check mode DGV_Dok_CellClick later replaces this with the
        ' ticked count.
        Button_Zapisz.Text = "Rozpocznij eksport do pliku (dokumentów: " & _Dokumenty.Rows.Count & ")"

        ' Turning off AutoGenerateColumns keeps only the designer columns, so the table's many
        ' extra columns stay hidden.
        DGV_Dok.AutoGenerateColumns = False
        DGV_Dok.DataSource = _Dokumenty
    End Sub


    ''' <summary>
    ''' Reads the company settings and narrows _Dokumenty to the documents to export, then asks for
    ''' a folder. It writes one CSV row per document line and one tracking row per document.
    ''' Cancelling the folder dialog ends without writing a file or any tracking rows.
    ''' </summary>
    Private Sub Zapisz_PLIK()
        Dim _tab_Intrastat As DataTable

        ' The rows are sorted by Fir_Numer, so values built from several keys are joined in
        ' ascending key order.
        Dim _Rej_Firma As DataTable = Tabela_Select("Fir_Numer, Fir_Wartosc", "CDN.Firma", "Fir_Numer in (1101,1119,1156, 1157,1152,1153,1149, 1150, 1151)", "Fir_Numer", False, 0)
        Dim _Nazwa_Firmy As String = ""
        Dim _Kod_Pocztowy As String = ""
        Dim _Miasto As String = ""
        Dim _Ulica As String = ""
        Dim _NIP As String = ""
        Dim _Email As String = ""

        For Each _Rej_F As DataRow In _Rej_Firma.Rows
            Select Case _Rej_F.Item("Fir_Numer")
                Case 1101
                    _Nazwa_Firmy = _Rej_F.Item("Fir_Wartosc")
                Case 1119
                    _Ulica = _Rej_F.Item("Fir_Wartosc")
                Case 1156, 1157
                    ' Values for 1156 and 1157 are joined with spaces. The trailing space is
                    ' trimmed where the postal code is written.
                    _Kod_Pocztowy = _Kod_Pocztowy & _Rej_F.Item("Fir_Wartosc") & " "
                Case 1152
                    _Miasto = _Rej_F.Item("Fir_Wartosc")
                Case 1153
                    _NIP = _Rej_F.Item("Fir_Wartosc")
                Case 1149, 1150, 1151
                    _Email = _Email & _Rej_F.Item("Fir_Wartosc") & " "
            End Select
        Next


        Dim _Symbol_Magazynu As String = ComboBox_Magazyny.Text
        Dim _Cmd_Magazyn As String = "All"
        Dim _Cmd_Rodzaj As String = "Wszystkie magazyny"
        Dim _Eksporty As String = ""
        ' In check mode the IDs of ticked rows are collected as a comma list, such as "15,27",
        ' which becomes an IN list below.
        If RadioButton_Check.Checked = True Then
            For Each _wiersz As DataGridViewRow In DGV_Dok.Rows
                If _wiersz.Cells("DGV_Dok_wyslij").Value = True Then
                    _Eksporty = JK_Czy_Puste(_Eksporty, ",", True) & _wiersz.Cells("DGV_Dok_ID").Value
                End If
            Next
        End If
        Dim _docs_to_export() As DataRow

        If RadioButton_Magazyn_ALL.Checked Then
            ' The filter runs on the cached table through DataTable.Select. All-warehouses mode
            ' keeps rows with a non-blank symbol. An empty ID list adds no ID condition.
            _docs_to_export = _Dokumenty.Select("Mag_Symbol <> ''" & IIf(Not _Eksporty.Trim = "", " and Trn_TrnID in (" & _Eksporty & ")", ""))
            _Symbol_Magazynu = "Wszystkie"
        Else
            ' For a single warehouse, the combo text is matched against Mag_Symbol with quotes
            ' doubled. The warehouse lookup that follows reads its first row directly.
            _docs_to_export = _Dokumenty.Select("Mag_Symbol = '" & _Symbol_Magazynu.Replace("'", "''") & "'" & IIf(Not _Eksporty.Trim = "", " and Trn_TrnID in (" & _Eksporty & ")", ""))
            Dim _tab_Mag As DataTable = Tabela_Select("Mag_Rejestr, Mag_Nazwa", "cdn.Magazyny", "Mag_Symbol = '" & _Symbol_Magazynu.Replace("'", "''") & "'", "", False, 0)
            _Cmd_Magazyn = _tab_Mag.Rows(0).Item("Mag_Rejestr")
            _Cmd_Rodzaj = _tab_Mag.Rows(0).Item("Mag_Nazwa")
        End If

        Dim Przeglad As New FolderBrowserDialog

        ' Everything below runs only when a folder is chosen. Disabling the form blocks input
        ' while the export runs.
        If Przeglad.ShowDialog() = DialogResult.OK Then
            Me.Enabled = False

            JK_Progres.Label.Text = "Eksport dokumentów..."
            Module_jk_progres.JK_Progres_Pokaz_Center_Form(Me, JK_Progres)

            ' The file is written in the Windows-1250 code page rather than UTF-8.
            Dim _e As System.Text.Encoding = System.Text.Encoding.GetEncoding("windows-1250")

            Dim _Rok_Miesiac As String = Format(Now(), "yyyy-MM")
            ' The month in the file name comes from the first exported document in table order, or
            ' from the current month when there is nothing to export.
            If _docs_to_export.Length > 0 Then _Rok_Miesiac = Format(_docs_to_export(0).Item("TrN_DataDok"), "yyyy-MM")

            Dim sw As New System.IO.StreamWriter(JK_LastChar(Przeglad.SelectedPath, "\") & "A" & _customer_no & "_" & _Rok_Miesiac & "_" & Format(Now(), "yyyy-MM-dd HH-mm-ss") & ".csv", False, _e)

            Dim _Period As String = ""
            Dim _SentFromCountry As String = ""
            Dim _TypeServiceProvision As String = ""
            Dim _ItemUnit As String = ""
            Dim _TransactionCurrency As String = ""
            Dim _VATRate As String = ""
            Dim _BuyerName As String = ""
            Dim _CommodityFields As String = ""

            ' The header has 39 columns. Each data row joins eight fragments that together give
            ' the same 39 fields in header order.
            sw.WriteLine("Period;TransactionChannel;TransactionNumber;TransactionType;TypeServiceProvision;SentFromCountry;SentFromZIP;SentToCountry;SentToZIP;DocumentDate;DocumentNumber;CorrectedDocumentNo;CorrectedDocumentDate;TransactionOrderDate;TransactionShipmentDate;TransactionPaymentDate;TransactionDeliveryDate;ItemUnit;ItemQuantity;ItemNumber;ItemDescription;TotalPriceofItems;TaxableBenefits1;TaxableBenefits2;TotalTransactionValue;TransactionCurrency;VATRate;PurchasePrice;BuyerName;BuyerAddress1;BuyerAddress2;BuyerZIP;BuyerCity;BuyerCountry;BuyerVAT-ID-No;CommodityCode;Weight;CountryOfOrigin;IncotermsCode")
            For Each _trn As DataRow In _docs_to_export
                JK_Progres.Label.Text = "Eksport dokumentu: " & _trn.Item("TrN_NumerPelny")
                ' DoEvents lets the progress label repaint while the form is disabled and the loop
                ' holds the UI thread.
                System.Windows.Forms.Application.DoEvents()

                ' Document-level fragments are reset for each document. Line-level fragments are
                ' reset inside the inner loop.
                _Period = ""
                _SentFromCountry = ""
                _TypeServiceProvision = ""
                _TransactionCurrency = ""
                _BuyerName = ""
                ' Only types 302 and 305 are mapped, and a corrective document becomes REFUND. Any
                ' other type, such as 301 loaded through the FZ boxes, keeps the default SALE.
                Dim _TransactionType As String = "SALE"
                If _trn.Item("TrN_TypDokumentu") = 302 And _trn.Item("TrN_Korekta") = 0 Then
                    _TransactionType = "SALE" 'Sprzedaż towarów (jeżeli dokument jest FS)	
                ElseIf _trn.Item("TrN_TypDokumentu") = 302 And _trn.Item("TrN_Korekta") <> 0 Then
                    _TransactionType = "REFUND" 'Zwrot towarów (jeżeli dokument jest FSkor)	
                ElseIf _trn.Item("TrN_TypDokumentu") = 305 And _trn.Item("TrN_Korekta") = 0 Then
                    _TransactionType = "SALE" 'Sprzedaż towarów (jeżeli dokument jest PA)	
                ElseIf _trn.Item("TrN_TypDokumentu") = 305 And _trn.Item("TrN_Korekta") <> 0 Then
                    _TransactionType = "REFUND" 'Zwrot towarów (jeżeli dokument jest PAkor)	
                End If

                Dim _CorrectedDocumentNo As String = ""
                Dim _CorrectedDocumentDocTrnID As String = ""
                Dim _CorrectedDocumentDate As String = ""

                ' Looks up the document that TrN_ZwrId points to. When no row matches, the three
                ' corrected-document values stay empty strings.
                Dim _tmp_tab As DataTable = Tabela_Select("Trn_TrnID, TrN_NumerPelny, TrN_DataDok", "CDN.TraNag", "(TrN_TrNID = " & JK_Null(_trn.Item("TrN_ZwrId"), -1) & ")", "", False, 0)
                If _tmp_tab.Rows.Count > 0 Then
                    _CorrectedDocumentDocTrnID = _tmp_tab.Rows(0).Item("Trn_TrnID") 'Identyfikator oryginału dokumentu korygowanego (jeżeli TypeOfTransaction = RE)	
                    _CorrectedDocumentNo = _tmp_tab.Rows(0).Item("TrN_NumerPelny") 'Numer dokumentu korygowanego (jeżeli TypeOfTransaction = RE)	
                    _CorrectedDocumentDate = Format(_tmp_tab.Rows(0).Item("TrN_DataDok"), "yyyy-MM-dd")
                End If


                ' This fragment holds fields 1 to 4: period, an empty channel, transaction number
                ' and type. Each field ends with ";".
                _Period = _Period & Format(_trn.Item("TrN_DataDok"), "yyyy-MM") & ";"
                _Period = _Period & ";" 'Kanał udostępniania informacji Instytucji Pośredniczącej o transakcji

                _Period = _Period & _trn.Item("TrN_TrNID") & ";" 'Numer transakcji sprzedaży (celem ułatwienia identyfikacji, kluczować w aplikacji identyfikator systemowy sprzedaży)	

                _Period = _Period & _TransactionType & ";" ' Rodzaj transakcji sprzedaży:	
                '   SALE - Sprzedaż towarów (jeżeli dokument jest FS, PA)	
                '   REFUND - Zwrot towarów (jeżeli dokument jest FSkor, PAkor)	
                _SentFromCountry = _SentFromCountry & "PL;"
                ' Together with the PL field above, this fragment holds fields 6 to 17, from the
                ' shipping country through to the delivery date.
                _SentFromCountry = _SentFromCountry & _Kod_Pocztowy.Trim & ";" ' Oznaczenie kraju (PL) i kod pocztowy miejsca wysyłki (np. 00-001)
                _SentFromCountry = _SentFromCountry & "DE;"
                _SentFromCountry = _SentFromCountry & _trn.Item("TrN_PodKodPocztowy") & ";" ' Oznaczenie kraju (DE) i kod pocztowy miejsca dostawy (np. 00-001)	
                ' The date columns here are written as the current culture's default DateTime
                ' text. The corrected-document date is formatted as yyyy-MM-dd instead.
                _SentFromCountry = _SentFromCountry & _trn.Item("TrN_DataDok") & ";" 'Data wystawienia dokumentu sprzedaży	
                _SentFromCountry = _SentFromCountry & _trn.Item("TrN_NumerPelny") & ";" 'Numer dokumentu sprzedaży (celem ułatwienia identyfikacji, kluczować w aplikacji numer dokumentu)
                _SentFromCountry = _SentFromCountry & _CorrectedDocumentDocTrnID & ";" 'Numer dokumentu korygowanego (jeżeli dokument sprzedaży jest: 1. FSkor, 2. PAkor)
                _SentFromCountry = _SentFromCountry & _CorrectedDocumentDate & ";" 'Data wystawienia dokumentu korygowanego (jeżeli dokument sprzedaży jest: 1. FSkor, 2. PAkor) 
                _SentFromCountry = _SentFromCountry & _trn.Item("TrN_DataOpe") & ";" 'Data zamówienia		
                _SentFromCountry = _SentFromCountry & _trn.Item("TrN_DataWys") & ";" 'Data wysłania zamówienia (spedycji)	
                _SentFromCountry = _SentFromCountry & _trn.Item("TrN_Termin") & ";" 'Data zapłaty (wpływu środków)	
                _SentFromCountry = _SentFromCountry & _trn.Item("TrN_DataOpe") & ";" 'Data dostawy (jeżeli miejscem podwyższonego ryzyka jest Polska)	
                ' Field 26. The blank-to-PLN fallback repeats the CASE in the query, so the value
                ' is normally already set.
                _TransactionCurrency = _TransactionCurrency & IIf(_trn.Item("TrN_Waluta").ToString.Trim = "", "PLN", _trn.Item("TrN_Waluta")) & ";" 'Waluta, w której została dokonana transakcja

                _BuyerName = _BuyerName & _trn.Item("TrN_PodNazwa1") & ";"
                _BuyerName = _BuyerName & _trn.Item("TrN_PodUlica") & ";"
                _BuyerName = _BuyerName & ";"
                _BuyerName = _BuyerName & _trn.Item("TrN_PodKodPocztowy") & ";"
                _BuyerName = _BuyerName & _trn.Item("TrN_PodMiasto") & ";"
                _BuyerName = _BuyerName & IIf(_trn.Item("TrN_PodNipKraj").ToString.Trim = "", "PL", _trn.Item("TrN_PodNipKraj")) & ";"
                _BuyerName = _BuyerName & _trn.Item("TrN_PodNipE") & ";"

                ' KCN_Kod is wrapped in ISNULL because of the LEFT JOIN, so goods without a CN
                ' code give an empty string rather than DBNull. "*" already holds a KCN_Kod column,
                ' so the adapter names the wrapped one KCN_Kod1.
                Dim _tab_E As DataTable = Tabela_Select("*,  ISNULL(CDN.KodyCN.KCN_Kod, '') AS KCN_Kod", "CDN.Towary INNER JOIN CDN.TraElem ON CDN.Towary.Twr_TwrId = CDN.TraElem.TrE_TwrId LEFT OUTER JOIN CDN.KodyCN ON CDN.Towary.Twr_KCNId = CDN.KodyCN.KCN_KCNId", "(TrE_TrNId = " & _trn.Item("TrN_TrNID") & ") ", "", False, 0)
                ' Each element of the document produces one CSV row. The item, VAT and commodity
                ' fragments are rebuilt for every element.
                For Each _elem_jm As DataRow In _tab_E.Rows
                    _ItemUnit = ""
                    _VATRate = ""
                    _CommodityFields = ""

                    ' Twr_Typ 1 is written as Goods, and every other value as Services.
                    If _elem_jm.Item("Twr_Typ") = 1 Then
                        _TypeServiceProvision = "Goods;" '"Towar"
                    Else
                        _TypeServiceProvision = "Services;" '"Usługa"
                    End If

                    ' _Mapowanie_ItemUnit ignores the unit, so every line gets SZT.
                    _ItemUnit = _ItemUnit & _Mapowanie_ItemUnit(_elem_jm.Item("TrE_Jm")) & ";" 'Nazwa stosowanej jednostki miary	

                    _ItemUnit = _ItemUnit & _elem_jm.Item("TrE_IloscJM") & ";" 'Ilość stosowanej jednostki miary	
                    _ItemUnit = _ItemUnit & _elem_jm.Item("TrE_TwrKod") & ";" 'Indeks (kod, symbol) towaru w systemie	
                    _ItemUnit = _ItemUnit & _elem_jm.Item("TrE_TwrNazwa") & ";" 'Nazwa towaru w systemie
                    ' A REFUND negates the gross value, so 123.45 becomes -123.45. Field 25 below
                    ' repeats the same value. Numbers are joined as default-culture text, so the
                    ' decimal separator follows the current culture.
                    Select Case _TransactionType
                        Case Is = "SALE"
                            _ItemUnit = _ItemUnit & _elem_jm.Item("TrE_WartoscBruttoWal") & ";" 'Cena towarów bez podatków pośrednich (jeżeli TypeOfTransaction = S + plus, RE - minus)	
                        Case Is = "REFUND"
                            _ItemUnit = _ItemUnit & _elem_jm.Item("TrE_WartoscBruttoWal") * (-1) & ";" 'Cena towarów bez podatków pośrednich (jeżeli TypeOfTransaction = S + plus, RE - minus)	
                        Case Is = "TRANSFER"
                            _ItemUnit = _ItemUnit & _elem_jm.Item("TrE_WartoscNettoWal") & ";" 'Cena towarów bez podatków pośrednich (jeżeli TypeOfTransaction = S + plus, RE - minus)	
                    End Select

                    _ItemUnit = _ItemUnit & "0;" 'Suma podatku od towarów i usług pozostałych (w danej allokacji wartości)(m.in. akcyza, opłata reprograficzna)	
                    _ItemUnit = _ItemUnit & "0;" 'Suma podatku od towarów i usług "u źródła" (w danej allokacji wartości)	
                    Select Case _TransactionType
                        Case Is = "SALE"
                            _ItemUnit = _ItemUnit & _elem_jm.Item("TrE_WartoscBruttoWal") & ";" 'Łączna wartość wyrażona w walucie transakcji wszystkich pozycji wsadów (ceny towarów brutto + podatki pośrednie + transfery), jeżeli TypeOfTransaction = S  + plus, RE – minus (wartość nie niższa niż 150 EUR)	
                        Case Is = "REFUND"
                            _ItemUnit = _ItemUnit & _elem_jm.Item("TrE_WartoscBruttoWal") * (-1) & ";" 'Łączna wartość wyrażona w walucie transakcji wszystkich pozycji wsadów (ceny towarów brutto + podatki pośrednie + transfery), jeżeli TypeOfTransaction = S  + plus, RE – minus (wartość nie niższa niż 150 EUR)	
                        Case Is = "TRANSFER"
                            _ItemUnit = _ItemUnit & _elem_jm.Item("TrE_WartoscNettoWal") & ";" 'Łączna wartość wyrażona w walucie transakcji wszystkich pozycji wsadów (ceny towarów brutto + podatki pośrednie + transfery), jeżeli TypeOfTransaction = S  + plus, RE – minus (wartość nie niższa niż 150 EUR)	
                    End Select
                    ' Fields 27 and 28: the VAT rate and the net value in the transaction
                    ' currency.
                    _VATRate = _VATRate & _elem_jm.Item("TrE_Stawka") & ";" 'Stawka VAT w %	
                    _VATRate = _VATRate & _elem_jm.Item("TrE_WartoscNettoWal") & ";" 'Cena zakupu produktów (bez podatków pośrednich)

                    ' _CommodityCode also drives the weight lookup below. With the fixed-code
                    ' setting on, that lookup uses 99999999050 for every item. The setting is read
                    ' again for each line.
                    Dim _CommodityCode As String = "99999999050"
                    If Rejestr_Odczytaj("Stały kod CN (99999999050) <Tak/Nie>", False).ToString.Trim.ToUpper = "TAK" Then
                        _CommodityFields = _CommodityFields & "99999999050;" 'Kod transakcji towaru (wymagany dla dużych, państwowych, wybranych firm)  - KOD STAŁY "99999999050"
                    Else
                        _CommodityCode = _elem_jm.Item("KCN_Kod1")
                        _CommodityFields = _CommodityFields & _elem_jm.Item("KCN_Kod1") & ";" 'Kod transakcji towaru (wymagany dla dużych, państwowych, wybranych firm) – kod taryfy celnej (stosowany w regionie)																												
                    End If

                    ' Takes the most recent Intrastat line for this code with country DE and
                    ' IsN_Typ 1, newest first by year, month, number and version. When nothing
                    ' matches, the weight is 0.
                    _tab_Intrastat = Tabela_Select(" top(1) IsE_MasaNetto", "CDN.IntrastatElem INNER JOIN CDN.IntrastatNag ON CDN.IntrastatElem.IsE_IsNId = CDN.IntrastatNag.IsN_IsNId", "(CDN.IntrastatElem.IsE_CN = N'" & _CommodityCode.Replace("'", "''") & "') AND (CDN.IntrastatElem.IsE_Kraj = N'DE') AND (CDN.IntrastatNag.IsN_Typ = 1)", "IsN_Rok DESC, IsN_Miesiac DESC, IsN_Numer DESC, IsN_Wersja DESC", False, 0)
                    If _tab_Intrastat.Rows.Count > 0 Then
                        _CommodityFields = _CommodityFields & _tab_Intrastat.Rows(0).Item("IsE_MasaNetto") & ";" 'Masa netto towaru 
                    Else
                        _CommodityFields = _CommodityFields & "0;" 'Masa netto towaru 
                    End If

                    ' The last fragment holds fields 36 to 39. Only its final field has no
                    ' trailing ";", so the row ends without a separator.
                    _CommodityFields = _CommodityFields & "PL;" 'Kraj pochodzenia (musi być "PL")
                    _CommodityFields = _CommodityFields & "DAP" 'Nazwa procedury				
                    ' The fragments are joined here in header order, which differs from the order
                    ' they were built in. Moving a piece changes which column each value lands in.
                    sw.WriteLine(_Period & _TypeServiceProvision & _SentFromCountry & _ItemUnit & _TransactionCurrency & _VATRate & _BuyerName & _CommodityFields)

                Next

                ' The tracking row is added after the document's lines are written, even when it
                ' has no lines, so later NEW-mode loads leave it out.
                Tabela_WykonajPolecenie("INSERT INTO JK_OPT2AMAVAT (JK_OPT2AMAVAT_TrNID, JK_OPT2AMAVAT_Eksport, JK_OPT2AMAVAT_Data) VALUES (" & _trn.Item("TrN_TrNID") & ",1,getdate())", False, 0)
            Next

            ' The file is flushed and closed only after all documents are processed.
            sw.Flush()
            sw.Close()


            JK_Progres_Ukryj(JK_Progres)

            ' The export has added tracking rows, so the grid is marked stale and must be reloaded
            ' before the next export.
            GroupBox5.ForeColor = Color.Red
            GroupBox5.Text = "! Odśwież dokumenty !"
            Button_Wczytaj.Image = My.Resources.POPRUN_WYKRZYKNIK
            Button_Zapisz.Enabled = False

            Me.Enabled = True

            JK_Komunikat(_Tlo.Seledynowy, _Ikona.Wykrzyknik,
                         "",
                         "||Zakończono eksport dokumentów.||Dokumenty zapisano w " & JK_LastChar(Przeglad.SelectedPath, "\"),
                         "", _Button_Ikona.OK_Zielony, "", _Button_Ikona.Blank,
                         True, -1, DialogResult.OK, -1, "", _Button_Ikona.Blank)
        End If
    End Sub


    ''' <summary>
    ''' Returns "SZT" for every input; the parameter is never read.
    ''' </summary>
    Private Function _Mapowanie_ItemUnit(ByVal _par As String) As String
        _Mapowanie_ItemUnit = "SZT"
    End Function
#End Region

End Class
