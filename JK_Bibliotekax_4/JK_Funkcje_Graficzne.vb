''' <summary>Visual helpers for the library's forms.</summary>
Public Module JK_Funkcje_Graficzne

    Private ReadOnly _Kolory As New Dictionary(Of Control, Color)

    ''' <summary>
    ''' Highlights each button of the form, at any depth, while the mouse is over it; a button that
    ''' is disabled under the mouse gets no MouseLeave, so disabling it ends the highlight too.
    ''' </summary>
    Public Sub JK_Dodaj_Handler_MouseEnter_Leave(ByVal _Kontrolka As Control)
        For Each dziecko As Control In _Kontrolka.Controls
            If TypeOf dziecko Is Button Then
                AddHandler dziecko.MouseEnter, AddressOf Przycisk_MouseEnter
                AddHandler dziecko.MouseLeave, AddressOf Przycisk_MouseLeave
                AddHandler dziecko.EnabledChanged, AddressOf Przycisk_MouseLeave
            End If
            JK_Dodaj_Handler_MouseEnter_Leave(dziecko)
        Next
    End Sub

    Private Sub Przycisk_MouseEnter(sender As Object, e As EventArgs)
        Dim przycisk As Control = sender
        If Not _Kolory.ContainsKey(przycisk) Then _Kolory.Add(przycisk, przycisk.BackColor)
        przycisk.BackColor = Color.LightSteelBlue
    End Sub

    Private Sub Przycisk_MouseLeave(sender As Object, e As EventArgs)
        Dim przycisk As Control = sender
        If _Kolory.ContainsKey(przycisk) Then
            przycisk.BackColor = _Kolory(przycisk)
            _Kolory.Remove(przycisk)
        End If
    End Sub

End Module
