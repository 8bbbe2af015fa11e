' Builds the XML text of one product-model operation from a TreeNode whose descendants hold field
' values inside square brackets, and copies the model's attachment files into an export folder.
' JK_XML_Model is the entry point. It reads each field through Oddaj_Wartosc, keyed by the node's
' Name plus a suffix, and calls JK_XML_Dokumenty partway through to insert the
' technical-documentation block. JK_XML_Dokumenty also creates the supplier and model folders and
' leaves their paths in the module-level path fields, which each call overwrites. The result is a
' productOperation element returned as a string, not a whole document.
Imports JK_Bibliotekax_4
Imports System.Security

Module Module_XML

    Public _Filtr_Towarow_OPT As String = ""

    Public pom_array_XML As New ArrayList
    Public pom_array_XML_ID As Integer = 1

    ''' <summary>
    ''' After JK_XML_Dokumenty runs, this holds the model's own folder, the one the attachments are
    ''' copied into.
    ''' </summary>
    Public _path_XML As String = ""
    ''' <summary>
    ''' Holds the supplier folder path with "/" and "&gt;" turned into "_" and "*" removed. It is
    ''' set by JK_XML_Dokumenty.
    ''' </summary>
    Public _path_XML0 As String = ""
    ''' <summary>
    ''' Holds the model folder relative to the export root. JK_XML_Dokumenty puts it at the front of
    ''' each FILE_PATH.
    ''' </summary>
    Public _path_XML_Dokumenty As String = ""

    ''' <summary>
    ''' Returns the bracketed value at position _Pozycja (1 to 4) from the text of the first
    ''' descendant named _node.Name &amp; _Key. An empty _Key reads _node's own text. For text "Lamp
    ''' [A][B]", position 1 gives "A" and position 2 gives "B". It returns "" when no node matches
    ''' or the text has no closing bracket after the chosen "[".
    ''' </summary>
    Function Oddaj_Wartosc(ByVal _node As TreeNode, ByVal _Key As String, Optional ByVal _Pozycja As Integer = 1) As String
        ' Searches every level below _node, matching on Name. Only the first match is used.
        Dim temp_node_array As TreeNode() = _node.Nodes.Find(_node.Name & _Key, True)
        Dim pom As String
        If _Key = "" Then
            ' An empty key reads the node's own text. The two-slot array is only read at index 0,
            ' which replaces whatever Find returned.
            ReDim temp_node_array(1)
            temp_node_array(0) = _node
        End If
        If temp_node_array.Length > 0 Then
            Try
                pom = temp_node_array(0).Text
                ' InStr gives 0 when there is no "[", so Mid starts at 1 and keeps the whole text.
                pom = Mid(pom, InStr(pom, "[") + 1)
                ' Each step drops one more "[" prefix. Positions above 4 behave like 4.
                If _Pozycja > 1 Then
                    pom = Mid(pom, InStr(pom, "[") + 1)
                End If
                If _Pozycja > 2 Then
                    pom = Mid(pom, InStr(pom, "[") + 1)
                End If
                If _Pozycja > 3 Then
                    pom = Mid(pom, InStr(pom, "[") + 1)
                End If
                ' With no "]", the length becomes -1 and Mid throws. The Catch below then turns
                ' that into "".
                pom = Mid(pom, 1, InStr(pom, "]") - 1)
                Return pom.Trim
            Catch ex As Exception
                Return ""
            End Try
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Returns the productOperation XML for the model node _node. _DaneKontaktowe must hold at
    ''' least four items: contact name, address, phone and email, in that order. A shorter list
    ''' throws out of range at the contact section.
    ''' </summary>
    Function JK_XML_Model(ByVal _node As TreeNode, ByVal _DaneKontaktowe As ArrayList) As String
        Dim pom As String = ""

        Dim _AKCJA As String = Oddaj_Wartosc(_node, "_1_1")
        ' Labels not listed here are passed through unchanged as the operation type, after
        ' escaping.
        Select Case _AKCJA
            Case "Rejestracja modelu produktu"
                _AKCJA = "REGISTER_PRODUCT_MODEL"
            Case "Aktualizacja modelu produktu"
                _AKCJA = "UPDATE_PRODUCT_MODEL"
            Case "Deklaracja daty zakończenia sprzedaży"
                _AKCJA = "DECLARE_END_DATE_OF_PLACEMENT_ON_MARKET"
            Case "Zapowiedź modelu produktu"
                _AKCJA = "PREREGISTER_PRODUCT_MODEL"
        End Select

        ' Tag is read late-bound as an indexed collection. Its item at index 1 goes into
        ' OPERATION_ID without escaping.
        pom &= "<productOperation OPERATION_ID=""Model ID " & _node.Tag(1) & """ OPERATION_TYPE=""" & SecurityElement.Escape(_AKCJA) & """>" & vbCrLf
        pom &= "    <MODEL_VERSION>" & vbCrLf
        ' The identifier is the first bracketed value of the model node's own text.
        ' JK_XML_Dokumenty uses the same value to name the attachment folder.
        pom &= "      <MODEL_IDENTIFIER>" & SecurityElement.Escape(Oddaj_Wartosc(_node, "")) & "</MODEL_IDENTIFIER>" & vbCrLf
        pom &= "      <SUPPLIER_NAME_OR_TRADEMARK>" & SecurityElement.Escape(Oddaj_Wartosc(_node, "_1_8")) & "</SUPPLIER_NAME_OR_TRADEMARK>" & vbCrLf
        pom &= "      <DELEGATED_ACT>" & SecurityElement.Escape(Oddaj_Wartosc(_node, "_1_2")) & "</DELEGATED_ACT>" & vbCrLf

        pom &= "      <ENERGY_LABEL xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xmlns:ns6=""http://eprel.ener.ec.europa.eu/commonTypes/EnergyLabelTypes/v2"" xsi:type=""ns6:GeneratedEnergyLabel"">" & vbCrLf

        ' Only the exact text "Tak" gives true. Any other value, including an empty one, gives
        ' false.
        pom &= "        <CONSIDER_GENERATED_LABEL_AS_PROVIDED>" & IIf(Oddaj_Wartosc(_node, "_1_6") = "Tak", "true", "false") & "</CONSIDER_GENERATED_LABEL_AS_PROVIDED>" & vbCrLf
        pom &= "      </ENERGY_LABEL>" & vbCrLf

        ' The dates are copied as typed, without escaping or format checks.
        pom &= "      <ON_MARKET_START_DATE>" & Oddaj_Wartosc(_node, "_1_3") & "</ON_MARKET_START_DATE>" & vbCrLf
        ' A missing field returns "", which is not "BRAK", so an empty ON_MARKET_END_DATE element
        ' is written.
        If Oddaj_Wartosc(_node, "_1_4") <> "BRAK" Then
            pom &= "<ON_MARKET_END_DATE>" & Oddaj_Wartosc(_node, "_1_4") & "</ON_MARKET_END_DATE>" & vbCrLf
        End If
        ' Besides returning the documentation element, this call creates folders, copies
        ' attachment files and resets the path fields. If the export folder is missing, it adds
        ' nothing here.
        pom &= JK_XML_Dokumenty(_node)

        pom &= "      <CONTACT_DETAILS xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xsi:type=""ns2:ModelSpecificContactDetails"">" & vbCrLf
        ' & "" turns a Nothing item into an empty string before escaping.
        pom &= "        <CONTACT_NAME>" & SecurityElement.Escape(_DaneKontaktowe.Item(0) & "") & "</CONTACT_NAME>" & vbCrLf
        pom &= "        <ADDRESS xmlns:ns5=""http://eprel.ener.ec.europa.eu/commonTypes/baseTypes/v1"" xsi:type=""ns5:SingleFieldAddress"">" & vbCrLf
        pom &= "          <ADDRESS>" & SecurityElement.Escape(_DaneKontaktowe.Item(1) & "") & "</ADDRESS>" & vbCrLf
        pom &= "        </ADDRESS>" & vbCrLf
        pom &= "        <PHONE_NUMBER>" & SecurityElement.Escape(_DaneKontaktowe.Item(2) & "") & "</PHONE_NUMBER>" & vbCrLf
        pom &= "        <EMAIL_ADDRESS>" & SecurityElement.Escape(_DaneKontaktowe.Item(3) & "") & "</EMAIL_ADDRESS>" & vbCrLf
        pom &= "      </CONTACT_DETAILS>" & vbCrLf

        pom &= "      <PRODUCT_GROUP_DETAIL xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xmlns:ns5=""http://eprel.ener.ec.europa.eu/productModel/productGroups/lamp/v2"" xsi:type=""ns5:Lamp"">" & vbCrLf

        pom &= "        <ENERGY_CLASS>" & SecurityElement.Escape(Oddaj_Wartosc(_node, "_1_10")) & "</ENERGY_CLASS>" & vbCrLf
        ' The "." is swapped for "," before CDbl, which parses with the current culture. Then the
        ' value is rounded half away from zero: "4.5" becomes 4,5 and then 5. An empty field makes
        ' CDbl throw, and nothing in this function catches it.
        pom &= "        <WEIGHTED_ENERGY_CONS>" & JK_MAX(Math.Round(CDbl(Oddaj_Wartosc(_node, "_1_9").Replace(".", ",")), 0, MidpointRounding.AwayFromZero), 1) & "</WEIGHTED_ENERGY_CONS>" & vbCrLf


        pom &= "      </PRODUCT_GROUP_DETAIL>" & vbCrLf
        pom &= "    </MODEL_VERSION>" & vbCrLf
        pom &= "  </productOperation>" & vbCrLf

        Return pom
    End Function


    ''' <summary>
    ''' Builds the TECHNICAL_DOCUMENTATION element from up to six attachment paths stored under
    ''' _Node. Before that, it prepares the folder export-root\supplier_date\model-identifier and
    ''' copies each attachment into it. It returns "" when the configured export folder is missing
    ''' or every attachment field is empty.
    ''' </summary>
    Function JK_XML_Dokumenty(ByVal _Node As TreeNode) As String
        Dim pom As String = ""

        ' The export root comes from the stored setting and is re-read on each call, so the path
        ' fields never build on a previous model.
        _path_XML = JK_LastChar(Rejestr_Odczytaj("Ścieżka do folderu zapisu plików XML", False), "\")

        ' On a missing folder the user is shown a message and the function returns "". No
        ' attachments are copied, but JK_XML_Model still finishes its XML.
        If Not System.IO.Directory.Exists(_path_XML) Then
            JK_Komunikat(_Tlo.Czerwony, _Ikona.fError,
                         "",
                         "|Brak folderu do eksportu XML-a !||" &
                         _path_XML & "||" &
                         "Przerywam eksport załączników!",
                         "",
                         _Button_Ikona.Brak, "", _Button_Ikona.OK, True, -1, DialogResult.OK, -1)
            Return ""
        End If

        ' The supplier folder is named from the parent set's text Name[Status][yyyy-MM-dd]: the
        ' name before the status's "[", then "_", then the date, both found from the end so that a
        ' "[" in the name stays in it. For example, "Acme [x][Do wysłania][2024-03-05]" gives
        ' "Acme [x]_2024-03-05". If the parent's text has no "][", InStrRev throws.
        If Not System.IO.Directory.Exists(_path_XML & Mid(_Node.Parent.Text, 1, InStrRev(_Node.Parent.Text, "[", InStrRev(_Node.Parent.Text, "][")) - 1).Trim &
                                 "_" & Mid(_Node.Parent.Text, InStrRev(_Node.Parent.Text, "][") + 2, 10)) Then
            System.IO.Directory.CreateDirectory(_path_XML & Mid(_Node.Parent.Text, 1, InStrRev(_Node.Parent.Text, "[", InStrRev(_Node.Parent.Text, "][")) - 1).Trim &
                                             "_" & Mid(_Node.Parent.Text, InStrRev(_Node.Parent.Text, "][") + 2, 10))
        End If
        _path_XML = JK_LastChar(_path_XML & Mid(_Node.Parent.Text, 1, InStrRev(_Node.Parent.Text, "[", InStrRev(_Node.Parent.Text, "][")) - 1).Trim &
                                 "_" & Mid(_Node.Parent.Text, InStrRev(_Node.Parent.Text, "][") + 2, 10), "\")
        ' This variant is only stored in the module field, not used below.
        _path_XML0 = _path_XML.Replace("/", "_").Replace("*", "").Replace(">", "_")

        ' The model subfolder is named by the model identifier, position 1 of the node's own text.
        ' If it is created, it sits under the supplier folder built above.
        If Not System.IO.Directory.Exists(_path_XML & Oddaj_Wartosc(_Node, "", 1)) Then
            System.IO.Directory.CreateDirectory(_path_XML & Oddaj_Wartosc(_Node, "", 1))
        End If
        _path_XML = JK_LastChar(_path_XML & Oddaj_Wartosc(_Node, "", 1), "\")

        ' This holds only the identifier part, so the FILE_PATH entries are relative to the export
        ' root's supplier folder rather than absolute.
        _path_XML_Dokumenty = JK_LastChar(Oddaj_Wartosc(_Node, "", 1), "\")

        ' Oddaj_Wartosc already trims each value, so the block is written only when at least one
        ' of the six slots is non-empty.
        If (Oddaj_Wartosc(_Node, "_2_1") & Oddaj_Wartosc(_Node, "_2_2") & Oddaj_Wartosc(_Node, "_2_3") & Oddaj_Wartosc(_Node, "_2_4") & Oddaj_Wartosc(_Node, "_2_5") & Oddaj_Wartosc(_Node, "_2_6")).Trim <> "" Then


            pom &= "      <TECHNICAL_DOCUMENTATION xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xsi:type=""ns2:TechnicalDocumentationDetail"">" & vbCrLf
            Dim pom_ As String = ""
            Dim pom__ As String = ""


            ' The six slots share one pattern and differ only in the TECHNICAL_PART value: _2_1
            ' CALCULATIONS, _2_2 GENERAL_DESCRIPTION, _2_3 MESURED_TECHNICAL_PARAMETERS, _2_4
            ' REFERENCES_TO_HARMONISED_STANDARDS, _2_5 SPECIFIC_PRECAUTIONS, _2_6
            ' TESTING_CONDITIONS.
            pom__ = Oddaj_Wartosc(_Node, "_2_1")
            If pom__ <> "" Then
                pom_ = ""
                Try
                    pom_ &= "        <DOCUMENT>" & vbCrLf
                    ' The description is the file name after the last "\". For "C:\docs\calc.pdf",
                    ' InStrRev finds position 8, so Mid starts at 9 and gives "calc.pdf". A path
                    ' with no "\" is used whole.
                    pom_ &= "          <ns2:DESCRIPTION>" & SecurityElement.Escape(Mid(pom__, InStrRev(pom__, "\") + 1)) & "</ns2:DESCRIPTION>" & vbCrLf
                    pom_ &= "          <LANGUAGE>PL</LANGUAGE>" & vbCrLf
                    pom_ &= "          <TECHNICAL_PART>CALCULATIONS</TECHNICAL_PART>" & vbCrLf
                    ' The relative folder and file name are joined, every "\" becomes "/", and a
                    ' leading "/" is added.
                    pom_ &= "          <FILE_PATH>/" & SecurityElement.Escape((_path_XML_Dokumenty & Mid(pom__, InStrRev(pom__, "\") + 1)).Replace("\", "/")) & "</FILE_PATH>" & vbCrLf
                    pom_ &= "        </DOCUMENT>" & vbCrLf

                    Try
                        ' Copying overwrites an existing file of the same name. A failed copy is
                        ' only reported to the status list, and the DOCUMENT element is still
                        ' added.
                        System.IO.File.Copy(pom__, _path_XML & Mid(pom__, InStrRev(pom__, "\") + 1), True)
                    Catch ex As Exception
                        Form_Status_Dodaj_Opis("#CBrak pliku załącznika CALCULATIONS: " & pom__ & " " & ex.Message, False)
                    End Try
                    pom &= pom_
                Catch ex As Exception
                    oo()
                End Try
            End If

            ' In this slot and the ones after it, an exception while building the element is
            ' swallowed, and that slot's DOCUMENT is left out.
            pom__ = Oddaj_Wartosc(_Node, "_2_2")
            If pom__ <> "" Then
                Try
                    pom_ = ""
                    pom_ &= "        <DOCUMENT>" & vbCrLf
                    pom_ &= "          <ns2:DESCRIPTION>" & SecurityElement.Escape(Mid(pom__, InStrRev(pom__, "\") + 1)) & "</ns2:DESCRIPTION>" & vbCrLf
                    pom_ &= "          <LANGUAGE>PL</LANGUAGE>" & vbCrLf
                    pom_ &= "          <TECHNICAL_PART>GENERAL_DESCRIPTION</TECHNICAL_PART>" & vbCrLf
                    pom_ &= "          <FILE_PATH>/" & SecurityElement.Escape((_path_XML_Dokumenty & Mid(pom__, InStrRev(pom__, "\") + 1)).Replace("\", "/")) & "</FILE_PATH>" & vbCrLf
                    pom_ &= "        </DOCUMENT>" & vbCrLf
                    Try
                        System.IO.File.Copy(pom__, _path_XML & Mid(pom__, InStrRev(pom__, "\") + 1), True)
                    Catch ex As Exception
                        Form_Status_Dodaj_Opis("#CBrak pliku załącznika GENERAL_DESCRIPTION: " & pom__ & " " & ex.Message, False)
                    End Try
                    pom &= pom_
                Catch ex As Exception

                End Try
            End If

            pom__ = Oddaj_Wartosc(_Node, "_2_3")
            If pom__ <> "" Then
                Try
                    pom_ = ""
                    pom_ &= "        <DOCUMENT>" & vbCrLf
                    pom_ &= "          <ns2:DESCRIPTION>" & SecurityElement.Escape(Mid(pom__, InStrRev(pom__, "\") + 1)) & "</ns2:DESCRIPTION>" & vbCrLf
                    pom_ &= "          <LANGUAGE>PL</LANGUAGE>" & vbCrLf
                    pom_ &= "          <TECHNICAL_PART>MESURED_TECHNICAL_PARAMETERS</TECHNICAL_PART>" & vbCrLf
                    pom_ &= "          <FILE_PATH>/" & SecurityElement.Escape((_path_XML_Dokumenty & Mid(pom__, InStrRev(pom__, "\") + 1)).Replace("\", "/")) & "</FILE_PATH>" & vbCrLf
                    pom_ &= "        </DOCUMENT>" & vbCrLf
                    Try
                        System.IO.File.Copy(pom__, _path_XML & Mid(pom__, InStrRev(pom__, "\") + 1), True)
                    Catch ex As Exception
                        Form_Status_Dodaj_Opis("#CBrak pliku załącznika MESURED_TECHNICAL_PARAMETERS: " & pom__ & " " & ex.Message, False)
                    End Try
                    pom &= pom_
                Catch ex As Exception

                End Try
            End If

            pom__ = Oddaj_Wartosc(_Node, "_2_4")
            If pom__ <> "" Then
                Try
                    pom_ = ""
                    pom_ &= "        <DOCUMENT>" & vbCrLf
                    pom_ &= "          <ns2:DESCRIPTION>" & SecurityElement.Escape(Mid(pom__, InStrRev(pom__, "\") + 1)) & "</ns2:DESCRIPTION>" & vbCrLf
                    pom_ &= "          <LANGUAGE>PL</LANGUAGE>" & vbCrLf
                    pom_ &= "          <TECHNICAL_PART>REFERENCES_TO_HARMONISED_STANDARDS</TECHNICAL_PART>" & vbCrLf
                    pom_ &= "          <FILE_PATH>/" & SecurityElement.Escape((_path_XML_Dokumenty & Mid(pom__, InStrRev(pom__, "\") + 1)).Replace("\", "/")) & "</FILE_PATH>" & vbCrLf
                    pom_ &= "        </DOCUMENT>" & vbCrLf
                    Try
                        System.IO.File.Copy(pom__, _path_XML & Mid(pom__, InStrRev(pom__, "\") + 1), True)
                    Catch ex As Exception
                        Form_Status_Dodaj_Opis("#CBrak pliku załącznika REFERENCES_TO_HARMONISED_STANDARDS: " & pom__ & " " & ex.Message, False)
                    End Try
                    pom &= pom_
                Catch ex As Exception

                End Try
            End If

            pom__ = Oddaj_Wartosc(_Node, "_2_5")
            If pom__ <> "" Then
                Try
                    pom_ = ""
                    pom_ &= "        <DOCUMENT>" & vbCrLf
                    pom_ &= "          <ns2:DESCRIPTION>" & SecurityElement.Escape(Mid(pom__, InStrRev(pom__, "\") + 1)) & "</ns2:DESCRIPTION>" & vbCrLf
                    pom_ &= "          <LANGUAGE>PL</LANGUAGE>" & vbCrLf
                    pom_ &= "          <TECHNICAL_PART>SPECIFIC_PRECAUTIONS</TECHNICAL_PART>" & vbCrLf
                    pom_ &= "          <FILE_PATH>/" & SecurityElement.Escape((_path_XML_Dokumenty & Mid(pom__, InStrRev(pom__, "\") + 1)).Replace("\", "/")) & "</FILE_PATH>" & vbCrLf
                    pom_ &= "        </DOCUMENT>" & vbCrLf
                    Try
                        System.IO.File.Copy(pom__, _path_XML & Mid(pom__, InStrRev(pom__, "\") + 1), True)
                    Catch ex As Exception
                        Form_Status_Dodaj_Opis("#CBrak pliku załącznika SPECIFIC_PRECAUTIONS: " & pom__ & " " & ex.Message, False)
                    End Try
                    pom &= pom_
                Catch ex As Exception

                End Try
            End If

            pom__ = Oddaj_Wartosc(_Node, "_2_6")
            If pom__ <> "" Then
                Try
                    pom_ = ""
                    pom_ &= "        <DOCUMENT>" & vbCrLf
                    pom_ &= "          <ns2:DESCRIPTION>" & SecurityElement.Escape(Mid(pom__, InStrRev(pom__, "\") + 1)) & "</ns2:DESCRIPTION>" & vbCrLf
                    pom_ &= "          <LANGUAGE>PL</LANGUAGE>" & vbCrLf
                    pom_ &= "          <TECHNICAL_PART>TESTING_CONDITIONS</TECHNICAL_PART>" & vbCrLf
                    pom_ &= "          <FILE_PATH>/" & SecurityElement.Escape((_path_XML_Dokumenty & Mid(pom__, InStrRev(pom__, "\") + 1)).Replace("\", "/")) & "</FILE_PATH>" & vbCrLf
                    pom_ &= "        </DOCUMENT>" & vbCrLf
                    Try
                        System.IO.File.Copy(pom__, _path_XML & Mid(pom__, InStrRev(pom__, "\") + 1), True)
                    Catch ex As Exception
                        Form_Status_Dodaj_Opis("#CBrak pliku załącznika TESTING_CONDITIONS: " & pom__ & " " & ex.Message, False)
                    End Try
                    pom &= pom_
                Catch ex As Exception

                End Try
            End If

            ' The closing tag is written only inside the non-empty branch, so an empty result
            ' never leaves a half-open element.
            pom &= "      </TECHNICAL_DOCUMENTATION>" & vbCrLf

        End If

        Return pom
    End Function


End Module
