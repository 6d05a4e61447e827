''' <summary>
''' Changes the password of the operator who is logged in (the registry's Operator value that the
''' login wrote): the old password must match dbo.JK_Operatorzy and the new one its repeat.
''' </summary>
Public Class Form_Zmiana_Hasla
    Inherits Form

    Private TextBox_Stare As TextBox
    Private TextBox_Nowe As TextBox
    Private TextBox_Powtorz As TextBox
    Private Label_Komunikat As Label
    Private WithEvents Button_OK As New Button
    Private _Operator As String

    Public Sub New()
        _Operator = Rejestr_Odczytaj(RegistryHive.CurrentUser, "GarlaTo\" & Logowanie_Aplikacja, "Operator")
        Text = "Zmiana hasła - operator: " & _Operator
        TextBox_Stare = Dodaj_Pole(Me, "TextBox_Stare", "Stare hasło:", 12, True)
        TextBox_Nowe = Dodaj_Pole(Me, "TextBox_Nowe", "Nowe hasło:", 40, True)
        TextBox_Powtorz = Dodaj_Pole(Me, "TextBox_Powtorz", "Powtórz hasło:", 68, True)
        Label_Komunikat = Dodaj_Przyciski(Me, Button_OK, 98)
    End Sub

    Private Sub Button_OK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_OK.Click
        If TextBox_Nowe.Text <> TextBox_Powtorz.Text Then
            Label_Komunikat.Text = "Nowe hasło i jego powtórzenie różnią się."
        ElseIf Operator_Z_Haslem(_Operator, TextBox_Stare.Text).Rows.Count = 0 Then
            Label_Komunikat.Text = "Błędne stare hasło."
        Else
            Tabela_Zapytanie(True, "UPDATE dbo.JK_Operatorzy SET Haslo = ? WHERE UPPER(Operator) = UPPER(?)", TextBox_Nowe.Text, _Operator)
            DialogResult = DialogResult.OK
        End If
    End Sub
End Class
