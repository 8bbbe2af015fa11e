Imports Ionic.Zip
Imports JK_Bibliotekax_4

Partial Public Class Form1
    Inherits JK_Bibliotekax_4.Form_Pusta

    ''' <summary>
    ''' Shows the set of a "ZESTAW" node, read from its text Name[Status][yyyy-MM-dd][Anulowany],
    ''' and enables its fields. Button_Odblokuj.Tag keeps the set's id for the unlock.
    ''' </summary>
    Private Sub JK_XML_Zestaw_Wczytaj_Dane(ByVal _node As TreeNode)
        TextBox_Nazwa_Zestawu.Text = Mid(_node.Text, 1, InStr(_node.Text, "[") - 1).Trim
        Label_Status_Zestawu.Text = Oddaj_Wartosc(_node, "", 1)
        DateTimePicker_Data_Generowania.Value = CDate(Oddaj_Wartosc(_node, "", 2))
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

    ''' <summary>
    ''' Writes the set's XML into its export folder (_path_XML0, left by JK_XML_Dokumenty) and
    ''' packs the folder, the XML with the model folders and their attachments, into one zip
    ''' beside it, the form in which the register takes a set with its documentation.
    ''' </summary>
    Private Sub Zapis_Pliku_XML(ByVal _XML As String)
        Dim folder As String = Mid(_path_XML0, 1, Len(_path_XML0) - 1)
        System.IO.File.WriteAllText(_path_XML0 & Mid(folder, InStrRev(folder, "\") + 1) & ".xml", _XML, System.Text.Encoding.UTF8)
        Using zip As New ZipFile(System.Text.Encoding.UTF8)
            zip.AddDirectory(folder)
            zip.Save(folder & ".zip")
        End Using
        Form_Status_Dodaj_Opis("Zapisano: " & folder & ".zip", False)
    End Sub

End Class
