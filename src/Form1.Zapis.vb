' Saves what the editor shows into the dbo.JK_EPREL_ZES and dbo.JK_EPREL_MOD tables and shows the
' same values in TreeView1. Two form-level flags steer the save. _Nowy_Zestaw makes it insert a
' ZESTAW row and then hand over to Button_Dodaj_Model_Click. _Nowy_Model makes it insert a MODEL
' row under the current ZESTAW instead of updating the selected one. Each ZESTAW or MODEL node
' carries a two-item Tag holding a kind string and the row id, and that id is what later UPDATE
' statements target, while child nodes get hierarchical Names so the edit path can find them again
' with Nodes.Find.
Imports JK_Bibliotekax_4.Module_JK_Tabele

Imports System.Security.Cryptography
Imports Ionic.Zip

Partial Public Class Form1
    Inherits JK_Bibliotekax_4.Form_Pusta

    ''' <summary>
    ''' Handles the save button in three cases chosen by the flags: insert a new ZESTAW and chain
    ''' on; or update the ZESTAW and then either insert a new MODEL beneath it or update the
    ''' selected MODEL. Each SQL text is built by concatenation. Each free-text value has its single
    ''' quotes doubled and is wrapped as an N'...' Unicode literal. Check boxes go in as 1 or 0 and
    ''' dates as yyyy-MM-dd text.
    ''' </summary>
    Private Sub Button_Zapisz_Click(sender As Object, e As EventArgs) Handles Button_Zapisz.Click
        ' Reused for each SQL fragment, either the value list of an insert or the SET list of an
        ' update.
        Dim Zapytanie As String = ""
        ' Holds the value returned by Tabela_Insert or Tabela_WykonajPolecenie; after an insert it
        ' becomes the second item of the new node's Tag.
        Dim ID_Zmiany As Integer = 0


        ' Only this branch inserts a ZESTAW; the else branch always updates the ZESTAW row first,
        ' whether or not a model is being added or edited.
        If _Nowy_Zestaw = True Then
            ' Values follow the order of the four columns named in the Tabela_Insert call below.
            ' Example: a name A'B becomes N'A''B', and a ticked CheckBox_Anulowany gives a leading
            ' 1.
            Zapytanie = IIf(CheckBox_Anulowany.Checked, 1, 0) & ",N'" & TextBox_Nazwa_Zestawu.Text.Trim.Replace("'", "''") & "',N'" & Format(DateTimePicker_Data_Generowania.Value, "yyyy-MM-dd") & "',N'" & Label_Status_Zestawu.Text.Trim.Replace("'", "''") & "'"
            ID_Zmiany = Tabela_Insert("dbo.JK_EPREL_ZES", "JK_EPREL_ZES_Anulowany, JK_EPREL_ZES_Nazwa, JK_EPREL_ZES_Data_Generowania, JK_EPREL_ZES_Status", Zapytanie, "JK_EPREL_ZES_ID", "JK_EPREL_ZES_ID", False, 0)

            ' Node text is the name followed by status, date and an optional marker in brackets:
            ' name X with status S gives X[S][yyyy-MM-dd], plus [Anulowany] when
            ' CheckBox_Anulowany is ticked.
            Dim Node_Zestaw As TreeNode = TreeView1.Nodes(0).Nodes.Add(TextBox_Nazwa_Zestawu.Text.Trim & "[" & Label_Status_Zestawu.Text & "]" & "[" & Format(DateTimePicker_Data_Generowania.Value, "yyyy-MM-dd") & "]" & IIf(CheckBox_Anulowany.Checked, "[Anulowany]", ""))
            ' Count is read after Add, so the first ZESTAW under the root is Node_0_1 and the
            ' second Node_0_2. Every model and detail name below is built on this prefix.
            Node_Zestaw.Name = "Node_0_" & TreeView1.Nodes(0).Nodes.Count
            ' Tag(0) tells ZESTAW from MODEL nodes, and Tag(1) is the row id used in the UPDATE
            ' where clauses.
            Node_Zestaw.Tag = {"ZESTAW", ID_Zmiany}
            TreeView1.SelectedNode = Node_Zestaw

            ' Cleared before chaining, so the following save takes the update branch for this
            ' ZESTAW instead of inserting it again.
            _Nowy_Zestaw = False

            ' Hands over to Button_Dodaj_Model_Click while the new ZESTAW node is selected.
            Button_Dodaj_Model_Click(sender, e)
        Else
            Dim Node_Wybrany As TreeNode = TreeView1.SelectedNode
            ' When a MODEL node is selected, the ZESTAW fields belong to its parent, so stepping
            ' up makes both the text change and the UPDATE hit the parent row.
            If Node_Wybrany.Tag(0) = "MODEL" Then Node_Wybrany = Node_Wybrany.Parent


            Node_Wybrany.Text = TextBox_Nazwa_Zestawu.Text.Trim & "[" & Label_Status_Zestawu.Text.Trim & "]" & "[" & Format(DateTimePicker_Data_Generowania.Value, "yyyy-MM-dd") & "]" & IIf(CheckBox_Anulowany.Checked, "[Anulowany]", "")

            Zapytanie = "JK_EPREL_ZES_Anulowany = " & IIf(CheckBox_Anulowany.Checked, 1, 0) & ", JK_EPREL_ZES_Nazwa = N'" & TextBox_Nazwa_Zestawu.Text.Trim.Replace("'", "''") & "', JK_EPREL_ZES_Data_Generowania = N'" & Format(DateTimePicker_Data_Generowania.Value, "yyyy-MM-dd") & "', JK_EPREL_ZES_Status = N'" & Label_Status_Zestawu.Text.Trim.Replace("'", "''") & "'"
            ' The where clause uses the id stored as Tag(1) of the ZESTAW node.
            ID_Zmiany = Tabela_WykonajPolecenie("UPDATE dbo.JK_EPREL_ZES set " & Zapytanie & " where JK_EPREL_ZES_ID = " & Node_Wybrany.Tag(1), False, 0)

            If _Nowy_Model = True Then
                ' Same step up as above: a new MODEL is attached to the ZESTAW that owns the
                ' selection, whether the selection is the ZESTAW itself or one of its models.
                Dim Node_Zestaw As TreeNode = TreeView1.SelectedNode
                If Node_Zestaw.Tag(0) = "MODEL" Then Node_Zestaw = Node_Zestaw.Parent

                ' The first value is the owning ZESTAW id, which fills JK_EPREL_MOD_ZesID. The
                ' twenty values built here must stay in the order of the column list passed to
                ' Tabela_Insert below.
                Zapytanie = Node_Zestaw.Tag(1) & ", "
                Zapytanie = Zapytanie & "N'" & ComboBox_Typ_Dzialania.Text.Replace("'", "''") & "', "
                Zapytanie = Zapytanie & "N'" & TextBox_Rozp_UE.Text.Replace("'", "''") & "', "
                Zapytanie = Zapytanie & "N'" & Format(DateTimePicker_Data_OD.Value, "yyyy-MM-dd") & "', "
                Zapytanie = Zapytanie & "N'" & Format(DateTimePicker_Data_DO.Value, "yyyy-MM-dd") & "', "
                ' The end date is always written. This 1 or 0 records whether its picker was
                ' checked, and the tree shows BRAK instead of the date when it was not.
                Zapytanie = Zapytanie & IIf(DateTimePicker_Data_DO.Checked, 1, 0) & ", "
                Zapytanie = Zapytanie & IIf(CheckBox_Generuj_Label.Checked, 1, 0) & ", "
                Zapytanie = Zapytanie & "N'" & TextBox_Ref_Znaku_Tow.Text.Replace("'", "''") & "', "
                Zapytanie = Zapytanie & "N'" & TextBox_Nazwa_Dostawcy.Text.Replace("'", "''") & "', "
                Zapytanie = Zapytanie & "N'" & ComboBox_TwrOPT.Text.Replace("'", "''") & "', "
                Zapytanie = Zapytanie & "N'" & TextBox_Zuzycie.Text.Replace("'", "''") & "', "
                Zapytanie = Zapytanie & "N'" & ComboBox_Klasa.Text.Replace("'", "''") & "', "
                Zapytanie = Zapytanie & "N'" & ComboBox_Grupa.Text.Replace("'", "''") & "', "
                Zapytanie = Zapytanie & IIf(CheckBox_WspolnyZalacznik.Checked, 1, 0) & ", "
                ' With CheckBox_WspolnyZalacznik ticked, slots 2 to 6 all receive the first
                ' attachment's text, so one file serves all six documents; otherwise each slot
                ' takes its own box. This is the last value, so it has no trailing comma.
                Zapytanie = Zapytanie & "N'" & TextBox_Zalacznik_1.Text.Replace("'", "''") & "', N'" & IIf(CheckBox_WspolnyZalacznik.Checked, TextBox_Zalacznik_1.Text.Replace("'", "''"), TextBox_Zalacznik_2.Text.Replace("'", "''")) & "', N'" & IIf(CheckBox_WspolnyZalacznik.Checked, TextBox_Zalacznik_1.Text.Replace("'", "''"), TextBox_Zalacznik_3.Text.Replace("'", "''")) & "', N'" & IIf(CheckBox_WspolnyZalacznik.Checked, TextBox_Zalacznik_1.Text.Replace("'", "''"), TextBox_Zalacznik_4.Text.Replace("'", "''")) & "', N'" & IIf(CheckBox_WspolnyZalacznik.Checked, TextBox_Zalacznik_1.Text.Replace("'", "''"), TextBox_Zalacznik_5.Text.Replace("'", "''")) & "', N'" & IIf(CheckBox_WspolnyZalacznik.Checked, TextBox_Zalacznik_1.Text.Replace("'", "''"), TextBox_Zalacznik_6.Text.Replace("'", "''")) & "'"

                ID_Zmiany = Tabela_Insert("dbo.JK_EPREL_MOD", "JK_EPREL_MOD_ZesID, JK_EPREL_MOD_Dzialanie, JK_EPREL_MOD_RozporzadzenieUE, JK_EPREL_MOD_Data_OD, JK_EPREL_MOD_Data_DO, JK_EPREL_MOD_Data_DO_jest, JK_EPREL_MOD_Etykieta, JK_EPREL_MOD_RefZnakuTow, JK_EPREL_MOD_NazwaDostawcy, JK_EPREL_MOD_KodOptima, JK_EPREL_MOD_Energia, JK_EPREL_MOD_Klasa, JK_EPREL_MOD_Grupa, JK_EPREL_MOD_Dokumentacja_JedenPlik, JK_EPREL_MOD_Dokumentacja_1, JK_EPREL_MOD_Dokumentacja_2, JK_EPREL_MOD_Dokumentacja_3, JK_EPREL_MOD_Dokumentacja_4, JK_EPREL_MOD_Dokumentacja_5, JK_EPREL_MOD_Dokumentacja_6", Zapytanie, "JK_EPREL_MOD_ID", "JK_EPREL_MOD_ID", False, 0)

                ' The MODEL node name extends its parent's name, and Count is read after Add:
                ' under Node_0_2 the first model is Node_0_2_1.
                Dim Node_Model As TreeNode = Node_Zestaw.Nodes.Add("Model [" & TextBox_Ref_Znaku_Tow.Text.Trim & "][" & ComboBox_TwrOPT.Text & "]")
                Node_Model.Name = Node_Zestaw.Name & "_" & Node_Zestaw.Nodes.Count
                Node_Model.Tag = {"MODEL", ID_Zmiany}

                ' Opis is the model's _1 child and Dokumentacja its _2 child. The update branch
                ' finds them by these suffixes, so the numbering here and there must stay in step.
                Dim Node_M_Opis As TreeNode = Node_Model.Nodes.Add("Opis")
                Node_M_Opis.Name = Node_Model.Name & "_1"

                ' The ten Opis children are numbered _1 to _10 in this order; for example, the
                ' Klasa node under model Node_0_2_1 is Node_0_2_1_1_10. Nodes.Find matches the
                ' whole key, so _1 does not also hit _10.
                Dim Node_M_Opis_Typ_Dzialania As TreeNode = Node_M_Opis.Nodes.Add("Typ działania [" & ComboBox_Typ_Dzialania.Text & "]")
                Node_M_Opis_Typ_Dzialania.Name = Node_M_Opis.Name & "_1"

                Dim Node_M_Opis_Rozp_UE As TreeNode = Node_M_Opis.Nodes.Add("Rozporządzenie (UE) [" & TextBox_Rozp_UE.Text & "]")
                Node_M_Opis_Rozp_UE.Name = Node_M_Opis.Name & "_2"

                Dim Node_M_Opis_Data_Rozp_Sprz As TreeNode = Node_M_Opis.Nodes.Add("Data rozpoczęcia sprzedaży [" & Format(DateTimePicker_Data_OD.Value, "yyyy-MM-dd") & "]")
                Node_M_Opis_Data_Rozp_Sprz.Name = Node_M_Opis.Name & "_3"

                ' Shows BRAK when the end-date picker is unchecked, matching the 0 stored in
                ' JK_EPREL_MOD_Data_DO_jest.
                Dim Node_M_Opis_Data_Zakon_Sprz As TreeNode = Node_M_Opis.Nodes.Add("Data zakończenia sprzedaży [" & IIf(DateTimePicker_Data_DO.Checked, Format(DateTimePicker_Data_DO.Value, "yyyy-MM-dd"), "BRAK") & "](optional)")
                Node_M_Opis_Data_Zakon_Sprz.Name = Node_M_Opis.Name & "_4"

                Dim Node_M_Opis_Grupa_Prod As TreeNode = Node_M_Opis.Nodes.Add("Grupa produktowa [" & ComboBox_Grupa.Text & "]")
                Node_M_Opis_Grupa_Prod.Name = Node_M_Opis.Name & "_5"

                Dim Node_M_Opis_Czy_Generuj_Label As TreeNode = Node_M_Opis.Nodes.Add("czy generować etykietę [" & IIf(CheckBox_Generuj_Label.Checked, "Tak", "Nie") & "]")
                Node_M_Opis_Czy_Generuj_Label.Name = Node_M_Opis.Name & "_6"

                Dim Node_M_Opis_Ref_Znaku_Tow As TreeNode = Node_M_Opis.Nodes.Add("Ref. znaku towarowego [" & TextBox_Ref_Znaku_Tow.Text & "]")
                Node_M_Opis_Ref_Znaku_Tow.Name = Node_M_Opis.Name & "_7"

                Dim Node_M_Opis_Nazwa_Dostawcy As TreeNode = Node_M_Opis.Nodes.Add("Nazwa dostawcy lub znak towarowy [" & TextBox_Nazwa_Dostawcy.Text & "]")
                Node_M_Opis_Nazwa_Dostawcy.Name = Node_M_Opis.Name & "_8"

                Dim Node_M_Opis_Zuzycie As TreeNode = Node_M_Opis.Nodes.Add("Ważone zużycie energii [" & TextBox_Zuzycie.Text & "]")
                Node_M_Opis_Zuzycie.Name = Node_M_Opis.Name & "_9"

                Dim Node_M_Opis_Klasa As TreeNode = Node_M_Opis.Nodes.Add("Klasa energetyczna [" & ComboBox_Klasa.Text & "]")
                Node_M_Opis_Klasa.Name = Node_M_Opis.Name & "_10"


                Dim Node_M_Dokument As TreeNode = Node_Model.Nodes.Add("Dokumentacja")
                Node_M_Dokument.Name = Node_Model.Name & "_2"

                ' The six document nodes, _1 to _6, mirror Dokumentacja_1 to _6 and apply the same
                ' shared-attachment substitution as the insert values.
                Dim Node_M_Dokument_Calculations As TreeNode = Node_M_Dokument.Nodes.Add("CALCULATIONS [" & TextBox_Zalacznik_1.Text & "]")
                Node_M_Dokument_Calculations.Name = Node_M_Dokument.Name & "_1"

                Dim Node_M_Dokument_General_Description As TreeNode = Node_M_Dokument.Nodes.Add("GENERAL_DESCRIPTION [" & IIf(CheckBox_WspolnyZalacznik.Checked, TextBox_Zalacznik_1.Text, TextBox_Zalacznik_2.Text) & "]")
                Node_M_Dokument_General_Description.Name = Node_M_Dokument.Name & "_2"

                Dim Node_M_Dokument_Mesured_Technical_Parameters As TreeNode = Node_M_Dokument.Nodes.Add("MESURED_TECHNICAL_PARAMETERS [" & IIf(CheckBox_WspolnyZalacznik.Checked, TextBox_Zalacznik_1.Text, TextBox_Zalacznik_3.Text) & "]")
                Node_M_Dokument_Mesured_Technical_Parameters.Name = Node_M_Dokument.Name & "_3"

                Dim Node_M_Dokument_References_To_Harmonised_Standards As TreeNode = Node_M_Dokument.Nodes.Add("REFERENCES_TO_HARMONISED_STANDARDS [" & IIf(CheckBox_WspolnyZalacznik.Checked, TextBox_Zalacznik_1.Text, TextBox_Zalacznik_4.Text) & "]")
                Node_M_Dokument_References_To_Harmonised_Standards.Name = Node_M_Dokument.Name & "_4"

                Dim Node_M_Dokument_Specific_Precautions As TreeNode = Node_M_Dokument.Nodes.Add("SPECIFIC_PRECAUTIONS [" & IIf(CheckBox_WspolnyZalacznik.Checked, TextBox_Zalacznik_1.Text, TextBox_Zalacznik_5.Text) & "]")
                Node_M_Dokument_Specific_Precautions.Name = Node_M_Dokument.Name & "_5"

                Dim Node_M_Dokument_Testing_Conditions As TreeNode = Node_M_Dokument.Nodes.Add("TESTING_CONDITIONS [" & IIf(CheckBox_WspolnyZalacznik.Checked, TextBox_Zalacznik_1.Text, TextBox_Zalacznik_6.Text) & "]")
                Node_M_Dokument_Testing_Conditions.Name = Node_M_Dokument.Name & "_6"

                ' Selecting the new MODEL makes it the target of the next save's update path once
                ' the flag below is cleared.
                TreeView1.SelectedNode = Node_Model

                _Nowy_Model = False
            Else
                ' A model is updated only when a MODEL node is selected; with a ZESTAW node
                ' selected, only the ZESTAW update above runs.
                Dim Node_Model As TreeNode = TreeView1.SelectedNode
                If Node_Model.Tag(0) = "MODEL" Then
                    Node_Model.Text = "Model [" & TextBox_Ref_Znaku_Tow.Text.Trim & "][" & ComboBox_TwrOPT.Text & "]"

                    ' Each lookup takes element 0 of the Find result. It relies on the names given
                    ' to these nodes when the insert branch built them.
                    Dim Opis_Szukaj As TreeNode() = Node_Model.Nodes.Find(Node_Model.Name & "_1", True)
                    Dim Opis_Typ_Dzialania As TreeNode() = Opis_Szukaj(0).Nodes.Find(Opis_Szukaj(0).Name & "_1", True)
                    Opis_Typ_Dzialania(0).Text = "Typ działania [" & ComboBox_Typ_Dzialania.Text & "]"

                    Dim Opis_Rozp_UE As TreeNode() = Opis_Szukaj(0).Nodes.Find(Opis_Szukaj(0).Name & "_2", True)
                    Opis_Rozp_UE(0).Text = "Rozporządzenie (UE) [" & TextBox_Rozp_UE.Text & "]"

                    Dim Opis_Data_Rozp_Sprzed As TreeNode() = Opis_Szukaj(0).Nodes.Find(Opis_Szukaj(0).Name & "_3", True)
                    Opis_Data_Rozp_Sprzed(0).Text = "Data rozpoczęcia sprzedaży [" & Format(DateTimePicker_Data_OD.Value, "yyyy-MM-dd") & "]"

                    Dim Opis_Data_Zakon_Sprzed As TreeNode() = Opis_Szukaj(0).Nodes.Find(Opis_Szukaj(0).Name & "_4", True)
                    Opis_Data_Zakon_Sprzed(0).Text = "Data zakończenia sprzedaży [" & IIf(DateTimePicker_Data_DO.Checked, Format(DateTimePicker_Data_DO.Value, "yyyy-MM-dd"), "BRAK") & "](optional)"

                    Dim Opis_Grupa_Prod As TreeNode() = Opis_Szukaj(0).Nodes.Find(Opis_Szukaj(0).Name & "_5", True)
                    Opis_Grupa_Prod(0).Text = "Grupa produktowa [" & ComboBox_Grupa.Text & "]"

                    Dim Opis_Czy_Generować_Etykietę As TreeNode() = Opis_Szukaj(0).Nodes.Find(Opis_Szukaj(0).Name & "_6", True)
                    Opis_Czy_Generować_Etykietę(0).Text = "czy generować etykietę [" & IIf(CheckBox_Generuj_Label.Checked, "Tak", "Nie") & "]"

                    Dim Opis_Ref_Znaku_Tow As TreeNode() = Opis_Szukaj(0).Nodes.Find(Opis_Szukaj(0).Name & "_7", True)
                    Opis_Ref_Znaku_Tow(0).Text = "Ref. znaku towarowego [" & TextBox_Ref_Znaku_Tow.Text & "]"

                    Dim Opis_Nazwa_Dostawcy As TreeNode() = Opis_Szukaj(0).Nodes.Find(Opis_Szukaj(0).Name & "_8", True)
                    Opis_Nazwa_Dostawcy(0).Text = "Nazwa dostawcy lub znak towarowy [" & TextBox_Nazwa_Dostawcy.Text & "]"

                    Dim Opis_Zuzycie As TreeNode() = Opis_Szukaj(0).Nodes.Find(Opis_Szukaj(0).Name & "_9", True)
                    Opis_Zuzycie(0).Text = "Ważone zużycie energii [" & TextBox_Zuzycie.Text & "]"

                    Dim Opis_Klasa As TreeNode() = Opis_Szukaj(0).Nodes.Find(Opis_Szukaj(0).Name & "_10", True)
                    Opis_Klasa(0).Text = "Klasa energetyczna [" & ComboBox_Klasa.Text & "]"

                    ' Dokumentacja is the model's _2 child, and its six children keep the _1 to _6
                    ' order used by the insert branch.
                    Dim Dokument_Szukaj As TreeNode() = Node_Model.Nodes.Find(Node_Model.Name & "_2", True)

                    Dim Dokument_Calc As TreeNode() = Dokument_Szukaj(0).Nodes.Find(Dokument_Szukaj(0).Name & "_1", True)
                    Dokument_Calc(0).Text = "CALCULATIONS [" & TextBox_Zalacznik_1.Text & "]"

                    Dim Dokument_Gen_Desc As TreeNode() = Dokument_Szukaj(0).Nodes.Find(Dokument_Szukaj(0).Name & "_2", True)
                    Dokument_Gen_Desc(0).Text = "GENERAL_DESCRIPTION [" & IIf(CheckBox_WspolnyZalacznik.Checked, TextBox_Zalacznik_1.Text, TextBox_Zalacznik_2.Text) & "]"

                    Dim Dokument_Mesured_Param As TreeNode() = Dokument_Szukaj(0).Nodes.Find(Dokument_Szukaj(0).Name & "_3", True)
                    Dokument_Mesured_Param(0).Text = "MESURED_TECHNICAL_PARAMETERS [" & IIf(CheckBox_WspolnyZalacznik.Checked, TextBox_Zalacznik_1.Text, TextBox_Zalacznik_3.Text) & "]"

                    Dim Dokument_Ref_To_Harm_Standards As TreeNode() = Dokument_Szukaj(0).Nodes.Find(Dokument_Szukaj(0).Name & "_4", True)
                    Dokument_Ref_To_Harm_Standards(0).Text = "REFERENCES_TO_HARMONISED_STANDARDS [" & IIf(CheckBox_WspolnyZalacznik.Checked, TextBox_Zalacznik_1.Text, TextBox_Zalacznik_4.Text) & "]"

                    Dim Dokument_Spec_Precautions As TreeNode() = Dokument_Szukaj(0).Nodes.Find(Dokument_Szukaj(0).Name & "_5", True)
                    Dokument_Spec_Precautions(0).Text = "SPECIFIC_PRECAUTIONS [" & IIf(CheckBox_WspolnyZalacznik.Checked, TextBox_Zalacznik_1.Text, TextBox_Zalacznik_5.Text) & "]"

                    Dim Dokument_Testing_Cond As TreeNode() = Dokument_Szukaj(0).Nodes.Find(Dokument_Szukaj(0).Name & "_6", True)
                    Dokument_Testing_Cond(0).Text = "TESTING_CONDITIONS [" & IIf(CheckBox_WspolnyZalacznik.Checked, TextBox_Zalacznik_1.Text, TextBox_Zalacznik_6.Text) & "]"

                    ' The SET list covers the same nineteen columns as the insert except
                    ' JK_EPREL_MOD_ZesID, so an update here never moves a model to another ZESTAW.
                    Zapytanie = "JK_EPREL_MOD_Dzialanie = N'" & ComboBox_Typ_Dzialania.Text.Trim.Replace("'", "''") & "', "
                    Zapytanie = Zapytanie & "JK_EPREL_MOD_RozporzadzenieUE = N'" & TextBox_Rozp_UE.Text.Trim.Replace("'", "''") & "', "
                    Zapytanie = Zapytanie & "JK_EPREL_MOD_Data_OD = N'" & Format(DateTimePicker_Data_OD.Value, "yyyy-MM-dd") & "', "
                    Zapytanie = Zapytanie & "JK_EPREL_MOD_Data_DO = N'" & Format(DateTimePicker_Data_DO.Value, "yyyy-MM-dd") & "', "
                    Zapytanie = Zapytanie & "JK_EPREL_MOD_Data_DO_jest = " & IIf(DateTimePicker_Data_DO.Checked, 1, 0) & ", "
                    Zapytanie = Zapytanie & "JK_EPREL_MOD_Etykieta = " & IIf(CheckBox_Generuj_Label.Checked, 1, 0) & ", "
                    Zapytanie = Zapytanie & "JK_EPREL_MOD_RefZnakuTow = N'" & TextBox_Ref_Znaku_Tow.Text.Trim.Replace("'", "''") & "', "
                    Zapytanie = Zapytanie & "JK_EPREL_MOD_NazwaDostawcy = N'" & TextBox_Nazwa_Dostawcy.Text.Trim.Replace("'", "''") & "', "
                    Zapytanie = Zapytanie & "JK_EPREL_MOD_KodOptima = N'" & ComboBox_TwrOPT.Text.Trim.Replace("'", "''") & "', "
                    Zapytanie = Zapytanie & "JK_EPREL_MOD_Energia = N'" & TextBox_Zuzycie.Text.Trim.Replace("'", "''") & "', "
                    Zapytanie = Zapytanie & "JK_EPREL_MOD_Klasa = N'" & ComboBox_Klasa.Text.Trim.Replace("'", "''") & "', "
                    Zapytanie = Zapytanie & "JK_EPREL_MOD_Grupa = N'" & ComboBox_Grupa.Text.Trim.Replace("'", "''") & "', "
                    Zapytanie = Zapytanie & "JK_EPREL_MOD_Dokumentacja_JedenPlik = " & IIf(CheckBox_WspolnyZalacznik.Checked, 1, 0) & ", "
                    Zapytanie = Zapytanie & "JK_EPREL_MOD_Dokumentacja_1 = N'" & TextBox_Zalacznik_1.Text.Trim.Replace("'", "''") & "', "
                    Zapytanie = Zapytanie & "JK_EPREL_MOD_Dokumentacja_2 = N'" & IIf(CheckBox_WspolnyZalacznik.Checked, TextBox_Zalacznik_1.Text.Replace("'", "''"), TextBox_Zalacznik_2.Text.Trim.Replace("'", "''")) & "', "
                    Zapytanie = Zapytanie & "JK_EPREL_MOD_Dokumentacja_3 = N'" & IIf(CheckBox_WspolnyZalacznik.Checked, TextBox_Zalacznik_1.Text.Replace("'", "''"), TextBox_Zalacznik_3.Text.Trim.Replace("'", "''")) & "', "
                    Zapytanie = Zapytanie & "JK_EPREL_MOD_Dokumentacja_4 = N'" & IIf(CheckBox_WspolnyZalacznik.Checked, TextBox_Zalacznik_1.Text.Replace("'", "''"), TextBox_Zalacznik_4.Text.Trim.Replace("'", "''")) & "', "
                    Zapytanie = Zapytanie & "JK_EPREL_MOD_Dokumentacja_5 = N'" & IIf(CheckBox_WspolnyZalacznik.Checked, TextBox_Zalacznik_1.Text.Replace("'", "''"), TextBox_Zalacznik_5.Text.Trim.Replace("'", "''")) & "', "
                    Zapytanie = Zapytanie & "JK_EPREL_MOD_Dokumentacja_6 = N'" & IIf(CheckBox_WspolnyZalacznik.Checked, TextBox_Zalacznik_1.Text.Replace("'", "''"), TextBox_Zalacznik_6.Text.Trim.Replace("'", "''")) & "'"

                    ' Targets the row whose id is stored as Tag(1) of this MODEL node.
                    ID_Zmiany = Tabela_WykonajPolecenie("UPDATE dbo.JK_EPREL_MOD set " & Zapytanie & " where JK_EPREL_MOD_ID = " & Node_Model.Tag(1), False, 0)
                End If
            End If
        End If

        ' Runs on every path, after the database writes and tree changes.
        Wlacz_Edycje()

        ' Passes the node selected at the end of the save to TreeView1_AfterSelect_pom; after a
        ' MODEL insert this is the new MODEL node.
        TreeView1_AfterSelect_pom(TreeView1.SelectedNode)
    End Sub

    ''' <summary>The editing controls as a save and a cancel leave them.</summary>
    Private Sub Wlacz_Edycje()
        ' All six controls are set to True unconditionally; nothing here disables any of them.
        GroupBox_Model.Enabled = True
        Button_Dodaj_Zestaw.Enabled = True
        Button_Dodaj_Model.Enabled = True
        Button_Zapisz.Enabled = True
        Button_Anuluj_Zmiany.Enabled = True
        Button_Generuj.Enabled = True
    End Sub

End Class
