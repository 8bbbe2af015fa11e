''' <summary>The options form: every DGV_Par_Dodatkowe setting with its value; OK saves them to the registry.</summary>
Public Class Form_Opcje
    Inherits Form

    ''' <summary>
    ''' Users cannot add or delete rows, so the rows stay the ones Wczytaj built from the settings.
    ''' </summary>
    Friend ReadOnly DataGridView_Opcje As New DataGridView With {.Dock = DockStyle.Fill, .AllowUserToAddRows = False, .AllowUserToDeleteRows = False, .RowHeadersVisible = False}
    Friend WithEvents Button_OK As New Button With {.Text = "OK", .Dock = DockStyle.Right, .DialogResult = DialogResult.OK}
    Friend WithEvents Button_Anuluj As New Button With {.Text = "Anuluj", .Dock = DockStyle.Right, .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Text = "Konfiguracja"
        DataGridView_Opcje.Columns.Add("Parametr", "Parametr")
        DataGridView_Opcje.Columns.Add("Wartosc", "Wartość")
        ' The label is the registry value's name, so editing it would save under another name.
        DataGridView_Opcje.Columns(0).ReadOnly = True
        DataGridView_Opcje.Columns(0).Width = 480
        DataGridView_Opcje.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        Dim panel As New Panel With {.Dock = DockStyle.Bottom, .Height = 32}
        panel.Controls.AddRange({Button_OK, Button_Anuluj})
        Controls.AddRange({DataGridView_Opcje, panel})
        AcceptButton = Button_OK
        CancelButton = Button_Anuluj
    End Sub

    Friend Sub Wczytaj()
        ' Each call rebuilds the rows from scratch, and Form_Pusta calls this before every
        ' ShowDialog.
        DataGridView_Opcje.Rows.Clear()
        If Form_Pusta.DGV_Par_Dodatkowe Is Nothing Then Exit Sub
        For Each para As String() In Form_Pusta.DGV_Par_Dodatkowe
            ' Passing True makes a registry read error show a message.
            DataGridView_Opcje.Rows.Add(para(0), Rejestr_Odczytaj(para(0), True))
        Next
    End Sub

    Private Sub Button_OK_Click(sender As Object, e As EventArgs) Handles Button_OK.Click
        ' EndEdit commits the cell still being edited, so its value is not lost.
        DataGridView_Opcje.EndEdit()
        For Each wiersz As DataGridViewRow In DataGridView_Opcje.Rows
            ' Every row is saved, unchanged defaults included; & "" turns an empty cell's Nothing
            ' into "".
            Rejestr_Zapisz(wiersz.Cells(0).Value, CStr(wiersz.Cells(1).Value & ""))
        Next
    End Sub

End Class
