''' <summary>
''' A search-and-replace form: the start button is enabled only while the search word is non-empty.
''' With the confirmation box ticked, the replacement runs through VervangMetOptiesVenster.
''' Otherwise it calls Vervanging.Vervangen directly.
''' </summary>
Public Class InstellingenVervangingVenster

    Private Sub ZoekwoordTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZoekwoordTextBox.TextChanged
        If ZoekwoordTextBox.Text <> String.Empty Then
            StartButton.Enabled = True
        Else
            StartButton.Enabled = False
        End If
    End Sub

    Private Sub StartButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartButton.Click
        If BevestigingCheckBox.Checked Then
            ' This form is hidden while the confirmation window does its work, and it is closed
            ' after that window closes.
            Me.Hide()
            ' Only the search word, the replacement and the case flag come from this form. The
            ' three empty strings and two False values are fixed.
            Dim Vervang As New VervangMetOptiesVenster(ZoekwoordTextBox.Text, VervangwoordTextBox.Text, String.Empty, String.Empty, String.Empty, False, False, HoofdlettersCheckBox.Checked)
            Vervang.VervangingenUitvoeren()
            Vervang.Close()
        Else
            Dim Vervang As New Vervanging
            Vervang.Vervangen(ZoekwoordTextBox.Text, VervangwoordTextBox.Text, HoofdlettersCheckBox.Checked)
        End If
        Me.Close()
    End Sub

    Private Sub AnnulerenButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnnulerenButton.Click
        Me.Close()
    End Sub

End Class
