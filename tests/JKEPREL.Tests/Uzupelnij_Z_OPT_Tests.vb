''' <summary>Button_Uzupelnij_Z_OPT: a model's fields from the attributes of the stand-in's Optima goods.</summary>
Public Class Uzupelnij_Z_OPT_Tests

    ''' <summary>Sets the 14 "Id atrybutu dla: ..." settings to 101-114, leaving those in zero at 0.</summary>
    Sub Ustaw_Atrybuty(ParamArray zero As Integer())
        ' Index i runs 0 to 13 for the 14 settings, which sit in entries 2 to 15 of
        ' DGV_Par_Dodatkowe.
        For i As Integer = 0 To 13
            ' An index listed in zero gets "0"; any other gets 101 + i. For example, with zero =
            ' {7}, index 7 is written "0" while index 6 gets "107".
            JK_Rejestry.Rejestr_Zapisz(Form_Pusta.DGV_Par_Dodatkowe(i + 2)(0), If(Array.IndexOf(zero, i) >= 0, "0", CStr(101 + i)))
        Next
    End Sub

    Function Nowy_Model(ByVal kod As String) As Form1
        Dim f As Form1 = Nowy_Form1()
        Dodaj_Zestaw_I_Nowy_Model(f, "Zestaw U", kod)
        Return f
    End Function

    <Fact>
    Sub Pola_modelu_z_atrybutow_towaru()
        Dim f As Form1 = Nowy_Model("01-006-013-03-20")
        Try
            ' With no arguments, all 14 settings get the ids 101 to 114.
            Ustaw_Atrybuty()
            f.Button_Uzupelnij_Z_OPT.PerformClick()
            Assert.Equal("EU_2019_2015", f.TextBox_Rozp_UE.Text)
            Assert.Equal(New Date(2024, 3, 1), f.DateTimePicker_Data_OD.Value.Date)
            Assert.True(f.DateTimePicker_Data_DO.Checked)
            Assert.Equal(New Date(2030, 12, 31), f.DateTimePicker_Data_DO.Value.Date)
            Assert.Equal("LED-E27-10W", f.TextBox_Ref_Znaku_Tow.Text)
            Assert.Equal("Przykładowa Firma", f.TextBox_Nazwa_Dostawcy.Text)
            Assert.Equal("A++", f.ComboBox_Klasa.Text)
            Assert.Equal("\tmp\eprel_dokumentacja\LED-E27-10W.pdf", f.TextBox_Zalacznik_1.Text)
            ' Filling the fields from the goods must not write anything, so the model table is
            ' still empty at this point.
            Assert.Equal(0L, Sql("SELECT COUNT(*) FROM dbo.JK_EPREL_MOD"))

            f.Button_Zapisz.PerformClick()
            ' Only saving stores the model, with the checked end date kept as Data_DO_jest = 1.
            Assert.Equal("10.4", Sql("SELECT JK_EPREL_MOD_Energia FROM dbo.JK_EPREL_MOD WHERE JK_EPREL_MOD_Data_DO_jest = 1 AND JK_EPREL_MOD_RefZnakuTow = 'LED-E27-10W'"))
        Finally
            ' Range(0, 14) yields 0 to 13, so every setting is reset to "0" for the tests that
            ' follow.
            Ustaw_Atrybuty(Enumerable.Range(0, 14).ToArray)
            f.Close()
        End Try
    End Sub

    <Fact>
    Sub Ustawienie_0_lub_brak_atrybutu_zostawia_pole()
        Dim f As Form1 = Nowy_Model("01-007-014-03-20")
        Try
            ' Klasa energetyczna (the 8th setting) is 0; the goods have no end date nor supplier.
            Ustaw_Atrybuty(7)
            ' This hand-entered supplier must survive, because the goods carry no supplier
            ' attribute.
            f.TextBox_Nazwa_Dostawcy.Text = "Ręcznie"
            f.Button_Uzupelnij_Z_OPT.PerformClick()
            Assert.Equal("LED-GU10-5W", f.TextBox_Ref_Znaku_Tow.Text)
            Assert.Equal("A+++", f.ComboBox_Klasa.Text)
            Assert.Equal("Ręcznie", f.TextBox_Nazwa_Dostawcy.Text)
            ' The goods have no end date, so the picker is expected to stay unchecked.
            Assert.False(f.DateTimePicker_Data_DO.Checked)
        Finally
            Ustaw_Atrybuty(Enumerable.Range(0, 14).ToArray)
            f.Close()
        End Try
    End Sub

End Class
