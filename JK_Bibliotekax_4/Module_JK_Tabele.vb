Imports System.Configuration
Imports MySqlConnector

''' <summary>
''' The program's database: the connection named "JK_Baza" in the program's config file, and the
''' calls that read and write it. On an SQL error each call reports it as _Bledy_Do_Statusu,
''' _Bledy_Do_Komunikatu and _Bledy_Do_Logu say and returns an empty result.
''' </summary>
Public Module Module_JK_Tabele

    Public _Connection_String As String = ""

    ''' <summary>
    ''' Opens the database that the config file names. Sets _Form.Tag to True when it opens, else
    ''' to False, after telling the user why when _Komunikat is True.
    ''' </summary>
    Public Sub Ustal_Connection(ByVal _Form As Form, ByVal _Komunikat As Boolean)
        Dim ustawienie As ConnectionStringSettings = ConfigurationManager.ConnectionStrings("JK_Baza")
        Try
            If ustawienie Is Nothing Then Throw New ConfigurationErrorsException("Brak połączenia ""JK_Baza"" w pliku konfiguracji programu.")
            Using polaczenie As New MySqlConnection(ustawienie.ConnectionString)
                polaczenie.Open()
            End Using
            _Connection_String = ustawienie.ConnectionString
            _Form.Tag = True
        Catch ex As Exception
            If _Komunikat Then JK_Komunikat(_Tlo.Czerwony, _Ikona.fError, "", "|Nie można połączyć się z bazą danych!||" & ex.Message, "", _Button_Ikona.Brak, "", _Button_Ikona.OK, True, -1, DialogResult.OK, -1)
            _Form.Tag = False
        End Try
    End Sub

    Private Function Polecenie(ByVal _Polaczenie As MySqlConnection, ByVal _SQL As String, ByVal _Timeout As Integer, Optional ByVal _Parametry As Dictionary(Of String, Object) = Nothing) As MySqlCommand
        Dim cmd As New MySqlCommand(_SQL, _Polaczenie)
        cmd.CommandTimeout = _Timeout
        If _Parametry IsNot Nothing Then
            For Each parametr As KeyValuePair(Of String, Object) In _Parametry
                cmd.Parameters.AddWithValue(parametr.Key, parametr.Value)
            Next
        End If
        Return cmd
    End Function

    Private Sub Blad(ByVal _SQL As String, ByVal ex As Exception)
        If _Bledy_Do_Statusu Then Form_Status_Dodaj_Opis("#CBłąd SQL: " & ex.Message & " [" & _SQL & "]", False)
        If _Bledy_Do_Komunikatu Then JK_Komunikat(_Tlo.Czerwony, _Ikona.fError, "", "|Błąd SQL!||" & ex.Message, "", _Button_Ikona.Brak, "", _Button_Ikona.OK, True, -1, DialogResult.OK, -1)
        If _Bledy_Do_Logu Then
            Try
                IO.File.AppendAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "JK_Bledy.log"), Format(Now, "yyyy-MM-dd HH:mm:ss") & " " & ex.Message & " [" & _SQL & "]" & vbNewLine)
            Catch
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Runs the query and returns its rows; an empty table on an error. With _Do_Statusu the
    ''' command is written to the status window; _Timeout is in seconds, 0 for no limit.
    ''' _Parametry gives the values of the query's parameters by name ("@Kod").
    ''' </summary>
    Public Function Tabela_WykonajPolecenie_ExecuteReader(ByVal _SQL As String, ByVal _Do_Statusu As Boolean, ByVal _Timeout As Integer, Optional ByVal _Parametry As Dictionary(Of String, Object) = Nothing) As DataTable
        Dim tabela As New DataTable
        If _Do_Statusu Then Form_Status_Dodaj_Opis(_SQL, False)
        Try
            Using polaczenie As New MySqlConnection(_Connection_String)
                polaczenie.Open()
                Using reader As MySqlDataReader = Polecenie(polaczenie, _SQL, _Timeout, _Parametry).ExecuteReader()
                    tabela.Load(reader)
                End Using
            End Using
        Catch ex As Exception
            Blad(_SQL, ex)
            Return New DataTable
        End Try
        Return tabela
    End Function

    ''' <summary>SELECT _Kolumny FROM _Tabela, with WHERE and ORDER BY only when they are given.</summary>
    Public Function Tabela_Select(ByVal _Kolumny As String, ByVal _Tabela As String, ByVal _Where As String, ByVal _Order_By As String, ByVal _Do_Statusu As Boolean, ByVal _Timeout As Integer) As DataTable
        Return Tabela_WykonajPolecenie_ExecuteReader("SELECT " & _Kolumny & " FROM " & _Tabela & If(_Where.Trim = "", "", " WHERE " & _Where) & If(_Order_By.Trim = "", "", " ORDER BY " & _Order_By), _Do_Statusu, _Timeout)
    End Function

    ''' <summary>Runs the command and returns the rows affected; 0 on an error.</summary>
    Public Function Tabela_WykonajPolecenie(ByVal _SQL As String, ByVal _Do_Statusu As Boolean, ByVal _Timeout As Integer) As Integer
        If _Do_Statusu Then Form_Status_Dodaj_Opis(_SQL, False)
        Try
            Using polaczenie As New MySqlConnection(_Connection_String)
                polaczenie.Open()
                Return Polecenie(polaczenie, _SQL, _Timeout).ExecuteNonQuery()
            End Using
        Catch ex As Exception
            Blad(_SQL, ex)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Inserts one row of _Wartosci into _Kolumny and returns _Kolumna_Zwracana of the new row,
    ''' found by its _Kolumna_Identity; 0 on an error.
    ''' </summary>
    Public Function Tabela_Insert(ByVal _Tabela As String, ByVal _Kolumny As String, ByVal _Wartosci As String, ByVal _Kolumna_Identity As String, ByVal _Kolumna_Zwracana As String, ByVal _Do_Statusu As Boolean, ByVal _Timeout As Integer) As Integer
        Dim sql As String = "INSERT INTO " & _Tabela & " (" & _Kolumny & ") VALUES (" & _Wartosci & ")"
        If _Do_Statusu Then Form_Status_Dodaj_Opis(sql, False)
        Try
            Using polaczenie As New MySqlConnection(_Connection_String)
                polaczenie.Open()
                Polecenie(polaczenie, sql, _Timeout).ExecuteNonQuery()
                sql = "SELECT " & _Kolumna_Zwracana & " FROM " & _Tabela & " WHERE " & _Kolumna_Identity & " = LAST_INSERT_ID()"
                Return Polecenie(polaczenie, sql, _Timeout).ExecuteScalar()
            End Using
        Catch ex As Exception
            Blad(sql, ex)
            Return 0
        End Try
    End Function

End Module
