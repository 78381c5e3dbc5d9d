' Replaces the maker's library JK_Bibliotekax_4: the licence check. This stand-in always refuses, so
' every program runs as its demo version; no start, setting, date or key changes that.

Public Module Module_JK_Licencja

    Public ReadOnly Property _Czy_Wersja_Demo As Boolean
        Get
            Return True
        End Get
    End Property

    Public ReadOnly Property _Licencja_Wersja As String
        Get
            Return "DEMO"
        End Get
    End Property
End Module
