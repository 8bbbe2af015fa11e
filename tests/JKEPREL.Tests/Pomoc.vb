Imports System.Configuration
Imports MySqlConnector

''' <summary>What the tests share: the test database, a started Form1, answers to modal dialogs.</summary>
Module Pomoc

    Public ReadOnly Dzis As String = Format(Now, "yyyy-MM-dd")

    Function Sql(ByVal zapytanie As String) As Object
        Using polaczenie As New MySqlConnection(ConfigurationManager.ConnectionStrings("JK_Baza").ConnectionString)
            polaczenie.Open()
            Return New MySqlCommand(zapytanie, polaczenie).ExecuteScalar()
        End Using
    End Function

    ''' <summary>Form1 started as the program starts it, on a database without the program's tables.</summary>
    Function Nowy_Form1() As Form1
        Sql("DROP TABLE IF EXISTS dbo.JK_EPREL_MOD, dbo.JK_EPREL_ZES")
        Return Pokaz(New Form1)
    End Function

    Function Pokaz(ByVal form As Form1) As Form1
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    ''' <summary>Adds a set through the form and starts a new model of the goods kod in it, not saved yet.</summary>
    Sub Dodaj_Zestaw_I_Nowy_Model(ByVal f As Form1, ByVal nazwa As String, ByVal kod As String)
        f.Button_Dodaj_Zestaw.PerformClick()
        f.TextBox_Nazwa_Zestawu.Text = nazwa
        f.Button_Zapisz.PerformClick()
        f.Button_Dodaj_Model.PerformClick()
        f.ComboBox_TwrOPT.Text = kod
    End Sub

    ''' <summary>Adds a set and one model through the form, as a user does.</summary>
    Sub Dodaj_Zestaw_Z_Modelem(ByVal f As Form1, ByVal nazwa As String, Optional ByVal zalacznik As String = "")
        Dodaj_Zestaw_I_Nowy_Model(f, nazwa, "01-006-013-03-20")
        f.TextBox_Ref_Znaku_Tow.Text = "REF1"
        f.TextBox_Nazwa_Dostawcy.Text = "Dostawca"
        f.TextBox_Rozp_UE.Text = "EU_2019_2015"
        f.TextBox_Zuzycie.Text = "12.5"
        f.TextBox_Zalacznik_1.Text = zalacznik
        f.Button_Zapisz.PerformClick()
    End Sub

    ''' <summary>Clicks Generuj past the licence check: the test sets the flag itself, and puts it back.</summary>
    Sub Generuj_Poza_Demo(ByVal f As Form1)
        _Czy_Wersja_Demo = False
        Try
            f.Button_Generuj.PerformClick()
        Finally
            _Czy_Wersja_Demo = True
        End Try
    End Sub

    ''' <summary>The text of the message (JK_Komunikat) that akcja shows; the message is closed.</summary>
    Function Komunikat_Przy(ByVal akcja As Action) As String
        Dim komunikat As String = ""
        Przy_Dialogu(Of Form_Komunikat)(Sub(okno)
                                            komunikat = okno.Label_Tekst.Text
                                            okno.Close()
                                        End Sub)
        akcja()
        Return komunikat
    End Function

    ''' <summary>Runs akcja on the next dialog of type T (that warunek accepts) once it is open; akcja closes it.</summary>
    Sub Przy_Dialogu(Of T As Form)(ByVal akcja As Action(Of T), Optional ByVal warunek As Func(Of Form, Boolean) = Nothing)
        Dim zegar As New Timer With {.Interval = 200}
        AddHandler zegar.Tick, Sub()
                                   For Each okno As Form In Application.OpenForms
                                       If TypeOf okno Is T AndAlso okno.Visible AndAlso (warunek Is Nothing OrElse warunek(okno)) Then
                                           zegar.Stop()
                                           akcja(CType(okno, T))
                                           Exit For
                                       End If
                                   Next
                               End Sub
        zegar.Start()
    End Sub

End Module
