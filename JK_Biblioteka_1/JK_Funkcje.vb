''' <summary>
''' The login's results, the database connection and the small helpers that the programs share.
''' </summary>
Public Module JK_Funkcje
    Public Logowanie_Aplikacja As String = ""
    Public Logowanie_Param_1 As Boolean
    Public Logowanie_Param_2 As Boolean
    Public Logowanie_Param_3 As Boolean
    Public Logowanie_Param_4 As Boolean
    Public Logowanie_Param_5 As Boolean
    Public Logowanie_Param_6 As Boolean
    Public Logowanie_ParamT_1 As String = ""

    ''' <summary>
    ''' The operators table's visibility columns, in the order of Logowanie_Param_1 to 6.
    ''' </summary>
    Friend ReadOnly Kolumny_Parametrow() As String = {"Nazwa", "Dostepne", "DostepneTN", "Cena", "Magazyn", "EAN"}

    Private Polaczenie As OdbcConnection

    ''' <summary>
    ''' Opens the ODBC connection string JK_Baza of the program's config file. Tag True: connected;
    ''' False: the reason has been shown.
    ''' </summary>
    Public Sub Ustal_Connection(ByVal _Form As Form)
        Try
            Polaczenie = New OdbcConnection(Configuration.ConfigurationManager.ConnectionStrings("JK_Baza").ConnectionString)
            Polaczenie.Open()
            _Form.Tag = True
        Catch ex As Exception
            MessageBox.Show("Brak połączenia z bazą danych (ustawienie JK_Baza w pliku konfiguracyjnym programu):" & vbCrLf & ex.Message, "Połączenie", MessageBoxButtons.OK, MessageBoxIcon.Error)
            _Form.Tag = False
        End Try
    End Sub

    Public Function Tabela_Select(ByVal _Select As String, ByVal _From As String, ByVal _Where As String, ByVal _Order As String, ByVal _Pokaz_Blad As Boolean) As DataTable
        Return Tabela_Zapytanie(_Pokaz_Blad, "SELECT " & _Select & " FROM " & _From & IIf(_Where <> "", " WHERE " & _Where, "") & IIf(_Order <> "", " ORDER BY " & _Order, ""))
    End Function

    Public Sub Tabela_WykonajPolecenie(ByVal _Sql As String, ByVal _Pokaz_Blad As Boolean)
        Tabela_Zapytanie(_Pokaz_Blad, _Sql)
    End Sub

    ''' <summary>
    ''' Runs the SQL with its ? parameters and returns what it reads; on an error an empty table,
    ''' and the error is shown when _Pokaz_Blad is True.
    ''' </summary>
    Friend Function Tabela_Zapytanie(ByVal _Pokaz_Blad As Boolean, ByVal _Sql As String, ByVal ParamArray _Wartosci() As Object) As DataTable
        Dim Tabela As New DataTable
        Try
            Using Polecenie As New OdbcCommand(_Sql, Polaczenie)
                For Each Wartosc In _Wartosci
                    Polecenie.Parameters.AddWithValue("?", Wartosc)
                Next
                Using Adapter As New OdbcDataAdapter(Polecenie)
                    Adapter.Fill(Tabela)
                End Using
            End Using
        Catch ex As Exception
            Tabela = New DataTable
            If _Pokaz_Blad Then MessageBox.Show(ex.Message, "Błąd bazy danych", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return Tabela
    End Function

    ''' <summary>
    ''' The operators table's row of the operator (any case) whose password this is; no row where
    ''' the pair is wrong.
    ''' </summary>
    Friend Function Operator_Z_Haslem(ByVal _Operator As String, ByVal _Haslo As String) As DataTable
        Return Tabela_Zapytanie(True, "SELECT * FROM dbo.JK_Operatorzy WHERE UPPER(Operator) = UPPER(?) AND Haslo = ?", _Operator, _Haslo)
    End Function

    Public Function JK_MAX(ByVal _A As Object, ByVal _B As Object) As Double
        Return Math.Max(Val(_A & ""), Val(_B & ""))
    End Function

    Public Function JK_Null(ByVal _Wartosc As Object, ByVal _Domyslna As Object) As Object
        If _Wartosc Is Nothing OrElse IsDBNull(_Wartosc) OrElse _Wartosc.ToString = "" Then Return _Domyslna
        Return _Wartosc
    End Function

    Public Sub JK_Progres_Pokaz_Pozycja(ByVal _Wlasciciel As Form, ByVal _Progres As JK_Progres, ByVal _X As Integer, ByVal _Y As Integer)
        _Progres.StartPosition = FormStartPosition.Manual
        _Progres.Location = New Point(_X, _Y)
        _Progres.Show(_Wlasciciel)
        _Progres.Refresh()
    End Sub

    Public Sub JK_Progres_Ukryj(ByVal _Progres As JK_Progres)
        _Progres.Hide()
    End Sub

    ''' <summary>
    ''' Adds a caption at (_X, _Y) and the text box _Nazwa right of it, and returns the box.
    ''' </summary>
    Friend Function Dodaj_Pole(ByVal _Okno As Form, ByVal _Nazwa As String, ByVal _Opis As String, ByVal _Y As Integer, Optional ByVal _Haslo As Boolean = False, Optional ByVal _X As Integer = 10) As TextBox
        Dim Pole As New TextBox With {.Name = _Nazwa, .Location = New Point(_X + 110, _Y), .Width = 150, .UseSystemPasswordChar = _Haslo}
        _Okno.Controls.Add(New Label With {.Text = _Opis, .Location = New Point(_X, _Y + 3), .AutoSize = True})
        _Okno.Controls.Add(Pole)
        Return Pole
    End Function

    ''' <summary>
    ''' Makes _Okno a fixed dialog with a line for messages and OK and Anuluj (Cancel) at height _Y;
    ''' returns the message line.
    ''' </summary>
    Friend Function Dodaj_Przyciski(ByVal _Okno As Form, ByVal _OK As Button, ByVal _Y As Integer) As Label
        Dim Komunikat As New Label With {.Name = "Label_Komunikat", .Location = New Point(10, _Y), .Size = New Size(260, 16), .ForeColor = Color.Red}
        Dim Anuluj As New Button With {.Text = "Anuluj", .Location = New Point(195, _Y + 20), .DialogResult = DialogResult.Cancel}
        _OK.Name = "Button_OK"
        _OK.Text = "OK"
        _OK.Location = New Point(110, _Y + 20)
        _Okno.Controls.AddRange(New Control() {Komunikat, _OK, Anuluj})
        _Okno.AcceptButton = _OK
        _Okno.CancelButton = Anuluj
        _Okno.FormBorderStyle = FormBorderStyle.FixedDialog
        _Okno.MaximizeBox = False
        _Okno.MinimizeBox = False
        _Okno.StartPosition = FormStartPosition.CenterParent
        _Okno.ClientSize = New Size(285, _Y + 55)
        Return Komunikat
    End Function
End Module
