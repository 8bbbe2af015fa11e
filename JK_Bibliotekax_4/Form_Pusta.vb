''' <summary>
''' The base form of the programs: a menu at the top with the configuration (the options form of
''' the settings in DGV_Par_Dodatkowe) and the operators, shown only to an operator whose
''' ParamT_1 is "TAK".
''' </summary>
Public Class Form_Pusta
    Inherits Form

    ''' <summary>The program's settings: {label, default value} pairs; the label is the registry value's name.</summary>
    Public Shared DGV_Par_Dodatkowe As ArrayList

    Protected _Form_Opcje As New Form_Opcje
    Protected WithEvents MenuStrip_Pusta As New MenuStrip
    Protected WithEvents TSMI_Konfiguracja As New ToolStripMenuItem("Konfiguracja")
    Protected WithEvents TSMI_Operatorzy As New ToolStripMenuItem("Operatorzy") With {.Visible = False}

    Public Sub New()
        MenuStrip_Pusta.Items.AddRange({TSMI_Konfiguracja, TSMI_Operatorzy})
        Controls.Add(MenuStrip_Pusta)
        MainMenuStrip = MenuStrip_Pusta
    End Sub

    Private Sub TSMI_Konfiguracja_Click(sender As Object, e As EventArgs) Handles TSMI_Konfiguracja.Click
        _Form_Opcje.WindowState = FormWindowState.Normal
        _Form_Opcje.StartPosition = FormStartPosition.CenterParent
        _Form_Opcje.ClientSize = New Size(760, 420)
        _Form_Opcje.Wczytaj()
        _Form_Opcje.ShowDialog(Me)
    End Sub

End Class
