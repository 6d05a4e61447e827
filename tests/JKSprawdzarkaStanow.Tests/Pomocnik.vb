''' <summary>
''' Drives the program as a user would: each test starts from the stand-in's own operators and an
''' empty registry key, and a modal dialog is answered from a timer while it is open.
''' </summary>
Public MustInherit Class Pomocnik
    Implements IDisposable

    Public Shared ReadOnly Klucz As String = "GarlaTo\" & JK_Sprawdzarka_Stanow.My.MyProject.Application.Info.AssemblyName

    Public Sub New()
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree(Klucz, False)
        Ustal_Connection(New Form)
        Tabela_Zapytanie(True, "DELETE FROM dbo.JK_Operatorzy WHERE Operator <> ?", "ADMIN")
        Tabela_Zapytanie(True, "UPDATE dbo.JK_Operatorzy SET Haslo = ?", "ADMIN")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each Okno In Application.OpenForms.Cast(Of Form).ToList()
            Okno.Dispose()
        Next
    End Sub

    ''' <summary>
    ''' Runs Akcja on the first visible form of type T, once, while the test goes on opening it.
    ''' </summary>
    Public Shared Sub Gdy_Otwarte(Of T As Form)(ByVal Akcja As Action(Of T))
        Dim Zegar As New Timer With {.Interval = 50}
        AddHandler Zegar.Tick, Sub()
                                   Dim Okno = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(O) O.Visible)
                                   If Okno Is Nothing Then Return
                                   Zegar.Stop()
                                   Try
                                       Akcja(Okno)
                                   Catch
                                       Okno.Close()
                                       Throw
                                   End Try
                               End Sub
        Zegar.Start()
    End Sub

    Public Shared Function Pole(ByVal Okno As Form, ByVal Nazwa As String) As Control
        Return Okno.Controls.Find(Nazwa, True)(0)
    End Function

    Public Shared Sub Kliknij(ByVal Okno As Form, ByVal Nazwa As String)
        CType(Pole(Okno, Nazwa), Button).PerformClick()
    End Sub

    Public Shared Sub Zaloguj(ByVal Okno As Form, ByVal Operator_ As String, ByVal Haslo As String)
        Pole(Okno, "TextBox_Operator").Text = Operator_
        Pole(Okno, "TextBox_Haslo").Text = Haslo
        Kliknij(Okno, "Button_OK")
    End Sub

    ''' <summary>
    ''' Starts the main form as the program does and logs in; the dialog must accept the pair.
    ''' </summary>
    Public Shared Function Uruchom(Optional ByVal Operator_ As String = "ADMIN", Optional ByVal Haslo As String = "ADMIN") As Form_Sprawdzarka_Stanow
        Dim F As New Form_Sprawdzarka_Stanow()
        Gdy_Otwarte(Of Form_Logowanie)(Sub(L) Zaloguj(L, Operator_, Haslo))
        F.Show()
        Application.DoEvents()
        Return F
    End Function

    ''' <summary>
    ''' One try in the login dialog: "OK", or the message that it showed before it was cancelled.
    ''' </summary>
    Public Shared Function Proba_Logowania(ByVal Operator_ As String, ByVal Haslo As String) As String
        Dim Komunikat = ""
        Gdy_Otwarte(Of Form_Logowanie)(Sub(L)
                                            Zaloguj(L, Operator_, Haslo)
                                            Komunikat = Pole(L, "Label_Komunikat").Text
                                            If L.DialogResult <> DialogResult.OK Then CType(L.CancelButton, Button).PerformClick()
                                        End Sub)
        Return If(New Form_Logowanie().ShowDialog() = DialogResult.OK, "OK", Komunikat)
    End Function

    Public Shared Sub Czekaj(ByVal Milisekundy As Integer)
        Dim Koniec = Now.AddMilliseconds(Milisekundy)
        While Now < Koniec
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

    ''' <summary>
    ''' Types the code and runs the search as the search button does.
    ''' </summary>
    Public Shared Sub Szukaj(ByVal F As Form_Sprawdzarka_Stanow, ByVal Kod As String)
        F.TextBox_KOD.Text = Kod
        F.Button_Szukaj.PerformClick()
    End Sub

    ''' <summary>
    ''' The texts of one grid column, row by row.
    ''' </summary>
    Public Shared Function Kolumna(ByVal F As Form_Sprawdzarka_Stanow, ByVal Nazwa As String) As String()
        Return F.DGV.Rows.Cast(Of DataGridViewRow).Select(Function(W) Convert.ToString(W.Cells(Nazwa).Value)).ToArray()
    End Function
End Class
