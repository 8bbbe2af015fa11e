Partial Public Class Form1
    Inherits JK_Bibliotekax_4.Form_Pusta

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Dokumentacja")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Opis modelu")
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Model 2 [AA013-03-20] (kod towaru z Optimy)", New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode2})
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Zestaw nr 2 [Wysłany][2019-05-06]", New System.Windows.Forms.TreeNode() {TreeNode3})
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Typ działania [REGISTER_PRODUCT_MODEL]")
        Dim TreeNode6 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Rozporządzenie (UE) [EU_1059_2010]")
        Dim TreeNode7 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Data rozpoczęcia sprzedaży [2019-01-01]")
        Dim TreeNode8 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Data zakończenia sprzedaży [BRAK](optional)")
        Dim TreeNode9 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Grupa produktowa [Electrical lamps]")
        Dim TreeNode10 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("czy generować etykietę [TRUE]")
        Dim TreeNode11 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Ref. znaku towarowego")
        Dim TreeNode12 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Nazwa dostawcy lub znak towarowy [SUPPLIER_NAME_OR_TRADEMARK]")
        Dim TreeNode13 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Ważone zużycie energii [10 kW]")
        Dim TreeNode14 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Klasa energetyczna [A +++]")
        Dim TreeNode15 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Opis modelu", New System.Windows.Forms.TreeNode() {TreeNode5, TreeNode6, TreeNode7, TreeNode8, TreeNode9, TreeNode10, TreeNode11, TreeNode12, TreeNode13, TreeNode14})
        Dim TreeNode16 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("CALCULATIONS [c:\dokument_2.pdf]")
        Dim TreeNode17 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("GENERAL_DESCRIPTION [c:\dokument_23.pdf]")
        Dim TreeNode18 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("MESURED_TECHNICAL_PARAMETERS [c:\dokument_23.pdf]")
        Dim TreeNode19 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("REFERENCES_TO_HARMONISED_STANDARDS [c:\dokument_123.pdf]")
        Dim TreeNode20 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("SPECIFIC_PRECAUTIONS [c:\dokument_13.pdf]")
        Dim TreeNode21 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("TESTING_CONDITIONS [c:\dokument_123.pdf]")
        Dim TreeNode22 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Dokumentacja", New System.Windows.Forms.TreeNode() {TreeNode16, TreeNode17, TreeNode18, TreeNode19, TreeNode20, TreeNode21})
        Dim TreeNode23 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Model [LP XX0][01-006-013-03-20] - Status [Kompletny / Nie kompletny] Nr Eprel [45333]", New System.Windows.Forms.TreeNode() {TreeNode15, TreeNode22})
        Dim TreeNode24 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Opis modelu")
        Dim TreeNode25 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Dokumentacja")
        Dim TreeNode26 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Model [LP AAAAAXX0][01-003336-013-03-20] - Status [Kompletny / Nie kompletny] Nr Eprel [45333333]", New System.Windows.Forms.TreeNode() {TreeNode24, TreeNode25})
        Dim TreeNode27 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Zestaw nr 1 [Do wysłania][2019-06-04][REQUEST_ID]", New System.Windows.Forms.TreeNode() {TreeNode23, TreeNode26})
        Dim TreeNode28 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Zestawy danych", New System.Windows.Forms.TreeNode() {TreeNode4, TreeNode27})
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.CheckBox_Anulowane = New System.Windows.Forms.CheckBox()
        Me.CheckBox_DoWyslania = New System.Windows.Forms.CheckBox()
        Me.Button_Zapisz = New System.Windows.Forms.Button()
        Me.Button_Dodaj_Model = New System.Windows.Forms.Button()
        Me.Button_Importuj_XLS = New System.Windows.Forms.Button()
        Me.Button_Dodaj_Zestaw = New System.Windows.Forms.Button()
        Me.Button_Zwin = New System.Windows.Forms.Button()
        Me.Button_Rozwin = New System.Windows.Forms.Button()
        Me.Button_Operator = New System.Windows.Forms.Button()
        Me.Button_Anuluj_Zmiany = New System.Windows.Forms.Button()
        Me.Button_Generuj = New System.Windows.Forms.Button()
        Me.GroupBox_Zestaw_Danych = New System.Windows.Forms.GroupBox()
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.GroupBox_Model = New System.Windows.Forms.GroupBox()
        Me.Button_Uzupelnij_Z_OPT = New System.Windows.Forms.Button()
        Me.Button_Towary_OPT = New System.Windows.Forms.Button()
        Me.ComboBox_TwrOPT = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TextBox_Zuzycie = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.ComboBox_Klasa = New System.Windows.Forms.ComboBox()
        Me.CheckBox_Generuj_Label = New System.Windows.Forms.CheckBox()
        Me.TextBox_Nazwa_Dostawcy = New System.Windows.Forms.TextBox()
        Me.ComboBox_Grupa = New System.Windows.Forms.ComboBox()
        Me.TextBox_Ref_Znaku_Tow = New System.Windows.Forms.TextBox()
        Me.DateTimePicker_Data_DO = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker_Data_OD = New System.Windows.Forms.DateTimePicker()
        Me.TextBox_Rozp_UE = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ComboBox_Typ_Dzialania = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GroupBox_Dokumentacja = New System.Windows.Forms.GroupBox()
        Me.CheckBox_WspolnyZalacznik = New System.Windows.Forms.CheckBox()
        Me.Button_Zalacznik_6 = New System.Windows.Forms.Button()
        Me.Button_Zalacznik_5 = New System.Windows.Forms.Button()
        Me.Button_Zalacznik_4 = New System.Windows.Forms.Button()
        Me.Button_Zalacznik_3 = New System.Windows.Forms.Button()
        Me.Button_Zalacznik_2 = New System.Windows.Forms.Button()
        Me.TextBox_Zalacznik_6 = New System.Windows.Forms.TextBox()
        Me.TextBox_Zalacznik_5 = New System.Windows.Forms.TextBox()
        Me.TextBox_Zalacznik_4 = New System.Windows.Forms.TextBox()
        Me.TextBox_Zalacznik_3 = New System.Windows.Forms.TextBox()
        Me.TextBox_Zalacznik_2 = New System.Windows.Forms.TextBox()
        Me.TextBox_Zalacznik_1 = New System.Windows.Forms.TextBox()
        Me.Button_Zalacznik_1 = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox_Zestaw = New System.Windows.Forms.GroupBox()
        Me.Button_Odblokuj = New System.Windows.Forms.Button()
        Me.Label_Status_Zestawu = New System.Windows.Forms.Label()
        Me.CheckBox_Anulowany = New System.Windows.Forms.CheckBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TextBox_Nazwa_Zestawu = New System.Windows.Forms.TextBox()
        Me.DateTimePicker_Data_Generowania = New System.Windows.Forms.DateTimePicker()
        Me.CheckBox_Zestaw_Zablokowany = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox_Zestaw_Danych.SuspendLayout()
        Me.GroupBox_Model.SuspendLayout()
        Me.GroupBox_Dokumentacja.SuspendLayout()
        Me.GroupBox_Zestaw.SuspendLayout()
        Me.SuspendLayout()
        '
        '_Form_Opcje
        '
        _Form_Opcje.ClientSize = New System.Drawing.Size(0, 0)
        _Form_Opcje.Location = New System.Drawing.Point(-32000, -32000)
        _Form_Opcje.WindowState = System.Windows.Forms.FormWindowState.Minimized
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.CheckBox_Anulowane)
        Me.GroupBox1.Controls.Add(Me.CheckBox_DoWyslania)
        Me.GroupBox1.Controls.Add(Me.Button_Zapisz)
        Me.GroupBox1.Controls.Add(Me.Button_Dodaj_Model)
        Me.GroupBox1.Controls.Add(Me.Button_Importuj_XLS)
        Me.GroupBox1.Controls.Add(Me.Button_Dodaj_Zestaw)
        Me.GroupBox1.Controls.Add(Me.Button_Zwin)
        Me.GroupBox1.Controls.Add(Me.Button_Rozwin)
        Me.GroupBox1.Controls.Add(Me.Button_Operator)
        Me.GroupBox1.Controls.Add(Me.Button_Anuluj_Zmiany)
        Me.GroupBox1.Controls.Add(Me.Button_Generuj)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 651)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1054, 76)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        '
        'CheckBox_Anulowane
        '
        Me.CheckBox_Anulowane.AutoSize = True
        Me.CheckBox_Anulowane.Location = New System.Drawing.Point(132, 42)
        Me.CheckBox_Anulowane.Name = "CheckBox_Anulowane"
        Me.CheckBox_Anulowane.Size = New System.Drawing.Size(152, 17)
        Me.CheckBox_Anulowane.TabIndex = 33
        Me.CheckBox_Anulowane.Text = "Pokaż zestawy anulowane"
        Me.CheckBox_Anulowane.UseVisualStyleBackColor = True
        '
        'CheckBox_DoWyslania
        '
        Me.CheckBox_DoWyslania.AutoSize = True
        Me.CheckBox_DoWyslania.Checked = True
        Me.CheckBox_DoWyslania.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_DoWyslania.Location = New System.Drawing.Point(132, 19)
        Me.CheckBox_DoWyslania.Name = "CheckBox_DoWyslania"
        Me.CheckBox_DoWyslania.Size = New System.Drawing.Size(157, 17)
        Me.CheckBox_DoWyslania.TabIndex = 32
        Me.CheckBox_DoWyslania.Text = "Pokaż zestawy do wysłania"
        Me.CheckBox_DoWyslania.UseVisualStyleBackColor = True
        '
        'Button_Zapisz
        '
        Me.Button_Zapisz.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Zapisz.BackColor = System.Drawing.Color.Transparent
        Me.Button_Zapisz.BackgroundImage = CType(resources.GetObject("Button_Zapisz.BackgroundImage"), System.Drawing.Image)
        Me.Button_Zapisz.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Zapisz.FlatAppearance.BorderSize = 0
        Me.Button_Zapisz.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_Zapisz.Image = CType(resources.GetObject("Button_Zapisz.Image"), System.Drawing.Image)
        Me.Button_Zapisz.Location = New System.Drawing.Point(583, 18)
        Me.Button_Zapisz.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.Button_Zapisz.Name = "Button_Zapisz"
        Me.Button_Zapisz.Size = New System.Drawing.Size(47, 47)
        Me.Button_Zapisz.TabIndex = 31
        Me.ToolTip1.SetToolTip(Me.Button_Zapisz, "Zapisz zmiany")
        Me.Button_Zapisz.UseVisualStyleBackColor = False
        '
        'Button_Dodaj_Model
        '
        Me.Button_Dodaj_Model.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Dodaj_Model.BackColor = System.Drawing.Color.Transparent
        Me.Button_Dodaj_Model.BackgroundImage = CType(resources.GetObject("Button_Dodaj_Model.BackgroundImage"), System.Drawing.Image)
        Me.Button_Dodaj_Model.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Dodaj_Model.FlatAppearance.BorderSize = 0
        Me.Button_Dodaj_Model.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_Dodaj_Model.Image = Global.JK_EPREL.My.Resources.Resources.TOWAR_PLUS
        Me.Button_Dodaj_Model.Location = New System.Drawing.Point(898, 18)
        Me.Button_Dodaj_Model.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.Button_Dodaj_Model.Name = "Button_Dodaj_Model"
        Me.Button_Dodaj_Model.Size = New System.Drawing.Size(47, 47)
        Me.Button_Dodaj_Model.TabIndex = 30
        Me.ToolTip1.SetToolTip(Me.Button_Dodaj_Model, "Dodaj nowy model")
        Me.Button_Dodaj_Model.UseVisualStyleBackColor = False
        '
        'Button_Importuj_XLS
        '
        Me.Button_Importuj_XLS.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Importuj_XLS.BackColor = System.Drawing.Color.Transparent
        Me.Button_Importuj_XLS.BackgroundImage = CType(resources.GetObject("Button_Importuj_XLS.BackgroundImage"), System.Drawing.Image)
        Me.Button_Importuj_XLS.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Importuj_XLS.FlatAppearance.BorderSize = 0
        Me.Button_Importuj_XLS.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_Importuj_XLS.Image = CType(resources.GetObject("Button_Importuj_XLS.Image"), System.Drawing.Image)
        Me.Button_Importuj_XLS.Location = New System.Drawing.Point(798, 18)
        Me.Button_Importuj_XLS.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.Button_Importuj_XLS.Name = "Button_Importuj_XLS"
        Me.Button_Importuj_XLS.Size = New System.Drawing.Size(47, 47)
        Me.Button_Importuj_XLS.TabIndex = 21
        Me.ToolTip1.SetToolTip(Me.Button_Importuj_XLS, "Importuj z pliku XLS")
        Me.Button_Importuj_XLS.UseVisualStyleBackColor = False
        Me.Button_Importuj_XLS.Visible = False
        '
        'Button_Dodaj_Zestaw
        '
        Me.Button_Dodaj_Zestaw.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Dodaj_Zestaw.BackColor = System.Drawing.Color.Transparent
        Me.Button_Dodaj_Zestaw.BackgroundImage = CType(resources.GetObject("Button_Dodaj_Zestaw.BackgroundImage"), System.Drawing.Image)
        Me.Button_Dodaj_Zestaw.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Dodaj_Zestaw.FlatAppearance.BorderSize = 0
        Me.Button_Dodaj_Zestaw.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_Dodaj_Zestaw.Image = Global.JK_EPREL.My.Resources.Resources.DOKUMENTY_ZASOBOW
        Me.Button_Dodaj_Zestaw.Location = New System.Drawing.Point(848, 18)
        Me.Button_Dodaj_Zestaw.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.Button_Dodaj_Zestaw.Name = "Button_Dodaj_Zestaw"
        Me.Button_Dodaj_Zestaw.Size = New System.Drawing.Size(47, 47)
        Me.Button_Dodaj_Zestaw.TabIndex = 29
        Me.ToolTip1.SetToolTip(Me.Button_Dodaj_Zestaw, "Dodaj nowy zestaw danych")
        Me.Button_Dodaj_Zestaw.UseVisualStyleBackColor = False
        '
        'Button_Zwin
        '
        Me.Button_Zwin.BackColor = System.Drawing.Color.Transparent
        Me.Button_Zwin.BackgroundImage = CType(resources.GetObject("Button_Zwin.BackgroundImage"), System.Drawing.Image)
        Me.Button_Zwin.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Zwin.FlatAppearance.BorderSize = 0
        Me.Button_Zwin.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_Zwin.Image = Global.JK_EPREL.My.Resources.Resources.ZWIN
        Me.Button_Zwin.Location = New System.Drawing.Point(67, 18)
        Me.Button_Zwin.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.Button_Zwin.Name = "Button_Zwin"
        Me.Button_Zwin.Size = New System.Drawing.Size(47, 47)
        Me.Button_Zwin.TabIndex = 28
        Me.ToolTip1.SetToolTip(Me.Button_Zwin, "Zwiń zestawy")
        Me.Button_Zwin.UseVisualStyleBackColor = False
        '
        'Button_Rozwin
        '
        Me.Button_Rozwin.BackColor = System.Drawing.Color.Transparent
        Me.Button_Rozwin.BackgroundImage = CType(resources.GetObject("Button_Rozwin.BackgroundImage"), System.Drawing.Image)
        Me.Button_Rozwin.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Rozwin.FlatAppearance.BorderSize = 0
        Me.Button_Rozwin.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_Rozwin.Image = Global.JK_EPREL.My.Resources.Resources.ROZWIN
        Me.Button_Rozwin.Location = New System.Drawing.Point(17, 18)
        Me.Button_Rozwin.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.Button_Rozwin.Name = "Button_Rozwin"
        Me.Button_Rozwin.Size = New System.Drawing.Size(47, 47)
        Me.Button_Rozwin.TabIndex = 27
        Me.ToolTip1.SetToolTip(Me.Button_Rozwin, "Rozwiń zestawy")
        Me.Button_Rozwin.UseVisualStyleBackColor = False
        '
        'Button_Operator
        '
        Me.Button_Operator.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Operator.BackColor = System.Drawing.Color.Transparent
        Me.Button_Operator.BackgroundImage = CType(resources.GetObject("Button_Operator.BackgroundImage"), System.Drawing.Image)
        Me.Button_Operator.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Operator.FlatAppearance.BorderSize = 0
        Me.Button_Operator.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_Operator.Image = Global.JK_EPREL.My.Resources.Resources.LOGOWANIE
        Me.Button_Operator.Location = New System.Drawing.Point(340, 19)
        Me.Button_Operator.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.Button_Operator.Name = "Button_Operator"
        Me.Button_Operator.Size = New System.Drawing.Size(135, 47)
        Me.Button_Operator.TabIndex = 18
        Me.Button_Operator.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.Button_Operator.UseVisualStyleBackColor = False
        Me.Button_Operator.Visible = False
        '
        'Button_Anuluj_Zmiany
        '
        Me.Button_Anuluj_Zmiany.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Anuluj_Zmiany.BackColor = System.Drawing.Color.Transparent
        Me.Button_Anuluj_Zmiany.BackgroundImage = CType(resources.GetObject("Button_Anuluj_Zmiany.BackgroundImage"), System.Drawing.Image)
        Me.Button_Anuluj_Zmiany.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Anuluj_Zmiany.FlatAppearance.BorderSize = 0
        Me.Button_Anuluj_Zmiany.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_Anuluj_Zmiany.Image = CType(resources.GetObject("Button_Anuluj_Zmiany.Image"), System.Drawing.Image)
        Me.Button_Anuluj_Zmiany.Location = New System.Drawing.Point(633, 18)
        Me.Button_Anuluj_Zmiany.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.Button_Anuluj_Zmiany.Name = "Button_Anuluj_Zmiany"
        Me.Button_Anuluj_Zmiany.Size = New System.Drawing.Size(47, 47)
        Me.Button_Anuluj_Zmiany.TabIndex = 16
        Me.ToolTip1.SetToolTip(Me.Button_Anuluj_Zmiany, "Anuluj zmiany")
        Me.Button_Anuluj_Zmiany.UseVisualStyleBackColor = False
        '
        'Button_Generuj
        '
        Me.Button_Generuj.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Generuj.BackColor = System.Drawing.Color.Transparent
        Me.Button_Generuj.BackgroundImage = CType(resources.GetObject("Button_Generuj.BackgroundImage"), System.Drawing.Image)
        Me.Button_Generuj.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Generuj.FlatAppearance.BorderSize = 0
        Me.Button_Generuj.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_Generuj.Image = CType(resources.GetObject("Button_Generuj.Image"), System.Drawing.Image)
        Me.Button_Generuj.Location = New System.Drawing.Point(1001, 18)
        Me.Button_Generuj.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.Button_Generuj.Name = "Button_Generuj"
        Me.Button_Generuj.Size = New System.Drawing.Size(47, 47)
        Me.Button_Generuj.TabIndex = 20
        Me.ToolTip1.SetToolTip(Me.Button_Generuj, "Generuj plik XML")
        Me.Button_Generuj.UseVisualStyleBackColor = False
        '
        'GroupBox_Zestaw_Danych
        '
        Me.GroupBox_Zestaw_Danych.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox_Zestaw_Danych.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox_Zestaw_Danych.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.GroupBox_Zestaw_Danych.Controls.Add(Me.TreeView1)
        Me.GroupBox_Zestaw_Danych.Location = New System.Drawing.Point(12, 33)
        Me.GroupBox_Zestaw_Danych.Margin = New System.Windows.Forms.Padding(0)
        Me.GroupBox_Zestaw_Danych.Name = "GroupBox_Zestaw_Danych"
        Me.GroupBox_Zestaw_Danych.Size = New System.Drawing.Size(551, 619)
        Me.GroupBox_Zestaw_Danych.TabIndex = 10
        Me.GroupBox_Zestaw_Danych.TabStop = False
        Me.GroupBox_Zestaw_Danych.Text = "Zestawy danych"
        '
        'TreeView1
        '
        Me.TreeView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TreeView1.BackColor = System.Drawing.Color.White
        Me.TreeView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TreeView1.HideSelection = False
        Me.TreeView1.Location = New System.Drawing.Point(6, 16)
        Me.TreeView1.Name = "TreeView1"
        TreeNode1.Name = "Node_0_2_1_1"
        TreeNode1.Text = "Dokumentacja"
        TreeNode2.Name = "Node_0_2_1_2"
        TreeNode2.Text = "Opis modelu"
        TreeNode3.Name = "Node_0_2_1"
        TreeNode3.Tag = "MODEL"
        TreeNode3.Text = "Model 2 [AA013-03-20] (kod towaru z Optimy)"
        TreeNode4.Name = "Node_0_2"
        TreeNode4.Tag = "ZESTAW"
        TreeNode4.Text = "Zestaw nr 2 [Wysłany][2019-05-06]"
        TreeNode5.Name = "Node_0_1_1_1_1"
        TreeNode5.Text = "Typ działania [REGISTER_PRODUCT_MODEL]"
        TreeNode6.Name = "Node_0_1_1_1_2"
        TreeNode6.Text = "Rozporządzenie (UE) [EU_1059_2010]"
        TreeNode7.Name = "Node_0_1_1_1_3"
        TreeNode7.Text = "Data rozpoczęcia sprzedaży [2019-01-01]"
        TreeNode8.Name = "Node_0_1_1_1_4"
        TreeNode8.Text = "Data zakończenia sprzedaży [BRAK](optional)"
        TreeNode9.Name = "Node_0_1_1_1_5"
        TreeNode9.Text = "Grupa produktowa [Electrical lamps]"
        TreeNode10.Name = "Node_0_1_1_1_6"
        TreeNode10.Text = "czy generować etykietę [TRUE]"
        TreeNode11.Name = "Node_0_1_1_1_7"
        TreeNode11.Text = "Ref. znaku towarowego"
        TreeNode12.Name = "Node_0_1_1_1_8"
        TreeNode12.Text = "Nazwa dostawcy lub znak towarowy [SUPPLIER_NAME_OR_TRADEMARK]"
        TreeNode13.Name = "Node_0_1_1_1_9"
        TreeNode13.Text = "Ważone zużycie energii [10 kW]"
        TreeNode14.Name = "Node_0_1_1_1_10"
        TreeNode14.Text = "Klasa energetyczna [A +++]"
        TreeNode15.Name = "Node_0_1_1_1"
        TreeNode15.Text = "Opis modelu"
        TreeNode16.Name = "Node_0_1_1_2_1"
        TreeNode16.Text = "CALCULATIONS [c:\dokument_2.pdf]"
        TreeNode17.Name = "Node_0_1_1_2_2"
        TreeNode17.Text = "GENERAL_DESCRIPTION [c:\dokument_23.pdf]"
        TreeNode18.Name = "Node_0_1_1_2_3"
        TreeNode18.Text = "MESURED_TECHNICAL_PARAMETERS [c:\dokument_23.pdf]"
        TreeNode19.Name = "Node_0_1_1_2_4"
        TreeNode19.Text = "REFERENCES_TO_HARMONISED_STANDARDS [c:\dokument_123.pdf]"
        TreeNode20.Name = "Node_0_1_1_2_5"
        TreeNode20.Text = "SPECIFIC_PRECAUTIONS [c:\dokument_13.pdf]"
        TreeNode21.Name = "Node_0_1_1_2_6"
        TreeNode21.Text = "TESTING_CONDITIONS [c:\dokument_123.pdf]"
        TreeNode22.Name = "Node_0_1_1_2"
        TreeNode22.Text = "Dokumentacja"
        TreeNode23.Name = "Node_0_1_1"
        TreeNode23.Tag = "MODEL"
        TreeNode23.Text = "Model [LP XX0][01-006-013-03-20] - Status [Kompletny / Nie kompletny] Nr Eprel [45333]"
        TreeNode24.Name = "Node_0_1_2_1"
        TreeNode24.Text = "Opis modelu"
        TreeNode25.Name = "Node_0_1_2_2"
        TreeNode25.Text = "Dokumentacja"
        TreeNode26.Name = "Node_0_1_2"
        TreeNode26.Tag = "MODEL"
        TreeNode26.Text = "Model [LP AAAAAXX0][01-003336-013-03-20] - Status [Kompletny / Nie kompletny] Nr Eprel [45333333]"
        TreeNode27.Name = "Node_0_1"
        TreeNode27.Tag = "ZESTAW"
        TreeNode27.Text = "Zestaw nr 1 [Do wysłania][2019-06-04][REQUEST_ID]"
        TreeNode28.Name = "Node0"
        TreeNode28.Tag = New Object() {"ZESTAWY", 0}
        TreeNode28.Text = "Zestawy danych"
        Me.TreeView1.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode28})
        Me.TreeView1.ShowNodeToolTips = True
        Me.TreeView1.Size = New System.Drawing.Size(539, 596)
        Me.TreeView1.TabIndex = 0
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "DOKUMENT.ico")
        Me.ImageList1.Images.SetKeyName(1, "DOKUMENT_do.ico")
        Me.ImageList1.Images.SetKeyName(2, "DOKUMENTY.ico")
        Me.ImageList1.Images.SetKeyName(3, "DOKUMENTY_PRACOWNIKA.ico")
        Me.ImageList1.Images.SetKeyName(4, "Dokumenty_Samochodu.ico")
        Me.ImageList1.Images.SetKeyName(5, "Dokumenty_Trasy.ico")
        Me.ImageList1.Images.SetKeyName(6, "DOKUMENTY_ZASOBOW.ico")
        Me.ImageList1.Images.SetKeyName(7, "DOWN_DOWN.ico")
        Me.ImageList1.Images.SetKeyName(8, "DP.ico")
        '
        'GroupBox_Model
        '
        Me.GroupBox_Model.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox_Model.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox_Model.Controls.Add(Me.Button_Uzupelnij_Z_OPT)
        Me.GroupBox_Model.Controls.Add(Me.Button_Towary_OPT)
        Me.GroupBox_Model.Controls.Add(Me.ComboBox_TwrOPT)
        Me.GroupBox_Model.Controls.Add(Me.Label20)
        Me.GroupBox_Model.Controls.Add(Me.Label17)
        Me.GroupBox_Model.Controls.Add(Me.TextBox_Zuzycie)
        Me.GroupBox_Model.Controls.Add(Me.Label16)
        Me.GroupBox_Model.Controls.Add(Me.Label15)
        Me.GroupBox_Model.Controls.Add(Me.Label13)
        Me.GroupBox_Model.Controls.Add(Me.Label12)
        Me.GroupBox_Model.Controls.Add(Me.Label14)
        Me.GroupBox_Model.Controls.Add(Me.Label11)
        Me.GroupBox_Model.Controls.Add(Me.Label10)
        Me.GroupBox_Model.Controls.Add(Me.ComboBox_Klasa)
        Me.GroupBox_Model.Controls.Add(Me.CheckBox_Generuj_Label)
        Me.GroupBox_Model.Controls.Add(Me.TextBox_Nazwa_Dostawcy)
        Me.GroupBox_Model.Controls.Add(Me.ComboBox_Grupa)
        Me.GroupBox_Model.Controls.Add(Me.TextBox_Ref_Znaku_Tow)
        Me.GroupBox_Model.Controls.Add(Me.DateTimePicker_Data_DO)
        Me.GroupBox_Model.Controls.Add(Me.DateTimePicker_Data_OD)
        Me.GroupBox_Model.Controls.Add(Me.TextBox_Rozp_UE)
        Me.GroupBox_Model.Controls.Add(Me.Label9)
        Me.GroupBox_Model.Controls.Add(Me.ComboBox_Typ_Dzialania)
        Me.GroupBox_Model.Controls.Add(Me.Label8)
        Me.GroupBox_Model.Controls.Add(Me.GroupBox_Dokumentacja)
        Me.GroupBox_Model.Location = New System.Drawing.Point(566, 138)
        Me.GroupBox_Model.Name = "GroupBox_Model"
        Me.GroupBox_Model.Size = New System.Drawing.Size(500, 514)
        Me.GroupBox_Model.TabIndex = 16
        Me.GroupBox_Model.TabStop = False
        Me.GroupBox_Model.Text = "Model"
        '
        'Button_Uzupelnij_Z_OPT
        '
        Me.Button_Uzupelnij_Z_OPT.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Uzupelnij_Z_OPT.BackColor = System.Drawing.Color.Transparent
        Me.Button_Uzupelnij_Z_OPT.BackgroundImage = CType(resources.GetObject("Button_Uzupelnij_Z_OPT.BackgroundImage"), System.Drawing.Image)
        Me.Button_Uzupelnij_Z_OPT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Uzupelnij_Z_OPT.FlatAppearance.BorderSize = 0
        Me.Button_Uzupelnij_Z_OPT.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_Uzupelnij_Z_OPT.Image = CType(resources.GetObject("Button_Uzupelnij_Z_OPT.Image"), System.Drawing.Image)
        Me.Button_Uzupelnij_Z_OPT.Location = New System.Drawing.Point(459, 165)
        Me.Button_Uzupelnij_Z_OPT.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.Button_Uzupelnij_Z_OPT.Name = "Button_Uzupelnij_Z_OPT"
        Me.Button_Uzupelnij_Z_OPT.Size = New System.Drawing.Size(35, 35)
        Me.Button_Uzupelnij_Z_OPT.TabIndex = 43
        Me.ToolTip1.SetToolTip(Me.Button_Uzupelnij_Z_OPT, "Uzupełnij dane na podstawie informacji o towarze w Optimie")
        Me.Button_Uzupelnij_Z_OPT.UseVisualStyleBackColor = False
        '
        'Button_Towary_OPT
        '
        Me.Button_Towary_OPT.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Towary_OPT.BackColor = System.Drawing.Color.Transparent
        Me.Button_Towary_OPT.BackgroundImage = CType(resources.GetObject("Button_Towary_OPT.BackgroundImage"), System.Drawing.Image)
        Me.Button_Towary_OPT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Towary_OPT.FlatAppearance.BorderSize = 0
        Me.Button_Towary_OPT.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_Towary_OPT.Image = Global.JK_EPREL.My.Resources.Resources.ZASOBY
        Me.Button_Towary_OPT.Location = New System.Drawing.Point(421, 165)
        Me.Button_Towary_OPT.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.Button_Towary_OPT.Name = "Button_Towary_OPT"
        Me.Button_Towary_OPT.Size = New System.Drawing.Size(35, 35)
        Me.Button_Towary_OPT.TabIndex = 34
        Me.ToolTip1.SetToolTip(Me.Button_Towary_OPT, "Pokaż listę towarów w Optimie")
        Me.Button_Towary_OPT.UseVisualStyleBackColor = False
        '
        'ComboBox_TwrOPT
        '
        Me.ComboBox_TwrOPT.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBox_TwrOPT.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ComboBox_TwrOPT.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox_TwrOPT.FormattingEnabled = True
        Me.ComboBox_TwrOPT.Location = New System.Drawing.Point(195, 179)
        Me.ComboBox_TwrOPT.Name = "ComboBox_TwrOPT"
        Me.ComboBox_TwrOPT.Size = New System.Drawing.Size(223, 21)
        Me.ComboBox_TwrOPT.TabIndex = 42
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(9, 182)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(73, 13)
        Me.Label20.TabIndex = 41
        Me.Label20.Text = "Kod w Optime"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(7, 286)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(100, 13)
        Me.Label17.TabIndex = 39
        Me.Label17.Text = "Klasa energetyczna"
        '
        'TextBox_Zuzycie
        '
        Me.TextBox_Zuzycie.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_Zuzycie.Location = New System.Drawing.Point(195, 257)
        Me.TextBox_Zuzycie.Name = "TextBox_Zuzycie"
        Me.TextBox_Zuzycie.Size = New System.Drawing.Size(299, 20)
        Me.TextBox_Zuzycie.TabIndex = 38
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(9, 260)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(119, 13)
        Me.Label16.TabIndex = 37
        Me.Label16.Text = "Ważone zużycie energii"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(9, 235)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(179, 13)
        Me.Label15.TabIndex = 36
        Me.Label15.Text = "Nazwa dostawcy lub znak towarowy"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(9, 157)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(119, 13)
        Me.Label13.TabIndex = 34
        Me.Label13.Text = "czy generować etykietę"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(9, 132)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(95, 13)
        Me.Label12.TabIndex = 33
        Me.Label12.Text = "Grupa produktowa"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(9, 209)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(120, 13)
        Me.Label14.TabIndex = 35
        Me.Label14.Text = "Ref. znaku towarowego"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(9, 109)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(146, 13)
        Me.Label11.TabIndex = 32
        Me.Label11.Text = "Data zakończenia sprzedaży "
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(9, 83)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(140, 13)
        Me.Label10.TabIndex = 31
        Me.Label10.Text = "Data rozpoczęcia sprzedaży"
        '
        'ComboBox_Klasa
        '
        Me.ComboBox_Klasa.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBox_Klasa.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ComboBox_Klasa.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox_Klasa.FormattingEnabled = True
        Me.ComboBox_Klasa.Items.AddRange(New Object() {"A+++", "A++", "A+", "A", "B", "C", "D", "E"})
        Me.ComboBox_Klasa.Location = New System.Drawing.Point(195, 283)
        Me.ComboBox_Klasa.Name = "ComboBox_Klasa"
        Me.ComboBox_Klasa.Size = New System.Drawing.Size(299, 21)
        Me.ComboBox_Klasa.TabIndex = 30
        '
        'CheckBox_Generuj_Label
        '
        Me.CheckBox_Generuj_Label.Location = New System.Drawing.Point(195, 156)
        Me.CheckBox_Generuj_Label.Name = "CheckBox_Generuj_Label"
        Me.CheckBox_Generuj_Label.Size = New System.Drawing.Size(122, 17)
        Me.CheckBox_Generuj_Label.TabIndex = 27
        Me.CheckBox_Generuj_Label.Text = "Nie"
        Me.CheckBox_Generuj_Label.UseVisualStyleBackColor = True
        '
        'TextBox_Nazwa_Dostawcy
        '
        Me.TextBox_Nazwa_Dostawcy.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_Nazwa_Dostawcy.Location = New System.Drawing.Point(195, 232)
        Me.TextBox_Nazwa_Dostawcy.Name = "TextBox_Nazwa_Dostawcy"
        Me.TextBox_Nazwa_Dostawcy.Size = New System.Drawing.Size(299, 20)
        Me.TextBox_Nazwa_Dostawcy.TabIndex = 29
        '
        'ComboBox_Grupa
        '
        Me.ComboBox_Grupa.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBox_Grupa.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ComboBox_Grupa.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox_Grupa.FormattingEnabled = True
        Me.ComboBox_Grupa.Items.AddRange(New Object() {"Electrical lamps"})
        Me.ComboBox_Grupa.Location = New System.Drawing.Point(195, 129)
        Me.ComboBox_Grupa.Name = "ComboBox_Grupa"
        Me.ComboBox_Grupa.Size = New System.Drawing.Size(299, 21)
        Me.ComboBox_Grupa.TabIndex = 26
        '
        'TextBox_Ref_Znaku_Tow
        '
        Me.TextBox_Ref_Znaku_Tow.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_Ref_Znaku_Tow.Location = New System.Drawing.Point(195, 206)
        Me.TextBox_Ref_Znaku_Tow.Name = "TextBox_Ref_Znaku_Tow"
        Me.TextBox_Ref_Znaku_Tow.Size = New System.Drawing.Size(299, 20)
        Me.TextBox_Ref_Znaku_Tow.TabIndex = 28
        '
        'DateTimePicker_Data_DO
        '
        Me.DateTimePicker_Data_DO.CustomFormat = "yyyy-MM-dd"
        Me.DateTimePicker_Data_DO.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker_Data_DO.Location = New System.Drawing.Point(195, 103)
        Me.DateTimePicker_Data_DO.Name = "DateTimePicker_Data_DO"
        Me.DateTimePicker_Data_DO.ShowCheckBox = True
        Me.DateTimePicker_Data_DO.Size = New System.Drawing.Size(94, 20)
        Me.DateTimePicker_Data_DO.TabIndex = 25
        '
        'DateTimePicker_Data_OD
        '
        Me.DateTimePicker_Data_OD.CustomFormat = "yyyy-MM-dd"
        Me.DateTimePicker_Data_OD.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker_Data_OD.Location = New System.Drawing.Point(195, 77)
        Me.DateTimePicker_Data_OD.Name = "DateTimePicker_Data_OD"
        Me.DateTimePicker_Data_OD.Size = New System.Drawing.Size(94, 20)
        Me.DateTimePicker_Data_OD.TabIndex = 5
        '
        'TextBox_Rozp_UE
        '
        Me.TextBox_Rozp_UE.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_Rozp_UE.Location = New System.Drawing.Point(195, 51)
        Me.TextBox_Rozp_UE.Name = "TextBox_Rozp_UE"
        Me.TextBox_Rozp_UE.Size = New System.Drawing.Size(299, 20)
        Me.TextBox_Rozp_UE.TabIndex = 5
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(9, 54)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(107, 13)
        Me.Label9.TabIndex = 24
        Me.Label9.Text = "Rozporządzenie (UE)"
        '
        'ComboBox_Typ_Dzialania
        '
        Me.ComboBox_Typ_Dzialania.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBox_Typ_Dzialania.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.ComboBox_Typ_Dzialania.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox_Typ_Dzialania.FormattingEnabled = True
        Me.ComboBox_Typ_Dzialania.Items.AddRange(New Object() {"Rejestracja modelu produktu", "Aktualizacja modelu produktu", "Deklaracja daty zakończenia sprzedaży", "Zapowiedź modelu produktu"})
        Me.ComboBox_Typ_Dzialania.Location = New System.Drawing.Point(195, 24)
        Me.ComboBox_Typ_Dzialania.Name = "ComboBox_Typ_Dzialania"
        Me.ComboBox_Typ_Dzialania.Size = New System.Drawing.Size(299, 21)
        Me.ComboBox_Typ_Dzialania.TabIndex = 23
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(9, 27)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(71, 13)
        Me.Label8.TabIndex = 5
        Me.Label8.Text = "Typ działania"
        '
        'GroupBox_Dokumentacja
        '
        Me.GroupBox_Dokumentacja.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox_Dokumentacja.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox_Dokumentacja.Controls.Add(Me.CheckBox_WspolnyZalacznik)
        Me.GroupBox_Dokumentacja.Controls.Add(Me.Button_Zalacznik_6)
        Me.GroupBox_Dokumentacja.Controls.Add(Me.Button_Zalacznik_5)
        Me.GroupBox_Dokumentacja.Controls.Add(Me.Button_Zalacznik_4)
        Me.GroupBox_Dokumentacja.Controls.Add(Me.Button_Zalacznik_3)
        Me.GroupBox_Dokumentacja.Controls.Add(Me.Button_Zalacznik_2)
        Me.GroupBox_Dokumentacja.Controls.Add(Me.TextBox_Zalacznik_6)
        Me.GroupBox_Dokumentacja.Controls.Add(Me.TextBox_Zalacznik_5)
        Me.GroupBox_Dokumentacja.Controls.Add(Me.TextBox_Zalacznik_4)
        Me.GroupBox_Dokumentacja.Controls.Add(Me.TextBox_Zalacznik_3)
        Me.GroupBox_Dokumentacja.Controls.Add(Me.TextBox_Zalacznik_2)
        Me.GroupBox_Dokumentacja.Controls.Add(Me.TextBox_Zalacznik_1)
        Me.GroupBox_Dokumentacja.Controls.Add(Me.Button_Zalacznik_1)
        Me.GroupBox_Dokumentacja.Controls.Add(Me.Label7)
        Me.GroupBox_Dokumentacja.Controls.Add(Me.Label6)
        Me.GroupBox_Dokumentacja.Controls.Add(Me.Label5)
        Me.GroupBox_Dokumentacja.Controls.Add(Me.Label4)
        Me.GroupBox_Dokumentacja.Controls.Add(Me.Label3)
        Me.GroupBox_Dokumentacja.Controls.Add(Me.Label2)
        Me.GroupBox_Dokumentacja.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox_Dokumentacja.Location = New System.Drawing.Point(0, 309)
        Me.GroupBox_Dokumentacja.Margin = New System.Windows.Forms.Padding(0)
        Me.GroupBox_Dokumentacja.Name = "GroupBox_Dokumentacja"
        Me.GroupBox_Dokumentacja.Size = New System.Drawing.Size(500, 205)
        Me.GroupBox_Dokumentacja.TabIndex = 22
        Me.GroupBox_Dokumentacja.TabStop = False
        Me.GroupBox_Dokumentacja.Text = "Dokumentacja"
        '
        'CheckBox_WspolnyZalacznik
        '
        Me.CheckBox_WspolnyZalacznik.AutoSize = True
        Me.CheckBox_WspolnyZalacznik.Checked = True
        Me.CheckBox_WspolnyZalacznik.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_WspolnyZalacznik.Location = New System.Drawing.Point(195, 19)
        Me.CheckBox_WspolnyZalacznik.Name = "CheckBox_WspolnyZalacznik"
        Me.CheckBox_WspolnyZalacznik.Size = New System.Drawing.Size(242, 17)
        Me.CheckBox_WspolnyZalacznik.TabIndex = 23
        Me.CheckBox_WspolnyZalacznik.Text = "Jeden wspólny plik załącznika (dokumentacji)"
        Me.CheckBox_WspolnyZalacznik.UseVisualStyleBackColor = True
        '
        'Button_Zalacznik_6
        '
        Me.Button_Zalacznik_6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Zalacznik_6.BackColor = System.Drawing.Color.Transparent
        Me.Button_Zalacznik_6.BackgroundImage = CType(resources.GetObject("Button_Zalacznik_6.BackgroundImage"), System.Drawing.Image)
        Me.Button_Zalacznik_6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Zalacznik_6.Enabled = False
        Me.Button_Zalacznik_6.FlatAppearance.BorderSize = 0
        Me.Button_Zalacznik_6.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_Zalacznik_6.Image = Global.JK_EPREL.My.Resources.Resources.IMPORTUJ_16x16
        Me.Button_Zalacznik_6.Location = New System.Drawing.Point(472, 170)
        Me.Button_Zalacznik_6.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.Button_Zalacznik_6.Name = "Button_Zalacznik_6"
        Me.Button_Zalacznik_6.Size = New System.Drawing.Size(22, 22)
        Me.Button_Zalacznik_6.TabIndex = 33
        Me.Button_Zalacznik_6.UseVisualStyleBackColor = False
        '
        'Button_Zalacznik_5
        '
        Me.Button_Zalacznik_5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Zalacznik_5.BackColor = System.Drawing.Color.Transparent
        Me.Button_Zalacznik_5.BackgroundImage = CType(resources.GetObject("Button_Zalacznik_5.BackgroundImage"), System.Drawing.Image)
        Me.Button_Zalacznik_5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Zalacznik_5.Enabled = False
        Me.Button_Zalacznik_5.FlatAppearance.BorderSize = 0
        Me.Button_Zalacznik_5.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_Zalacznik_5.Image = Global.JK_EPREL.My.Resources.Resources.IMPORTUJ_16x16
        Me.Button_Zalacznik_5.Location = New System.Drawing.Point(472, 144)
        Me.Button_Zalacznik_5.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.Button_Zalacznik_5.Name = "Button_Zalacznik_5"
        Me.Button_Zalacznik_5.Size = New System.Drawing.Size(22, 22)
        Me.Button_Zalacznik_5.TabIndex = 32
        Me.Button_Zalacznik_5.UseVisualStyleBackColor = False
        '
        'Button_Zalacznik_4
        '
        Me.Button_Zalacznik_4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Zalacznik_4.BackColor = System.Drawing.Color.Transparent
        Me.Button_Zalacznik_4.BackgroundImage = CType(resources.GetObject("Button_Zalacznik_4.BackgroundImage"), System.Drawing.Image)
        Me.Button_Zalacznik_4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Zalacznik_4.Enabled = False
        Me.Button_Zalacznik_4.FlatAppearance.BorderSize = 0
        Me.Button_Zalacznik_4.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_Zalacznik_4.Image = Global.JK_EPREL.My.Resources.Resources.IMPORTUJ_16x16
        Me.Button_Zalacznik_4.Location = New System.Drawing.Point(472, 118)
        Me.Button_Zalacznik_4.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.Button_Zalacznik_4.Name = "Button_Zalacznik_4"
        Me.Button_Zalacznik_4.Size = New System.Drawing.Size(22, 22)
        Me.Button_Zalacznik_4.TabIndex = 31
        Me.Button_Zalacznik_4.UseVisualStyleBackColor = False
        '
        'Button_Zalacznik_3
        '
        Me.Button_Zalacznik_3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Zalacznik_3.BackColor = System.Drawing.Color.Transparent
        Me.Button_Zalacznik_3.BackgroundImage = CType(resources.GetObject("Button_Zalacznik_3.BackgroundImage"), System.Drawing.Image)
        Me.Button_Zalacznik_3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Zalacznik_3.Enabled = False
        Me.Button_Zalacznik_3.FlatAppearance.BorderSize = 0
        Me.Button_Zalacznik_3.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_Zalacznik_3.Image = Global.JK_EPREL.My.Resources.Resources.IMPORTUJ_16x16
        Me.Button_Zalacznik_3.Location = New System.Drawing.Point(472, 94)
        Me.Button_Zalacznik_3.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.Button_Zalacznik_3.Name = "Button_Zalacznik_3"
        Me.Button_Zalacznik_3.Size = New System.Drawing.Size(22, 22)
        Me.Button_Zalacznik_3.TabIndex = 30
        Me.Button_Zalacznik_3.UseVisualStyleBackColor = False
        '
        'Button_Zalacznik_2
        '
        Me.Button_Zalacznik_2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Zalacznik_2.BackColor = System.Drawing.Color.Transparent
        Me.Button_Zalacznik_2.BackgroundImage = CType(resources.GetObject("Button_Zalacznik_2.BackgroundImage"), System.Drawing.Image)
        Me.Button_Zalacznik_2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Zalacznik_2.Enabled = False
        Me.Button_Zalacznik_2.FlatAppearance.BorderSize = 0
        Me.Button_Zalacznik_2.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_Zalacznik_2.Image = Global.JK_EPREL.My.Resources.Resources.IMPORTUJ_16x16
        Me.Button_Zalacznik_2.Location = New System.Drawing.Point(472, 68)
        Me.Button_Zalacznik_2.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.Button_Zalacznik_2.Name = "Button_Zalacznik_2"
        Me.Button_Zalacznik_2.Size = New System.Drawing.Size(22, 22)
        Me.Button_Zalacznik_2.TabIndex = 29
        Me.Button_Zalacznik_2.UseVisualStyleBackColor = False
        '
        'TextBox_Zalacznik_6
        '
        Me.TextBox_Zalacznik_6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_Zalacznik_6.Enabled = False
        Me.TextBox_Zalacznik_6.Location = New System.Drawing.Point(195, 170)
        Me.TextBox_Zalacznik_6.Name = "TextBox_Zalacznik_6"
        Me.TextBox_Zalacznik_6.Size = New System.Drawing.Size(274, 20)
        Me.TextBox_Zalacznik_6.TabIndex = 28
        '
        'TextBox_Zalacznik_5
        '
        Me.TextBox_Zalacznik_5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_Zalacznik_5.Enabled = False
        Me.TextBox_Zalacznik_5.Location = New System.Drawing.Point(195, 144)
        Me.TextBox_Zalacznik_5.Name = "TextBox_Zalacznik_5"
        Me.TextBox_Zalacznik_5.Size = New System.Drawing.Size(274, 20)
        Me.TextBox_Zalacznik_5.TabIndex = 27
        '
        'TextBox_Zalacznik_4
        '
        Me.TextBox_Zalacznik_4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_Zalacznik_4.Enabled = False
        Me.TextBox_Zalacznik_4.Location = New System.Drawing.Point(195, 118)
        Me.TextBox_Zalacznik_4.Name = "TextBox_Zalacznik_4"
        Me.TextBox_Zalacznik_4.Size = New System.Drawing.Size(274, 20)
        Me.TextBox_Zalacznik_4.TabIndex = 26
        '
        'TextBox_Zalacznik_3
        '
        Me.TextBox_Zalacznik_3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_Zalacznik_3.Enabled = False
        Me.TextBox_Zalacznik_3.Location = New System.Drawing.Point(195, 94)
        Me.TextBox_Zalacznik_3.Name = "TextBox_Zalacznik_3"
        Me.TextBox_Zalacznik_3.Size = New System.Drawing.Size(274, 20)
        Me.TextBox_Zalacznik_3.TabIndex = 25
        '
        'TextBox_Zalacznik_2
        '
        Me.TextBox_Zalacznik_2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_Zalacznik_2.Enabled = False
        Me.TextBox_Zalacznik_2.Location = New System.Drawing.Point(195, 68)
        Me.TextBox_Zalacznik_2.Name = "TextBox_Zalacznik_2"
        Me.TextBox_Zalacznik_2.Size = New System.Drawing.Size(274, 20)
        Me.TextBox_Zalacznik_2.TabIndex = 24
        '
        'TextBox_Zalacznik_1
        '
        Me.TextBox_Zalacznik_1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_Zalacznik_1.Location = New System.Drawing.Point(195, 42)
        Me.TextBox_Zalacznik_1.Name = "TextBox_Zalacznik_1"
        Me.TextBox_Zalacznik_1.Size = New System.Drawing.Size(274, 20)
        Me.TextBox_Zalacznik_1.TabIndex = 23
        '
        'Button_Zalacznik_1
        '
        Me.Button_Zalacznik_1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Zalacznik_1.BackColor = System.Drawing.Color.Transparent
        Me.Button_Zalacznik_1.BackgroundImage = CType(resources.GetObject("Button_Zalacznik_1.BackgroundImage"), System.Drawing.Image)
        Me.Button_Zalacznik_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Zalacznik_1.FlatAppearance.BorderSize = 0
        Me.Button_Zalacznik_1.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_Zalacznik_1.Image = Global.JK_EPREL.My.Resources.Resources.IMPORTUJ_16x16
        Me.Button_Zalacznik_1.Location = New System.Drawing.Point(472, 42)
        Me.Button_Zalacznik_1.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.Button_Zalacznik_1.Name = "Button_Zalacznik_1"
        Me.Button_Zalacznik_1.Size = New System.Drawing.Size(22, 22)
        Me.Button_Zalacznik_1.TabIndex = 22
        Me.Button_Zalacznik_1.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(9, 176)
        Me.Label7.Margin = New System.Windows.Forms.Padding(3)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(93, 13)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Testing conditions"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(9, 150)
        Me.Label6.Margin = New System.Windows.Forms.Padding(3)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(103, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Specific precautions"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(9, 124)
        Me.Label5.Margin = New System.Windows.Forms.Padding(3)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(180, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "References to harmonised standards"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(9, 100)
        Me.Label4.Margin = New System.Windows.Forms.Padding(3)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(155, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Measured technical parameters"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 74)
        Me.Label3.Margin = New System.Windows.Forms.Padding(3)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(98, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "General description"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 48)
        Me.Label2.Margin = New System.Windows.Forms.Padding(3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Calculations"
        '
        'GroupBox_Zestaw
        '
        Me.GroupBox_Zestaw.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox_Zestaw.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox_Zestaw.Controls.Add(Me.Button_Odblokuj)
        Me.GroupBox_Zestaw.Controls.Add(Me.Label_Status_Zestawu)
        Me.GroupBox_Zestaw.Controls.Add(Me.CheckBox_Anulowany)
        Me.GroupBox_Zestaw.Controls.Add(Me.Label19)
        Me.GroupBox_Zestaw.Controls.Add(Me.Label18)
        Me.GroupBox_Zestaw.Controls.Add(Me.TextBox_Nazwa_Zestawu)
        Me.GroupBox_Zestaw.Controls.Add(Me.DateTimePicker_Data_Generowania)
        Me.GroupBox_Zestaw.Controls.Add(Me.CheckBox_Zestaw_Zablokowany)
        Me.GroupBox_Zestaw.Controls.Add(Me.Label1)
        Me.GroupBox_Zestaw.Location = New System.Drawing.Point(566, 33)
        Me.GroupBox_Zestaw.Name = "GroupBox_Zestaw"
        Me.GroupBox_Zestaw.Size = New System.Drawing.Size(500, 103)
        Me.GroupBox_Zestaw.TabIndex = 17
        Me.GroupBox_Zestaw.TabStop = False
        Me.GroupBox_Zestaw.Text = "Zestaw"
        '
        'Button_Odblokuj
        '
        Me.Button_Odblokuj.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Odblokuj.BackColor = System.Drawing.Color.Transparent
        Me.Button_Odblokuj.BackgroundImage = CType(resources.GetObject("Button_Odblokuj.BackgroundImage"), System.Drawing.Image)
        Me.Button_Odblokuj.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Odblokuj.FlatAppearance.BorderSize = 0
        Me.Button_Odblokuj.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_Odblokuj.Image = Global.JK_EPREL.My.Resources.Resources.KLODKA_ZIELONA_16x16
        Me.Button_Odblokuj.Location = New System.Drawing.Point(472, 73)
        Me.Button_Odblokuj.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.Button_Odblokuj.Name = "Button_Odblokuj"
        Me.Button_Odblokuj.Size = New System.Drawing.Size(22, 22)
        Me.Button_Odblokuj.TabIndex = 23
        Me.ToolTip1.SetToolTip(Me.Button_Odblokuj, "Odblokuj do ponownej wysyłki")
        Me.Button_Odblokuj.UseVisualStyleBackColor = False
        '
        'Label_Status_Zestawu
        '
        Me.Label_Status_Zestawu.BackColor = System.Drawing.Color.White
        Me.Label_Status_Zestawu.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Status_Zestawu.Location = New System.Drawing.Point(195, 73)
        Me.Label_Status_Zestawu.Name = "Label_Status_Zestawu"
        Me.Label_Status_Zestawu.Size = New System.Drawing.Size(274, 20)
        Me.Label_Status_Zestawu.TabIndex = 8
        Me.Label_Status_Zestawu.Text = "Do wysłania"
        Me.Label_Status_Zestawu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBox_Anulowany
        '
        Me.CheckBox_Anulowany.AutoSize = True
        Me.CheckBox_Anulowany.Location = New System.Drawing.Point(416, 50)
        Me.CheckBox_Anulowany.Name = "CheckBox_Anulowany"
        Me.CheckBox_Anulowany.Size = New System.Drawing.Size(78, 17)
        Me.CheckBox_Anulowany.TabIndex = 7
        Me.CheckBox_Anulowany.Text = "Anulowany"
        Me.CheckBox_Anulowany.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(9, 76)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(79, 13)
        Me.Label19.TabIndex = 6
        Me.Label19.Text = "Status zestawu"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(9, 53)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(94, 13)
        Me.Label18.TabIndex = 5
        Me.Label18.Text = "Data generowania"
        '
        'TextBox_Nazwa_Zestawu
        '
        Me.TextBox_Nazwa_Zestawu.Location = New System.Drawing.Point(195, 21)
        Me.TextBox_Nazwa_Zestawu.Name = "TextBox_Nazwa_Zestawu"
        Me.TextBox_Nazwa_Zestawu.Size = New System.Drawing.Size(299, 20)
        Me.TextBox_Nazwa_Zestawu.TabIndex = 4
        '
        'DateTimePicker_Data_Generowania
        '
        Me.DateTimePicker_Data_Generowania.CustomFormat = "yyyy-MM-dd"
        Me.DateTimePicker_Data_Generowania.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker_Data_Generowania.Location = New System.Drawing.Point(195, 47)
        Me.DateTimePicker_Data_Generowania.Name = "DateTimePicker_Data_Generowania"
        Me.DateTimePicker_Data_Generowania.Size = New System.Drawing.Size(83, 20)
        Me.DateTimePicker_Data_Generowania.TabIndex = 3
        '
        'CheckBox_Zestaw_Zablokowany
        '
        Me.CheckBox_Zestaw_Zablokowany.AutoSize = True
        Me.CheckBox_Zestaw_Zablokowany.Location = New System.Drawing.Point(312, 50)
        Me.CheckBox_Zestaw_Zablokowany.Name = "CheckBox_Zestaw_Zablokowany"
        Me.CheckBox_Zestaw_Zablokowany.Size = New System.Drawing.Size(88, 17)
        Me.CheckBox_Zestaw_Zablokowany.TabIndex = 1
        Me.CheckBox_Zestaw_Zablokowany.Text = "zablokowany"
        Me.CheckBox_Zestaw_Zablokowany.UseVisualStyleBackColor = True
        Me.CheckBox_Zestaw_Zablokowany.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(82, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Nazwa zestawu"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1078, 759)
        Me.Controls.Add(Me.GroupBox_Zestaw)
        Me.Controls.Add(Me.GroupBox_Model)
        Me.Controls.Add(Me.GroupBox_Zestaw_Danych)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(753, 602)
        Me.Name = "Form1"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.Text = "JK_EPREL"
        Me.Controls.SetChildIndex(Me.GroupBox1, 0)
        Me.Controls.SetChildIndex(Me.GroupBox_Zestaw_Danych, 0)
        Me.Controls.SetChildIndex(Me.GroupBox_Model, 0)
        Me.Controls.SetChildIndex(Me.GroupBox_Zestaw, 0)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox_Zestaw_Danych.ResumeLayout(False)
        Me.GroupBox_Model.ResumeLayout(False)
        Me.GroupBox_Model.PerformLayout()
        Me.GroupBox_Dokumentacja.ResumeLayout(False)
        Me.GroupBox_Dokumentacja.PerformLayout()
        Me.GroupBox_Zestaw.ResumeLayout(False)
        Me.GroupBox_Zestaw.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
