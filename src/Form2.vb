Imports JK_Bibliotekax_4.Module_JK_Funkcje
Imports JK_Bibliotekax_4

''' <summary>
''' Lists the parameters of JK_Module1.DGV_Par_Dodatkowe with their stored values (the defaults where
''' none is stored) and stores each value the user changes.
''' </summary>
Public Class Form2

    Inherits Form_Pusta

    Public _load As Boolean = True

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub Form2_Load(sender As Object, e As EventArgs) Handles Me.Load
        For Each _Parametr As String() In JK_Module1.DGV_Par_Dodatkowe
            DGV_Parametry.Rows.Add(_Parametr(0), Rejestr_Odczytaj(_Parametr(0), False))
        Next
        _load = False
    End Sub

    Private Sub DGV_Parametry_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DGV_Parametry.CellValueChanged
        If _load Then Exit Sub

        If e.RowIndex >= 0 AndAlso e.ColumnIndex = DGV_Parametry.Columns("DGV_Parametry_Wartosc").Index Then
            Rejestr_Zapisz(DGV_Parametry.Rows(e.RowIndex).Cells("DGV_Parametry_Nazwa").Value,
                           JK_Null(DGV_Parametry.Rows(e.RowIndex).Cells("DGV_Parametry_Wartosc").Value, ""), False)
        End If
    End Sub
End Class
