Public Class TrefwoordenVenster

    Private Sub OpslaanButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpslaanButton.Click
        If TrefwoordenTextBox.Text <> String.Empty Then
            Try
                'Verwerken trefwoorden manuele invoer:
                '     1. De string opsplitsen in een array aan de hand van de return-tekens
                Dim trefwoorden() As String = TrefwoordenTextBox.Text.Split(Chr(13))
                '     2. De array lopen en elk element afzonderlijk toevoegen aan de bestandseigenschappen
                Dim teller As Integer
                For teller = 0 To trefwoorden.Count - 1
                    ' Enter gives CR LF, so after splitting on CR every later entry starts with
                    ' LF; it is removed before trimming.
                    BestandsEigenschap.TrefwoordToevoegen(Trim(trefwoorden(teller).Replace(vbLf, "")))
                Next
            Catch ex As Exception
                ' A failure skips the remaining typed keywords, but the ticked ones below are
                ' still added.
                MessageBox.Show("Er is iets foutgelopen", My.Resources.FoutString, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            End Try
        End If

        'Verwerken trefwoorden vanuit lijst
        '     1. Toevoegen trefwoorden naar bestandseigenschappen
        Dim teller2 As Integer
        For teller2 = 0 To VasteTrefwoordenCheckedListBox.CheckedItems.Count - 1
            BestandsEigenschap.TrefwoordToevoegen(VasteTrefwoordenCheckedListBox.CheckedItems(teller2).ToString)
        Next
        Me.Close()
    End Sub
End Class
