' Sets up the main EPREL form and drives its tree of sets and models. The constructor registers
' the configurable parameters, connects to the database and creates the tables from a script when
' they are missing. Form1_Load loads the goods list, fills and expands the tree, and selects the
' first set. After that, selecting a node decides, from the first element of its Tag array
' ("ZESTAWY" root, "ZESTAW" set, "MODEL" model), which data is loaded and which edit controls are
' enabled. The two add buttons switch the controls into new-record mode and raise the matching
' flag.
Imports System.Xml
Imports System.IO
Imports JK_Bibliotekax_4

Partial Public Class Form1
    Inherits JK_Bibliotekax_4.Form_Pusta

    ''' <summary>
    ''' Set to True by Button_Dodaj_Zestaw_Click and Button_Dodaj_Model_Click to mark that the edit
    ''' controls hold a new, unsaved record. Nothing in this part resets them.
    ''' </summary>
    Private _Nowy_Zestaw As Boolean = False
    Private _Nowy_Model As Boolean = False

    Public Sub New()

        ' To wywołanie jest wymagane przez konstruktora projektanta.
        InitializeComponent()

        ' Dodaj wszelkie inicjatory po wywołaniu InitializeComponent().

        JK_Funkcje_Graficzne.JK_Dodaj_Handler_MouseEnter_Leave(Me)
        ' Each entry is a two-element string array: a description, then a default value. The
        ' description of the SQL filter entry is the same text Form1_Load uses as the registry
        ' key, so both must change together.
        DGV_Par_Dodatkowe = New ArrayList

        DGV_Par_Dodatkowe.Add(New String() {"Ścieżka do folderu zapisu plików XML", "T:\TMP\RPREL"})
        ' The value is passed unchanged as the where argument of Tabela_Select in Form1_Load.
        DGV_Par_Dodatkowe.Add(New String() {"Filtr SQL dla listy towarów Optimy", "Twr_NieAktywny = 0 and Twr_Typ = 1"}) 'string AND bez WHERE
        DGV_Par_Dodatkowe.Add(New String() {"Id atrybutu dla: Rozporządzenie UE (0 - brak atrybutu)", "0"})
        DGV_Par_Dodatkowe.Add(New String() {"Id atrybutu dla: Data rozpoczęcia sprzedaży (0 - brak atrybutu)", "0"})
        DGV_Par_Dodatkowe.Add(New String() {"Id atrybutu dla: Data zakończenia sprzedaży (0 - brak atrybutu)", "0"})
        DGV_Par_Dodatkowe.Add(New String() {"Id atrybutu dla: Grupa produktowa (0 - brak atrybutu)", "0"})
        DGV_Par_Dodatkowe.Add(New String() {"Id atrybutu dla: Ref. zanku towarowego (0 - brak atrybutu)", "0"})
        DGV_Par_Dodatkowe.Add(New String() {"Id atrybutu dla: Nazwa dostawcy lub znaku towarowego (0 - brak atrybutu)", "0"})
        DGV_Par_Dodatkowe.Add(New String() {"Id atrybutu dla: Ważone zużycie energii (0 - brak atrybutu)", "0"})
        DGV_Par_Dodatkowe.Add(New String() {"Id atrybutu dla: Klasa energetyczna (0 - brak atrybutu)", "0"})
        DGV_Par_Dodatkowe.Add(New String() {"Id atrybutu dla: Calculations (0 - brak atrybutu)", "0"})
        DGV_Par_Dodatkowe.Add(New String() {"Id atrybutu dla: General description (0 - brak atrybutu)", "0"})
        DGV_Par_Dodatkowe.Add(New String() {"Id atrybutu dla: Measured technical parameters (0 - brak atrybutu)", "0"})
        DGV_Par_Dodatkowe.Add(New String() {"Id atrybutu dla: References to harmonised standards (0 - brak atrybutu)", "0"})
        DGV_Par_Dodatkowe.Add(New String() {"Id atrybutu dla: Specific precautions (0 - brak atrybutu)", "0"})
        DGV_Par_Dodatkowe.Add(New String() {"Id atrybutu dla: Testing conditions (0 - brak atrybutu)", "0"})

        _Bledy_Do_Statusu = True
        _Bledy_Do_Komunikatu = False
        _Bledy_Do_Logu = True

        _Wspolpraca_Z_Optima = True
        _Sprawdzac_Wersje = False

        ' Me.Tag is checked right after Ustal_Connection. A False value ends the whole process
        ' with End, so Sprawdz_Tabele only runs when it is not False.
        Ustal_Connection(Me, True)

        If Me.Tag = False Then End

        Sprawdz_Tabele()

    End Sub

    ''' <summary>
    ''' Queries sys.objects for dbo.JK_EPREL_ZES. If no row comes back, it reads sql.txt from the
    ''' application folder and runs the whole text as one command. Only this one table is tested, so
    ''' when it exists the script is skipped even if other objects are absent. A missing sql.txt
    ''' makes the StreamReader constructor throw FileNotFoundException.
    ''' </summary>
    Private Sub Sprawdz_Tabele()
        Dim _Tabela As DataTable
        _Tabela = JK_Bibliotekax_4.Module_JK_Tabele.Tabela_Select("*", "sys.objects", "object_id = OBJECT_ID(N'[dbo].[JK_EPREL_ZES]') ", "", False, 0)
        If _Tabela.Rows.Count = 0 Then
            Dim sr As New StreamReader(JK_LastChar(My.Application.Info.DirectoryPath, "\") & "sql.txt")
            Dim sql As String = ""
            sql = sr.ReadToEnd
            sr.Close()
            Tabela_WykonajPolecenie(sql, False, 0)
        End If
    End Sub

    ''' <summary>
    ''' Stays True while the combo box is being bound and is cleared before Odczytaj_Dane runs.
    ''' </summary>
    Public _load As Boolean = True
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        _Czy_Wersja_Demo = _Czy_Wersja_Demo
        Me.Text = "EPREL [" & _Licencja_Wersja & " ver." & My.Application.Info.Version.ToString & "]"

        _Filtr_Towarow_OPT = JK_Rejestry.Rejestr_Odczytaj("Filtr SQL dla listy towarów Optimy", False)

        ' Only code and name are loaded, sorted by code, and the combo box shows Twr_Kod.
        _Towary = Tabela_Select("Twr_Kod, Twr_Nazwa", "cdn.Towary", _Filtr_Towarow_OPT, "Twr_Kod", False, 0)

        ComboBox_TwrOPT.DataSource = _Towary
        ComboBox_TwrOPT.DisplayMember = "Twr_Kod"

        _load = False

        Odczytaj_Dane()

        ' Button_Rozwin_Click indexes TreeView1.Nodes(0), so Odczytaj_Dane must leave a root node
        ' in the tree.
        Button_Rozwin.PerformClick()

        ' Selecting the first child raises AfterSelect, which loads that set into the edit
        ' controls.
        If TreeView1.Nodes(0).Nodes.Count > 0 Then TreeView1.SelectedNode = TreeView1.Nodes(0).Nodes(0)

    End Sub

    Private Sub Button_Operator_Click(sender As System.Object, e As System.EventArgs) Handles Button_Operator.Click
        Dim form As New JK_Bibliotekax_4.JK_Form_Logowanie
        ' Any dialog result other than OK terminates the application.
        If form.ShowDialog <> DialogResult.OK Then End

        ' Both menus appear only when the parameter equals "TAK" after trimming, ignoring case;
        ' for example " tak " shows them.
        TSMI_Operatorzy.Visible = (Logowanie_ParamT_1.Trim.ToUpper = "TAK")
        TSMI_Konfiguracja.Visible = (Logowanie_ParamT_1.Trim.ToUpper = "TAK")

        _Operator = form.ComboBox_Operator.Text

        Button_Operator.Text = _Operator

    End Sub

    Private Sub Button_Towary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Towary_OPT.Click
        Dim Form2 As New Form2
        Form2.ShowDialog(Me)
        ' After Form2 closes, _Towary is reloaded with all columns plus Ilosc. The right outer
        ' join keeps goods that have no TwrIlosci row, with Ilosc set to 0. This query filters
        ' only on Twr_NieAktywny = 0, not on the registry filter, and sorts by name.
        _Towary = Tabela_Select("*, isnull(Twi_Ilosc,0) as Ilosc", "TwrIlosci RIGHT OUTER JOIN Towary ON TwrIlosci.Twi_TwrKod = Towary.Twr_Kod", "Twr_NieAktywny = 0", "Twr_Nazwa", False, 0)

    End Sub

    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        ' Selection changes are ignored while the tree is hidden.
        If TreeView1.Visible Then TreeView1_AfterSelect_pom(e.Node)

    End Sub

    Private Sub TreeView1_AfterSelect_pom(ByVal _Node As TreeNode)

        If Not IsNothing(_Node) Then


            ' Nodes without a Tag get {"", 0} so that Tag(0) can be indexed; such a node then
            ' falls into the redirect branch below.
            If IsNothing(_Node.Tag) Then _Node.Tag = {"", 0}
            If _Node.Tag(0) = "ZESTAWY" Then
                TextBox_Nazwa_Zestawu.Enabled = False
                DateTimePicker_Data_Generowania.Enabled = False
                CheckBox_Anulowany.Enabled = False
                Label_Status_Zestawu.Enabled = False
                GroupBox_Model.Enabled = False
                Button_Zapisz.Enabled = False
                Button_Anuluj_Zmiany.Enabled = False
                Button_Dodaj_Model.Enabled = False
            End If
            ' Any other kind of node moves the selection to its parent. This raises AfterSelect
            ' again, so the parent is processed in its place.
            If _Node.Tag(0) <> "ZESTAWY" And _Node.Tag(0) <> "ZESTAW" And _Node.Tag(0) <> "MODEL" Then
                TreeView1.SelectedNode = _Node.Parent
            End If
            If _Node.Tag(0) = "ZESTAW" Then
                Wczytaj_Dane_Zestawu(_Node)
                ' Selecting a set locks the model group, while a model node leaves the enable
                ' states as they were.
                GroupBox_Model.Enabled = False
            End If
            If _Node.Tag(0) = "MODEL" Then
                Wczytaj_Dane_Modelu(_Node)
            End If
        End If
    End Sub

    Private Sub Button_Rozwin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Rozwin.Click
        TreeView1.Nodes(0).Expand()

        Rozwin(TreeView1.Nodes(0))
    End Sub

    Private Sub Button_Zwin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Zwin.Click
        TreeView1.CollapseAll()
    End Sub

    ''' <summary>
    ''' Recurses only through children tagged "ZESTAW", so nested sets open and model nodes stay
    ''' collapsed. Unlike TreeView1_AfterSelect_pom, it supplies no default Tag, so every child must
    ''' carry a Tag array.
    ''' </summary>
    Private Sub Rozwin(ByVal _node As TreeNode)

        For Each _child As TreeNode In _node.Nodes
            If _child.Tag(0) = "ZESTAW" Then
                _child.Expand()
                Rozwin(_child)

            End If
        Next
    End Sub

    Private Sub Wczytaj_Dane_Modelu(ByVal _node As TreeNode)

        JK_XML_Model_Wczytaj_Dane(_node)
        ' The parent set is loaded too, so the set fields always show the set that contains the
        ' selected model.
        JK_XML_Zestaw_Wczytaj_Dane(_node.Parent)

    End Sub

    Private Sub Wczytaj_Dane_Zestawu(ByVal _node As TreeNode)

        JK_XML_Zestaw_Wczytaj_Dane(_node)

    End Sub

    ''' <summary>
    ''' Enters new-set mode: set fields are cleared and enabled, status starts as "Do wysłania", and
    ''' both add buttons are disabled, which this part never reverses.
    ''' </summary>
    Private Sub Button_Dodaj_Zestaw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Dodaj_Zestaw.Click
        _Nowy_Zestaw = True

        TextBox_Nazwa_Zestawu.Text = ""
        Label_Status_Zestawu.Text = "Do wysłania"
        DateTimePicker_Data_Generowania.Value = Now

        TextBox_Nazwa_Zestawu.Enabled = True
        DateTimePicker_Data_Generowania.Enabled = True
        CheckBox_Anulowany.Enabled = True
        Label_Status_Zestawu.Enabled = True
        GroupBox_Model.Enabled = False
        Button_Zapisz.Enabled = True
        Button_Anuluj_Zmiany.Enabled = True
        Button_Dodaj_Zestaw.Enabled = False
        Button_Dodaj_Model.Enabled = False
        Button_Generuj.Enabled = True
    End Sub


    ''' <summary>
    ''' Enters new-model mode: set fields are locked, the model group is enabled, and every model
    ''' field is reset to its default.
    ''' </summary>
    Private Sub Button_Dodaj_Model_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Dodaj_Model.Click
        _Nowy_Model = True

        TextBox_Nazwa_Zestawu.Enabled = False
        DateTimePicker_Data_Generowania.Enabled = False
        CheckBox_Anulowany.Enabled = False
        Label_Status_Zestawu.Enabled = False
        GroupBox_Model.Enabled = True
        Button_Zapisz.Enabled = True
        Button_Anuluj_Zmiany.Enabled = True
        Button_Dodaj_Zestaw.Enabled = False
        Button_Dodaj_Model.Enabled = False
        Button_Generuj.Enabled = True

        ComboBox_Typ_Dzialania.SelectedIndex = 0
        TextBox_Ref_Znaku_Tow.Text = ""
        ComboBox_TwrOPT.Text = ""
        TextBox_Nazwa_Dostawcy.Text = ""
        TextBox_Rozp_UE.Text = ""
        CheckBox_Generuj_Label.Checked = True
        DateTimePicker_Data_OD.Value = Now
        DateTimePicker_Data_DO.Value = Now
        ' An unchecked end-date picker means that no end date is set.
        DateTimePicker_Data_DO.Checked = False
        TextBox_Zalacznik_1.Text = ""
        TextBox_Zalacznik_2.Text = ""
        TextBox_Zalacznik_3.Text = ""
        TextBox_Zalacznik_4.Text = ""
        TextBox_Zalacznik_5.Text = ""
        TextBox_Zalacznik_6.Text = ""
        ' All six attachment boxes were just set to "", so they compare equal and the
        ' shared-attachment box ends checked.
        If TextBox_Zalacznik_1.Text = TextBox_Zalacznik_2.Text And TextBox_Zalacznik_1.Text = TextBox_Zalacznik_3.Text And TextBox_Zalacznik_1.Text = TextBox_Zalacznik_4.Text And TextBox_Zalacznik_1.Text = TextBox_Zalacznik_5.Text And TextBox_Zalacznik_1.Text = TextBox_Zalacznik_6.Text Then
            CheckBox_WspolnyZalacznik.Checked = True

        Else
            CheckBox_WspolnyZalacznik.Checked = False
        End If

        ' SelectedIndex 0 needs at least one item in each combo box; otherwise
        ' ArgumentOutOfRangeException is thrown.
        ComboBox_Grupa.SelectedIndex = 0
        ComboBox_Klasa.SelectedIndex = 0
        TextBox_Zuzycie.Text = ""
    End Sub

    Private Sub Button_Importuj_XLS_Click(sender As System.Object, e As System.EventArgs) Handles Button_Importuj_XLS.Click

        Me.Enabled = False

        Me.Enabled = True
    End Sub


End Class
