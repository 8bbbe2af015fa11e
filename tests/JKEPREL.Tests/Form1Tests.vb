''' <summary>The program's tasks, each through Form1 as the program starts it, on the MariaDB stand-in.</summary>
Public Class Form1Tests

    <Fact>
    Sub Start_tworzy_tabele_i_wczytuje_towary()
        ' Nowy_Form1 drops both program tables before showing the form, so the next check proves
        ' that starting Form1 created JK_EPREL_MOD again.
        Dim f As Form1 = Nowy_Form1()
        ' ExecuteScalar gives Nothing when the query returns no row, so a non-null object_id means
        ' the table exists.
        Assert.NotNull(Sql("SELECT object_id FROM sys.objects WHERE object_id = dbo.OBJECT_ID('[dbo].[JK_EPREL_MOD]')"))
        Assert.StartsWith("EPREL [DEMO ver.", f.Text)
        ' The default filter keeps active goods (Twr_NieAktywny = 0) of type 1.
        Assert.Equal(3, f.ComboBox_TwrOPT.Items.Count)
        ' The tables were just recreated, so the root has no set nodes yet.
        Assert.Equal(0, f.TreeView1.Nodes(0).Nodes.Count)
        f.Close()
    End Sub

    <Fact>
    Sub Przegladanie_drzewa_z_bazy()
        Dim f As Form1 = Nowy_Form1()
        Dodaj_Zestaw_Z_Modelem(f, "Zestaw B")
        ' Closing and opening a plain New Form1, without Nowy_Form1, keeps the tables, so the tree
        ' checked below is rebuilt from the database and not from the first form's nodes.
        f.Close()
        f = Pokaz(New Form1)
        Dim zestaw As TreeNode = f.TreeView1.Nodes(0).Nodes(0)
        ' A set node reads name, then status, then the day it was made in Dzis's yyyy-MM-dd form,
        ' each of the last two in brackets.
        Assert.Equal("Zestaw B[Do wysłania][" & Dzis & "]", zestaw.Text)
        Assert.Same(zestaw, f.TreeView1.SelectedNode)
        Assert.True(zestaw.IsExpanded)
        Assert.Equal("Zestaw B", f.TextBox_Nazwa_Zestawu.Text)
        ' With a set selected the model fields stay disabled, while the set name is filled in.
        Assert.False(f.GroupBox_Model.Enabled)

        ' Selecting a node two levels below the model moves the selection up to the model itself,
        ' which then fills the model fields with the values Dodaj_Zestaw_Z_Modelem saved.
        f.TreeView1.SelectedNode = zestaw.Nodes(0).Nodes(0).Nodes(1)
        Assert.Same(zestaw.Nodes(0), f.TreeView1.SelectedNode)
        Assert.Equal("REF1", f.TextBox_Ref_Znaku_Tow.Text)
        Assert.Equal("01-006-013-03-20", f.ComboBox_TwrOPT.Text)
        ' No end date was given, so the picker stays unchecked.
        Assert.False(f.DateTimePicker_Data_DO.Checked)
        Assert.True(f.GroupBox_Model.Enabled)
        Assert.Equal("Zestaw B", f.TextBox_Nazwa_Zestawu.Text)

        ' The root has no data of its own: selecting it disables editing and stays selected.
        f.TreeView1.SelectedNode = f.TreeView1.Nodes(0)
        Assert.Same(f.TreeView1.Nodes(0), f.TreeView1.SelectedNode)
        Assert.False(f.TextBox_Nazwa_Zestawu.Enabled)
        Assert.False(f.GroupBox_Model.Enabled)
        Assert.False(f.Button_Zapisz.Enabled)

        ' Button_Zwin collapses the set that was expanded at load.
        f.Button_Zwin.PerformClick()
        Assert.False(zestaw.IsExpanded)
        f.Close()
    End Sub

    <Fact>
    Sub Dodanie_zestawu()
        Dim f As Form1 = Nowy_Form1()
        f.Button_Dodaj_Zestaw.PerformClick()
        f.TextBox_Nazwa_Zestawu.Text = "Zestaw A"
        f.Button_Zapisz.PerformClick()
        ' A newly saved set is stored with the status 'Do wysłania'.
        Assert.Equal("Zestaw A", Sql("SELECT JK_EPREL_ZES_Nazwa FROM dbo.JK_EPREL_ZES WHERE JK_EPREL_ZES_Status = 'Do wysłania'"))
        Assert.Equal("Zestaw A[Do wysłania][" & Dzis & "]", f.TreeView1.Nodes(0).Nodes(0).Text)
        ' Adding models becomes possible once a saved set is selected.
        Assert.True(f.Button_Dodaj_Model.Enabled)
        f.Close()
    End Sub

    <Fact>
    Sub Dodanie_modelu()
        Dim f As Form1 = Nowy_Form1()
        Dodaj_Zestaw_Z_Modelem(f, "Zestaw M", "\tmp\a.pdf")
        ' COUNT(*) comes back as a Long, hence 1L; the path typed into TextBox_Zalacznik_1 is
        ' looked for in the column JK_EPREL_MOD_Dokumentacja_6.
        Assert.Equal(1L, Sql("SELECT COUNT(*) FROM dbo.JK_EPREL_MOD WHERE JK_EPREL_MOD_RefZnakuTow = 'REF1' AND JK_EPREL_MOD_Dokumentacja_6 = '\tmp\a.pdf' AND JK_EPREL_MOD_Energia = '12.5'"))
        Dim model As TreeNode = f.TreeView1.Nodes(0).Nodes(0).Nodes(0)
        ' A model node reads "Model" with its reference and goods code in brackets, and after
        ' saving it becomes the selected node.
        Assert.Equal("Model [REF1][01-006-013-03-20]", model.Text)
        Assert.Same(model, f.TreeView1.SelectedNode)
        f.Close()
    End Sub

    <Fact>
    Sub Edycja_i_zapis_modelu_i_zestawu()
        Dim f As Form1 = Nowy_Form1()
        Dodaj_Zestaw_Z_Modelem(f, "Zestaw E")
        f.TextBox_Ref_Znaku_Tow.Text = "REF2"
        f.DateTimePicker_Data_DO.Value = New Date(2030, 1, 31)
        f.DateTimePicker_Data_DO.Checked = True
        f.TextBox_Nazwa_Zestawu.Text = "Zestaw E2"
        ' One click on Button_Zapisz saves both the model's new reference and end date and the
        ' set's new name.
        f.Button_Zapisz.PerformClick()
        ' A checked end date is stored together with JK_EPREL_MOD_Data_DO_jest = 1.
        Assert.Equal("REF2", Sql("SELECT JK_EPREL_MOD_RefZnakuTow FROM dbo.JK_EPREL_MOD WHERE JK_EPREL_MOD_Data_DO_jest = 1 AND JK_EPREL_MOD_Data_DO = '2030-01-31'"))
        Assert.Equal("Zestaw E2", Sql("SELECT JK_EPREL_ZES_Nazwa FROM dbo.JK_EPREL_ZES"))
        Dim zestaw As TreeNode = f.TreeView1.Nodes(0).Nodes(0)
        Assert.Equal("Zestaw E2[Do wysłania][" & Dzis & "]", zestaw.Text)
        ' The end date shows in the fourth child under the model's first child node, marked
        ' optional.
        Assert.Equal("Data zakończenia sprzedaży [2030-01-31](optional)", zestaw.Nodes(0).Nodes(0).Nodes(3).Text)
        f.Close()
    End Sub

    <Fact>
    Sub Ustawienia_zapisane_i_odczytane()
        Dim f As Form1 = Nowy_Form1()
        Dim etykieta As String = "Filtr SQL dla listy towarów Optimy"
        Dim wierszy As Integer
        ' The handler is registered before the menu click because the options window is modal: the
        ' click returns only after the timer tick, running inside that window, presses OK.
        Przy_Dialogu(Of Form_Opcje)(Sub(opcje)
                                       wierszy = opcje.DataGridView_Opcje.Rows.Count
                                       For Each wiersz As DataGridViewRow In opcje.DataGridView_Opcje.Rows
                                           ' Column 0 holds the option's label and column 1 its
                                           ' value; only the goods filter row is changed.
                                           If wiersz.Cells(0).Value = etykieta Then wiersz.Cells(1).Value = "Twr_Typ = 2"
                                       Next
                                       opcje.Button_OK.PerformClick()
                                   End Sub)
        f.MainMenuStrip.Items(0).PerformClick()
        Try
            Assert.Equal(16, wierszy)
            ' OK writes each option to the registry under its label.
            Assert.Equal("Twr_Typ = 2", JK_Rejestry.Rejestr_Odczytaj(etykieta, False))
            f.Close()
            f = Pokaz(New Form1)
            ' A new Form1 reads the filter at start: Twr_Typ = 2 leaves one goods item, against
            ' three under the default filter.
            Assert.Equal(1, f.ComboBox_TwrOPT.Items.Count)
        Finally
            ' The Finally block puts the default filter back even when an assertion fails, so the
            ' later tests still see three goods.
            JK_Rejestry.Rejestr_Zapisz(etykieta, "Twr_NieAktywny = 0 and Twr_Typ = 1")
            f.Close()
        End Try
    End Sub

    <Fact>
    Sub Generowanie_za_sprawdzeniem_wersji_demo()
        Dim eksport As String = "/tmp/jk_eprel_test"
        If Directory.Exists(eksport) Then Directory.Delete(eksport, True)
        Directory.CreateDirectory(eksport)
        File.WriteAllText("/tmp/jk_eprel_zal.pdf", "PDF")
        ' The export folder is stored in the backslash form, while the test reads the files back
        ' under the matching slash path.
        JK_Rejestry.Rejestr_Zapisz("Ścieżka do folderu zapisu plików XML", "\tmp\jk_eprel_test")
        Dim f As Form1 = Nowy_Form1()
        Dodaj_Zestaw_Z_Modelem(f, "Zestaw G", "\tmp\jk_eprel_zal.pdf")

        ' The demo flag is set by default, so Generuj only shows the message, which Komunikat_Przy
        ' closes, and the folder stays empty.
        Assert.Contains("Wersja DEMO nie generuje dokumentów!", Komunikat_Przy(AddressOf f.Button_Generuj.PerformClick))
        Assert.Empty(Directory.GetFileSystemEntries(eksport))

        Generuj_Poza_Demo(f)
        ' Output goes to a folder named set name, underscore and date, holding an XML file of the
        ' same name, with a zip of that name beside it.
        Dim folder As String = eksport & "/Zestaw G_" & Dzis
        Dim xml As String = File.ReadAllText(folder & "/Zestaw G_" & Dzis & ".xml")
        Assert.Contains("REQUEST_ID=""Zestaw G[" & Dzis & "]""", xml)
        Assert.Contains("OPERATION_TYPE=""REGISTER_PRODUCT_MODEL""", xml)
        Assert.Contains("<CONSIDER_GENERATED_LABEL_AS_PROVIDED>true</CONSIDER_GENERATED_LABEL_AS_PROVIDED>", xml)
        ' The end date was left unchecked, so no market end date is written.
        Assert.DoesNotContain("ON_MARKET_END_DATE", xml)
        Assert.Contains("<SUPPLIER_NAME_OR_TRADEMARK>Dostawca</SUPPLIER_NAME_OR_TRADEMARK>", xml)
        ' The 12.5 entered as consumption comes out as 13.
        Assert.Contains("<WEIGHTED_ENERGY_CONS>13</WEIGHTED_ENERGY_CONS>", xml)
        ' Each attachment is copied into a subfolder named after the model's reference, and the
        ' XML points to it by that relative path.
        Assert.Contains("<FILE_PATH>/REF1/jk_eprel_zal.pdf</FILE_PATH>", xml)
        Assert.Equal("PDF", File.ReadAllText(folder & "/REF1/jk_eprel_zal.pdf"))
        Using zip As Ionic.Zip.ZipFile = Ionic.Zip.ZipFile.Read(folder & ".zip")
            Assert.True(zip.ContainsEntry("REF1/jk_eprel_zal.pdf"))
            Assert.True(zip.ContainsEntry("Zestaw G_" & Dzis & ".xml"))
        End Using
        ' A generated set is marked 'Wysłany' in the database.
        Assert.Equal("Wysłany", Sql("SELECT JK_EPREL_ZES_Status FROM dbo.JK_EPREL_ZES"))
        ' Sent sets leave the tree, which shows only sets to send.
        Assert.Equal(0, f.TreeView1.Nodes(0).Nodes.Count)

        ' An ampersand in the set's name and the supplier's is escaped, so the XML stays well-formed.
        ' A set without models after it writes nothing, so it stays to send.
        Dodaj_Zestaw_Z_Modelem(f, "Zestaw A&B")
        ' The supplier name is changed on the model just added and saved before generating.
        f.TextBox_Nazwa_Dostawcy.Text = "Dostawca & Syn"
        f.Button_Zapisz.PerformClick()
        f.Button_Dodaj_Zestaw.PerformClick()
        f.TextBox_Nazwa_Zestawu.Text = "Zestaw pusty"
        f.Button_Zapisz.PerformClick()
        Generuj_Poza_Demo(f)
        Assert.Equal("Do wysłania", Sql("SELECT JK_EPREL_ZES_Status FROM dbo.JK_EPREL_ZES WHERE JK_EPREL_ZES_Nazwa = 'Zestaw pusty'"))
        ' XDocument.Load throws on a bare ampersand, so loading the file at all proves the
        ' escaping; the folder and file names keep the raw "&".
        Dim dokument As XDocument = XDocument.Load(eksport & "/Zestaw A&B_" & Dzis & "/Zestaw A&B_" & Dzis & ".xml")
        Assert.Equal("Zestaw A&B[" & Dzis & "]", dokument.Root.Attribute("REQUEST_ID").Value)
        Assert.Equal("Dostawca & Syn", dokument.Descendants("SUPPLIER_NAME_OR_TRADEMARK").Single().Value)
        f.Close()
    End Sub

    <Fact>
    Sub Odblokowanie_wyslanego_zestawu()
        Dim f As Form1 = Nowy_Form1()
        Dodaj_Zestaw_Z_Modelem(f, "Zestaw O")
        ' The status is changed straight in the database, behind the form's back.
        Sql("UPDATE dbo.JK_EPREL_ZES SET JK_EPREL_ZES_Status = 'Wysłany'")
        f.Button_Odblokuj.PerformClick()
        ' Button_Odblokuj sets the set back to 'Do wysłania', and the tree shows it again.
        Assert.Equal("Do wysłania", Sql("SELECT JK_EPREL_ZES_Status FROM dbo.JK_EPREL_ZES"))
        Assert.Equal("Zestaw O[Do wysłania][" & Dzis & "]", f.TreeView1.Nodes(0).Nodes(0).Text)
        f.Close()
    End Sub

    <Fact>
    Sub Filtr_zestawow_do_wyslania_i_anulowanych()
        Dim f As Form1 = Nowy_Form1()
        Dodaj_Zestaw_Z_Modelem(f, "Zestaw W")
        Sql("UPDATE dbo.JK_EPREL_ZES SET JK_EPREL_ZES_Status = 'Wysłany'")
        ' Unchecking CheckBox_DoWyslania shows sent sets as well; checking it again hides them.
        f.CheckBox_DoWyslania.Checked = False
        Assert.Equal("Zestaw W[Wysłany][" & Dzis & "]", f.TreeView1.Nodes(0).Nodes(0).Text)
        f.CheckBox_DoWyslania.Checked = True
        Assert.Equal(0, f.TreeView1.Nodes(0).Nodes.Count)

        Dodaj_Zestaw_Z_Modelem(f, "Zestaw X")
        f.TreeView1.SelectedNode = f.TreeView1.Nodes(0).Nodes(0)
        ' CheckBox_Anulowany marks the selected set as cancelled when saved, while
        ' CheckBox_Anulowane is the filter that shows cancelled sets, with an "[Anulowany]"
        ' suffix.
        f.CheckBox_Anulowany.Checked = True
        f.Button_Zapisz.PerformClick()
        f.CheckBox_Anulowane.Checked = True
        Assert.Equal("Zestaw X[Do wysłania][" & Dzis & "][Anulowany]", f.TreeView1.Nodes(0).Nodes(0).Text)
        f.CheckBox_Anulowane.Checked = False
        ' Without that filter the cancelled set is hidden, and Zestaw W stays hidden as sent, so
        ' the root is empty.
        Assert.Equal(0, f.TreeView1.Nodes(0).Nodes.Count)
        f.Close()
    End Sub

    <Fact>
    Sub Lista_towarow_Optimy()
        Dim f As Form1 = Nowy_Form1()
        Dodaj_Zestaw_Z_Modelem(f, "Zestaw T")
        Dim towary As New List(Of String)
        Przy_Dialogu(Of Form2)(Sub(okno)
                                   For Each wiersz As DataGridViewRow In okno.DataGridView_Towary.Rows
                                       ' The handler collects the Twr_Kod cell of each row before
                                       ' closing the modal goods window.
                                       towary.Add(wiersz.Cells("Twr_Kod").Value)
                                   Next
                                   okno.Close()
                               End Sub)
        f.Button_Towary_OPT.PerformClick()
        ' The three codes are the goods kept by the default filter, in this order.
        Assert.Equal({"01-006-013-03-20", "01-007-014-03-20", "01-008-015-03-20"}, towary)
        f.Close()
    End Sub

    <Fact>
    Sub Etykieta_Tak_Nie()
        Dim f As Form1 = Nowy_Form1()
        f.CheckBox_Generuj_Label.Checked = True
        ' The checkbox's caption follows its state, "Tak" when checked and "Nie" when not.
        Assert.Equal("Tak", f.CheckBox_Generuj_Label.Text)
        f.CheckBox_Generuj_Label.Checked = False
        Assert.Equal("Nie", f.CheckBox_Generuj_Label.Text)
        f.Close()
    End Sub

    <Fact>
    Sub Zalaczniki_wspolny_lub_kazdy_swoj()
        Dim f As Form1 = Nowy_Form1()
        Dodaj_Zestaw_Z_Modelem(f, "Zestaw Z")
        File.WriteAllText("/tmp/jk_eprel_zal3.pdf", "PDF")
        ' Unchecking the common attachment enables the per-model attachment boxes and their
        ' buttons.
        f.CheckBox_WspolnyZalacznik.Checked = False
        Assert.True(f.TextBox_Zalacznik_6.Enabled)
        Assert.True(f.Button_Zalacznik_3.Enabled)
        ' Przy_Dialogu of plain Form matches any open form, so the condition picks only a window
        ' with an AcceptButton; the handler types the path into its ComboBox and accepts.
        Przy_Dialogu(Of Form)(Sub(okno)
                                  For Each kontrolka As Control In okno.Controls
                                      If kontrolka.GetType() Is GetType(ComboBox) Then kontrolka.Text = "/tmp/jk_eprel_zal3.pdf"
                                  Next
                                  CType(okno.AcceptButton, Button).PerformClick()
                              End Sub, Function(okno) okno.AcceptButton IsNot Nothing)
        f.Button_Zalacznik_3.PerformClick()
        ' The chosen path is stored in the backslash form, and the other attachment boxes stay
        ' empty.
        Assert.Equal("\tmp\jk_eprel_zal3.pdf", f.TextBox_Zalacznik_3.Text)
        Assert.Equal("", f.TextBox_Zalacznik_2.Text)
        f.CheckBox_WspolnyZalacznik.Checked = True
        ' Checking the common attachment again disables the per-model boxes.
        Assert.False(f.TextBox_Zalacznik_2.Enabled)
        Assert.False(f.Button_Zalacznik_6.Enabled)
        f.Close()
    End Sub

    <Fact>
    Sub Anulowanie_zmian()
        Dim f As Form1 = Nowy_Form1()
        Dodaj_Zestaw_Z_Modelem(f, "Zestaw C")
        f.Button_Dodaj_Zestaw.PerformClick()
        f.TextBox_Nazwa_Zestawu.Text = "Porzucony"
        ' Dropping the unsaved set returns the form to the set that was shown before and enables
        ' both add buttons again.
        f.Button_Anuluj_Zmiany.PerformClick()
        Assert.Equal("Zestaw C", f.TextBox_Nazwa_Zestawu.Text)
        Assert.True(f.Button_Dodaj_Zestaw.Enabled)
        Assert.True(f.Button_Dodaj_Model.Enabled)
        ' Nothing new is saved once the entry is dropped.
        f.Button_Zapisz.PerformClick()
        Assert.Equal(1L, Sql("SELECT COUNT(*) FROM dbo.JK_EPREL_ZES"))
        Assert.Equal(1L, Sql("SELECT COUNT(*) FROM dbo.JK_EPREL_MOD"))
        f.Close()
    End Sub

    <Fact>
    Sub Generowanie_bez_folderu_eksportu()
        JK_Rejestry.Rejestr_Zapisz("Ścieżka do folderu zapisu plików XML", "\tmp\jk_eprel_brak")
        ' The registry points to a folder that is deleted just after.
        If Directory.Exists("/tmp/jk_eprel_brak") Then Directory.Delete("/tmp/jk_eprel_brak", True)
        Dim f As Form1 = Nowy_Form1()
        Dodaj_Zestaw_Z_Modelem(f, "Zestaw F")
        Assert.Contains("Brak folderu do eksportu XML-a !", Komunikat_Przy(Sub() Generuj_Poza_Demo(f)))
        ' Generation does not create the missing folder and leaves the set's status unchanged.
        Assert.False(Directory.Exists("/tmp/jk_eprel_brak"))
        Assert.Equal("Do wysłania", Sql("SELECT JK_EPREL_ZES_Status FROM dbo.JK_EPREL_ZES"))
        ' After the error message the form is enabled again.
        Assert.True(f.Enabled)
        f.Close()
    End Sub

    <Fact>
    Sub Logowanie_operatora()
        ' The operator entry is written before Form1 starts.
        Microsoft.Win32.Registry.SetValue("HKEY_CURRENT_USER\Software\JK\Operatorzy\admin", "ParamT_1", " tak")
        Dim f As Form1 = Nowy_Form1()
        ' The button is hidden on this form; the test shows it to click it.
        f.Button_Operator.Visible = True
        Przy_Dialogu(Of JK_Form_Logowanie)(Sub(okno)
                                               okno.ComboBox_Operator.Text = "admin"
                                               okno.Button_OK.PerformClick()
                                           End Sub)
        f.Button_Operator.PerformClick()
        ' After logging in, the button shows the operator's name and both first menu items are
        ' visible.
        Assert.Equal("admin", f.Button_Operator.Text)
        Assert.True(f.MainMenuStrip.Items(0).Visible)
        Assert.True(f.MainMenuStrip.Items(1).Visible)
        f.Close()
    End Sub

    <Fact>
    Sub Blad_SQL_daje_pusty_wynik_i_wpis_w_logu()
        Dim f As Form1 = Nowy_Form1()
        Dim log As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "JK_Bledy.log")
        ' The log is deleted first so the line count starts from zero.
        If File.Exists(log) Then File.Delete(log)
        ' A query on a missing table returns an empty table instead of throwing, and a failing
        ' command returns 0.
        Assert.Equal(0, Module_JK_Tabele.Tabela_Select("*", "dbo.Brak_Tabeli", "", "", False, 0).Rows.Count)
        Assert.Equal(0, Module_JK_Tabele.Tabela_WykonajPolecenie("DELETE FROM dbo.Brak_Tabeli", False, 0))
        ' Each of the two failures adds one line to JK_Bledy.log beside the test binaries.
        Assert.Equal(2, File.ReadAllLines(log).Length)
        f.Close()
    End Sub

End Class
