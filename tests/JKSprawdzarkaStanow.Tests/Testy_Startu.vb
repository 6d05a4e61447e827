''' <summary>
''' Start-up and login tests. They cover the connection flag, the database functions, the title and
''' columns for ADMIN, the registry value, refused and case-insensitive logins, cancelling, and the
''' title button. The registry key starts empty in each test.
''' </summary>
Public Class Testy_Startu
    Inherits Pomocnik

    <Fact>
    Public Sub Start_laczy_znajduje_funkcje_i_loguje_admina()
        Dim F = Uruchom()
        Assert.Equal(True, F.Tag)
        For Each Funkcja In {"JK_Dostepne_not_MAG", "JK_Dostepne_MAG", "JK_Sprawdzarka_Stanow", "JK_Sprawdzarka_Stanow2"}
            ' The type codes are SQL Server's function kinds: scalar, inline table, table, and CLR
            ' scalar and table.
            Assert.Equal(1, Tabela_Select("*", "sys.objects", "object_id = OBJECT_ID(N'[dbo].[" & Funkcja & "]') AND type in (N'FN', N'IF', N'TF', N'FS', N'FT')", "", True).Rows.Count)
        Next
        Assert.Matches("^Sprawdzarka Stanów \[ver\.[0-9.]+\] - operator: ADMIN$", F.Text)
        Assert.True(F.DGV_NAZWA.Visible And F.DGV_Dostepne.Visible And F.DGV_DostepneTN.Visible And F.DGV_Cena.Visible And F.DGV_Magazyn.Visible And F.DGV_EAN.Visible)
        Assert.True(F.ToolStripMenuItem_Operatorzy.Enabled)
        Assert.Equal("ADMIN", Rejestr_Odczytaj(Microsoft.Win32.RegistryHive.CurrentUser, Klucz, "Operator"))
    End Sub

    <Fact>
    Public Sub Logowanie_odrzuca_bledne_haslo_i_nieznanego_operatora()
        Assert.Equal("Błędny operator lub hasło.", Proba_Logowania("ADMIN", "zle"))
        Assert.Equal("Błędny operator lub hasło.", Proba_Logowania("NIKT", "ADMIN"))
        ' Refused logins write nothing, and Rejestr_Odczytaj returns "" for a missing value.
        Assert.Equal("", Rejestr_Odczytaj(Microsoft.Win32.RegistryHive.CurrentUser, Klucz, "Operator"))
        ' The operator name is compared through UPPER; the password is compared exactly.
        Assert.Equal("OK", Proba_Logowania("admin", "ADMIN"))
    End Sub

    <Fact>
    Public Sub Logowanie_anulowane_zwraca_Cancel()
        Dim L As New Form_Logowanie
        Gdy_Otwarte(Of Form_Logowanie)(Sub(O) CType(O.CancelButton, Button).PerformClick())
        Assert.Equal(DialogResult.Cancel, L.ShowDialog())
    End Sub

    <Fact>
    Public Sub Przycisk_tytulu_pokazuje_menu_konfiguracji()
        Dim F = Uruchom()
        ' Controls.Find locates the base form's button, and the click reaches the derived form's
        ' override.
        Kliknij(F, "_TitleButton_Konfiguracja")
        Assert.True(F.ContextMenuStrip_Konfiguracja.Visible)
    End Sub
End Class
