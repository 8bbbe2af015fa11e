''' <summary>The message dialog of JK_Komunikat.</summary>
Friend Class Form_Komunikat
    Inherits Form

    Friend WithEvents Label_Tekst As New Label
    Private WithEvents Timer_Zamknij As New Timer

    Public Sub New(ByVal _Tlo_Kolor As _Tlo, ByVal _Ikona_Rodzaj As _Ikona, ByVal _Tytul As String, ByVal _Tekst As String,
                   ByVal _Przycisk1_Tekst As String, ByVal _Przycisk1_Ikona As _Button_Ikona,
                   ByVal _Przycisk2_Tekst As String, ByVal _Przycisk2_Ikona As _Button_Ikona,
                   ByVal _Szerokosc As Integer, ByVal _Domyslny As DialogResult, ByVal _Czas_Zamkniecia As Integer)
        Text = _Tytul
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterScreen
        MinimizeBox = False
        MaximizeBox = False
        ' A width of 0 or less, such as the -1 the library's callers pass, gives 420; the height
        ' is always 170.
        ClientSize = New Size(If(_Szerokosc > 0, _Szerokosc, 420), 170)
        BackColor = If(_Tlo_Kolor = _Tlo.Czerwony, Color.MistyRose, Color.Lavender)
        Icon = If(_Ikona_Rodzaj = _Ikona.fError, SystemIcons.Error, SystemIcons.Information)
        DialogResult = _Domyslny

        Dim obraz As New PictureBox With {.Image = Icon.ToBitmap, .Location = New Point(12, 12), .Size = New Size(32, 32)}
        ' Each "|" becomes a line break, so the callers' texts, which start with "|", begin with
        ' an empty line.
        Label_Tekst.Text = _Tekst.Replace("|", vbNewLine)
        Label_Tekst.Location = New Point(56, 12)
        ' The label starts at x = 56 and stops 12 pixels before the right edge, so 56 + 12 = 68 is
        ' taken off: at 420 wide it is 352.
        Label_Tekst.Size = New Size(ClientSize.Width - 68, 110)
        Controls.AddRange({obraz, Label_Tekst})

        ' Buttons are laid out right to left from x, leaving 8 pixels between them. At 420 wide
        ' the second button sits at 318, x drops to 310, and the first button sits at 220.
        Dim x As Integer = ClientSize.Width - 12
        For Each przycisk As Button In {Utworz_Przycisk(_Przycisk2_Tekst, _Przycisk2_Ikona, If(_Przycisk2_Ikona = _Button_Ikona.OK, DialogResult.OK, DialogResult.Cancel)),
                                        Utworz_Przycisk(_Przycisk1_Tekst, _Przycisk1_Ikona, DialogResult.Yes)}
            ' Utworz_Przycisk gives Nothing for a button with neither text nor icon, so the
            ' remaining button moves to the right edge.
            If przycisk Is Nothing Then Continue For
            x -= przycisk.Width
            przycisk.Location = New Point(x, ClientSize.Height - przycisk.Height - 12)
            x -= 8
            Controls.Add(przycisk)
            ' Enter presses the button whose result equals _Domyslny. With DialogResult.OK and a
            ' second icon of OK, that is the second button.
            If przycisk.DialogResult = _Domyslny Then AcceptButton = przycisk
        Next

        ' With 0 or less the timer never starts; Interval is in milliseconds.
        If _Czas_Zamkniecia > 0 Then
            Timer_Zamknij.Interval = _Czas_Zamkniecia
            Timer_Zamknij.Start()
        End If
    End Sub

    Private Function Utworz_Przycisk(ByVal _Tekst As String, ByVal _Ikona_Przycisku As _Button_Ikona, ByVal _Wynik As DialogResult) As Button
        ' Without a text the button shows the icon's enum name, such as "OK" or "Anuluj".
        If _Tekst = "" And _Ikona_Przycisku = _Button_Ikona.Brak Then Return Nothing
        Return New Button With {.Text = If(_Tekst <> "", _Tekst, _Ikona_Przycisku.ToString), .DialogResult = _Wynik, .Size = New Size(90, 28)}
    End Function

    Private Sub Timer_Zamknij_Tick(sender As Object, e As EventArgs) Handles Timer_Zamknij.Tick
        ' The timer is stopped first so that it cannot tick again.
        Timer_Zamknij.Stop()
        Close()
    End Sub

End Class
