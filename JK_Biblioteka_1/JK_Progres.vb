''' <summary>
''' A small window that tells that a search is running.
''' </summary>
Public Class JK_Progres
    Inherits Form

    Public Label As New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter, .Text = "Proszę czekać, trwa szukanie..."}

    Public Sub New()
        FormBorderStyle = FormBorderStyle.FixedSingle
        ControlBox = False
        ShowInTaskbar = False
        ClientSize = New Size(220, 40)
        Controls.Add(Label)
    End Sub
End Class
