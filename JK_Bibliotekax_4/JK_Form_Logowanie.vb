Imports Microsoft.Win32

''' <summary>
''' The operator login: the operator picked in ComboBox_Operator. OK sets Logowanie_ParamT_1 to
''' the operator's ParamT_1 (registry: HKEY_CURRENT_USER\Software\JK\Operatorzy\name).
''' </summary>
Public Class JK_Form_Logowanie
    Inherits Form

    ''' <summary>
    ''' The list can be typed into, so a name that is not in it can be entered.
    ''' </summary>
    Public ReadOnly ComboBox_Operator As New ComboBox With {.Location = New Point(12, 12), .Width = 260}
    Friend WithEvents Button_OK As New Button With {.Text = "OK", .Location = New Point(116, 48), .DialogResult = DialogResult.OK}
    Friend WithEvents Button_Anuluj As New Button With {.Text = "Anuluj", .Location = New Point(197, 48), .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Text = "Logowanie operatora"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(284, 84)
        Controls.AddRange({ComboBox_Operator, Button_OK, Button_Anuluj})
        AcceptButton = Button_OK
        CancelButton = Button_Anuluj
        ' OpenSubKey gives Nothing when the key is missing, and the list then stays empty.
        Using klucz As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\JK\Operatorzy")
            If klucz IsNot Nothing Then ComboBox_Operator.Items.AddRange(klucz.GetSubKeyNames)
        End Using
        ' The Windows user name is preselected even when no subkey of that name exists.
        ComboBox_Operator.Text = Environment.UserName
    End Sub

    Private Sub Button_OK_Click(sender As Object, e As EventArgs) Handles Button_OK.Click
        ' GetValue gives Nothing for a missing key and "" for a missing value, and & "" turns
        ' Nothing into "". An unknown operator therefore gets "".
        Logowanie_ParamT_1 = CStr(Registry.GetValue("HKEY_CURRENT_USER\Software\JK\Operatorzy\" & ComboBox_Operator.Text, "ParamT_1", "") & "")
    End Sub

End Class
