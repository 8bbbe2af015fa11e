Imports JK_Bibliotekax_4

Partial Public Class Form1
    Inherits JK_Bibliotekax_4.Form_Pusta

    ''' <summary>
    ''' Shows the set of a "ZESTAW" node, read from its text Name[Status][yyyy-MM-dd][Anulowany],
    ''' and enables its fields. Button_Odblokuj.Tag keeps the set's id for the unlock.
    ''' </summary>
    Private Sub JK_XML_Zestaw_Wczytaj_Dane(ByVal _node As TreeNode)
        ' Status and date are found from the end, so that a "[" in the name stays in it.
        Dim tekst As String = _node.Text.Replace("[Anulowany]", "")
        Dim data As Integer = InStrRev(tekst, "][")
        Dim status As Integer = InStrRev(tekst, "[", data)
        TextBox_Nazwa_Zestawu.Text = Mid(tekst, 1, status - 1).Trim
        Label_Status_Zestawu.Text = Mid(tekst, status + 1, data - status - 1)
        DateTimePicker_Data_Generowania.Value = CDate(Mid(tekst, data + 2, 10))
        CheckBox_Anulowany.Checked = InStr(_node.Text, "[Anulowany]") <> 0
        Button_Odblokuj.Tag = _node.Tag(1)

        TextBox_Nazwa_Zestawu.Enabled = True
        DateTimePicker_Data_Generowania.Enabled = True
        CheckBox_Anulowany.Enabled = True
        Label_Status_Zestawu.Enabled = True
        Button_Zapisz.Enabled = True
        Button_Anuluj_Zmiany.Enabled = True
        Button_Dodaj_Model.Enabled = True
    End Sub

    ''' <summary>
    ''' Shows the model of a "MODEL" node, read from its child nodes as JK_XML_Model reads them,
    ''' and enables the model group.
    ''' </summary>
    Private Sub JK_XML_Model_Wczytaj_Dane(ByVal _node As TreeNode)
        ComboBox_Typ_Dzialania.Text = Oddaj_Wartosc(_node, "_1_1")
        TextBox_Rozp_UE.Text = Oddaj_Wartosc(_node, "_1_2")
        DateTimePicker_Data_OD.Value = CDate(Oddaj_Wartosc(_node, "_1_3"))
        If Oddaj_Wartosc(_node, "_1_4") = "BRAK" Then
            DateTimePicker_Data_DO.Checked = False
        Else
            DateTimePicker_Data_DO.Value = CDate(Oddaj_Wartosc(_node, "_1_4"))
            DateTimePicker_Data_DO.Checked = True
        End If
        ComboBox_Grupa.Text = Oddaj_Wartosc(_node, "_1_5")
        CheckBox_Generuj_Label.Checked = (Oddaj_Wartosc(_node, "_1_6") = "Tak")
        TextBox_Ref_Znaku_Tow.Text = Oddaj_Wartosc(_node, "_1_7")
        TextBox_Nazwa_Dostawcy.Text = Oddaj_Wartosc(_node, "_1_8")
        TextBox_Zuzycie.Text = Oddaj_Wartosc(_node, "_1_9")
        ComboBox_Klasa.Text = Oddaj_Wartosc(_node, "_1_10")
        ComboBox_TwrOPT.Text = Oddaj_Wartosc(_node, "", 2)

        TextBox_Zalacznik_1.Text = Oddaj_Wartosc(_node, "_2_1")
        TextBox_Zalacznik_2.Text = Oddaj_Wartosc(_node, "_2_2")
        TextBox_Zalacznik_3.Text = Oddaj_Wartosc(_node, "_2_3")
        TextBox_Zalacznik_4.Text = Oddaj_Wartosc(_node, "_2_4")
        TextBox_Zalacznik_5.Text = Oddaj_Wartosc(_node, "_2_5")
        TextBox_Zalacznik_6.Text = Oddaj_Wartosc(_node, "_2_6")
        CheckBox_WspolnyZalacznik.Checked = TextBox_Zalacznik_1.Text = TextBox_Zalacznik_2.Text And TextBox_Zalacznik_1.Text = TextBox_Zalacznik_3.Text And TextBox_Zalacznik_1.Text = TextBox_Zalacznik_4.Text And TextBox_Zalacznik_1.Text = TextBox_Zalacznik_5.Text And TextBox_Zalacznik_1.Text = TextBox_Zalacznik_6.Text

        GroupBox_Model.Enabled = True
    End Sub

    Private Sub CheckBox_Generuj_Label_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_Generuj_Label.CheckedChanged
        CheckBox_Generuj_Label.Text = IIf(CheckBox_Generuj_Label.Checked, "Tak", "Nie")
    End Sub

    ''' <summary>
    ''' With one shared file, slot 1 serves all six (the save writes it into each), so slots 2 to 6
    ''' are closed; without it each slot takes its own file.
    ''' </summary>
    Private Sub CheckBox_WspolnyZalacznik_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_WspolnyZalacznik.CheckedChanged
        For Each kontrolka As Control In {TextBox_Zalacznik_2, TextBox_Zalacznik_3, TextBox_Zalacznik_4, TextBox_Zalacznik_5, TextBox_Zalacznik_6,
                                          Button_Zalacznik_2, Button_Zalacznik_3, Button_Zalacznik_4, Button_Zalacznik_5, Button_Zalacznik_6}
            kontrolka.Enabled = Not CheckBox_WspolnyZalacznik.Checked
        Next
    End Sub

    ''' <summary>
    ''' Picks the attachment file of the button's own slot. The program keeps paths in Windows form,
    ''' which generation splits at "\", so another folder separator is turned into "\".
    ''' </summary>
    Private Sub Button_Zalacznik_Click(sender As Object, e As EventArgs) Handles Button_Zalacznik_1.Click, Button_Zalacznik_2.Click, Button_Zalacznik_3.Click, Button_Zalacznik_4.Click, Button_Zalacznik_5.Click, Button_Zalacznik_6.Click
        Dim pole As Control = GroupBox_Dokumentacja.Controls(sender.Name.Replace("Button_", "TextBox_"))
        Using dialog As New OpenFileDialog
            If dialog.ShowDialog(Me) = DialogResult.OK Then pole.Text = dialog.FileName.Replace(System.IO.Path.DirectorySeparatorChar, "\")
        End Using
    End Sub

    ''' <summary>Drops the new set or model being entered and the unsaved edits, and shows the selected node again.</summary>
    Private Sub Button_Anuluj_Zmiany_Click(sender As Object, e As EventArgs) Handles Button_Anuluj_Zmiany.Click
        _Nowy_Zestaw = False
        _Nowy_Model = False
        Wlacz_Edycje()
        TreeView1_AfterSelect_pom(If(TreeView1.SelectedNode, TreeView1.Nodes(0)))
    End Sub

    ''' <summary>
    ''' Fills the model's fields from the attributes of the Optima goods in ComboBox_TwrOPT. The
    ''' attribute id of each field is its "Id atrybutu dla: ..." setting, the settings from the
    ''' third on in DGV_Par_Dodatkowe, in the order of the fields below; a setting of 0, or an
    ''' attribute the goods don't have, leaves its field as it is. Nothing is saved here.
    ''' </summary>
    Private Sub Button_Uzupelnij_Z_OPT_Click(sender As Object, e As EventArgs) Handles Button_Uzupelnij_Z_OPT.Click
        Dim pola As Control() = {TextBox_Rozp_UE, DateTimePicker_Data_OD, DateTimePicker_Data_DO, ComboBox_Grupa, TextBox_Ref_Znaku_Tow, TextBox_Nazwa_Dostawcy, TextBox_Zuzycie, ComboBox_Klasa,
                                 TextBox_Zalacznik_1, TextBox_Zalacznik_2, TextBox_Zalacznik_3, TextBox_Zalacznik_4, TextBox_Zalacznik_5, TextBox_Zalacznik_6}
        For i As Integer = 0 To pola.Length - 1
            Dim id_atrybutu As Integer = Val(JK_Rejestry.Rejestr_Odczytaj(DGV_Par_Dodatkowe(i + 2)(0), False))
            If id_atrybutu = 0 Then Continue For

            Dim tabela As DataTable = Tabela_WykonajPolecenie_ExecuteReader("SELECT TwA_WartoscTxt FROM CDN.TwrAtrybuty INNER JOIN CDN.Towary ON TwA_TwrId = Twr_TwrId WHERE Twr_Kod = @Kod AND TwA_DeAId = @Atrybut", False, 0,
                                                                            New Dictionary(Of String, Object) From {{"@Kod", ComboBox_TwrOPT.Text}, {"@Atrybut", id_atrybutu}})
            If tabela.Rows.Count = 0 Then Continue For

            If TypeOf pola(i) Is DateTimePicker Then
                CType(pola(i), DateTimePicker).Value = CDate(tabela.Rows(0)(0))
                CType(pola(i), DateTimePicker).Checked = True
            Else
                pola(i).Text = tabela.Rows(0)(0) & ""
            End If
        Next
    End Sub

End Class
