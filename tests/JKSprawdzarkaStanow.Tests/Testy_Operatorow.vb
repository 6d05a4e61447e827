''' <summary>
''' Tests of the password change and of operator management, run through the main form's menu. Each
''' test registers its Gdy_Otwarte answer before the click, because the dialog that the click opens
''' blocks until it closes. The timer runs the answer inside the dialog's loop. Each test starts
''' with ADMIN/ADMIN as the only operator. Logins afterwards go through Proba_Logowania, which
''' checks what the database now holds.
''' </summary>
Public Class Testy_Operatorow
    Inherits Pomocnik

    <Fact>
    Public Sub Zmiana_hasla_z_menu()
        Dim F = Uruchom()
        Dim Komunikaty As New List(Of String)
        Gdy_Otwarte(Of Form_Zmiana_Hasla)(Sub(Z)
                                               ' The first try has a matching repeat, so it reaches
                                               ' the old-password check. The second fails on the
                                               ' repeat. The third succeeds, leaving the label as
                                               ' the second try set it, so only two messages are
                                               ' compared.
                                               For Each Proba In {({"zle", "nowe", "nowe"}), ({"ADMIN", "nowe", "inne"}), ({"ADMIN", "nowe", "nowe"})}
                                                   Pole(Z, "TextBox_Stare").Text = Proba(0)
                                                   Pole(Z, "TextBox_Nowe").Text = Proba(1)
                                                   Pole(Z, "TextBox_Powtorz").Text = Proba(2)
                                                   Kliknij(Z, "Button_OK")
                                                   Komunikaty.Add(Pole(Z, "Label_Komunikat").Text)
                                               Next
                                           End Sub)
        F.ToolStripMenuItem_Haslo.PerformClick()
        ' The two refused tries changed nothing: the third one's old password was still ADMIN.
        Assert.Equal({"Błędne stare hasło.", "Nowe hasło i jego powtórzenie różnią się."}, Komunikaty.Take(2))
        ' The new password now works and the old one is refused.
        Assert.Equal("OK", Proba_Logowania("ADMIN", "nowe"))
        Assert.Equal("Błędny operator lub hasło.", Proba_Logowania("ADMIN", "ADMIN"))
    End Sub

    ''' <summary>
    ''' ADMIN adds JAN, hides his Magazyn column and gives him MAG2, as the program opens the form.
    ''' </summary>
    Private Shared Sub Dodaj_Jana()
        Dim F = Uruchom()
        Dim Wiersze As String() = Nothing
        Gdy_Otwarte(Of Form_Operatorzy)(Sub(O)
                                             Pole(O, "TextBox_Nowy").Text = "JAN"
                                             Pole(O, "TextBox_Nowe_Haslo").Text = "jan"
                                             Kliknij(O, "Button_Dodaj")
                                             ' This is taken after Dodaj reselected JAN, so it
                                             ' shows a new operator's default flags.
                                             Wiersze = O.DGV2.Rows.Cast(Of DataGridViewRow).Select(Function(W) Convert.ToString(W.Cells(0).Value) & "=" & Convert.ToString(W.Cells(1).Value)).ToArray()
                                             ' Row 4 maps to Kolumny_Parametrow(4), "Magazyn", so
                                             ' JAN's Logowanie_Param_5 becomes False.
                                             O.DGV2.Rows(4).Cells(1).Value = False
                                             Pole(O, "TextBox_Magazyn").Text = "MAG2"
                                             Kliknij(O, "Button_Zapisz")
                                             ' Closing lets the menu click below return.
                                             O.Close()
                                         End Sub)
        F.ToolStripMenuItem_Operatorzy.PerformClick()
        Assert.Equal({"Nazwa=True", "Dostepne=True", "DostepneTN=True", "Cena=True", "Magazyn=True", "EAN=True"}, Wiersze)
        ' Disposing the form lets the calling test start a fresh one.
        F.Dispose()
    End Sub

    <Fact>
    Public Sub Operator_dodany_widzi_swoje_kolumny_i_magazyn()
        Dodaj_Jana()
        Dim F = Uruchom("JAN", "jan")
        ' JAN's saved flag hides the warehouse column, and his Mag_Symbol limits the search to
        ' MAG2's single row.
        Assert.False(F.DGV_Magazyn.Visible)
        Assert.True(F.DGV_NAZWA.Visible And F.DGV_EAN.Visible)
        Assert.Equal("MAG2", Logowanie_ParamT_1)
        Assert.False(F.ToolStripMenuItem_Operatorzy.Enabled)
        Szukaj(F, "MLOTEK")
        Assert.Equal({"4"}, Kolumna(F, "DGV_Dostepne"))
    End Sub

    <Fact>
    Public Sub Operator_usuniety_nie_loguje_sie()
        Dodaj_Jana()
        Dim F = Uruchom()
        Gdy_Otwarte(Of Form_Operatorzy)(Sub(O)
                                             ' Setting SelectedItem raises the selection change,
                                             ' so the delete targets JAN.
                                             CType(Pole(O, "ListBox_Operatorzy"), ListBox).SelectedItem = "JAN"
                                             Kliknij(O, "Button_Usun")
                                             O.Close()
                                         End Sub)
        F.ToolStripMenuItem_Operatorzy.PerformClick()
        Assert.Equal("Błędny operator lub hasło.", Proba_Logowania("JAN", "jan"))
        Assert.Equal("OK", Proba_Logowania("ADMIN", "ADMIN"))
    End Sub
End Class
