Imports Microsoft.Office.Interop

Public Partial Class VervangMetOptiesVenster

#Region "Attributen"

    Private mZoekterm As String
    Private ReadOnly mOptie1 As String
    Private ReadOnly mOptie2 As String
    Private ReadOnly mOptie3 As String
    Private ReadOnly mUitleg As String
    Private ReadOnly mMetBegingrens As Boolean
    Private ReadOnly mMetEindgrens As Boolean
    Private ReadOnly mHoofdlettergevoelig As Boolean
    Private ReadOnly verb As New Vervanging
    ''' <summary>
    ''' Searching and replacing move this selection, so the cursor ends at the last handled match.
    ''' </summary>
    Private ReadOnly selectie As Word.Selection = Globals.ThisAddIn.Application.Selection

#End Region 'Attributen
#Region "Constructoren"

    ''' <summary>Via drie invoervelden naar de gebruiker toegankelijk</summary>
    Public Sub New()

        ' Dit aanroep is vereist door de Windows Form Designer.
        InitializeComponent()

        Dim instellingenVenster As New InstellingenVervangMetOptiesVenster
        Dim result As DialogResult = instellingenVenster.ShowDialog()

        ' Only OK fills the fields. Both bound flags stay False on this path, because only the
        ' other constructor sets them.
        If (result = DialogResult.OK) Then
            Me.mZoekterm = instellingenVenster.ZoekwoordTextBox.Text
            Me.mOptie1 = instellingenVenster.Vervangwoord1TextBox.Text
            Me.mOptie2 = instellingenVenster.Vervangwoord2TextBox.Text
            Me.mOptie3 = instellingenVenster.Vervangwoord3TextBox.Text
            Me.mUitleg = String.Empty
            VensterInitialiseren()
        End If
        instellingenVenster.Dispose()

    End Sub

    ''' <summary>De opties en zoekterm moeten reeds vooraf worden bepaald</summary>
    ''' <param name="ZoektermParam">Waarnaar in het document gezocht moet worden</param>
    ''' <param name="OptieParam1">Tekst die optie 1</param>
    ''' <param name="OptieParam2">Tekst die optie 2</param>
    ''' <param name="OptieParam3">Tekst die optie 3</param>
    ''' <param name="UitlegParam">Uitleg bij de wijzigingen</param>
    ''' <param name="MetBegingrensParam">Of er alleen woorden gezocht worden die beginnen op</param>
    ''' <param name="MetEindgrensParam">Of er alleen woorden gezocht worden die eindigen op</param>
    ''' <param name="HoofdlettergevoeligParam">Of er op exacte hoofdletters gezocht wordt</param>
    Public Sub New(ByVal ZoektermParam As String, ByVal OptieParam1 As String, ByVal OptieParam2 As String, ByVal OptieParam3 As String, _
                   Optional ByVal UitlegParam As String = "", Optional ByVal MetBegingrensParam As Boolean = False, Optional ByVal MetEindgrensParam As Boolean = False, _
                   Optional ByVal HoofdlettergevoeligParam As Boolean = False)

        ' Dit aanroep is vereist door de Windows Form Designer.
        InitializeComponent()

        Me.mZoekterm = ZoektermParam

        Me.mOptie1 = OptieParam1
        Me.mOptie2 = OptieParam2
        Me.mOptie3 = OptieParam3
        Me.mUitleg = UitlegParam

        Me.mMetBegingrens = MetBegingrensParam
        Me.mMetEindgrens = MetEindgrensParam
        Me.mHoofdlettergevoelig = HoofdlettergevoeligParam

        ' Initialiseer de dialoogvenster en toon eventuele uitleg
        VensterInitialiseren()
    End Sub

#End Region 'Constructoren

#Region "Publieke methodes"

    ''' <summary>Alles vervangen</summary>
    Public Sub VervangingenUitvoeren()

        verb.OpmaakVervangingResetten() 'Standaardinstellingen weer in werking stellen

        ' With both bounds, MatchWholeWord is also set.
        If mMetBegingrens AndAlso mMetEindgrens Then selectie.Find.MatchWholeWord = True

        ' Word's wildcard search always matches case, so without case sensitivity each letter is
        ' searched in both cases. Example: "middels" becomes "[mM][iI][dD][dD][eE][lL][sS]".
        If Not mHoofdlettergevoelig AndAlso (mMetBegingrens OrElse mMetEindgrens) Then mZoekterm = String.Concat(mZoekterm.Select(Function(c) If(Char.IsLetter(c), "[" & Char.ToLower(c) & Char.ToUpper(c) & "]", CStr(c))))

        If mMetBegingrens Then
            ' In Word wildcard syntax "<" anchors the term to a word start and ">" to a word end.
            ' Both need MatchWildcards.
            mZoekterm = "<" & mZoekterm
            selectie.Find.MatchWildcards = True
        End If

        If mMetEindgrens Then
            mZoekterm = mZoekterm & ">"
            selectie.Find.MatchWildcards = True
        End If

        With selectie.Find
            .Text = mZoekterm
            .MatchCase = mHoofdlettergevoelig
            .Forward = True
            .Wrap = Word.WdFindWrap.wdFindStop

            .Execute()
        End With
        Dim result As DialogResult
        Do While selectie.Find.Found  'Zolang een nieuwe vervanging kan worden uitgevoerd
            ' The same form is shown again for each match. A modal form is not disposed when
            ' it closes, so it can be reopened.
            result = Me.ShowDialog()
            If result = Windows.Forms.DialogResult.OK Then
                If CustomOptieRadioButton.Checked Then
                    verb.SelectieVervangen(CustomVervangingTextBox.Text)
                    ' Cleared and unchecked so the typed text is not offered again for the next
                    ' match.
                    CustomVervangingTextBox.Text = String.Empty
                    CustomOptieRadioButton.Checked = False
                    ' Moving right collapses the selection past the replaced text, so the next
                    ' search starts after it and does not match inside the new text.
                    selectie.MoveRight(Word.WdUnits.wdCharacter, 1)
                ElseIf Optie1RadioButton.Checked Then
                    verb.SelectieVervangen(Optie1RadioButton.Text)
                    selectie.MoveRight(Word.WdUnits.wdCharacter, 1)
                ElseIf Optie2RadioButton.Checked Then
                    verb.SelectieVervangen(Optie2RadioButton.Text)
                    selectie.MoveRight(Word.WdUnits.wdCharacter, 1)
                ElseIf Optie3RadioButton.Checked Then
                    verb.SelectieVervangen(Optie3RadioButton.Text)
                    selectie.MoveRight(Word.WdUnits.wdCharacter, 1)
                Else
                    MessageBox.Show("Je hebt geen keuze gemaakt.", My.Resources.FoutString, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                    ' Collapses the selection to the start of the match, so the next
                    ' Find.Execute finds the same match again and the dialog asks once more.
                    selectie.MoveLeft(Word.WdUnits.wdCharacter, 1)
                End If
            ElseIf result = Windows.Forms.DialogResult.Ignore Then
                selectie.MoveRight(Word.WdUnits.wdCharacter, 1)
            ElseIf result = Windows.Forms.DialogResult.Abort OrElse result = Windows.Forms.DialogResult.Cancel Then
                ' Stop, or the window closed: stops at once. Remaining matches are left unchanged.
                Return
            End If
            selectie.Find.Execute()
        Loop
    End Sub

#End Region 'Publieke methodes
#Region "Privévoorstellingsmethodes"

    Private Sub VensterInitialiseren()
        If mOptie1 = String.Empty Then
            Optie1RadioButton.Visible = False
        Else
            With Optie1RadioButton
                .Visible = True
                .Text = mOptie1
            End With
        End If

        If mOptie2 = String.Empty Then
            Optie2RadioButton.Visible = False
        Else
            With Optie2RadioButton
                .Visible = True
                .Text = mOptie2
            End With
        End If

        If mOptie3 = String.Empty Then
            Optie3RadioButton.Visible = False
        Else
            With Optie3RadioButton
                .Visible = True
                .Text = mOptie3
            End With
        End If

        ' When option 1 is the only suggestion, it is preselected so OK replaces without another
        ' click.
        If mOptie1 <> String.Empty AndAlso mOptie2 = String.Empty AndAlso mOptie3 = String.Empty Then
            Optie1RadioButton.Checked = True
        End If

        If mUitleg = String.Empty Then
            uitlegPictureBox.Visible = False
        Else
            uitlegPictureBox.Visible = True
        End If
        uitlegToolTip.SetToolTip(uitlegPictureBox, Trim(mUitleg))

        ' The title is set before any "<" or ">" is added, so it shows the plain term.
        Me.Text = String.Format("Vervang '{0}'", mZoekterm)
    End Sub

    Private Sub CustomVervangingTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CustomVervangingTextBox.TextChanged
        ' Typing selects the custom option. Clearing the text from the handler below raises this
        ' event with empty text, so it does not check the option again.
        If CustomVervangingTextBox.Text <> String.Empty Then CustomOptieRadioButton.Checked = True
    End Sub

    Private Sub CustomOptieRadioButton_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CustomOptieRadioButton.CheckedChanged
        ' Picking another option discards the typed text.
        If Not CustomOptieRadioButton.Checked Then
            CustomVervangingTextBox.Text = String.Empty
        End If
    End Sub

    Private Sub StopButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StopButton.Click
    End Sub

#End Region 'Privévoorstellingsmethodes
End Class
