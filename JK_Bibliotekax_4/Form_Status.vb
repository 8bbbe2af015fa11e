''' <summary>The status window of Form_Status_Dodaj_Opis: one line per message, errors in red.</summary>
Friend Class Form_Status
    Inherits Form

    Friend ReadOnly RichTextBox_Opis As New RichTextBox With {.Dock = DockStyle.Fill, .ReadOnly = True}

    Public Sub New()
        Text = "Status"
        ClientSize = New Size(600, 300)
        Controls.Add(RichTextBox_Opis)
    End Sub

    Public Sub Dodaj(ByVal _Opis As String, ByVal _Wyczysc As Boolean)
        If _Wyczysc Then RichTextBox_Opis.Clear()
        ' A "#C" prefix marks an error: "#CBłąd SQL: x" is shown in red as "Błąd SQL: x".
        Dim blad As Boolean = _Opis.StartsWith("#C")
        ' The caret is moved to the end so the colour applies to the appended text.
        RichTextBox_Opis.SelectionStart = RichTextBox_Opis.TextLength
        RichTextBox_Opis.SelectionColor = If(blad, Color.Red, Color.Black)
        RichTextBox_Opis.AppendText(Format(Now, "HH:mm:ss") & " " & If(blad, _Opis.Substring(2), _Opis) & vbNewLine)
        If Not Visible Then Show()
        ' Refresh repaints at once, so the lines appear while the caller keeps working.
        Refresh()
    End Sub

End Class
