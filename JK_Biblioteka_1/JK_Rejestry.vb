''' <summary>
''' Values of the registry (under Mono, a folder of the user's profile) under a key of a hive.
''' </summary>
Public Module JK_Rejestry
    ''' <summary>
    ''' The value's text, or "" where the key or the value is missing.
    ''' </summary>
    Public Function Rejestr_Odczytaj(ByVal _Galaz As RegistryHive, ByVal _Klucz As String, ByVal _Nazwa As String) As String
        Using Klucz = RegistryKey.OpenBaseKey(_Galaz, RegistryView.Default).OpenSubKey(_Klucz)
            If Klucz Is Nothing Then Return ""
            Return Klucz.GetValue(_Nazwa, "").ToString
        End Using
    End Function

    ''' <summary>
    ''' Stores the value's text, such as "True" or "12", creating the key where it is missing.
    ''' </summary>
    Public Sub Rejestr_Zapisz(ByVal _Galaz As RegistryHive, ByVal _Klucz As String, ByVal _Nazwa As String, ByVal _Wartosc As Object)
        Using Klucz = RegistryKey.OpenBaseKey(_Galaz, RegistryView.Default).CreateSubKey(_Klucz)
            Klucz.SetValue(_Nazwa, _Wartosc.ToString)
        End Using
    End Sub

    Public Function Rejestr_Czy_jest(ByVal _Galaz As RegistryHive, ByVal _Klucz As String, ByVal _Nazwa As String) As Boolean
        Using Klucz = RegistryKey.OpenBaseKey(_Galaz, RegistryView.Default).OpenSubKey(_Klucz)
            Return Klucz IsNot Nothing AndAlso Klucz.GetValue(_Nazwa) IsNot Nothing
        End Using
    End Function
End Module
