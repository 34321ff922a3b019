''' <summary>
''' Tests the two replace commands by driving their windows the way a user would. Each test loads
''' text with Openen, clicks a button with Klik and checks the resulting story text with Verhaal.
''' Klik receives a row of answers, either a DialogResult or a form action built by Invullen, Kiezen
''' or Opties, and the tests pair them in order with the windows that appear. What Klik returns
''' lists those windows in order, so counts and indexes show how many questions came up and which
''' one sits where. Answers left over at the end, such as a trailing Abort, are never used.
''' </summary>
Public Class Vervangen
    ''' <summary>Fills the replace dialog as a user would and clicks Start.</summary>
    Friend Shared Function Invullen(zoek As String, vervang As String, Optional bevestigen As Boolean = False, Optional hoofdletters As Boolean = False) As Action(Of Form)
        Return Sub(f)
                   Veld(Of CheckBox)(f, "HoofdlettersCheckBox").Checked = hoofdletters
                   Veld(Of TextBox)(f, "ZoekwoordTextBox").Text = zoek
                   Veld(Of TextBox)(f, "VervangwoordTextBox").Text = vervang
                   Veld(Of CheckBox)(f, "BevestigingCheckBox").Checked = bevestigen
                   ' Clicked after this answer returns: Start opens the per-hit windows itself.
                   Dim start = Veld(Of Button)(f, "StartButton")
                   ' BeginInvoke puts the click on the form's message queue, so it runs only once
                   ' that loop is pumping again.
                   f.BeginInvoke(New Action(AddressOf start.PerformClick))
               End Sub
    End Function

    Friend Shared Function Veld(Of T As Control)(f As Form, naam As String) As T
        ' Single throws when no control, or more than one, of type T carries that name, so a
        ' renamed or duplicated field fails the test at once.
        Return Alle(f).OfType(Of T)().Single(Function(c) c.Name = naam)
    End Function

    ''' <summary>Answers the per-hit window: checks a radio button (or types a custom text) and clicks Vervangen.</summary>
    Friend Shared Function Kiezen(keuze As String, Optional eigenTekst As String = Nothing) As Action(Of Form)
        Return Sub(f)
                   ' A custom text wins: keuze is then ignored, which is why the tests pass
                   ' Nothing for it.
                   If eigenTekst IsNot Nothing Then
                       Veld(Of TextBox)(f, "CustomVervangingTextBox").Text = eigenTekst
                   Else
                       Veld(Of RadioButton)(f, keuze).Checked = True
                   End If
                   Veld(Of Button)(f, "VervangButton").PerformClick()
               End Sub
    End Function

    ''' <summary>Fills the replace-with-options settings (term, then the options in order) and clicks OK.</summary>
    Friend Shared Function Opties(zoek As String, ParamArray woorden() As String) As Action(Of Form)
        Return Sub(f)
                   Veld(Of TextBox)(f, "ZoekwoordTextBox").Text = zoek
                   ' Boxes are numbered from 1: woorden(0) fills Vervangwoord1TextBox, so
                   ' ("graag", "wil je") fills boxes 1 and 2.
                   For i = 0 To woorden.Length - 1
                       Veld(Of TextBox)(f, "Vervangwoord" & (i + 1) & "TextBox").Text = woorden(i)
                   Next
                   ' Setting DialogResult on a modal form closes it with that result, in place of
                   ' clicking an OK button.
                   f.DialogResult = DialogResult.OK
               End Sub
    End Function

    <Fact>
    Public Sub VervangVervangtElkVoorkomenEnHoudtDeHoofdletters()
        Openen("Kaas, kaas en KAAS. Kaasje.")
        Selecteren("Kaas", 0)
        Dim getoond = Klik("VervangButton", Invullen("kaas", "brood"))
        ' Only the replace dialog appears, with no question per hit, and the case of each hit
        ' carries over: KAAS becomes BROOD and Kaasje becomes Broodje.
        Assert.Single(getoond)
        Assert.Equal("Brood, brood en BROOD. Broodje." & vbCr, Verhaal())
    End Sub

    <Fact>
    Public Sub VervangStoptOokAlsDeVervangingDeZoektekstBevat()
        ' Wrap = wdFindContinue left over from an earlier search (the final edit's punctuation rules, or the user's own).
        Openen("Een kat en nog een kat.")
        App.Selection.Find.Wrap = Word.WdFindWrap.wdFindContinue
        Klik("VervangButton", Invullen("kat", "kater"))
        ' Each original hit is replaced once; if the "kat" inside "kater" were found again, the
        ' text would read "katerer".
        Assert.Equal("Een kater en nog een kater." & vbCr, Verhaal())
    End Sub

    <Fact>
    Public Sub VervangMetZelfdeHoofdlettersLaatAndereSchrijfwijzenStaan()
        Openen("Kaas en kaas.")
        Klik("VervangButton", Invullen("Kaas", "Brood", hoofdletters:=True))
        Assert.Equal("Brood en kaas." & vbCr, Verhaal())
        ' With confirmation too: only "Kaas" is offered.
        Openen("Kaas en kaas.")
        ' The two positional True values set both bevestigen and hoofdletters.
        Klik("VervangButton", Invullen("Kaas", "Brood", True, True), DialogResult.OK, DialogResult.OK)
        Assert.Equal("Brood en kaas." & vbCr, Verhaal())
    End Sub

    <Fact>
    Public Sub VervangMetBevestigingVraagtHetPerTreffer()
        Openen("Kaas, kaas en kaas.")
        Dim getoond = Klik("VervangButton", Invullen("kaas", "brood", True), DialogResult.OK, DialogResult.Ignore, DialogResult.OK)
        ' Four windows are the dialog plus one question per hit; the question quotes the search
        ' term as typed, not the matched "Kaas".
        Assert.Equal(4, getoond.Count)
        Assert.StartsWith("Vervang 'kaas'", getoond(1))
        Assert.Equal("Brood, kaas en brood." & vbCr, Verhaal())
    End Sub

    <Fact>
    Public Sub VervangMetOptiesLaatPerTrefferKiezen()
        Openen("Gelieve te komen. Gelieve te bellen. Gelieve te schrijven. Gelieve niets. Gelieve x.")
        Dim getoond = Klik("VervangMetOptiesButton", Opties("gelieve", "graag", "wil je"), Kiezen("Optie2RadioButton"), Kiezen(Nothing, "best"),
                           DialogResult.Ignore, Kiezen("Optie1RadioButton"), DialogResult.Abort)
        Assert.Equal(6, getoond.Count)
        ' Hit 1 takes option 2 and hit 2 the custom text, both capitalized; hit 3 is skipped, hit
        ' 4 takes option 1 and Abort leaves hit 5.
        Assert.Equal("Wil je te komen. Best te bellen. Gelieve te schrijven. Graag niets. Gelieve x." & vbCr, Verhaal())
    End Sub

    <Fact>
    Public Sub VervangMetOptiesVraagtElkeTrefferEenKeer()
        Openen("Gelieve hier en gelieve daar.")
        ' Wrap = wdFindContinue left over from an earlier search.
        App.Selection.Find.Wrap = Word.WdFindWrap.wdFindContinue
        Dim getoond = Klik("VervangMetOptiesButton", Opties("gelieve", "graag"), DialogResult.Ignore, DialogResult.OK, DialogResult.Abort)
        ' Three windows mean two questions for two hits, so wrapping never offers the first hit
        ' again and Abort stays unused.
        Assert.Equal(3, getoond.Count)
        Assert.Equal("Gelieve hier en graag daar." & vbCr, Verhaal())
    End Sub

    <Fact>
    Public Sub VervangMetOptiesVergeetDeEigenTekstEnStoptBijSluiten()
        Openen("Gelieve a. Gelieve b. Gelieve c.")
        ' Own text for the first hit; OK on the second asks for a choice; the close box (Cancel) stops.
        Dim getoond = Klik("VervangMetOptiesButton", Opties("gelieve", "graag", "wil je"), Kiezen(Nothing, "best"), DialogResult.OK, DialogResult.OK, DialogResult.Cancel, DialogResult.Abort)
        ' Index 3 is the warning after OK on hit 2 with nothing chosen; hit 2 is then asked again
        ' and Cancel ends the run.
        Assert.Equal("Je hebt geen keuze gemaakt.", getoond(3))
        Assert.Equal(5, getoond.Count)
        Assert.Equal("Best a. Gelieve b. Gelieve c." & vbCr, Verhaal())
    End Sub
End Class

