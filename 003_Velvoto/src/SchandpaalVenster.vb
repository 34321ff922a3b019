' Records a mistake, its correction, a title, a date and an optional comment, and uploads them
' through a web service together with the user's AD number, which is asked for once and kept in
' the settings. Saving checks the input, uploads, copies the correction to the clipboard, clears
' the entry fields and hides the window instead of closing it. Both text boxes share one key flag:
' KeyDown sets it when it handled Ctrl+A or Shift+F3, and the KeyPress that follows reads it to
' swallow the typed character.
Imports System.Text.RegularExpressions

Public Class SchandpaalVenster

    ''' <summary>
    ''' Set by SelectieBewerking on every KeyDown and read by the KeyPress handler, which fires
    ''' after it for the same keystroke.
    ''' </summary>
    Dim isBewerking As Boolean = False

    Private Sub SchandpaalVenster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If My.Settings.AdNr = 0 Then
            ' Cancelled or not a number: AdNr stays 0 and is asked again next time.
            Integer.TryParse(InputBox("Wat is je AD-nr?", "Registratie"), My.Settings.AdNr)
            My.Settings.Save()
        End If

        ' Written in the current culture's short format, which is the same culture Date.TryParse
        ' and Date.Parse use to read it back.
        DatumTextBox.Text = Date.Now.ToShortDateString
    End Sub

#Region "EventHandlers"

    Private Sub KopieButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KopieButton.Click
        VerbeteringTextBox.Text = FoutTextBox.Text
    End Sub

    Private Sub OpslaanButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpslaanButton.Click
        ' Not saved: the window stays open with the input, and the dialog does not return OK.
        If Not Opslaan() Then
            Me.DialogResult = Windows.Forms.DialogResult.None
            Exit Sub
        End If
        ' Reached only after a successful upload, so a failed save leaves the clipboard unchanged.
        Clipboard.SetText(VerbeteringTextBox.Text)

        VensterResetten()
        ' Title and date are not cleared, so the next entry starts with them.
        Me.Hide()
    End Sub
    Private Sub ResettenButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResettenButton.Click
        VensterResetten()
        ' Unlike a save, Reset also clears the title and sets the date back to today.
        TitelTextBox.Text = String.Empty
        DatumTextBox.Text = Date.Now.ToShortDateString
    End Sub
    Private Sub FoutTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles FoutTextBox.KeyDown
        SelectieBewerking(FoutTextBox, e)
    End Sub
    Private Sub VerbeteringTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles VerbeteringTextBox.KeyDown
        SelectieBewerking(VerbeteringTextBox, e)
    End Sub
    Private Sub FoutTextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles FoutTextBox.KeyPress, VerbeteringTextBox.KeyPress
        If isBewerking Then
            ' Stops the character that belongs to the shortcut from being typed into the box.
            e.Handled = True
        End If
    End Sub

#End Region

#Region "Subs / Functies"
    ''' <summary>Uploads the entry; returns whether it was saved.</summary>
    Private Function Opslaan() As Boolean
        ' The function result defaults to False, so every exit before the assignment to True
        ' reports that nothing was saved.
        If InputValideren() = False Then
            MessageBox.Show("De gegevens zijn onvolledig of onjuist.", My.Resources.FoutString, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            Exit Function
        End If

        Dim netwerk As New Microsoft.VisualBasic.Devices.Network

        Cursor.Current = Cursors.WaitCursor

        If netwerk.IsAvailable Then 'Is verbinding met internet mogelijk?
            Try
                netwerk.Ping("intranet")

                Using webservice As New Schandpaal.WebService
                    webservice.Credentials = System.Net.CredentialCache.DefaultNetworkCredentials

                    ' Validation has already checked the date, so Parse does not fail here, and
                    ' .Date removes any time part.
                    webservice.EntryUploaden(FoutTextBox.Text, VerbeteringTextBox.Text, CommentaarTextBox.Text, TitelTextBox.Text, Date.Parse(DatumTextBox.Text).Date, My.Settings.AdNr)
                End Using
                Opslaan = True
            Catch ex As Exception
                MessageBox.Show(My.Resources.UploadenMisluktString, My.Resources.FoutString, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                MessageBox.Show(ex.Message, My.Resources.FoutString, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            End Try
        Else
            MessageBox.Show(My.Resources.IntranetverbindingFoutString, My.Resources.FoutString, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End If
        ' Runs on every path because the Catch does not rethrow.
        Cursor.Current = Cursors.Default
    End Function
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Function InputValideren() As Boolean
        Dim datum As Date
        Dim isValide As Boolean = True

        ' Clears markers from the last attempt; the checks then all run so every bad field is
        ' flagged at once.
        InputErrorProvider.Clear()

        If Date.TryParse(DatumTextBox.Text, datum) = False Then
            InputErrorProvider.SetError(DatumTextBox, "Ongeldige datum!")
            isValide = False
        End If

        ' Only a fully empty box fails, so a box with just spaces passes; the comment box is
        ' optional.
        If FoutTextBox.Text = String.Empty Then
            InputErrorProvider.SetError(FoutTextBox, "Niets ingevuld!")
            isValide = False
        End If

        If VerbeteringTextBox.Text = String.Empty Then
            InputErrorProvider.SetError(VerbeteringTextBox, "Niets ingevuld!")
            isValide = False
        End If
        If TitelTextBox.Text = String.Empty Then
            InputErrorProvider.SetError(TitelTextBox, "Niets ingevuld!")
            isValide = False
        End If

        Return isValide
    End Function
    Private Sub VensterResetten()
        FoutTextBox.Text = String.Empty
        VerbeteringTextBox.Text = String.Empty
        CommentaarTextBox.Text = String.Empty

        FoutTextBox.Focus()
    End Sub
    Private Sub SelectieBewerking(ByRef tekstbox As TextBox, ByRef e As KeyEventArgs)
        isBewerking = False

        ' Comparing ModifierKeys with = needs Ctrl and nothing else, so Ctrl+Shift+A does not
        ' match.
        If Control.ModifierKeys = Keys.Control AndAlso e.KeyCode = Keys.A Then ' CTRL-A: selecteer alles
            tekstbox.SelectAll()
            isBewerking = True
        ElseIf Control.ModifierKeys = Keys.Shift AndAlso e.KeyCode = Keys.F3 Then ' Shift-F3: Wissel kapitaal/kleine letters
            ' Saved because assigning SelectedText collapses the selection; Select restores it so
            ' pressing Shift+F3 again cycles, e.g. "Word" → "WORD" → "word" → "Word".
            Dim startPositie As Short = tekstbox.SelectionStart
            Dim lengte As Short = tekstbox.SelectedText.Length

            ' The patterns accept only A–Z or a–z, so a selection with an inner space, a digit or
            ' an accented letter always takes the last branch and becomes upper case.
            If Regex.IsMatch(tekstbox.SelectedText.Trim, "^[A-Z]+$") Then 'Alles is kapitaal
                tekstbox.SelectedText = tekstbox.SelectedText.ToLower 'Maak kleine letters 
            ElseIf Regex.IsMatch(tekstbox.SelectedText.Trim, "^[a-z]+$") Then 'Alles is kleine letters
                tekstbox.SelectedText = StrConv(tekstbox.SelectedText, VbStrConv.ProperCase) 'Dit zet beginlettertjes hoofd
            Else 'Combinatie van kapitaal en kleine letters
                tekstbox.SelectedText = tekstbox.SelectedText.ToUpper 'Maak kapitaal
            End If

            tekstbox.Select(startPositie, lengte)
            isBewerking = True
        End If
    End Sub
#End Region
End Class
