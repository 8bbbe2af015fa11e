' Loads the energy-label sets and their models from the JK_EPREL_ZES and JK_EPREL_MOD tables into
' TreeView1, then exports each set still to be sent as an EPREL model registration XML packed into
' a zip. Odczytaj_Dane builds the tree and Button_Generuj_Click reads it back: it picks sets by
' the status markers in node text and takes database IDs from node Tags, so the text and Tag
' layout written on load must match the parsing. A saved set is marked 'Wysłany' and the tree is
' reloaded; Button_Odblokuj sets it back to 'Do wysłania'.
Imports System.Xml
Imports System.Text
Imports JK_Bibliotekax_4
Imports Ionic.Zip


Partial Public Class Form1
    Inherits JK_Bibliotekax_4.Form_Pusta

    Private Sub Odczytaj_Dane()
        ' Hiding the tree during the rebuild avoids repainting after each node added; it is shown
        ' again at the end even when no set is found.
        TreeView1.Visible = False
        ' Only the root's children are cleared, so the root node itself must already exist.
        TreeView1.Nodes(0).Nodes.Clear()
        Dim warunek As String = IIf(CheckBox_DoWyslania.Checked, "JK_EPREL_ZES_Status = 'Do wysłania'", "")

        ' Cancelled sets are left out unless CheckBox_Anulowane is checked; this condition is
        ' joined to the status one with "and".
        If CheckBox_Anulowane.Checked = False Then warunek = JK_Czy_Puste(warunek, " and ", True) & "JK_EPREL_ZES_Anulowany = 0"

        Dim tabela As DataTable = Tabela_Select("*", "JK_EPREL_ZES", warunek, "", False, 0)
        For Each row_zes As DataRow In tabela.Rows
            Dim Wezel_Zestaw As TreeNode
            ' The text format Name[Status][yyyy-MM-dd][Anulowany] is parsed again when generating.
            Wezel_Zestaw = TreeView1.Nodes(0).Nodes.Add(row_zes("JK_EPREL_ZES_Nazwa") & "[" & row_zes("JK_EPREL_ZES_Status") & "][" & Format(row_zes("JK_EPREL_ZES_Data_Generowania"), "yyyy-MM-dd") & "]" & IIf(row_zes("JK_EPREL_ZES_Anulowany"), "[Anulowany]", ""))
            ' The name is "Node_0_" plus the set's 1-based position, e.g. "Node_0_3" for the third
            ' set; model and field names extend it with "_n".
            Wezel_Zestaw.Name = "Node_0_" & TreeView1.Nodes(0).Nodes.Count
            ' Tag(0) is the node kind and Tag(1) the database ID; Button_Generuj_Click reads
            ' Tag(1) for its UPDATE.
            Wezel_Zestaw.Tag = New Object() {"ZESTAW", row_zes("JK_EPREL_ZES_ID")}

            TreeView1.SelectedNode = Wezel_Zestaw


            Dim tabela_model As DataTable = Tabela_Select("*", "JK_EPREL_MOD", "JK_EPREL_MOD_ZesID = " & row_zes("JK_EPREL_ZES_ID"), "", False, 0)
            For Each row_model As DataRow In tabela_model.Rows

                Dim Wezel_Model As TreeNode
                Dim Wezel_Pole As TreeNode
                ' SelectedNode works as a cursor: the set is selected before its models and each
                ' model after it is added, so from the second model on the code climbs from the
                ' last model to its set.
                Dim Wezel_Parent As TreeNode = TreeView1.SelectedNode
                If Wezel_Parent.Tag(0) = "MODEL" Then
                    Wezel_Parent = Wezel_Parent.Parent
                End If

                ' A model with reference "X1" and code "K7" shows as "Model [X1][K7]".
                Wezel_Model = Wezel_Parent.Nodes.Add("Model [" & row_model("JK_EPREL_MOD_RefZnakuTow") & "][" & row_model("JK_EPREL_MOD_KodOptima") & "]")
                Wezel_Model.Name = Wezel_Parent.Name & "_" & Wezel_Parent.Nodes.Count
                Wezel_Model.Tag = New Object() {"MODEL", row_model("JK_EPREL_MOD_ID")}

                Dim Wezel_Opis As TreeNode = Wezel_Model.Nodes.Add("Opis")
                Wezel_Opis.Name = Wezel_Model.Name & "_1"

                Wezel_Pole = Wezel_Opis.Nodes.Add("Typ działania [" & row_model("JK_EPREL_MOD_Dzialanie") & "]")
                Wezel_Pole.Name = Wezel_Opis.Name & "_1"

                Wezel_Pole = Wezel_Opis.Nodes.Add("Rozporządzenie (UE) [" & row_model("JK_EPREL_MOD_RozporzadzenieUE") & "]")
                Wezel_Pole.Name = Wezel_Opis.Name & "_2"

                Wezel_Pole = Wezel_Opis.Nodes.Add("Data rozpoczęcia sprzedaży [" & Format(row_model("JK_EPREL_MOD_Data_OD"), "yyyy-MM-dd") & "]")
                Wezel_Pole.Name = Wezel_Opis.Name & "_3"

                ' The end date is shown only when JK_EPREL_MOD_Data_DO_jest is 1; otherwise "BRAK"
                ' appears and JK_EPREL_MOD_Data_do is not read.
                Wezel_Pole = Wezel_Opis.Nodes.Add("Data zakończenia sprzedaży [" & IIf(row_model("JK_EPREL_MOD_Data_DO_jest") = 1, Format(row_model("JK_EPREL_MOD_Data_do"), "yyyy-MM-dd"), "BRAK") & "](optional)")
                Wezel_Pole.Name = Wezel_Opis.Name & "_4"

                Wezel_Pole = Wezel_Opis.Nodes.Add("Grupa produktowa [" & row_model("JK_EPREL_MOD_Grupa") & "]")
                Wezel_Pole.Name = Wezel_Opis.Name & "_5"

                Wezel_Pole = Wezel_Opis.Nodes.Add("czy generować etykietę [" & IIf(row_model("JK_EPREL_MOD_Etykieta") = 1, "Tak", "Nie") & "]")
                Wezel_Pole.Name = Wezel_Opis.Name & "_6"


                Wezel_Pole = Wezel_Opis.Nodes.Add("Ref. znaku towarowego [" & row_model("JK_EPREL_MOD_RefZnakuTow") & "]")
                Wezel_Pole.Name = Wezel_Opis.Name & "_7"

                Wezel_Pole = Wezel_Opis.Nodes.Add("Nazwa dostawcy lub znak towarowy [" & row_model("JK_EPREL_MOD_NazwaDostawcy") & "]")
                Wezel_Pole.Name = Wezel_Opis.Name & "_8"

                Wezel_Pole = Wezel_Opis.Nodes.Add("Ważone zużycie energii [" & row_model("JK_EPREL_MOD_Energia") & "]")
                Wezel_Pole.Name = Wezel_Opis.Name & "_9"

                Wezel_Pole = Wezel_Opis.Nodes.Add("Klasa energetyczna [" & row_model("JK_EPREL_MOD_Klasa") & "]")
                Wezel_Pole.Name = Wezel_Opis.Name & "_10"

                Dim Wezel_Dokumentacja As TreeNode = Wezel_Model.Nodes.Add("Dokumentacja")
                Wezel_Dokumentacja.Name = Wezel_Model.Name & "_2"

                Dim Wezel_Dokument As TreeNode

                Wezel_Dokument = Wezel_Dokumentacja.Nodes.Add("CALCULATIONS [" & row_model("JK_EPREL_MOD_Dokumentacja_1") & "]")
                Wezel_Dokument.Name = Wezel_Dokumentacja.Name & "_1"

                ' When JK_EPREL_MOD_Dokumentacja_JedenPlik is 1, all six entries show
                ' Dokumentacja_1, one file for every document type; otherwise entries two to six
                ' take columns _2 to _6.
                Wezel_Dokument = Wezel_Dokumentacja.Nodes.Add("GENERAL_DESCRIPTION [" & IIf(row_model("JK_EPREL_MOD_Dokumentacja_JedenPlik") = 1, row_model("JK_EPREL_MOD_Dokumentacja_1"), row_model("JK_EPREL_MOD_Dokumentacja_2")) & "]")
                Wezel_Dokument.Name = Wezel_Dokumentacja.Name & "_2"

                Wezel_Dokument = Wezel_Dokumentacja.Nodes.Add("MESURED_TECHNICAL_PARAMETERS [" & IIf(row_model("JK_EPREL_MOD_Dokumentacja_JedenPlik") = 1, row_model("JK_EPREL_MOD_Dokumentacja_1"), row_model("JK_EPREL_MOD_Dokumentacja_3")) & "]")
                Wezel_Dokument.Name = Wezel_Dokumentacja.Name & "_3"

                Wezel_Dokument = Wezel_Dokumentacja.Nodes.Add("REFERENCES_TO_HARMONISED_STANDARDS [" & IIf(row_model("JK_EPREL_MOD_Dokumentacja_JedenPlik") = 1, row_model("JK_EPREL_MOD_Dokumentacja_1"), row_model("JK_EPREL_MOD_Dokumentacja_4")) & "]")
                Wezel_Dokument.Name = Wezel_Dokumentacja.Name & "_4"

                Wezel_Dokument = Wezel_Dokumentacja.Nodes.Add("SPECIFIC_PRECAUTIONS [" & IIf(row_model("JK_EPREL_MOD_Dokumentacja_JedenPlik") = 1, row_model("JK_EPREL_MOD_Dokumentacja_1"), row_model("JK_EPREL_MOD_Dokumentacja_5")) & "]")
                Wezel_Dokument.Name = Wezel_Dokumentacja.Name & "_5"

                Wezel_Dokument = Wezel_Dokumentacja.Nodes.Add("TESTING_CONDITIONS [" & IIf(row_model("JK_EPREL_MOD_Dokumentacja_JedenPlik") = 1, row_model("JK_EPREL_MOD_Dokumentacja_1"), row_model("JK_EPREL_MOD_Dokumentacja_6")) & "]")
                Wezel_Dokument.Name = Wezel_Dokumentacja.Name & "_6"


                TreeView1.SelectedNode = Wezel_Model

            Next


        Next

        TreeView1.Visible = True

        ' With no set left after filtering, the editing controls are disabled; nothing in this
        ' method enables them again.
        If TreeView1.Nodes(0).Nodes.Count = 0 Then
            TextBox_Nazwa_Zestawu.Enabled = False
            DateTimePicker_Data_Generowania.Enabled = False
            CheckBox_Anulowany.Enabled = False
            Label_Status_Zestawu.Enabled = False
            GroupBox_Model.Enabled = False
            Button_Zapisz.Enabled = False
            Button_Anuluj_Zmiany.Enabled = False
            Button_Dodaj_Model.Enabled = False
        End If

    End Sub

    Private Sub Button_Generuj_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_Generuj.Click
        ' The demo check comes before any database read, so nothing is generated or updated.
        If _Czy_Wersja_Demo = True Then
            JK_Komunikat(_Tlo.Fiolet, _Ikona.JK, "", "||Wersja DEMO nie generuje dokumentów!", "", _Button_Ikona.Brak, "", _Button_Ikona.Anuluj, True, -1, DialogResult.OK, -1)
            Exit Sub
        End If

        ' The form stays disabled while generating; Finally enables it again even when a query or
        ' file write throws.
        Me.Enabled = False
        Try

            Dim tablica_Parametry As New ArrayList

            ' The four company settings go into the list in this order, indices 0 to 3 for
            ' Fir_Numer 1119, 1120, 1155 and 2221, and JK_XML_Model receives them by position. A
            ' missing row makes Rows(0) throw and stops the whole run.
            tablica_Parametry.Add(Tabela_WykonajPolecenie_ExecuteReader("SELECT Fir_Wartosc FROM CDN.Firma WHERE (Fir_Numer = 1119)", False, 0).rows(0).item(0))
            tablica_Parametry.Add(Tabela_WykonajPolecenie_ExecuteReader("SELECT Fir_Wartosc FROM CDN.Firma WHERE (Fir_Numer = 1120)", False, 0).rows(0).item(0))
            tablica_Parametry.Add(Tabela_WykonajPolecenie_ExecuteReader("SELECT Fir_Wartosc FROM CDN.Firma WHERE (Fir_Numer = 1155)", False, 0).rows(0).item(0))
            tablica_Parametry.Add(Tabela_WykonajPolecenie_ExecuteReader("SELECT Fir_Wartosc FROM CDN.Firma WHERE (Fir_Numer = 2221)", False, 0).rows(0).item(0))

            Form_Status_Dodaj_Opis("Rozpoczynam generowanie zestawów danych...", False)


            For Each Wezel_Zestaw As TreeNode In TreeView1.Nodes(0).Nodes
                ' InStr gives 0 when the marker is absent, so only sets shown as "Do wysłania" and
                ' not cancelled are exported; the test uses the node text, not the database.
                If InStr(Wezel_Zestaw.Text, "[Do wysłania]") <> 0 And InStr(Wezel_Zestaw.Text, "[Anulowany]") = 0 Then
                    ' The ID is the name, the text before the status's "[", plus the "[yyyy-MM-dd]" after
                    ' it, both found from the end so that a "[" in the name stays in it. For example,
                    ' "Zestaw A[Do wysłania][yyyy-MM-dd]" gives "Zestaw A[yyyy-MM-dd]".
                    Form_Status_Dodaj_Opis("Generuję zestaw: " & Mid(Wezel_Zestaw.Text, 1, InStrRev(Wezel_Zestaw.Text, "[", InStrRev(Wezel_Zestaw.Text, "][")) - 1).Trim & Mid(Wezel_Zestaw.Text, InStrRev(Wezel_Zestaw.Text, "][") + 1).Trim, False)

                    Dim text As String = "<?xml version=""1.0"" encoding=""utf-8"" standalone=""yes""?>" & vbNewLine
                    ' REQUEST_ID carries the same ID as the status message, escaped so that "&",
                    ' "<" or quotes in a set name cannot break the attribute.
                    text = text & "<ns3:ProductModelRegistrationRequest xmlns:ns2=""http://eprel.ener.ec.europa.eu/productModel/productCore/v2"" xmlns:ns3=""http://eprel.ener.ec.europa.eu/services/productModelService/modelRegistrationService/v2"" REQUEST_ID=""" & System.Security.SecurityElement.Escape(Mid(Wezel_Zestaw.Text, 1, InStrRev(Wezel_Zestaw.Text, "[", InStrRev(Wezel_Zestaw.Text, "][")) - 1).Trim & Mid(Wezel_Zestaw.Text, InStrRev(Wezel_Zestaw.Text, "][") + 1).Trim) & """>" & vbNewLine

                    ' Every child of a set node is a model node, as built by Odczytaj_Dane. Their
                    ' JK_XML_Dokumenty sets the set's folder; a set without models has none.
                    _path_XML0 = ""
                    For Each Wezel_Model As TreeNode In Wezel_Zestaw.Nodes
                        text += JK_XML_Model(Wezel_Model, tablica_Parametry)
                    Next

                    text += "</ns3:ProductModelRegistrationRequest>" & vbNewLine

                    ' The status changes only when the file was written, so a set without a folder
                    ' stays "Do wysłania" and is tried again on the next run.
                    If Zapis_Pliku_XML(text) Then
                        Tabela_WykonajPolecenie("UPDATE dbo.JK_EPREL_ZES set JK_EPREL_ZES_Status = 'Wysłany' where JK_EPREL_ZES_ID = " & Wezel_Zestaw.Tag(1), False, 0)
                    End If
                End If

            Next


            ' Reloading rewrites the node texts with the new statuses; without it a second click
            ' would export the same sets again.
            Odczytaj_Dane()
        Finally
            Me.Enabled = True
        End Try

    End Sub

    ''' <summary>
    ''' Writes the set's XML into its export folder (_path_XML0, left by JK_XML_Dokumenty) and
    ''' packs the folder, the XML with the model folders and their attachments, into one zip
    ''' beside it, the form in which the register takes a set with its documentation. Returns
    ''' False, having written nothing, when the set has no folder: without the export folder
    ''' (JK_XML_Dokumenty has already told the user) or without models.
    ''' </summary>
    Private Function Zapis_Pliku_XML(ByVal _XML As String) As Boolean
        If Not System.IO.Directory.Exists(_path_XML0) Then Return False
        ' _path_XML0 ends with a separator that is dropped here; e.g. "C:\Exp\Zestaw A\" gives
        ' folder "C:\Exp\Zestaw A".
        Dim folder As String = Mid(_path_XML0, 1, Len(_path_XML0) - 1)
        ' The XML is named after the folder, e.g. "C:\Exp\Zestaw A\Zestaw A.xml", and written
        ' before zipping so that it goes into the archive.
        System.IO.File.WriteAllText(_path_XML0 & Mid(folder, InStrRev(folder, "\") + 1) & ".xml", _XML, System.Text.Encoding.UTF8)
        ' UTF-8 entry names keep Polish characters in file and folder names inside the zip.
        Using zip As New ZipFile(System.Text.Encoding.UTF8)
            zip.AddDirectory(folder)
            ' The zip sits beside the folder, e.g. "C:\Exp\Zestaw A.zip".
            zip.Save(folder & ".zip")
        End Using
        Form_Status_Dodaj_Opis("Zapisano: " & folder & ".zip", False)
        Return True
    End Function

    Private Sub CheckBox_Anulowane_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox_Anulowane.CheckedChanged, CheckBox_DoWyslania.CheckedChanged
        ' Both filter checkboxes reload the tree on change, except while _load is True.
        If _load = True Then Exit Sub

        Odczytaj_Dane()

    End Sub

    Private Sub Button_Odblokuj_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_Odblokuj.Click

        ' Puts the set whose ID is in the button's Tag back to 'Do wysłania', making it eligible
        ' for the next generation; the reload then shows the new status.
        Tabela_WykonajPolecenie("UPDATE dbo.JK_EPREL_ZES set JK_EPREL_ZES_Status = 'Do wysłania' where JK_EPREL_ZES_ID = " & Button_Odblokuj.Tag, False, 0)

        Odczytaj_Dane()

    End Sub

End Class
