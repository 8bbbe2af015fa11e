Imports Microsoft.Win32

''' <summary>
''' The program's settings in the registry (HKEY_CURRENT_USER\Software\JK\program), one value a
''' setting, named by its label in Form_Pusta.DGV_Par_Dodatkowe.
''' </summary>
Public Module JK_Rejestry

    Private Function Klucz() As String
        Return "Software\JK\" & Application.ProductName
    End Function

    ''' <summary>
    ''' The saved value of the setting, else its default from DGV_Par_Dodatkowe ("" for an
    ''' unknown label). When the registry can't be read and _Komunikat is True, the user is told.
    ''' </summary>
    Public Function Rejestr_Odczytaj(ByVal _Etykieta As String, ByVal _Komunikat As Boolean) As String
        Dim domyslna As String = ""
        If Form_Pusta.DGV_Par_Dodatkowe IsNot Nothing Then
            For Each para As String() In Form_Pusta.DGV_Par_Dodatkowe
                If para(0) = _Etykieta Then domyslna = para(1)
            Next
        End If
        Try
            Using klucz_rejestru As RegistryKey = Registry.CurrentUser.OpenSubKey(Klucz())
                If klucz_rejestru Is Nothing Then Return domyslna
                Return CStr(klucz_rejestru.GetValue(_Etykieta, domyslna))
            End Using
        Catch ex As Exception
            If _Komunikat Then JK_Komunikat(_Tlo.Czerwony, _Ikona.fError, "", "|Nie można odczytać ustawienia:|" & _Etykieta & "||" & ex.Message, "", _Button_Ikona.Brak, "", _Button_Ikona.OK, True, -1, DialogResult.OK, -1)
            Return domyslna
        End Try
    End Function

    Public Sub Rejestr_Zapisz(ByVal _Etykieta As String, ByVal _Wartosc As String)
        Using klucz_rejestru As RegistryKey = Registry.CurrentUser.CreateSubKey(Klucz())
            klucz_rejestru.SetValue(_Etykieta, _Wartosc)
        End Using
    End Sub

End Module
