''' <summary>
''' Settings window that lists Word's fonts, checks the chosen fonts and sizes, and applies them
''' through Documentopmaak.
''' </summary>
Public Class HuisstijlVenster
    Dim fonts As List(Of String) 'Deze lijst zal alle namen van de lettertypes in het systeem bevatten
    'De variabelen waarin die strings gecopieerd worden, die de lettertypes bevatten
    Private titelfonts() As String
    Private tekstfonts() As String

    Private Sub HuisstijlVenster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Eerst: kopieer alle namen van de lettertypes in de ComboBoxes 
        If fonts Is Nothing Then
            fonts = New List(Of String)
            'Deze lus loopt door de fontnamencollectie van het systeem, en voegt alle namen toe aan de lijst
            For i As Short = 1 To Globals.ThisAddIn.Application.FontNames.Count
                fonts.Add(Globals.ThisAddIn.Application.FontNames(i).ToString)
            Next
            'Sorteer de lijst van de lettertypes op alfabetische volgorde
            fonts.Sort()
            ' Count - 1 is the upper bound, so 120 fonts give indices 0 to 119.
            ReDim titelfonts(fonts.Count - 1), tekstfonts(fonts.Count - 1)
            'Kopieer de inhoud van de namenlijst naar de variabelen
            fonts.CopyTo(titelfonts)
            fonts.CopyTo(tekstfonts)
        End If

        'Wijs de lettertypes toe aan de ComboBoxes
        TekstComboBox.DataSource = tekstfonts
        TitelComboBox.DataSource = titelfonts

        'Als default instellingen al bestaan, stel ze in
        If My.Settings.DefaultTitellettertype <> String.Empty Then
            Try
                'Selecteer in de Combobox de ingestelde titellettertype als die bestaat (try om fouten op te vangen)
                TitelComboBox.SelectedText = My.Settings.DefaultTitellettertype
                TitelComboBox.Text = My.Settings.DefaultTitellettertype
            Catch ex As Exception
                'Mogelijke fout opgevangen
            End Try
        End If

        'Idem voor tekstlettertype
        If My.Settings.DefaultTekstlettertype <> String.Empty Then
            Try
                TekstComboBox.SelectedText = My.Settings.DefaultTekstlettertype
                TekstComboBox.Text = My.Settings.DefaultTekstlettertype
            Catch ex As Exception
            End Try
        End If

        'Zet de waarden van de opgeslagen grootte in het tekstvak
        TekstgrootteTextBox.Text = My.Settings.DefaultTekstlettergrootte.ToString
        TitelgrootteTextBox.Text = My.Settings.DefaultTitellettergrootte.ToString
    End Sub

    Private Sub UitvoerenButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UitvoerenButton.Click
        'Toon de documentstructuur
        Globals.ThisAddIn.Application.ActiveWindow.DocumentMap = True
        'Controleer de lettertype-invoer
        If tekstfonts.Contains(TekstComboBox.Text) = False OrElse titelfonts.Contains(TitelComboBox.Text) = False Then
            MessageBox.Show("Fout: ongeldig lettertype geselecteerd", My.Resources.FoutString, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        'Controleer de grootte-invoer
        'Maak ints van de invoerelementen
        Dim tekstgrootte As Integer
        Dim titelgrootte As Integer

        ' Only whole numbers pass: "11" parses, "10.5" does not; zero and negatives are not
        ' refused here.
        If Int32.TryParse(TekstgrootteTextBox.Text, tekstgrootte) = False Then
            'Invoer is geen integer (het getal bestaat niet)
            MessageBox.Show("Fout: lettergrootte voor standaardlettertype is geen geldig getal", My.Resources.FoutString, MessageBoxButtons.OK, MessageBoxIcon.Error)
            'Stop het proces
            Exit Sub
        End If

        If Int32.TryParse(TitelgrootteTextBox.Text, titelgrootte) = False Then
            'Invoer is geen integer (het getal bestaat niet)
            MessageBox.Show("Fout: lettergrootte voor titellettertype is geen geldig getal", My.Resources.FoutString, MessageBoxButtons.OK, MessageBoxIcon.Error)
            'Stop het proces
            Exit Sub
        End If

        Cursor.Current = Cursors.WaitCursor 'Zet de cursor in de wachtstand

        Dim opmaak As New Documentopmaak 'Dit object handelt alle opmaaktaken af
        'Indien de gebruiker dit aanduidt, worden ook de lay-outaanwijzingen opgemaakt
        If BevatLayOutAanwijzingenCheckBox.Checked Then
            ' Layout notes take the body font and size, before the general fonts are set.
            opmaak.LettertypeLayOutAanwijzingenInstellen(TekstComboBox.Text, tekstgrootte)
        End If

        opmaak.LettertypesInstellen(TekstComboBox.Text, TitelComboBox.Text, tekstgrootte, titelgrootte)

        Cursor.Current = Cursors.Default 'Zet de cursor terug

        MessageBox.Show("Opmaak ingesteld!")

        Me.Close() 'Sluit het formulier
    End Sub

End Class
