''' <summary>
''' The operators of dbo.JK_Operatorzy: for the chosen one, DGV2 has a row for each name of
''' Parametry (the caller's names of Logowanie_Param_1 to 6) with its flag, and the warehouse symbol
''' (Logowanie_ParamT_1) can be edited; operators can be added and deleted.
''' </summary>
Public Class Form_Operatorzy
    Inherits Form

    ''' <summary>
    ''' Row i of this grid stands for the operators table's column Kolumny_Parametrow(i), labelled
    ''' with Parametry(i). Both the fill and the save index Kolumny_Parametrow by row number, so
    ''' Parametry must hold at most six names, in the order of Logowanie_Param_1 to 6.
    ''' </summary>
    Public DGV2 As New DataGridView With {.Name = "DGV2", .Location = New Point(170, 10), .Size = New Size(280, 170), .AllowUserToAddRows = False, .AllowUserToDeleteRows = False, .RowHeadersVisible = False}
    Public Parametry As New List(Of String)
    Private WithEvents ListBox_Operatorzy As New ListBox With {.Name = "ListBox_Operatorzy", .Location = New Point(10, 10), .Size = New Size(150, 200)}
    Private WithEvents Button_Zapisz As New Button With {.Name = "Button_Zapisz", .Text = "Zapisz", .Location = New Point(280, 216)}
    Private WithEvents Button_Usun As New Button With {.Name = "Button_Usun", .Text = "Usuń", .Location = New Point(370, 216)}
    Private WithEvents Button_Dodaj As New Button With {.Name = "Button_Dodaj", .Text = "Dodaj", .Location = New Point(280, 276)}
    Private Label_Komunikat As New Label With {.Name = "Label_Komunikat", .Location = New Point(10, 306), .Size = New Size(440, 16)}
    Private TextBox_Magazyn As TextBox
    Private TextBox_Nowy As TextBox
    Private TextBox_Nowe_Haslo As TextBox

    Public Sub New()
        Text = "Operatorzy"
        ClientSize = New Size(460, 330)
        DGV2.Columns.Add("Kolumna", "Kolumna")
        DGV2.Columns.Add("Wartosc", "Wartość")
        DGV2.Columns(0).ReadOnly = True
        Controls.AddRange(New Control() {ListBox_Operatorzy, DGV2, Button_Zapisz, Button_Usun, Button_Dodaj, Label_Komunikat})
        ' The warehouse box sits at X 170, under the grid, which spans Y 10 to 180.
        TextBox_Magazyn = Dodaj_Pole(Me, "TextBox_Magazyn", "Magazyn:", 188, False, 170)
        TextBox_Nowy = Dodaj_Pole(Me, "TextBox_Nowy", "Nowy operator:", 250)
        TextBox_Nowe_Haslo = Dodaj_Pole(Me, "TextBox_Nowe_Haslo", "Hasło:", 278, True)
    End Sub

    Private Sub Form_Operatorzy_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' "" is never in the list, so IndexOf gives -1 and Math.Max selects the first operator.
        Odswiez_Liste("")
    End Sub

    Private Sub Odswiez_Liste(ByVal _Wybrany As String)
        ListBox_Operatorzy.Items.Clear()
        For Each Wiersz As DataRow In Tabela_Zapytanie(True, "SELECT Operator FROM dbo.JK_Operatorzy ORDER BY Operator").Rows
            ListBox_Operatorzy.Items.Add(Wiersz("Operator"))
        Next
        ' After Clear nothing is selected, so setting the index raises SelectedIndexChanged, which
        ' fills DGV2. For example, _Wybrany "JAN" in the list ADMIN, JAN selects index 1.
        If ListBox_Operatorzy.Items.Count > 0 Then ListBox_Operatorzy.SelectedIndex = Math.Max(ListBox_Operatorzy.Items.IndexOf(_Wybrany), 0)
    End Sub

    Private Sub ListBox_Operatorzy_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ListBox_Operatorzy.SelectedIndexChanged
        DGV2.Rows.Clear()
        ' Appending "" turns a missing selection into "", so the query still runs and finds no
        ' row.
        Dim Tabela = Tabela_Zapytanie(True, "SELECT * FROM dbo.JK_Operatorzy WHERE Operator = ?", ListBox_Operatorzy.SelectedItem & "")
        If Tabela.Rows.Count = 0 Then Return
        For i = 0 To Parametry.Count - 1
            DGV2.Rows.Add(Parametry(i), CBool(Tabela.Rows(0)(Kolumny_Parametrow(i))))
        Next
        TextBox_Magazyn.Text = JK_Null(Tabela.Rows(0)("Mag_Symbol"), "")
    End Sub

    Private Sub Button_Zapisz_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_Zapisz.Click
        Dim Sql = "UPDATE dbo.JK_Operatorzy SET Mag_Symbol = ?"
        Dim Wartosci As New List(Of Object) From {TextBox_Magazyn.Text.Trim}
        ' EndEdit commits a cell that is still being edited, so a flag the user has just ticked is
        ' saved with its new value.
        DGV2.EndEdit()
        For i = 0 To DGV2.Rows.Count - 1
            ' For six rows the statement becomes SET Mag_Symbol = ?, Nazwa = ?, …, EAN = ? WHERE
            ' Operator = ?, with eight values. ODBC binds ? by position, so Wartosci must follow
            ' this order.
            Sql &= ", " & Kolumny_Parametrow(i) & " = ?"
            Wartosci.Add(If(CBool(DGV2.Rows(i).Cells(1).Value), 1, 0))
        Next
        ' The last value binds the WHERE.
        Wartosci.Add(ListBox_Operatorzy.SelectedItem & "")
        Tabela_Zapytanie(True, Sql & " WHERE Operator = ?", Wartosci.ToArray)
        Label_Komunikat.Text = "Zapisano operatora " & ListBox_Operatorzy.SelectedItem & "."
    End Sub

    Private Sub Button_Usun_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_Usun.Click
        ' The text is built before Odswiez_Liste(""), which reselects the first operator;
        ' SelectedItem would then name a different operator.
        Label_Komunikat.Text = "Usunięto operatora " & ListBox_Operatorzy.SelectedItem & "."
        Tabela_Zapytanie(True, "DELETE FROM dbo.JK_Operatorzy WHERE Operator = ?", ListBox_Operatorzy.SelectedItem & "")
        Odswiez_Liste("")
    End Sub

    Private Sub Button_Dodaj_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_Dodaj.Click
        ' A blank name adds nothing. The password is not checked and may be empty.
        If TextBox_Nowy.Text.Trim = "" Then Return
        Tabela_Zapytanie(True, "INSERT INTO dbo.JK_Operatorzy (Operator, Haslo) VALUES (?, ?)", TextBox_Nowy.Text.Trim, TextBox_Nowe_Haslo.Text)
        ' Reselects the new operator, so the grid shows its flags and the message below names it.
        Odswiez_Liste(TextBox_Nowy.Text.Trim)
        Label_Komunikat.Text = "Dodano operatora " & ListBox_Operatorzy.SelectedItem & "."
    End Sub
End Class
