''' <summary>
''' Search tests against the database's sample goods. They cover matching anywhere in the code or by
''' EAN, and the operator's warehouse. They also cover Enter and the timer, options and language
''' that return after a restart, the demo row limit, and the restored window bounds. Each test
''' starts as ADMIN with an empty registry key.
''' </summary>
Public Class Testy_Szukania
    Inherits Pomocnik

    <Fact>
    Public Sub Szukanie_we_wszystkich_magazynach()
        Dim F = Uruchom()
        Szukaj(F, "MLOTEK")
        ' "MLOTEK" matches part of the code, giving one row per warehouse.
        Assert.Equal({"MLOTEK-500", "MLOTEK-500", "MLOTEK-500"}, Kolumna(F, "DGV_KOD"))
        Assert.Equal({"MAG1", "MAG2", "SKLEP"}, Kolumna(F, "DGV_Magazyn"))
        ' MAG1: the newest row on or before today, 10 less 3 reserved; not January's 5 nor 2099's 999.
        Assert.Equal({"7", "4", "2"}, Kolumna(F, "DGV_Dostepne"))
        Assert.Equal({"1", "1", "1"}, Kolumna(F, "DGV_DostepneTN"))
        Assert.Equal("12,50 PLN", Kolumna(F, "DGV_Cena")(0))
        Assert.Equal("Młotek 500 g", Kolumna(F, "DGV_NAZWA")(0))
        Assert.Equal("5901234123457", Kolumna(F, "DGV_EAN")(0))
        ' An EAN finds its goods too.
        Szukaj(F, "5901234123464")
        Assert.Equal({"WKRETARKA-18V"}, Kolumna(F, "DGV_KOD"))
    End Sub

    <Fact>
    Public Sub Szukanie_w_magazynie_operatora()
        ' The row is inserted directly: Magazyn 0 hides the column, and the other flags take their
        ' column defaults.
        Tabela_Zapytanie(True, "INSERT INTO dbo.JK_Operatorzy (Operator, Haslo, Magazyn, Mag_Symbol) VALUES (?, ?, ?, ?)", "JAN", "jan", 0, "MAG2")
        Dim F = Uruchom("JAN", "jan")
        Assert.False(F.DGV_Magazyn.Visible)
        Assert.False(F.ToolStripMenuItem_Operatorzy.Enabled)
        Szukaj(F, "MLOTEK")
        Assert.Equal({"4"}, Kolumna(F, "DGV_Dostepne"))
        Szukaj(F, "KLUCZ")
        Assert.Empty(Kolumna(F, "DGV_KOD"))
    End Sub

    <Fact>
    Public Sub Enter_i_zegar_szukaja_a_pusty_kod_nie()
        Dim F = Uruchom()
        F.TextBox_KOD.Text = "   "
        Wcisnij_Enter(F)
        ' A blank code runs no search, so no data was ever bound.
        Assert.Null(F.DGV.DataSource)
        F.TextBox_KOD.Text = "KLUCZ"
        Wcisnij_Enter(F)
        Assert.Equal({"KLUCZ-13"}, Kolumna(F, "DGV_KOD"))
        ' Auto search off: the pause after typing searches nothing.
        F.TextBox_KOD.Text = "PILA"
        ' Auto search is off, so the grid still shows KLUCZ after 1200 ms.
        Czekaj(1200)
        Assert.Equal({"KLUCZ-13"}, Kolumna(F, "DGV_KOD"))
        F.TextBox_KOD.Text = "KLUCZ"
        F.ToolStripMenuItem_AutoSzukanie.PerformClick()
        F.TextBox_KOD.Text = "PIL"
        ' At 400 ms after typing, the auto search has not yet run; by 1400 ms it has.
        Czekaj(400)
        Assert.Equal({"KLUCZ-13"}, Kolumna(F, "DGV_KOD"))
        Czekaj(1000)
        Assert.Equal({"PILA-RECZNA"}, Kolumna(F, "DGV_KOD"))
    End Sub

    Private Shared Sub Wcisnij_Enter(ByVal F As Form_Sprawdzarka_Stanow)
        ' Enter is fed through the protected OnKeyPress, which raises KeyPress as a real key
        ' would.
        GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(F.TextBox_KOD, {New KeyPressEventArgs(ControlChars.Cr)})
    End Sub

    <Fact>
    Public Sub Opcje_dzialaja_i_wracaja_po_ponownym_starcie()
        Dim F = Uruchom()
        ' Defaults of a first start: anywhere in the code, no zero stock.
        Szukaj(F, "OTEK")
        ' "OTEK" inside MLOTEK-500 finds all three warehouses.
        Assert.Equal(3, F.DGV.Rows.Count)
        Szukaj(F, "WKRETARKA")
        Assert.Equal({"MAG1"}, Kolumna(F, "DGV_Magazyn"))
        F.ToolStripMenuItem_Zerowe.PerformClick()
        ' MAG2's WKRETARKA has 0 available and appears only with zero stock shown.
        Assert.Equal({"MAG1", "MAG2"}, Kolumna(F, "DGV_Magazyn"))
        Assert.Equal({"7", "0"}, Kolumna(F, "DGV_Dostepne"))
        F.TextBox_KOD.Text = "OTEK"
        ' Clicking the option searches again; "OTEK" does not begin any code.
        F.ToolStripMenuItem_SzukajOdPoczatku.PerformClick()
        Assert.Empty(Kolumna(F, "DGV_KOD"))
        F.ToolStripMenuItem_AutoSzukanie.PerformClick()
        F.ToolStripMenuItem_TopMost.PerformClick()
        Assert.True(F.TopMost)
        F.Dispose()
        Dim F2 = Uruchom()
        ' The options were stored and are restored by the next start.
        Assert.True(F2.ToolStripMenuItem_Zerowe.Checked And F2.ToolStripMenuItem_SzukajOdPoczatku.Checked And F2.ToolStripMenuItem_AutoSzukanie.Checked)
        Assert.True(F2.ToolStripMenuItem_TopMost.Checked)
        Assert.True(F2.TopMost)
    End Sub

    <Fact>
    Public Sub Jezyk_zmienia_teksty_i_nazwy_towarow()
        Dim F = Uruchom()
        F.ToolStripMenuItem_Niemiecki.PerformClick()
        Assert.Equal({"Zeige erste", "Preis", "Code:"}, {F.Label_Pokaz.Text, F.DGV_Cena.HeaderText, F.Label_Kod.Text})
        Szukaj(F, "MLOTEK")
        Assert.Equal("Hammer 500 g", Kolumna(F, "DGV_NAZWA")(0))
        ' No German name: the Polish one.
        Szukaj(F, "PILA")
        Assert.Equal("Piła ręczna", Kolumna(F, "DGV_NAZWA")(0))
        F.ToolStripMenuItem_Rosyjski.PerformClick()
        Szukaj(F, "MLOTEK")
        Assert.Equal("Молоток 500 г", Kolumna(F, "DGV_NAZWA")(0))
        Assert.False(F.ToolStripMenuItem_Niemiecki.Checked)
        F.Dispose()
        Dim F2 = Uruchom()
        Assert.Equal({"Показать первые", "Цена"}, {F2.Label_Pokaz.Text, F2.DGV_Cena.HeaderText})
    End Sub

    <Fact>
    Public Sub Demo_trzyma_jeden_procent()
        Dim F = Uruchom()
        F.TextBox_KOD.Text = "SRUBA"
        ' JK_Czy_Demo always answers True, so the demo limit applies here.
        F.ComboBox_Pokaz_Pierwsze_X.SelectedIndex = 5
        ' 25 rows at 1 %, rounded up.
        Assert.Equal(0, F.ComboBox_Pokaz_Pierwsze_X.SelectedIndex)
        Assert.Equal({"SRUBA-01"}, Kolumna(F, "DGV_KOD"))
    End Sub

    <Fact>
    Public Sub Polozenie_i_rozmiar_okna_wracaja()
        Dim F = Uruchom()
        ' The key starts empty, so the first start is centred.
        Assert.Equal(FormStartPosition.CenterScreen, F.StartPosition)
        F.Location = New Drawing.Point(123, 77)
        F.Size = New Drawing.Size(640, 320)
        ' Setting Location and Size from code raises no ResizeEnd, so it is invoked to save the
        ' bounds.
        GetType(Form).GetMethod("OnResizeEnd", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(F, {EventArgs.Empty})
        F.Dispose()
        Dim F2 = Uruchom()
        Assert.Equal(New Drawing.Rectangle(123, 77, 640, 320), F2.Bounds)
    End Sub
End Class
