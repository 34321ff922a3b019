' Rewrites the text selected in Word. It can wrap the text in red layout markers, turn bulleted or
' numbered lists into plain text between <opsomming> markers, reformat phone numbers, strip a
' table and its borders, attach a review comment, or reorder Dutch phrasing by splitting on helper
' words and word endings. The constructor takes the application's Selection once, trims one
' trailing space or paragraph mark, and throws if no characters remain. Every method then edits or
' moves that same selection object, so methods that move the cursor change what a later call on
' the same instance works on.
Imports Microsoft.Office.Interop

Public Class Conversie
    ' Member variables
    Private ReadOnly selectie As Word.Selection

    ' Constructor
    Public Sub New()
        selectie = Globals.ThisAddIn.Application.Selection

        If Right(selectie.Text, 1) = " " Or Right(selectie.Text, 1) = vbCr Then
            ' Laatste karakter (= spatie, linebreak) uit de selectie halen
            selectie.MoveLeft(Unit:=Word.WdUnits.wdCharacter, Count:=1, Extend:=Word.WdMovementType.wdExtend)
        End If

        ' This check runs after the trim, so it tests the reduced selection.
        Me.SelectieValideren()
    End Sub

    ' Public methods
    Public Sub AanwijzingInvoegen(ByVal LayOutAanwijzingParam As String)
        Dim tekstKader As String
        ' The original text is saved before the tags are inserted so that Find can locate it again
        ' inside the enlarged selection.
        tekstKader = selectie.Text

        With selectie
            .InsertBefore("<" & LayOutAanwijzingParam & ">")
            .InsertAfter("<einde " & LayOutAanwijzingParam & ">")
            ' InsertBefore and InsertAfter extend the selection over the inserted tags, so the
            ' tags and the text all turn red at this point.
            .Font.Color = Word.WdColor.wdColorRed
        End With

        ' The replace below swaps the original text for a trimmed, automatic-colour copy, which
        ' leaves only the tags red. Example: "kop" gives "<kop>Titel<einde kop>".
        With selectie.Find
            .Text = tekstKader
            .Wrap = Word.WdFindWrap.wdFindStop
        End With
        With selectie.Find.Replacement
            .Text = Trim(tekstKader)
            .Font.Color = Word.WdColor.wdColorAutomatic
        End With
        selectie.Find.Execute(Replace:=Word.WdReplace.wdReplaceOne)
    End Sub

    Public Sub OpsommingsTekensConverteren()
        ' wdTitleSentence applies sentence case to the list text.
        selectie.Range.Case = Word.WdCharacterCase.wdTitleSentence
        ' The item count is read before RemoveNumbers because it is needed afterwards to know how
        ' many dashes to type.
        Dim totOpsomming As Integer = selectie.Range.ListFormat.CountNumberedItems
        selectie.Range.ListFormat.RemoveNumbers()

        ' Moving left without extending collapses the selection to its start, so the marker is
        ' typed in front of the list.
        selectie.MoveLeft(Unit:=Word.WdUnits.wdCharacter, Count:=1)

        CodeRegelInvoegen("opsomming")

        ' One "- " is typed per counted item, and the cursor then goes to the start of the next
        ' paragraph. Three items give three dashes.
        For i As Integer = 1 To totOpsomming
            With selectie
                .TypeText("- ")
                .MoveDown(Unit:=Word.WdUnits.wdParagraph, Count:=1)
                .HomeKey(Unit:=Word.WdUnits.wdLine)
            End With
        Next

        CodeRegelInvoegen("einde opsomming")
    End Sub

    Public Sub OpsommingsNummersConverteren()
        selectie.Range.Case = Word.WdCharacterCase.wdTitleSentence
        Dim tot As Integer = selectie.Range.ListFormat.CountNumberedItems
        ' ConvertNumbersToText keeps the numbers as literal text instead of dropping them as the
        ' bullet variant does.
        selectie.Range.ListFormat.ConvertNumbersToText()

        selectie.MoveLeft(Unit:=Word.WdUnits.wdCharacter, Count:=1)

        CodeRegelInvoegen("opsomming")

        ' Stepping down once per item brings the cursor past the last list paragraph before the
        ' end marker is placed.
        Do While tot > 0
            selectie.MoveDown(Unit:=Word.WdUnits.wdParagraph)
            tot -= 1
        Loop

        selectie.MoveLeft(Unit:=Word.WdUnits.wdCharacter, Count:=1)
        selectie.TypeParagraph()
        CodeRegelInvoegen("einde opsomming")
        selectie.TypeBackspace()
        selectie.TypeBackspace()
    End Sub

    Public Sub TelefoonNummerConverteren()
        ' Example: "02/123.45.67" becomes "02-123 45 67".
        selectie.Text = Replace(selectie.Text, "/", "-")
        selectie.Text = Replace(selectie.Text, ".", " ")
    End Sub

    Public Sub KaderVerwijderen(Optional ByVal SeparatorParam As Word.WdTableFieldSeparator = Word.WdTableFieldSeparator.wdSeparateByParagraphs)
        If selectie.Tables.Count > 0 Then
            ' Only the first table in the selection is converted. By default each cell becomes its
            ' own paragraph.
            selectie.Tables(1).ConvertToText(SeparatorParam)
        End If

        ' The four outer borders are cleared whether or not a table was found, so a plain bordered
        ' paragraph also loses its frame.
        With selectie
            .Borders(Word.WdBorderType.wdBorderTop).LineStyle = _
                Word.WdLineStyle.wdLineStyleNone
            .Borders(Word.WdBorderType.wdBorderLeft).LineStyle = _
                Word.WdLineStyle.wdLineStyleNone
            .Borders(Word.WdBorderType.wdBorderBottom).LineStyle = _
                Word.WdLineStyle.wdLineStyleNone
            .Borders(Word.WdBorderType.wdBorderRight).LineStyle = _
                Word.WdLineStyle.wdLineStyleNone
        End With
    End Sub

    Public Sub OpsommingNaarPlatteTekstConverteren()
        selectie.Range.ListFormat.ConvertNumbersToText()
    End Sub

    Public Sub OpmerkingInvoegen(ByVal TekstParam As String, Optional ByVal UitlegUrl As System.Uri = Nothing)
        Dim opmerking As Word.Comment
        ' The comment is anchored on the whole selected range.
        opmerking = selectie.Comments.Add(selectie.Range)
        opmerking.Range.Text = TekstParam
        ' Is er een UrlParameter gegeven?
        If Not UitlegUrl Is Nothing Then
            With opmerking.Range
                ' A given URL is added on a new line of the comment as "Zie <url>.".
                .Text = .Text & Environment.NewLine & "Zie " & UitlegUrl.ToString() & "."
            End With
        End If

        selectie.Select()
        selectie.MoveRight(Word.WdUnits.wdWord, 1)
    End Sub

    Public Sub NominaliseringOmzetten()
        Const vanSteunwoord = " van "
        Dim zin As String
        Dim percentages() As String
        Dim basis As String

        If InStr(selectie.Text, vanSteunwoord) <= 0 Then
            MsgBox("Je hebt geen geldige tekst geselecteerd.")
            Exit Sub
        End If

        ' Percentage gedeelte uit de selectie halen
        percentages = Split(selectie.Text, vanSteunwoord, 2)

        ' Basis uit het percentage halen en bijsnijden
        basis = RTrim(percentages(0))
        ' Eventueel lidwoord vooraan schrappen
        If LCase(Left(basis, 4)) = "het " Then
            basis = Mid(basis, 5)
        ElseIf LCase(Left(basis, 3)) = "de " Then
            basis = Mid(basis, 4)
        End If

        ' Zinsdeel er na zetten, zonder de eventuele gerunds/nominalisering
        Dim woord As String
        ' Example: "de uitvoering van het plan" gives basis "uitvoering", "ing" becomes "en" and
        ' zin becomes " uitvoeren". The result is "het plan uitvoeren" and then "Het plan
        ' uitvoeren". An "atie" ending becomes "eren", so "evaluatie" becomes "evalueren".
        For Each woord In Split(basis)
            If Right(woord, 3) = "ing" Then
                woord = Left(woord, Len(woord) - 3) & "en"
            ElseIf Right(woord, 4) = "atie" Then
                woord = Left(woord, Len(woord) - 4) & "eren"
            End If

            zin = zin & " " & woord
        Next woord

        ' Zinsdeel terug aan elkaar plakken
        selectie.Text = Replace(RTrim(percentages(1)) & " " & zin, "  ", " ")
        selectie.Range.Case = Word.WdCharacterCase.wdTitleSentence
    End Sub

    Public Sub NevenschikkingOmdraaien()
        Dim zin As String()
        Const enSteunwoord = " en "

        If InStr(selectie.Text, enSteunwoord) <= 0 Then
            MsgBox("Je hebt geen geldige tekst geselecteerd.")
            Exit Sub
        End If

        zin = Split(selectie.Text, enSteunwoord, 2)

        ' "A en B" becomes "B en A"; a second " en " stays in B: "A en B en C" becomes "B en C en A".
        selectie.Text = zin(1) & enSteunwoord & zin(0)
    End Sub

    Public Sub WatBetreftHerschikken()
        ' Every " betreft" is removed and one is added at the end. Example: "wat betreft de
        ' kosten" becomes "wat de kosten betreft".
        selectie.Text = Replace(selectie.Text, " betreft", "") & " betreft"
        selectie.Range.Case = Word.WdCharacterCase.wdTitleSentence
    End Sub

    Public Sub WerkwoordgroepOrdenen()
        Dim zin As String = ""

        ' The three passes below each place every word exactly once. Words ending in "en" without
        ' a ge/be/ver prefix are appended in pass one. Words ending in neither "en", "t" nor "d"
        ' are prepended in pass two. All other words are prepended in pass three. Prepending
        ' reverses the order within passes two and three. Example: "moeten worden gemaakt" becomes
        ' "gemaakt moeten worden".
        Dim woorden As String() = Split(selectie.Text, " ")

        ' Zet oorzaken vooraan
        For Each woord As String In woorden
            If Right(woord, 2) = "en" AndAlso _
               Left(woord, 2) <> "ge" AndAlso Left(woord, 2) <> "be" AndAlso _
               Left(woord, 3) <> "ver" Then

                zin = zin & " " & woord
            End If
        Next

        ' Zet werkwoord op 1
        For Each woord As String In woorden
            If Right(woord, 2) <> "en" AndAlso _
               Right(woord, 1) <> "t" AndAlso _
               Right(woord, 1) <> "d" Then

                zin = woord & " " & zin
            End If
        Next

        ' Zet deelwoord vooraan
        For Each woord As String In woorden
            If Right(woord, 1) = "t" Or Right(woord, 1) = "d" Or _
               (Right(woord, 2) = "en" And _
                (Left(woord, 2) = "ge" Or Left(woord, 3) = "ver" Or _
                 Left(woord, 2) = "be")) Then

                zin = woord & " " & zin
            End If
        Next

        selectie.Text = Replace(zin, "  ", " ")
    End Sub

#Region "Private methods"
    Private Sub CodeRegelInvoegen(ByVal tekst As String)
        With selectie
            ' The colour is reset before the paragraph mark, so text typed after the marker is not
            ' red.
            .Font.Color = Word.WdColor.wdColorRed
            .TypeText("<" & tekst & ">")
            .Font.Color = Word.WdColor.wdColorAutomatic
            .TypeParagraph()
        End With
    End Sub

    Private Sub SelectieValideren()
        If selectie.Characters.Count < 1 Then
            ' Callers constructing Conversie must handle this exception when the selection holds
            ' no characters.
            Throw New ArgumentNullException(My.Resources.GeenTekstInSelectieFoutString)
        End If
    End Sub
#End Region

End Class
