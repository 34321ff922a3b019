''' <summary>
''' A form for choosing fonts: on load it fills two combo boxes with the host application's font
''' names, sorted, and preselects the defaults saved in settings. The click handler reads both
''' choices and passes them to Documentopmaak.LettertypesInstellen, text font first and title font
''' second. It then calls the two optional Documentopmaak methods only for the check boxes that are
''' ticked. The form closes only after the user confirms that headings have styles.
''' </summary>
Public Class HuisstijlVenster

    Private Sub HuisstijlVenster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim BeschikbareLettertypes As New List(Of String)
        Dim intX As Short

        ' FontNames is a 1-based collection, so the loop runs from 1 to Count inclusive.
        For intX = 1 To Globals.ThisAddIn.Application.FontNames.Count
            BeschikbareLettertypes.Add(Globals.ThisAddIn.Application.FontNames(intX).ToString)
        Next intX
        BeschikbareLettertypes.Sort()
        ' Each combo box gets its own copy of the sorted list. If both were bound to one array
        ' they would share a currency manager, and picking a font in one box would change the
        ' other.
        Dim lijst_titel(BeschikbareLettertypes.Count - 1) As String
        Dim lijst_tekst(BeschikbareLettertypes.Count - 1) As String
        BeschikbareLettertypes.CopyTo(lijst_titel)
        BeschikbareLettertypes.CopyTo(lijst_tekst)
        TekstComboBox.DataSource = lijst_tekst
        TitelComboBox.DataSource = lijst_titel
        'standaard selecteren wat in de instellingen staat
        If My.Settings.DefaultTitellettertype <> String.Empty Then
            ' Any error while selecting the saved font is ignored, so the form still loads.
            Try
                TitelComboBox.SelectedItem = My.Settings.DefaultTitellettertype
            Catch ex As Exception
            End Try
        End If
        If My.Settings.DefaultTekstlettertype <> String.Empty Then
            Try
                TekstComboBox.SelectedItem = My.Settings.DefaultTekstlettertype
            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub UitvoerenButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UitvoerenButton.Click
        ' The document map is switched on before the question, so the headings are visible while
        ' the user answers. Answering No leaves the form open.
        Globals.ThisAddIn.Application.ActiveWindow.DocumentMap = True
        If MessageBox.Show("Heb je alle titels kopstijlen gegeven?", "Vraagje", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
            Dim doc As New Documentopmaak
            ' SelectedValue is the chosen font name because each DataSource is a plain string
            ' array.
            doc.LettertypesInstellen(CStr(TekstComboBox.SelectedValue), CStr(TitelComboBox.SelectedValue))
            If BevatLayOutAanwijzingenCheckBox.Checked Then doc.LettertypeLayOutAanwijzingenInstellen()
            If TitelsAnnoterenCheckBox.Checked Then doc.TitelsAnnoteren()
            MessageBox.Show("All done!")
            Me.Close()
        End If
    End Sub

End Class
