' Replaces the maker's library JK_Bibliotekax_4: the registry of the program's parameters and small
' text helpers.
Imports Microsoft.Win32

Public Module Module_JK_Funkcje

    ''' <summary>
    ''' The key of the program (named after the assembly of its main form) in the user's registry, or the
    ''' key shared by all programs. Mono keeps the registry in files.
    ''' </summary>
    Private Function _Rejestr(_Wspolny As Boolean) As RegistryKey
        Dim _Program As String = If(_Forma IsNot Nothing, _Forma.GetType.Assembly, Reflection.Assembly.GetEntryAssembly).GetName.Name
        Return Registry.CurrentUser.CreateSubKey("Software\JK_Bibliotekax_4" & If(_Wspolny, "", "\" & _Program))
    End Function

    Public Sub Rejestr_Zapisz(_Klucz As String, _Wartosc As String, _Wspolny As Boolean)
        Using _Klucze As RegistryKey = _Rejestr(_Wspolny)
            _Klucze.SetValue(_Klucz, _Wartosc)
        End Using
    End Sub

    ''' <summary>The stored value; a key never stored reads as its default in JK_Module1.DGV_Par_Dodatkowe, else "".</summary>
    Public Function Rejestr_Odczytaj(_Klucz As String, _Wspolny As Boolean) As String
        Dim _Domyslna As String = ""
        For Each _Parametr As String() In If(JK_Module1.DGV_Par_Dodatkowe, New ArrayList)
            If _Parametr(0) = _Klucz Then _Domyslna = _Parametr(1)
        Next
        Using _Klucze As RegistryKey = _Rejestr(_Wspolny)
            Return _Klucze.GetValue(_Klucz, _Domyslna).ToString
        End Using
    End Function

    ''' <summary>Scrambles _Tekst with _Klucz one way (the program only scrambles): nothing turns it back.</summary>
    Public Function JK_Kr(_Tekst As String, _Szyfruj As Boolean, _Klucz As String) As String
        Using _Skrot As Security.Cryptography.SHA256 = Security.Cryptography.SHA256.Create()
            Return Convert.ToBase64String(_Skrot.ComputeHash(Text.Encoding.UTF8.GetBytes(_Klucz & "|" & _Tekst)))
        End Using
    End Function

    ''' <summary>_Tekst followed by _Separator, or "" when _Tekst is blank (after Trim when _Przytnij).</summary>
    Public Function JK_Czy_Puste(_Tekst As String, _Separator As String, _Przytnij As Boolean) As String
        If If(_Przytnij, _Tekst.Trim, _Tekst) = "" Then Return ""
        Return _Tekst & _Separator
    End Function

    ''' <summary>_Domyslna where _Wartosc is Nothing or DBNull, else _Wartosc.</summary>
    Public Function JK_Null(_Wartosc As Object, _Domyslna As Object) As Object
        If _Wartosc Is Nothing OrElse IsDBNull(_Wartosc) Then Return _Domyslna
        Return _Wartosc
    End Function

    ''' <summary>_Tekst ending in _Znak: the character is added when it is not the last one.</summary>
    Public Function JK_LastChar(_Tekst As String, _Znak As String) As String
        If _Tekst.EndsWith(_Znak) Then Return _Tekst
        Return _Tekst & _Znak
    End Function
End Module

Public Module JK_Module1
    ''' <summary>The program's extra parameters: {key, default value} pairs, listed in its configuration window.</summary>
    Public DGV_Par_Dodatkowe As ArrayList
End Module
