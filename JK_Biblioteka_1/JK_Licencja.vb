''' <summary>
''' The licence check. No licence can be had for this build, so it answers demo (True) always; no
''' key, setting or date passes it.
''' </summary>
Public Module JK_Licencja
    Public Function JK_Czy_Demo() As Boolean
        Return True
    End Function
End Module
