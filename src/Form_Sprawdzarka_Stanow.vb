' Looks up stock levels of items by code or EAN and shows them in a grid, after a login dialog and
' with per-user settings kept under the application's registry key for the current user. The
' constructor makes sure four table-valued SQL functions exist in the database: two helpers that
' return each item's latest stock row per warehouse up to a given time, and two search functions
' built on them. Load restores window placement and options, hides grid columns according to the
' login parameters and builds the select list once. Wypelnij_DGV then queries one of the search
' functions with that list. Searches start from the search button, Enter, a typing pause when
' auto-search is on, or most option changes.
Imports JK_Biblioteka_1
Imports JK_Biblioteka_1.JK_Rejestry

Public Class Form_Sprawdzarka_Stanow
    ''' <summary>
    ''' Set once the demo check has run, so JK_Czy_Demo is called at most once per form; _czy_demo
    ''' caches its answer for every later search.
    ''' </summary>
    Private _czy_pokazano_demo As Boolean = False
    Private _czy_demo As Boolean = False

    ''' <summary>
    ''' True only while Load restores settings; the Move, ResizeEnd and menu click handlers test it
    ''' so that restoring does not write values back to the registry.
    ''' </summary>
    Public _Load As Boolean = False
    Public _Operator As String = ""
    ''' <summary>
    ''' Select list for the grid query. It starts as KOD and Load appends one entry per visible
    ''' optional column.
    ''' </summary>
    Private Wypelnij_DGV_select As String = " KOD "

    ''' <summary>
    ''' Called through the base form's title button; it opens the configuration menu where the mouse
    ''' is.
    ''' </summary>
    Public Overrides Sub _TitleButton_Konfiguracja_Call()
        ContextMenuStrip_Konfiguracja.Show(MousePosition)
    End Sub

    ''' <summary>
    ''' Puts the cursor back in the code box whenever the window is activated, so typing starts a
    ''' new search without a click.
    ''' </summary>
    Private Sub Form_Sprawdzarka_Stanow_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        TextBox_KOD.Select()
        TextBox_KOD.Focus()
    End Sub

    Private Sub Form_Sprawdzarka_Stanow_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim Logowanie As New JK_Biblioteka_1.Form_Logowanie

        Logowanie_Aplikacja = My.Application.Info.AssemblyName
        ' Anything but OK from the login dialog ends the whole process at once, so nothing below
        ' runs without a login.
        If Logowanie.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then
            End
        End If
        ' Raised before the stored Left and Top are applied, because setting them raises Move,
        ' which would otherwise save values while they are still being restored.
        _Load = True

        _Operator = Rejestr_Odczytaj(Microsoft.Win32.RegistryHive.CurrentUser, "GarlaTo\" & My.Application.Info.AssemblyName, "Operator")

        ' Or evaluates both sides; the operators menu is enabled only for the names ADMIN or IFS,
        ' compared in upper case.
        ToolStripMenuItem_Operatorzy.Enabled = _Operator.ToUpper = "ADMIN" Or _Operator.ToUpper = "IFS"

        Me.Text = "Sprawdzarka Stanów [ver." & My.Application.Info.Version.ToString & "] - operator: " & _Operator

        ' Only the presence of the Top value is checked, yet all four placement values are then
        ' read. JK_MAX is given 10 for the position and 300 for the size.
        If Rejestr_Czy_jest(Microsoft.Win32.RegistryHive.CurrentUser, "GarlaTo\" & My.Application.Info.AssemblyName, "Top") Then
            Me.StartPosition = FormStartPosition.Manual
            Me.Left = JK_MAX(Rejestr_Odczytaj(Microsoft.Win32.RegistryHive.CurrentUser, "GarlaTo\" & My.Application.Info.AssemblyName, "Left"), 10)
            Me.Top = JK_MAX(Rejestr_Odczytaj(Microsoft.Win32.RegistryHive.CurrentUser, "GarlaTo\" & My.Application.Info.AssemblyName, "Top"), 10)
            Me.Width = JK_MAX(Rejestr_Odczytaj(Microsoft.Win32.RegistryHive.CurrentUser, "GarlaTo\" & My.Application.Info.AssemblyName, "Width"), 300)
            Me.Height = JK_MAX(Rejestr_Odczytaj(Microsoft.Win32.RegistryHive.CurrentUser, "GarlaTo\" & My.Application.Info.AssemblyName, "Height"), 300)

        Else
            Me.StartPosition = FormStartPosition.CenterScreen
        End If

        ' Only a returned value equal to the text True checks the item; any other value leaves it
        ' unchecked. The same holds for the three options below.
        ToolStripMenuItem_AutoSzukanie.Checked = IIf(Rejestr_Odczytaj(Microsoft.Win32.RegistryHive.CurrentUser, "GarlaTo\" & My.Application.Info.AssemblyName, "Auto_Szukanie") = "True", True, False)
        ToolStripMenuItem_TopMost.Checked = IIf(Rejestr_Odczytaj(Microsoft.Win32.RegistryHive.CurrentUser, "GarlaTo\" & My.Application.Info.AssemblyName, "TopMost") = "True", True, False)
        Me.TopMost = ToolStripMenuItem_TopMost.Checked
        ToolStripMenuItem_Zerowe.Checked = IIf(Rejestr_Odczytaj(Microsoft.Win32.RegistryHive.CurrentUser, "GarlaTo\" & My.Application.Info.AssemblyName, "Zerowe") = "True", True, False)
        ToolStripMenuItem_SzukajOdPoczatku.Checked = IIf(Rejestr_Odczytaj(Microsoft.Win32.RegistryHive.CurrentUser, "GarlaTo\" & My.Application.Info.AssemblyName, "Szukaj_Od_Poczatku") = "True", True, False)
        ' Ustaw_Jezyk saves the language and runs a search even while _Load is set; with the code
        ' box still empty, that search stops at its empty-text check.
        Ustaw_Jezyk(Rejestr_Odczytaj(Microsoft.Win32.RegistryHive.CurrentUser, "GarlaTo\" & My.Application.Info.AssemblyName, "Jezyk"))

        ' Setting SelectedIndex raises SelectedIndexChanged, which saves the index and calls
        ' Wypelnij_DGV; this handler has no _Load guard.
        ComboBox_Pokaz_Pierwsze_X.SelectedIndex = JK_Null(Rejestr_Odczytaj(Microsoft.Win32.RegistryHive.CurrentUser, "GarlaTo\" & My.Application.Info.AssemblyName, "Pokaz_Procent"), 0)

        ' The six login parameters decide which optional grid columns exist for this operator.
        ' Their order matches the list shown in ToolStripMenuItem_Operatorzy_Click.
        DGV_NAZWA.Visible = Logowanie_Param_1
        DGV_Dostepne.Visible = Logowanie_Param_2
        DGV_DostepneTN.Visible = Logowanie_Param_3
        DGV_Cena.Visible = Logowanie_Param_4
        DGV_Magazyn.Visible = Logowanie_Param_5
        DGV_EAN.Visible = Logowanie_Param_6


        ' Because the list already holds KOD, the inner test is always true and every added column
        ' gets a comma before it. With only NAZWA and CENA visible, the result is " KOD  , NAZWA ,
        ' CENA".
        Wypelnij_DGV_select &= IIf(DGV_NAZWA.Visible, IIf(Wypelnij_DGV_select <> "", " , ", "") & "NAZWA", "")
        Wypelnij_DGV_select &= IIf(DGV_Dostepne.Visible, IIf(Wypelnij_DGV_select <> "", " , ", "") & "TwI_Dostepne", "")
        ' Turns the available quantity into a yes/no flag: 5 or -2 give 1, and 0 gives 0.
        Wypelnij_DGV_select &= IIf(DGV_DostepneTN.Visible, IIf(Wypelnij_DGV_select <> "", " , ", "") & " CASE WHEN twi_dostepne <> 0 THEN 1 ELSE 0 END AS TwI_DostepneTN ", "")
        Wypelnij_DGV_select &= IIf(DGV_Cena.Visible, IIf(Wypelnij_DGV_select <> "", " , ", "") & "CENA", "")
        Wypelnij_DGV_select &= IIf(DGV_Magazyn.Visible, IIf(Wypelnij_DGV_select <> "", " , ", "") & "MAGAZYN", "")
        Wypelnij_DGV_select &= IIf(DGV_EAN.Visible, IIf(Wypelnij_DGV_select <> "", " , ", "") & "EAN", "")
        _Load = False

    End Sub

    ''' <summary>
    ''' The order matters: the connection is set up before the Tag test and before any SQL is run.
    ''' </summary>
    Public Sub New()

        ' To wywołanie jest wymagane przez projektanta.
        InitializeComponent()
        Ustal_Connection(Me)

        ' The form's Tag is tested after Ustal_Connection has been given the form; a False value
        ' ends the process before the database functions are touched.
        If Tag = False Then
            End
        End If

        ' The two stock helpers are checked first, because the two search functions created next
        ' select from them.
        Funkcja_JK_Dostepne_not_MAG()
        Funkcja_JK_Dostepne_MAG()
        Funkcja_JK_Sprawdzarka_Stanow()
        Funkcja_JK_Sprawdzarka_Stanow2()

    End Sub


    Private Sub Button_Szukaj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Szukaj.Click
        Wypelnij_DGV()
    End Sub

    Private Sub TextBox_KOD_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_KOD.KeyPress
        If e.KeyChar = ControlChars.Cr Then
            Wypelnij_DGV()
        End If

    End Sub
    Private Sub TextBox_KOD_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_KOD.TextChanged
        ' Disabling and re-enabling restarts the timer's interval, so each keystroke pushes the
        ' automatic search back until typing pauses.
        If Timer_Opoznienie_Szukania.Enabled = True Then Timer_Opoznienie_Szukania.Enabled = False
        Timer_Opoznienie_Szukania.Enabled = True
        ' The search button is usable only while there is text, although Wypelnij_DGV also ignores
        ' text made only of spaces.
        Button_Szukaj.Enabled = TextBox_KOD.Text <> ""

    End Sub

    ''' <summary>
    ''' Runs one search and binds the result to the grid. It is called from the button, Enter, the
    ''' timer, option changes and Ustaw_Jezyk.
    ''' </summary>
    Sub Wypelnij_DGV()
        Dim Progres As JK_Progres
        Dim Jezyk As Integer
        Dim _Procent As String
        Dim Jezyk_1
        If _czy_pokazano_demo = False Then
            _czy_demo = JK_Czy_Demo()
            _czy_pokazano_demo = True
        End If
        ' In demo mode the combo is forced back to its first entry before every search. If the
        ' index changes, its handler calls this method again, and that nested call skips the demo
        ' check because the flag is already set.
        If _czy_demo Then
            ComboBox_Pokaz_Pierwsze_X.SelectedIndex = 0
        End If


        ' Empty or blank text returns before the progress window is created, so callers may call
        ' this freely.
        If TextBox_KOD.Text.Trim = "" Then
            Return
        End If

        Progres = New JK_Progres()
        Jezyk = 0
        ' The language is read again from the registry rather than from the menu. PL maps to 0, RU
        ' to 1, US to 2 and DE to 3. Any other value keeps 0 and leaves the progress label at its
        ' default text.
        Jezyk_1 = Rejestr_Odczytaj(Microsoft.Win32.RegistryHive.CurrentUser, "GarlaTo\" & My.Application.Info.AssemblyName, "Jezyk")

        If Jezyk_1 = "PL" Then
            Progres.Label.Text = My.Resources.PL_Progres
            Jezyk = 0
        ElseIf Jezyk_1 = "DE" Then
            Progres.Label.Text = My.Resources.DE_Progres
            Jezyk = 3
        ElseIf Jezyk_1 = "RU" Then
            Progres.Label.Text = My.Resources.RU_Progres
            Jezyk = 1
        ElseIf Jezyk_1 = "US" Then
            Progres.Label.Text = My.Resources.US_Progres
            Jezyk = 2
        End If
        ' Places the progress window at the form's horizontal centre and half-way down. For Left
        ' 100, Width 800 and progress Width 300, x is 100 plus JK_MAX(250, 0), and y is Top plus
        ' Height \ 2.
        JK_Progres_Pokaz_Pozycja(Me, Progres, Me.Left + JK_MAX(((Me.Width - Progres.Width) \ 2), 0), (Me.Top + Me.Height \ 2))

        ' Columns are not generated from the result, so the grid keeps its designer columns and
        ' their language headers.
        DGV.AutoGenerateColumns = False
        ' The combo text without its percent sign becomes the unquoted @Procent argument; for
        ' example, 25% becomes 25.
        _Procent = Replace(ComboBox_Pokaz_Pierwsze_X.Text, "%", "")
        ' A visible warehouse column selects the search across warehouses, which reports each
        ' warehouse's symbol. Otherwise the search is limited to the warehouse whose symbol is the
        ' login's text parameter.
        If DGV_Magazyn.Visible = True Then
            ' The pattern always ends with % and starts with % unless search-from-start is
            ' checked: AB gives %AB% or AB%. Single quotes are doubled to stay inside the literal.
            ' The time is sent as 19 characters to match @Data. Zerowe unchecked sends 1, which
            ' drops rows with zero availability.
            DGV.DataSource = Tabela_Select(Wypelnij_DGV_select, "dbo.JK_Sprawdzarka_Stanow ('" & IIf(Not ToolStripMenuItem_SzukajOdPoczatku.Checked, "%", "") & TextBox_KOD.Text.Trim.Replace("'", "''") & "%','" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "', " & Jezyk & "," & _Procent & "," & IIf(Not ToolStripMenuItem_Zerowe.Checked, 1, 0) & ")", "", "", False)
        Else
            ' Concatenating with an empty string turns a Nothing parameter into empty text before
            ' its quotes are doubled. That text is compared with warehouse symbols inside the
            ' function.
            DGV.DataSource = Tabela_Select(Wypelnij_DGV_select, "dbo.JK_Sprawdzarka_Stanow2 ('" & IIf(Not ToolStripMenuItem_SzukajOdPoczatku.Checked, "%", "") & TextBox_KOD.Text.Trim.Replace("'", "''") & "%','" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "', " & Jezyk & "," & _Procent & "," & IIf(Not ToolStripMenuItem_Zerowe.Checked, 1, 0) & ",'" & Replace(Logowanie_ParamT_1 & "", "'", "''") & "' )", "", "", False)
        End If
        JK_Progres_Ukryj(Progres)
        Progres.Dispose()
    End Sub


    ''' <summary>
    ''' Left and Top are saved on every move; Load reads them back only if a Top value exists.
    ''' </summary>
    Private Sub Form_Sprawdzarka_Stanow_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Move
        If _Load = True Then Exit Sub
        Rejestr_Zapisz(Microsoft.Win32.RegistryHive.CurrentUser, "GarlaTo\" & My.Application.Info.AssemblyName, "Left", Me.Left)
        Rejestr_Zapisz(Microsoft.Win32.RegistryHive.CurrentUser, "GarlaTo\" & My.Application.Info.AssemblyName, "Top", Me.Top)
    End Sub

    ''' <summary>
    ''' Size is saved only when a user resize ends, not on each intermediate size.
    ''' </summary>
    Private Sub Form_Sprawdzarka_Stanow_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
        If _Load = True Then Exit Sub
        Rejestr_Zapisz(Microsoft.Win32.RegistryHive.CurrentUser, "GarlaTo\" & My.Application.Info.AssemblyName, "Width", Me.Width)
        Rejestr_Zapisz(Microsoft.Win32.RegistryHive.CurrentUser, "GarlaTo\" & My.Application.Info.AssemblyName, "Height", Me.Height)
    End Sub

    Public Sub Funkcja_JK_Dostepne_not_MAG()
        Dim Sql As String

        Sql = ""
        Sql &= "CREATE FUNCTION [dbo].[JK_Dostepne_not_MAG](@Data varchar(50), @MAG_ID int)  " & vbCrLf
        Sql &= "RETURNS TABLE " & vbCrLf
        Sql &= "AS" & vbCrLf
        Sql &= "RETURN " & vbCrLf
        Sql &= "(" & vbCrLf
        Sql &= "SELECT  CDN.Towary.Twr_TwrId as Twr_TwrId, Magazyny.Mag_MagId as Mag_MagId, CDN.Towary.Twr_Kod as Twr_Kod, CDN.TwrIlosci.TwI_Ilosc - CDN.TwrIlosci.TwI_Rezerwacje " & vbCrLf
        Sql &= "AS TwI_Dostepne, CDN.TwrIlosci.TwI_Ilosc as TwI_Ilosc, CDN.TwrIlosci.TwI_Braki as TwI_Braki, CDN.TwrIlosci.TwI_Rezerwacje as TwI_Rezerwacje, CDN.TwrIlosci.TwI_Zamowienia as TwI_Zamowienia, Magazyny.Mag_Symbol as Mag_Symbol " & vbCrLf
        Sql &= "FROM         CDN.TwrIlosci INNER JOIN" & vbCrLf
        Sql &= "                          (SELECT TwrIlosci_1.TwI_TwrId AS IDTOWARU, TwrIlosci_1.TwI_MagId AS MAGID, MAX(TwrIlosci_1.TwI_Data) AS OSTDATA" & vbCrLf
        Sql &= "                           FROM CDN.TwrIlosci AS TwrIlosci_1 INNER JOIN CDN.Magazyny AS Magazyny_1 ON Magazyny_1.Mag_MagId = TwrIlosci_1.TwI_MagId" & vbCrLf
        Sql &= "                           WHERE (TwrIlosci_1.TwI_Data <= CONVERT(DATETIME, @Data, 102)) " & vbCrLf
        Sql &= "                           GROUP BY TwrIlosci_1.TwI_TwrId, TwrIlosci_1.TwI_MagId) AS OSTSTANY ON OSTSTANY.IDTOWARU = CDN.TwrIlosci.TwI_TwrId AND OSTSTANY.OSTDATA = CDN.TwrIlosci.TwI_Data AND OSTSTANY.MAGID = CDN.TwrIlosci.TwI_MagId INNER JOIN" & vbCrLf
        Sql &= "                      CDN.Magazyny AS Magazyny ON Magazyny.Mag_MagId = CDN.TwrIlosci.TwI_MagId INNER JOIN CDN.Towary ON CDN.TwrIlosci.TwI_TwrId = CDN.Towary.Twr_TwrId WHERE Mag_MagId<>@MAG_ID" & vbCrLf
        Sql &= ")" & vbCrLf

        ' The function is created only if no function of that name exists, so changing the SQL
        ' text above does not alter a database that already has it.
        If Tabela_Select("*", "sys.objects", "object_id = OBJECT_ID(N'[dbo].[JK_Dostepne_not_MAG]') AND type in (N'FN', N'IF', N'TF', N'FS', N'FT')", "", False).Rows.Count = 0 Then
            Tabela_WykonajPolecenie(Sql, False)
        End If
    End Sub
    Public Sub Funkcja_JK_Dostepne_MAG()
        Dim Sql As String

        Sql = ""
        Sql &= "CREATE FUNCTION [dbo].[JK_Dostepne_MAG](@Data varchar(50), @MAG_ID int)  " & vbCrLf
        Sql &= "RETURNS TABLE " & vbCrLf
        Sql &= "AS" & vbCrLf
        Sql &= "RETURN " & vbCrLf
        Sql &= "(" & vbCrLf
        Sql &= "SELECT  CDN.Towary.Twr_TwrId as Twr_TwrId, Magazyny.Mag_MagId as Mag_MagId, CDN.Towary.Twr_Kod as Twr_Kod, CDN.TwrIlosci.TwI_Ilosc - CDN.TwrIlosci.TwI_Rezerwacje " & vbCrLf
        Sql &= "AS TwI_Dostepne, CDN.TwrIlosci.TwI_Ilosc as TwI_Ilosc, CDN.TwrIlosci.TwI_Braki as TwI_Braki, CDN.TwrIlosci.TwI_Rezerwacje as TwI_Rezerwacje, CDN.TwrIlosci.TwI_Zamowienia as TwI_Zamowienia, Magazyny.Mag_Symbol as Mag_Symbol " & vbCrLf
        Sql &= "FROM         CDN.TwrIlosci INNER JOIN" & vbCrLf
        Sql &= "                          (SELECT TwrIlosci_1.TwI_TwrId AS IDTOWARU, TwrIlosci_1.TwI_MagId AS MAGID, MAX(TwrIlosci_1.TwI_Data) AS OSTDATA" & vbCrLf
        Sql &= "                           FROM CDN.TwrIlosci AS TwrIlosci_1 INNER JOIN CDN.Magazyny AS Magazyny_1 ON Magazyny_1.Mag_MagId = TwrIlosci_1.TwI_MagId" & vbCrLf
        Sql &= "                           WHERE (TwrIlosci_1.TwI_Data <= CONVERT(DATETIME, @Data, 102)) " & vbCrLf
        Sql &= "                           GROUP BY TwrIlosci_1.TwI_TwrId, TwrIlosci_1.TwI_MagId) AS OSTSTANY ON OSTSTANY.IDTOWARU = CDN.TwrIlosci.TwI_TwrId AND OSTSTANY.OSTDATA = CDN.TwrIlosci.TwI_Data AND OSTSTANY.MAGID = CDN.TwrIlosci.TwI_MagId INNER JOIN" & vbCrLf
        Sql &= "                      CDN.Magazyny AS Magazyny ON Magazyny.Mag_MagId = CDN.TwrIlosci.TwI_MagId INNER JOIN CDN.Towary ON CDN.TwrIlosci.TwI_TwrId = CDN.Towary.Twr_TwrId WHERE Mag_MagId=@MAG_ID" & vbCrLf
        Sql &= ")" & vbCrLf

        If Tabela_Select("*", "sys.objects", "object_id = OBJECT_ID(N'[dbo].[JK_Dostepne_MAG]') AND type in (N'FN', N'IF', N'TF', N'FS', N'FT')", "", False).Rows.Count = 0 Then
            Tabela_WykonajPolecenie(Sql, False)
        End If
    End Sub
    Public Sub Funkcja_JK_Sprawdzarka_Stanow()
        Dim Sql As String

        Sql = ""
        Sql &= "CREATE  FUNCTION [dbo].[JK_Sprawdzarka_Stanow] (@Kod nvarchar(30),@Data nvarchar(19),@Jezyk int,@Procent int, @Dostepne int)  " & vbCrLf
        Sql &= "RETURNS @JK_Sprawdzarka_Stanow TABLE (TwI_Dostepne int, KOD nvarchar(30), MAGAZYN nvarchar(30), NAZWA nvarchar(250), EAN nvarchar(30), Cena nvarchar(30)  )  " & vbCrLf
        Sql &= "AS  " & vbCrLf
        Sql &= "BEGIN  " & vbCrLf
        Sql &= "     declare @pom_tab  TABLE ( TwI_Dostepne int, KOD nvarchar(30), MAGAZYN nvarchar(30), NAZWA nvarchar(250), EAN nvarchar(30), Cena nvarchar(30)   )  " & vbCrLf
        Sql &= "     INSERT INTO @pom_tab( TwI_Dostepne, KOD, MAGAZYN, NAZWA, EAN, Cena)  " & vbCrLf
        ' The price is cast to text, trimmed and its dot changed to a comma, then the currency is
        ' appended, so 12.50 in EUR becomes 12,50 EUR. The left join keeps items without a
        ' matching price row.
        Sql &= "         SELECT  JK_Dostepne_TWR_1.TwI_Dostepne AS TwI_Dostepne, JK_Dostepne_TWR_1.Twr_Kod AS KOD, CDN.Magazyny.Mag_Symbol as MAGAZYN,  ISNULL((SELECT TwrJ_Nazwa FROM CDN.TwrJezykObcy WHERE (TwrJ_JezykID = @Jezyk) AND (TwrJ_TwrID = CDN.Towary.Twr_TwrId)), CDN.Towary.Twr_Nazwa) AS NAZWA,  CDN.Towary.Twr_EAN AS EAN,replace(RTRIM(CAST(CDN.TwrCeny.TwC_Wartosc AS char(20))),'.',',') + ' ' + CDN.TwrCeny.TwC_Waluta AS Cena   " & vbCrLf
        Sql &= "             FROM dbo.JK_Dostepne_not_MAG( ltrim(rtrim(@Data)), 0) AS JK_Dostepne_TWR_1 INNER JOIN CDN.Magazyny ON JK_Dostepne_TWR_1.Mag_MagId = CDN.Magazyny.Mag_MagId INNER JOIN CDN.Towary  ON JK_Dostepne_TWR_1.Twr_TwrId = CDN.Towary.Twr_TwrId LEFT OUTER JOIN CDN.TwrCeny ON CDN.Towary.Twr_TwrId = CDN.TwrCeny.TwC_TwrID AND CDN.Towary.Twr_TwrId = CDN.TwrCeny.TwC_TwrID  AND  CDN.Towary.Twr_TwCNumer = CDN.TwrCeny.TwC_TwCNumer  " & vbCrLf
        ' With @Dostepne 1 the CASE yields the available quantity, so zero rows are dropped. With
        ' 0 it yields 1 and every row passes.
        Sql &= "                 WHERE  (CDN.Towary.Twr_Kod like  ltrim(rtrim(@Kod))  or CDN.Towary.Twr_EAN like  ltrim(rtrim(@Kod)) )  and (cASE WHEN @Dostepne=1 THEN JK_Dostepne_TWR_1.TwI_Dostepne  ELSE 1 END ) <> 0  " & vbCrLf
        Sql &= "                     ORDER BY KOD, EAN  " & vbCrLf
        Sql &= "     declare @pom int  " & vbCrLf
        Sql &= "     select @pom=count(TwI_Dostepne) from @pom_tab  " & vbCrLf
        ' Results are cut only above 20 rows. With 45 rows and @Procent 10, TOP PERCENT rounds 4.5
        ' up to 5 rows; with 20 rows or fewer, all are returned whatever the percentage.
        Sql &= "     if @pom > 20  " & vbCrLf
        Sql &= "         INSERT INTO @JK_Sprawdzarka_Stanow( TwI_Dostepne, KOD, MAGAZYN, NAZWA, EAN, Cena) SELECT  TOP (@Procent) PERCENT TwI_Dostepne, KOD, MAGAZYN, NAZWA, EAN, Cena from @pom_tab  " & vbCrLf
        Sql &= "     Else  " & vbCrLf
        Sql &= "         INSERT INTO @JK_Sprawdzarka_Stanow( TwI_Dostepne, KOD, MAGAZYN, NAZWA, EAN, Cena) SELECT   TwI_Dostepne, KOD, MAGAZYN, NAZWA, EAN, Cena from @pom_tab  " & vbCrLf
        Sql &= "     Return  " & vbCrLf
        Sql &= "End  " & vbCrLf
        ' The same create-if-missing check applies here: an existing function is left as it is.
        If Tabela_Select("*", "sys.objects", "object_id = OBJECT_ID(N'[dbo].[JK_Sprawdzarka_Stanow]') AND type in (N'FN', N'IF', N'TF', N'FS', N'FT')", "", False).Rows.Count = 0 Then
            Tabela_WykonajPolecenie(Sql, False)
        End If
    End Sub
    Public Sub Funkcja_JK_Sprawdzarka_Stanow2()
        Dim Sql As String

        Sql = ""
        Sql &= "CREATE  FUNCTION [dbo].[JK_Sprawdzarka_Stanow2] (@Kod nvarchar(30),@Data nvarchar(19),@Jezyk int,@Procent int, @Dostepne int, @Magazyn nvarchar(30))  " & vbCrLf
        Sql &= "RETURNS @JK_Sprawdzarka_Stanow TABLE (TwI_Dostepne int, KOD nvarchar(30), MAGAZYN nvarchar(30), NAZWA nvarchar(250), EAN nvarchar(30), Cena nvarchar(30)  )  " & vbCrLf
        Sql &= "AS  " & vbCrLf
        Sql &= "BEGIN  " & vbCrLf
        Sql &= "     declare @pom_tab  TABLE ( TwI_Dostepne int, KOD nvarchar(30), MAGAZYN nvarchar(30), NAZWA nvarchar(250), EAN nvarchar(30), Cena nvarchar(30)   )  " & vbCrLf
        Sql &= "     INSERT INTO @pom_tab( TwI_Dostepne, KOD, MAGAZYN, NAZWA, EAN, Cena)  " & vbCrLf
        Sql &= "         SELECT  JK_Dostepne_TWR_1.TwI_Dostepne, JK_Dostepne_TWR_1.Twr_Kod AS KOD,@Magazyn as MAGAZYN , ISNULL ((SELECT TwrJ_Nazwa FROM CDN.TwrJezykObcy WHERE (TwrJ_JezykID = @Jezyk) AND (TwrJ_TwrID = CDN.Towary.Twr_TwrId)), CDN.Towary.Twr_Nazwa) AS NAZWA, CDN.Towary.Twr_EAN AS EAN, REPLACE(RTRIM(CAST(CDN.TwrCeny.TwC_Wartosc AS char(20))), '.', ',') + ' ' + CDN.TwrCeny.TwC_Waluta AS Cena  " & vbCrLf
        Sql &= "             FROM dbo.JK_Dostepne_MAG(LTRIM(RTRIM(@Data)), (SELECT TOP (1) Mag_MagId FROM CDN.Magazyny WHERE (Mag_Symbol = @Magazyn))) AS JK_Dostepne_TWR_1 INNER JOIN CDN.Towary ON JK_Dostepne_TWR_1.Twr_TwrId = CDN.Towary.Twr_TwrId LEFT OUTER JOIN CDN.TwrCeny ON CDN.Towary.Twr_TwrId = CDN.TwrCeny.TwC_TwrID AND CDN.Towary.Twr_TwrId = CDN.TwrCeny.TwC_TwrID AND CDN.Towary.Twr_TwCNumer = CDN.TwrCeny.TwC_TwCNumer  " & vbCrLf
        ' AND binds tighter than OR, so this reads as code-match-and-available OR
        ' EAN-match-and-available. That is the same filter as in the search across warehouses.
        Sql &= "                 WHERE  (CDN.Towary.Twr_Kod LIKE LTRIM(RTRIM(@Kod))) AND ((CASE WHEN @Dostepne = 1 THEN JK_Dostepne_TWR_1.TwI_Dostepne ELSE 1 END) <> 0) OR (CDN.Towary.Twr_EAN LIKE LTRIM(RTRIM(@Kod))) AND ((CASE WHEN @Dostepne = 1 THEN JK_Dostepne_TWR_1.TwI_Dostepne ELSE 1 END) <> 0)  " & vbCrLf
        Sql &= "                     ORDER BY KOD, EAN  " & vbCrLf
        Sql &= "     declare @pom int  " & vbCrLf
        Sql &= "     select @pom=count(TwI_Dostepne) from @pom_tab  " & vbCrLf
        Sql &= "     if @pom > 20  " & vbCrLf
        Sql &= "         INSERT INTO @JK_Sprawdzarka_Stanow( TwI_Dostepne, KOD, MAGAZYN, NAZWA, EAN, Cena) SELECT  TOP (@Procent) PERCENT TwI_Dostepne, KOD, @Magazyn, NAZWA, EAN, Cena from @pom_tab  " & vbCrLf
        Sql &= "     Else  " & vbCrLf
        Sql &= "         INSERT INTO @JK_Sprawdzarka_Stanow( TwI_Dostepne, KOD, MAGAZYN, NAZWA, EAN, Cena) SELECT   TwI_Dostepne, KOD, @Magazyn, NAZWA, EAN, Cena from @pom_tab  " & vbCrLf
        Sql &= "     Return  " & vbCrLf
        Sql &= "End  " & vbCrLf
        ' Created only when missing, like the other three functions.
        If Tabela_Select("*", "sys.objects", "object_id = OBJECT_ID(N'[dbo].[JK_Sprawdzarka_Stanow2]') AND type in (N'FN', N'IF', N'TF', N'FS', N'FT')", "", False).Rows.Count = 0 Then
            Tabela_WykonajPolecenie(Sql, False)
        End If
    End Sub

    ''' <summary>
    ''' The option is saved, and the search is rerun so the grid follows the new setting at once.
    ''' </summary>
    Private Sub ToolStripMenuItem_AutoSzukanie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_AutoSzukanie.Click
        If _Load = True Then Exit Sub
        Rejestr_Zapisz(Microsoft.Win32.RegistryHive.CurrentUser, "GarlaTo\" & My.Application.Info.AssemblyName, "Auto_Szukanie", ToolStripMenuItem_AutoSzukanie.Checked)
        Wypelnij_DGV()
    End Sub
    Private Sub ToolStripMenuItem_Zerowe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_Zerowe.Click
        If _Load = True Then Exit Sub
        Rejestr_Zapisz(Microsoft.Win32.RegistryHive.CurrentUser, "GarlaTo\" & My.Application.Info.AssemblyName, "Zerowe", ToolStripMenuItem_Zerowe.Checked)
        Wypelnij_DGV()
    End Sub

    Private Sub ToolStripMenuItem_TopMost_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_TopMost.Click
        ' The window state follows the item; Load sets it from the restored item.
        Me.TopMost = ToolStripMenuItem_TopMost.Checked
        If _Load = True Then Exit Sub
        Rejestr_Zapisz(Microsoft.Win32.RegistryHive.CurrentUser, "GarlaTo\" & My.Application.Info.AssemblyName, "TopMost", ToolStripMenuItem_TopMost.Checked)
    End Sub

    ''' <summary>
    ''' It decides whether the search pattern gets a leading %, so the grid is refreshed right away.
    ''' </summary>
    Private Sub ToolStripMenuItem_SzukajOdPoczatku_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_SzukajOdPoczatku.Click
        If _Load = True Then Exit Sub
        Rejestr_Zapisz(Microsoft.Win32.RegistryHive.CurrentUser, "GarlaTo\" & My.Application.Info.AssemblyName, "Szukaj_Od_Poczatku", ToolStripMenuItem_SzukajOdPoczatku.Checked)
        Wypelnij_DGV()
    End Sub

    ''' <summary>
    ''' Disabling first makes the timer fire once per typing pause. The search runs only when
    ''' auto-search is on and the box has text.
    ''' </summary>
    Private Sub Timer_Opoznienie_Szukania_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_Opoznienie_Szukania.Tick
        Timer_Opoznienie_Szukania.Enabled = False
        If TextBox_KOD.Text <> "" And ToolStripMenuItem_AutoSzukanie.Checked = True Then Wypelnij_DGV()
    End Sub

    ''' <summary>
    ''' Runs only when the click leaves the item checked; Ustaw_Jezyk then unchecks the other three.
    ''' </summary>
    Private Sub ToolStripMenuItem_Polski_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_Polski.Click
        If ToolStripMenuItem_Polski.Checked Then Ustaw_Jezyk("PL")
    End Sub

    Private Sub ToolStripMenuItem_Niemiecki_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_Niemiecki.Click
        If ToolStripMenuItem_Niemiecki.Checked Then Ustaw_Jezyk("DE")
    End Sub

    Private Sub ToolStripMenuItem_Angielski_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_Angielski.Click
        If ToolStripMenuItem_Angielski.Checked Then Ustaw_Jezyk("US")
    End Sub

    Private Sub ToolStripMenuItem_Rosyjski_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_Rosyjski.Click
        If ToolStripMenuItem_Rosyjski.Checked Then Ustaw_Jezyk("RU")
    End Sub


    ''' <summary>
    ''' The password dialog is modal and disposed as soon as it closes.
    ''' </summary>
    Private Sub ToolStripMenuItem_Haslo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_Haslo.Click
        Dim FZH As New Form_Zmiana_Hasla()
        FZH.ShowDialog(Me)
        FZH.Dispose()
    End Sub

    ''' <summary>
    ''' Applies a language to labels, menu texts and grid headers, saves it and reruns the search.
    ''' Any code other than DE, US or RU, including an empty one, shows Polish texts, but the code
    ''' is saved exactly as given.
    ''' </summary>
    Private Sub Ustaw_Jezyk(ByVal _param As String)
        ' The menu title joins all four language words, so it stays recognisable whichever
        ' language is active.
        ToolStripMenuItem_Jezyk.Text = My.Resources.PL_Menu_Jezyk & "/" & My.Resources.DE_Menu_Jezyk & "/" & My.Resources.US_Menu_Jezyk & "/" & My.Resources.RU_Menu_Jezyk
        Select Case _param
            Case "DE"
                Label_Pokaz.Text = My.Resources.DE_Pokaz
                ToolStripMenuItem_Zerowe.Text = My.Resources.DE_Menu_Zerowe
                ToolStripMenuItem_TopMost.Text = My.Resources.DE_Menu_Top
                ToolStripMenuItem_SzukajOdPoczatku.Text = My.Resources.DE_Menu_Szukaj
                ToolStripMenuItem_Haslo.Text = My.Resources.DE_Menu_Haslo
                ToolStripMenuItem_AutoSzukanie.Text = My.Resources.DE_Menu_A_Szukanie
                ToolStripMenuItem_Polski.Checked = False
                ToolStripMenuItem_Niemiecki.Checked = True
                ToolStripMenuItem_Angielski.Checked = False
                ToolStripMenuItem_Rosyjski.Checked = False

                DGV_KOD.HeaderText = My.Resources.DE_Kod
                DGV_NAZWA.HeaderText = My.Resources.DE_Nazwa
                DGV_Dostepne.HeaderText = My.Resources.DE_Dostepne
                DGV_DostepneTN.HeaderText = My.Resources.DE_Dostepne
                DGV_Cena.HeaderText = My.Resources.DE_Cena
                DGV_Magazyn.HeaderText = My.Resources.DE_Magazyn
                DGV_EAN.HeaderText = My.Resources.DE_EAN
                DGV.Refresh()
                Label_Kod.Text = My.Resources.DE_Kod & ":"
            Case "US"
                Label_Pokaz.Text = My.Resources.US_Pokaz
                ToolStripMenuItem_Zerowe.Text = My.Resources.US_Menu_Zerowe
                ToolStripMenuItem_TopMost.Text = My.Resources.US_Menu_Top
                ToolStripMenuItem_SzukajOdPoczatku.Text = My.Resources.US_Menu_Szukaj
                ToolStripMenuItem_Haslo.Text = My.Resources.US_Menu_Haslo
                ToolStripMenuItem_AutoSzukanie.Text = My.Resources.US_Menu_A_Szukanie
                ToolStripMenuItem_Polski.Checked = False
                ToolStripMenuItem_Niemiecki.Checked = False
                ToolStripMenuItem_Angielski.Checked = True
                ToolStripMenuItem_Rosyjski.Checked = False

                DGV_KOD.HeaderText = My.Resources.US_Kod
                DGV_NAZWA.HeaderText = My.Resources.US_Nazwa
                DGV_Dostepne.HeaderText = My.Resources.US_Dostepne
                DGV_DostepneTN.HeaderText = My.Resources.US_Dostepne
                DGV_Cena.HeaderText = My.Resources.US_Cena
                DGV_Magazyn.HeaderText = My.Resources.US_Magazyn
                DGV_EAN.HeaderText = My.Resources.US_EAN
                DGV.Refresh()
                Label_Kod.Text = My.Resources.US_Kod & ":"
            Case "RU"
                Label_Pokaz.Text = My.Resources.RU_Pokaz
                ToolStripMenuItem_Zerowe.Text = My.Resources.RU_Menu_Zerowe
                ToolStripMenuItem_TopMost.Text = My.Resources.RU_Menu_Top
                ToolStripMenuItem_SzukajOdPoczatku.Text = My.Resources.RU_Menu_Szukaj
                ToolStripMenuItem_Haslo.Text = My.Resources.RU_Menu_Haslo
                ToolStripMenuItem_AutoSzukanie.Text = My.Resources.RU_Menu_A_Szukanie
                ToolStripMenuItem_Polski.Checked = False
                ToolStripMenuItem_Niemiecki.Checked = False
                ToolStripMenuItem_Angielski.Checked = False
                ToolStripMenuItem_Rosyjski.Checked = True

                DGV_KOD.HeaderText = My.Resources.RU_Kod
                DGV_NAZWA.HeaderText = My.Resources.RU_Nazwa
                DGV_Dostepne.HeaderText = My.Resources.RU_Dostepne
                DGV_DostepneTN.HeaderText = My.Resources.RU_Dostepne
                DGV_Cena.HeaderText = My.Resources.RU_Cena
                DGV_Magazyn.HeaderText = My.Resources.RU_Magazyn
                DGV_EAN.HeaderText = My.Resources.RU_EAN
                DGV.Refresh()
                Label_Kod.Text = My.Resources.RU_Kod & ":"
            Case Else
                Label_Pokaz.Text = My.Resources.PL_Pokaz
                ToolStripMenuItem_Zerowe.Text = My.Resources.PL_Menu_Zerowe
                ToolStripMenuItem_TopMost.Text = My.Resources.PL_Menu_Top
                ToolStripMenuItem_SzukajOdPoczatku.Text = My.Resources.PL_Menu_Szukaj
                ToolStripMenuItem_Haslo.Text = My.Resources.PL_Menu_Haslo
                ToolStripMenuItem_AutoSzukanie.Text = My.Resources.PL_Menu_A_Szukanie
                ToolStripMenuItem_Polski.Checked = True
                ToolStripMenuItem_Niemiecki.Checked = False
                ToolStripMenuItem_Angielski.Checked = False
                ToolStripMenuItem_Rosyjski.Checked = False
                DGV_KOD.HeaderText = My.Resources.PL_Kod
                DGV_NAZWA.HeaderText = My.Resources.PL_Nazwa
                DGV_Dostepne.HeaderText = My.Resources.PL_Dostepne
                DGV_DostepneTN.HeaderText = My.Resources.PL_Dostepne
                DGV_Cena.HeaderText = My.Resources.PL_Cena
                DGV_Magazyn.HeaderText = My.Resources.PL_Magazyn
                DGV_EAN.HeaderText = My.Resources.PL_Ean
                DGV.Refresh()
                Label_Kod.Text = My.Resources.PL_Kod & ":"
        End Select
        ' Lays the code box out again after the label text changes: label Left 10 and Width 40
        ' give box Left 55, and a button at Left 300 gives Width 300 - 5 - 55 = 240.
        TextBox_KOD.Left = Label_Kod.Left + Label_Kod.Width + 5
        TextBox_KOD.Width = Button_Szukaj.Left - 5 - TextBox_KOD.Left
        Rejestr_Zapisz(Microsoft.Win32.RegistryHive.CurrentUser, "GarlaTo\" & My.Application.Info.AssemblyName, "Jezyk", _param)
        Wypelnij_DGV()
    End Sub


    ''' <summary>
    ''' Saves the chosen index, which Load restores, then searches again and returns focus to the
    ''' code box so typing can go on.
    ''' </summary>
    Private Sub ComboBox_Pokaz_Pierwsze_X_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_Pokaz_Pierwsze_X.SelectedIndexChanged
        Rejestr_Zapisz(Microsoft.Win32.RegistryHive.CurrentUser, "GarlaTo\" & My.Application.Info.AssemblyName, "Pokaz_Procent", ComboBox_Pokaz_Pierwsze_X.SelectedIndex)
        Wypelnij_DGV()
        TextBox_KOD.Select()
        TextBox_KOD.Focus()
    End Sub

    ''' <summary>
    ''' Reuses the operators form for column visibility. Its grid's second column is removed, a
    ''' checkbox column is appended and the first column is renamed, before the six column names are
    ''' added.
    ''' </summary>
    Private Sub ToolStripMenuItem_Operatorzy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem_Operatorzy.Click
        Dim F As New Form_Operatorzy()
        F.DGV2.Columns.RemoveAt(1)
        Dim _Kolumna As New Windows.Forms.DataGridViewCheckBoxColumn()
        _Kolumna.ReadOnly = False
        _Kolumna.HeaderText = "Czy widoczna"
        F.DGV2.Columns.Add(_Kolumna)
        F.DGV2.Columns(0).HeaderText = "Kolumna"
        F.DGV2.Refresh()


        ' The six names follow the order in which Load maps Logowanie_Param_1 to 6 onto the Nazwa,
        ' Dostepne, DostepneTN, Cena, Magazyn and EAN columns.
        F.Parametry.Add("Nazwa")
        F.Parametry.Add("Dostepne")
        F.Parametry.Add("DostepneTN")
        F.Parametry.Add("Cena")
        F.Parametry.Add("Magazyn")
        F.Parametry.Add("EAN")
        F.ShowDialog(Me)
        F.Dispose()
    End Sub
End Class
