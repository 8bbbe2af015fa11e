''' <summary>
''' Globals and small helpers shared by the programs built on this library.
''' </summary>
Public Module JK_Bibliotekax

    ' Where an SQL error of Module_JK_Tabele is reported: the status window, a message, the log file.
    Public _Bledy_Do_Statusu As Boolean = True
    Public _Bledy_Do_Komunikatu As Boolean = True
    Public _Bledy_Do_Logu As Boolean = True

    Public _Wspolpraca_Z_Optima As Boolean = False
    Public _Sprawdzac_Wersje As Boolean = False

    Public _Towary As DataTable
    Public _Operator As String = ""
    Public Logowanie_ParamT_1 As String = ""

    ' Licence state. No licence can be checked here, so the program always runs as the demo
    ' version; nothing in the library sets these otherwise.
    Public _Czy_Wersja_Demo As Boolean = True
    Public _Licencja_Wersja As String = "DEMO"

    Public Enum _Tlo
        Fiolet
        Czerwony
    End Enum

    Public Enum _Ikona
        JK
        fError
    End Enum

    Public Enum _Button_Ikona
        Brak
        OK
        Anuluj
    End Enum

    ''' <summary>The text, ending in _Znak: "C:\TMP" and "\" give "C:\TMP\".</summary>
    Public Function JK_LastChar(ByVal _Tekst As String, ByVal _Znak As String) As String
        If _Tekst.EndsWith(_Znak) Then Return _Tekst
        Return _Tekst & _Znak
    End Function

    ''' <summary>
    ''' The text followed by the separator when the text is not empty, else "", so that a
    ''' condition can be appended: JK_Czy_Puste("a = 1", " and ", True) gives "a = 1 and ".
    ''' With _Trim the text is trimmed before the check.
    ''' </summary>
    Public Function JK_Czy_Puste(ByVal _Tekst As String, ByVal _Separator As String, ByVal _Trim As Boolean) As String
        If _Trim Then _Tekst = _Tekst.Trim
        If _Tekst = "" Then Return ""
        Return _Tekst & _Separator
    End Function

    Public Function JK_MAX(ByVal _A As Double, ByVal _B As Double) As Double
        Return Math.Max(_A, _B)
    End Function

    ''' <summary>Does nothing: a place for a breakpoint.</summary>
    Public Sub oo()
    End Sub

    ''' <summary>
    ''' Shows a message dialog: "|" in _Tekst breaks a line. Each button shows when it has a text
    ''' or an icon; the first answers Yes, the second Cancel (or OK when its icon is OK).
    ''' _Szerokosc above 0 sets the width, _Czas_Zamkniecia above 0 closes the dialog after that
    ''' many milliseconds with _Domyslny. Returns the answer.
    ''' </summary>
    Public Function JK_Komunikat(ByVal _Tlo_Kolor As _Tlo, ByVal _Ikona_Rodzaj As _Ikona, ByVal _Tytul As String, ByVal _Tekst As String,
                                 ByVal _Przycisk1_Tekst As String, ByVal _Przycisk1_Ikona As _Button_Ikona,
                                 ByVal _Przycisk2_Tekst As String, ByVal _Przycisk2_Ikona As _Button_Ikona,
                                 ByVal _Na_Wierzchu As Boolean, ByVal _Szerokosc As Integer, ByVal _Domyslny As DialogResult,
                                 ByVal _Czas_Zamkniecia As Integer) As DialogResult
        Using form As New Form_Komunikat(_Tlo_Kolor, _Ikona_Rodzaj, _Tytul, _Tekst, _Przycisk1_Tekst, _Przycisk1_Ikona, _Przycisk2_Tekst, _Przycisk2_Ikona, _Szerokosc, _Domyslny, _Czas_Zamkniecia)
            form.TopMost = _Na_Wierzchu
            Return form.ShowDialog()
        End Using
    End Function

    Private _Form_Status As Form_Status

    ''' <summary>
    ''' Adds a line to the status window and shows it. A line starting with "#C" is an error,
    ''' shown in red without the mark. _Wyczysc clears the window first.
    ''' </summary>
    Public Sub Form_Status_Dodaj_Opis(ByVal _Opis As String, ByVal _Wyczysc As Boolean)
        If _Form_Status Is Nothing OrElse _Form_Status.IsDisposed Then _Form_Status = New Form_Status
        _Form_Status.Dodaj(_Opis, _Wyczysc)
    End Sub

End Module
