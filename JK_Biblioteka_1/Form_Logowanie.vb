''' <summary>
''' The login: the operator and password are checked against dbo.JK_Operatorzy. OK sets
''' Logowanie_Param_1 to 6 and Logowanie_ParamT_1 from the operator's row and writes the operator
''' to the registry (GarlaTo\Logowanie_Aplikacja, value Operator); a wrong pair keeps it open.
''' </summary>
Public Class Form_Logowanie
    Inherits Form

    Private TextBox_Operator As TextBox
    Private TextBox_Haslo As TextBox
    Private Label_Komunikat As Label
    Private WithEvents Button_OK As New Button

    Public Sub New()
        Text = "Logowanie"
        TextBox_Operator = Dodaj_Pole(Me, "TextBox_Operator", "Operator:", 12)
        TextBox_Haslo = Dodaj_Pole(Me, "TextBox_Haslo", "Hasło:", 40, True)
        Label_Komunikat = Dodaj_Przyciski(Me, Button_OK, 70)
    End Sub

    Private Sub Button_OK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_OK.Click
        Dim Tabela = Operator_Z_Haslem(TextBox_Operator.Text.Trim, TextBox_Haslo.Text)
        If Tabela.Rows.Count = 0 Then
            Label_Komunikat.Text = "Błędny operator lub hasło."
            TextBox_Haslo.SelectAll()
            TextBox_Haslo.Focus()
            Return
        End If
        Dim Wiersz = Tabela.Rows(0)
        Logowanie_Param_1 = CBool(Wiersz(Kolumny_Parametrow(0)))
        Logowanie_Param_2 = CBool(Wiersz(Kolumny_Parametrow(1)))
        Logowanie_Param_3 = CBool(Wiersz(Kolumny_Parametrow(2)))
        Logowanie_Param_4 = CBool(Wiersz(Kolumny_Parametrow(3)))
        Logowanie_Param_5 = CBool(Wiersz(Kolumny_Parametrow(4)))
        Logowanie_Param_6 = CBool(Wiersz(Kolumny_Parametrow(5)))
        Logowanie_ParamT_1 = JK_Null(Wiersz("Mag_Symbol"), "")
        Rejestr_Zapisz(RegistryHive.CurrentUser, "GarlaTo\" & Logowanie_Aplikacja, "Operator", Wiersz("Operator"))
        DialogResult = DialogResult.OK
    End Sub
End Class
