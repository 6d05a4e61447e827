<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Sprawdzarka_Stanow
    Inherits JK_Biblioteka_1.Form_Pusta

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Sprawdzarka_Stanow))
        Me.DGV = New System.Windows.Forms.DataGridView()
        Me.DGV_KOD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_NAZWA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Dostepne = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_DostepneTN = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DGV_Cena = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Magazyn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_EAN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TextBox_KOD = New System.Windows.Forms.TextBox()
        Me.Button_Szukaj = New System.Windows.Forms.Button()
        Me.Label_Kod = New System.Windows.Forms.Label()
        Me.ContextMenuStrip_Konfiguracja = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem_AutoSzukanie = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_SzukajOdPoczatku = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Zerowe = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_TopMost = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem_Jezyk = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Polski = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Niemiecki = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Angielski = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Rosyjski = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem_Haslo = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem_Operatorzy = New System.Windows.Forms.ToolStripMenuItem()
        Me.Timer_Opoznienie_Szukania = New System.Windows.Forms.Timer(Me.components)
        Me.ComboBox_Pokaz_Pierwsze_X = New System.Windows.Forms.ComboBox()
        Me.Label_Pokaz = New System.Windows.Forms.Label()
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip_Konfiguracja.SuspendLayout()
        Me.SuspendLayout()
        '
        'DGV
        '
        Me.DGV.AccessibleName = ""
        Me.DGV.AllowUserToAddRows = False
        Me.DGV.AllowUserToDeleteRows = False
        Me.DGV.AllowUserToResizeRows = False
        Me.DGV.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.DGV.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.DGV.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DGV.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.Orange
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DGV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGV_KOD, Me.DGV_NAZWA, Me.DGV_Dostepne, Me.DGV_DostepneTN, Me.DGV_Cena, Me.DGV_Magazyn, Me.DGV_EAN})
        Me.DGV.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DGV.EnableHeadersVisualStyles = False
        Me.DGV.GridColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DGV.Location = New System.Drawing.Point(5, 33)
        Me.DGV.Margin = New System.Windows.Forms.Padding(3, 3, 0, 3)
        Me.DGV.MultiSelect = False
        Me.DGV.Name = "DGV"
        Me.DGV.ReadOnly = True
        Me.DGV.RowHeadersVisible = False
        Me.DGV.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.Color.Black
        Me.DGV.RowsDefaultCellStyle = DataGridViewCellStyle8
        Me.DGV.RowTemplate.Height = 18
        Me.DGV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV.Size = New System.Drawing.Size(599, 96)
        Me.DGV.TabIndex = 120
        '
        'DGV_KOD
        '
        Me.DGV_KOD.DataPropertyName = "KOD"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_KOD.DefaultCellStyle = DataGridViewCellStyle2
        Me.DGV_KOD.HeaderText = "Kod"
        Me.DGV_KOD.Name = "DGV_KOD"
        Me.DGV_KOD.ReadOnly = True
        Me.DGV_KOD.Width = 147
        '
        'DGV_NAZWA
        '
        Me.DGV_NAZWA.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DGV_NAZWA.DataPropertyName = "NAZWA"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.Format = "d"
        DataGridViewCellStyle3.NullValue = Nothing
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_NAZWA.DefaultCellStyle = DataGridViewCellStyle3
        Me.DGV_NAZWA.HeaderText = "Nazwa"
        Me.DGV_NAZWA.Name = "DGV_NAZWA"
        Me.DGV_NAZWA.ReadOnly = True
        '
        'DGV_Dostepne
        '
        Me.DGV_Dostepne.DataPropertyName = "TwI_Dostepne"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "N0"
        DataGridViewCellStyle4.NullValue = "0"
        Me.DGV_Dostepne.DefaultCellStyle = DataGridViewCellStyle4
        Me.DGV_Dostepne.HeaderText = "Dostępne"
        Me.DGV_Dostepne.Name = "DGV_Dostepne"
        Me.DGV_Dostepne.ReadOnly = True
        '
        'DGV_DostepneTN
        '
        Me.DGV_DostepneTN.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DGV_DostepneTN.DataPropertyName = "TwI_DostepneTN"
        Me.DGV_DostepneTN.HeaderText = "Dostępne"
        Me.DGV_DostepneTN.Name = "DGV_DostepneTN"
        Me.DGV_DostepneTN.ReadOnly = True
        Me.DGV_DostepneTN.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DGV_DostepneTN.Width = 85
        '
        'DGV_Cena
        '
        Me.DGV_Cena.DataPropertyName = "Cena"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "N2"
        DataGridViewCellStyle5.NullValue = Nothing
        Me.DGV_Cena.DefaultCellStyle = DataGridViewCellStyle5
        Me.DGV_Cena.HeaderText = "Cena"
        Me.DGV_Cena.Name = "DGV_Cena"
        Me.DGV_Cena.ReadOnly = True
        Me.DGV_Cena.Width = 70
        '
        'DGV_Magazyn
        '
        Me.DGV_Magazyn.DataPropertyName = "MAGAZYN"
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_Magazyn.DefaultCellStyle = DataGridViewCellStyle6
        Me.DGV_Magazyn.HeaderText = "Magazyn"
        Me.DGV_Magazyn.Name = "DGV_Magazyn"
        Me.DGV_Magazyn.ReadOnly = True
        Me.DGV_Magazyn.Width = 70
        '
        'DGV_EAN
        '
        Me.DGV_EAN.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DGV_EAN.DataPropertyName = "EAN"
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_EAN.DefaultCellStyle = DataGridViewCellStyle7
        Me.DGV_EAN.HeaderText = "EAN"
        Me.DGV_EAN.Name = "DGV_EAN"
        Me.DGV_EAN.ReadOnly = True
        Me.DGV_EAN.Width = 56
        '
        'TextBox_KOD
        '
        Me.TextBox_KOD.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_KOD.Location = New System.Drawing.Point(53, 6)
        Me.TextBox_KOD.Name = "TextBox_KOD"
        Me.TextBox_KOD.Size = New System.Drawing.Size(347, 20)
        Me.TextBox_KOD.TabIndex = 121
        '
        'Button_Szukaj
        '
        Me.Button_Szukaj.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Szukaj.BackgroundImage = CType(resources.GetObject("Button_Szukaj.BackgroundImage"), System.Drawing.Image)
        Me.Button_Szukaj.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Szukaj.Enabled = False
        Me.Button_Szukaj.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.Button_Szukaj.Image = My.Resources.Resources.LORNETKA16x16
        Me.Button_Szukaj.Location = New System.Drawing.Point(406, 4)
        Me.Button_Szukaj.Name = "Button_Szukaj"
        Me.Button_Szukaj.Size = New System.Drawing.Size(23, 23)
        Me.Button_Szukaj.TabIndex = 122
        Me.Button_Szukaj.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Szukaj.UseVisualStyleBackColor = True
        '
        'Label_Kod
        '
        Me.Label_Kod.AutoSize = True
        Me.Label_Kod.BackColor = System.Drawing.Color.Transparent
        Me.Label_Kod.Location = New System.Drawing.Point(12, 9)
        Me.Label_Kod.Name = "Label_Kod"
        Me.Label_Kod.Size = New System.Drawing.Size(35, 13)
        Me.Label_Kod.TabIndex = 125
        Me.Label_Kod.Text = "Kod : "
        '
        'ContextMenuStrip_Konfiguracja
        '
        Me.ContextMenuStrip_Konfiguracja.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_AutoSzukanie, Me.ToolStripMenuItem_SzukajOdPoczatku, Me.ToolStripMenuItem_Zerowe, Me.ToolStripMenuItem_TopMost, Me.ToolStripSeparator1, Me.ToolStripMenuItem_Jezyk, Me.ToolStripSeparator2, Me.ToolStripMenuItem_Haslo, Me.ToolStripMenuItem_Operatorzy})
        Me.ContextMenuStrip_Konfiguracja.Name = "ContextMenuStrip_Konfiguracja"
        Me.ContextMenuStrip_Konfiguracja.ShowCheckMargin = True
        Me.ContextMenuStrip_Konfiguracja.ShowImageMargin = False
        Me.ContextMenuStrip_Konfiguracja.Size = New System.Drawing.Size(199, 170)
        '
        'ToolStripMenuItem_AutoSzukanie
        '
        Me.ToolStripMenuItem_AutoSzukanie.CheckOnClick = True
        Me.ToolStripMenuItem_AutoSzukanie.Name = "ToolStripMenuItem_AutoSzukanie"
        Me.ToolStripMenuItem_AutoSzukanie.Size = New System.Drawing.Size(198, 22)
        Me.ToolStripMenuItem_AutoSzukanie.Text = "Automatyczne szukanie"
        '
        'ToolStripMenuItem_SzukajOdPoczatku
        '
        Me.ToolStripMenuItem_SzukajOdPoczatku.Checked = True
        Me.ToolStripMenuItem_SzukajOdPoczatku.CheckOnClick = True
        Me.ToolStripMenuItem_SzukajOdPoczatku.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolStripMenuItem_SzukajOdPoczatku.Name = "ToolStripMenuItem_SzukajOdPoczatku"
        Me.ToolStripMenuItem_SzukajOdPoczatku.Size = New System.Drawing.Size(198, 22)
        Me.ToolStripMenuItem_SzukajOdPoczatku.Text = "Szukaj od początku"
        '
        'ToolStripMenuItem_Zerowe
        '
        Me.ToolStripMenuItem_Zerowe.Checked = True
        Me.ToolStripMenuItem_Zerowe.CheckOnClick = True
        Me.ToolStripMenuItem_Zerowe.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolStripMenuItem_Zerowe.Name = "ToolStripMenuItem_Zerowe"
        Me.ToolStripMenuItem_Zerowe.Size = New System.Drawing.Size(198, 22)
        Me.ToolStripMenuItem_Zerowe.Text = "Pokazuj zerowe"
        '
        'ToolStripMenuItem_TopMost
        '
        Me.ToolStripMenuItem_TopMost.Checked = True
        Me.ToolStripMenuItem_TopMost.CheckOnClick = True
        Me.ToolStripMenuItem_TopMost.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolStripMenuItem_TopMost.Name = "ToolStripMenuItem_TopMost"
        Me.ToolStripMenuItem_TopMost.Size = New System.Drawing.Size(198, 22)
        Me.ToolStripMenuItem_TopMost.Text = "Trzymaj na wierzchu"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(195, 6)
        '
        'ToolStripMenuItem_Jezyk
        '
        Me.ToolStripMenuItem_Jezyk.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem_Polski, Me.ToolStripMenuItem_Niemiecki, Me.ToolStripMenuItem_Angielski, Me.ToolStripMenuItem_Rosyjski})
        Me.ToolStripMenuItem_Jezyk.Name = "ToolStripMenuItem_Jezyk"
        Me.ToolStripMenuItem_Jezyk.Size = New System.Drawing.Size(198, 22)
        Me.ToolStripMenuItem_Jezyk.Text = "Język"
        '
        'ToolStripMenuItem_Polski
        '
        Me.ToolStripMenuItem_Polski.Checked = True
        Me.ToolStripMenuItem_Polski.CheckOnClick = True
        Me.ToolStripMenuItem_Polski.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolStripMenuItem_Polski.Name = "ToolStripMenuItem_Polski"
        Me.ToolStripMenuItem_Polski.Size = New System.Drawing.Size(125, 22)
        Me.ToolStripMenuItem_Polski.Text = "Polski"
        '
        'ToolStripMenuItem_Niemiecki
        '
        Me.ToolStripMenuItem_Niemiecki.CheckOnClick = True
        Me.ToolStripMenuItem_Niemiecki.Name = "ToolStripMenuItem_Niemiecki"
        Me.ToolStripMenuItem_Niemiecki.Size = New System.Drawing.Size(125, 22)
        Me.ToolStripMenuItem_Niemiecki.Text = "Deutsch"
        '
        'ToolStripMenuItem_Angielski
        '
        Me.ToolStripMenuItem_Angielski.CheckOnClick = True
        Me.ToolStripMenuItem_Angielski.Name = "ToolStripMenuItem_Angielski"
        Me.ToolStripMenuItem_Angielski.Size = New System.Drawing.Size(125, 22)
        Me.ToolStripMenuItem_Angielski.Text = "English"
        '
        'ToolStripMenuItem_Rosyjski
        '
        Me.ToolStripMenuItem_Rosyjski.CheckOnClick = True
        Me.ToolStripMenuItem_Rosyjski.Name = "ToolStripMenuItem_Rosyjski"
        Me.ToolStripMenuItem_Rosyjski.Size = New System.Drawing.Size(125, 22)
        Me.ToolStripMenuItem_Rosyjski.Text = "Pусский"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(195, 6)
        '
        'ToolStripMenuItem_Haslo
        '
        Me.ToolStripMenuItem_Haslo.Name = "ToolStripMenuItem_Haslo"
        Me.ToolStripMenuItem_Haslo.Size = New System.Drawing.Size(198, 22)
        Me.ToolStripMenuItem_Haslo.Text = "Zmiana hasła"
        '
        'ToolStripMenuItem_Operatorzy
        '
        Me.ToolStripMenuItem_Operatorzy.Name = "ToolStripMenuItem_Operatorzy"
        Me.ToolStripMenuItem_Operatorzy.Size = New System.Drawing.Size(198, 22)
        Me.ToolStripMenuItem_Operatorzy.Text = "Operatorzy"
        '
        'Timer_Opoznienie_Szukania
        '
        Me.Timer_Opoznienie_Szukania.Interval = 750
        '
        'ComboBox_Pokaz_Pierwsze_X
        '
        Me.ComboBox_Pokaz_Pierwsze_X.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBox_Pokaz_Pierwsze_X.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Pokaz_Pierwsze_X.FormattingEnabled = True
        Me.ComboBox_Pokaz_Pierwsze_X.Items.AddRange(New Object() {"1%", "5%", "10%", "20%", "50%", "100%"})
        Me.ComboBox_Pokaz_Pierwsze_X.Location = New System.Drawing.Point(550, 6)
        Me.ComboBox_Pokaz_Pierwsze_X.Name = "ComboBox_Pokaz_Pierwsze_X"
        Me.ComboBox_Pokaz_Pierwsze_X.Size = New System.Drawing.Size(54, 21)
        Me.ComboBox_Pokaz_Pierwsze_X.TabIndex = 126
        '
        'Label_Pokaz
        '
        Me.Label_Pokaz.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Pokaz.BackColor = System.Drawing.Color.Transparent
        Me.Label_Pokaz.Location = New System.Drawing.Point(435, 9)
        Me.Label_Pokaz.Name = "Label_Pokaz"
        Me.Label_Pokaz.Size = New System.Drawing.Size(109, 16)
        Me.Label_Pokaz.TabIndex = 127
        Me.Label_Pokaz.Text = "Pokaż pierwsze"
        Me.Label_Pokaz.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Form_Sprawdzarka_Stanow
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(611, 136)
        Me.Controls.Add(Me.Label_Pokaz)
        Me.Controls.Add(Me.ComboBox_Pokaz_Pierwsze_X)
        Me.Controls.Add(Me.TextBox_KOD)
        Me.Controls.Add(Me.DGV)
        Me.Controls.Add(Me.Label_Kod)
        Me.Controls.Add(Me.Button_Szukaj)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(405, 170)
        Me.Name = "Form_Sprawdzarka_Stanow"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Sprawdzarka Stanów"
        CType(Me.DGV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip_Konfiguracja.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents DGV As System.Windows.Forms.DataGridView
    Friend WithEvents TextBox_KOD As System.Windows.Forms.TextBox
    Public WithEvents Button_Szukaj As System.Windows.Forms.Button
    Friend WithEvents Label_Kod As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip_Konfiguracja As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem_AutoSzukanie As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Zerowe As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_TopMost As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_SzukajOdPoczatku As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer_Opoznienie_Szukania As System.Windows.Forms.Timer
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem_Jezyk As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Polski As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Niemiecki As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Angielski As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem_Rosyjski As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem_Haslo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ComboBox_Pokaz_Pierwsze_X As System.Windows.Forms.ComboBox
    Friend WithEvents Label_Pokaz As System.Windows.Forms.Label
    Friend WithEvents DGV_KOD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_NAZWA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_Dostepne As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_DostepneTN As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DGV_Cena As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_Magazyn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_EAN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ToolStripMenuItem_Operatorzy As System.Windows.Forms.ToolStripMenuItem

End Class
