' Replaces the maker's library JK_Bibliotekax_4: the base form of its programs.

''' <summary>
''' A form with a top strip offering "Opcje", a panel whose "Konfiguracja" calls the open form's
''' Konfiguracja_Call, and a bottom strip with the status label.
''' </summary>
Public Class Form_Pusta

    Private Sub Form_Pusta_Load(sender As Object, e As EventArgs) Handles Me.Load
        Button_Konfiguracja.Enabled = Me.GetType.GetMethod("Konfiguracja_Call") IsNot Nothing
    End Sub

    Private Sub TSB_Opcje_Click(sender As Object, e As EventArgs) Handles TSB_Opcje.Click
        _Form_Opcje.Visible = Not _Form_Opcje.Visible
        _Form_Opcje.BringToFront()
    End Sub

    Private Sub Button_Konfiguracja_Click(sender As Object, e As EventArgs) Handles Button_Konfiguracja.Click
        _Form_Opcje.Visible = False
        CallByName(Me, "Konfiguracja_Call", CallType.Method)
    End Sub
End Class
