''' <summary>
''' The base form of the programs. Its title button, the small button in the free top-left corner
''' of the client area (a program cannot draw into the title bar under Mono), calls
''' _TitleButton_Konfiguracja_Call, which a program's form overrides.
''' </summary>
Public Class Form_Pusta
    Inherits Form

    Private WithEvents _TitleButton_Konfiguracja As New Button With {.Name = "_TitleButton_Konfiguracja", .Location = New Point(0, 0), .Size = New Size(11, 11), .FlatStyle = FlatStyle.Flat, .BackColor = SystemColors.Highlight, .TabStop = False}

    Public Sub New()
        ' The first control added stays in front of the ones that a derived form adds after it.
        Controls.Add(_TitleButton_Konfiguracja)
    End Sub

    ''' <summary>
    ''' Mono's grid ticks a checkbox cell only for a Boolean value; a number bound to a checkbox
    ''' column, such as the 1 or 0 of an SQL CASE, is drawn ticked when it is not 0, as in .NET.
    ''' </summary>
    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        For Each Kontrolka As Control In Controls
            If TypeOf Kontrolka Is DataGridView Then AddHandler CType(Kontrolka, DataGridView).CellPainting, AddressOf Siatka_CellPainting
        Next
        MyBase.OnLoad(e)
    End Sub

    Private Sub Siatka_CellPainting(ByVal sender As Object, ByVal e As DataGridViewCellPaintingEventArgs)
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 OrElse TypeOf e.Value Is Boolean OrElse Not IsNumeric(e.Value) Then Return
        If Not TypeOf CType(sender, DataGridView).Columns(e.ColumnIndex) Is DataGridViewCheckBoxColumn Then Return
        e.PaintBackground(e.ClipBounds, True)
        ControlPaint.DrawCheckBox(e.Graphics, e.CellBounds.X + (e.CellBounds.Width - 13) \ 2, e.CellBounds.Y + (e.CellBounds.Height - 13) \ 2, 13, 13, If(CDbl(e.Value) <> 0, ButtonState.Checked, ButtonState.Normal))
        e.Handled = True
    End Sub

    Private Sub _TitleButton_Konfiguracja_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _TitleButton_Konfiguracja.Click
        _TitleButton_Konfiguracja_Call()
    End Sub

    Public Overridable Sub _TitleButton_Konfiguracja_Call()
    End Sub
End Class
