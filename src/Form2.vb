Imports JK_Bibliotekax_4

''' <summary>The Optima goods list (_Towary), read-only.</summary>
Public Class Form2
    Inherits Form

    Friend ReadOnly DataGridView_Towary As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, .AllowUserToDeleteRows = False, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}

    Public Sub New()
        Text = "Towary w Optimie"
        ClientSize = New Size(640, 480)
        StartPosition = FormStartPosition.CenterParent
        ' Binding the grid straight to the shared _Towary shows its rows as they stand, and with
        ' ReadOnly and no add or delete rows set above, the list here can only be viewed.
        DataGridView_Towary.DataSource = _Towary
        Controls.Add(DataGridView_Towary)
    End Sub

End Class
