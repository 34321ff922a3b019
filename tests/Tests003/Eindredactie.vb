Public Class Eindredactie
    Private Const Artikel As String =
        "<document><body><p>Zaterdag om 9u30 tot 17u aan het lokaal.</p><p>Bel 0471/12.34.56 of 02/123.45.67.</p>" &
        "<p>Het is de 1<r sup=""1"">ste</r> keer, ‘echt’. Breng tent, slaapzak, … mee.</p>" &
        "<p>Stuur je e-mail adres ivm het kamp, niet ivmx.</p><p>Gelieve te antwoorden, MVG</p>" &
        "<p>Meer op <link href=""https://www.chiro.be"">de website</link>.</p></body></document>"

    Private Shared Function Status() As String
        Return CStr(App.ActiveDocument.BuiltInDocumentProperties(Word.WdBuiltInProperty.wdPropertyComments).Value)
    End Function

    Private Shared Sub StatusZetten(tekst As String)
        App.ActiveDocument.BuiltInDocumentProperties(Word.WdBuiltInProperty.wdPropertyComments).Value = tekst
    End Sub

    Private Shared Function Opmerkingen() As List(Of String)
        Return App.ActiveDocument.Comments.Cast(Of Word.Comment)().Select(Function(c) c.Scope.Text & "=" & c.Range.Text).ToList()
    End Function

    ''' <summary>Clicks EindredactieButton with the rules read from a new folder that holds <paramref name="regels"/> as
    ''' VerbeteringsInstellingen.xml (no file when Nothing); returns the dialogs shown.</summary>
    Private Shared Function EindredactieMetRegels(regels As String, ParamArray antwoorden() As Object) As List(Of String)
        Dim map = IO.Path.Combine(IO.Path.GetTempPath(), "velvoto003-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(map)
        If regels IsNot Nothing Then IO.File.WriteAllText(IO.Path.Combine(map, "VerbeteringsInstellingen.xml"), regels)
        Dim instellingen = Velvoto.MySettings.Default
        Dim pad = instellingen.Verbeteringsinstellingenpad
        Try
            instellingen.Verbeteringsinstellingenpad = map
            Return Klik("EindredactieButton", antwoorden)
        Finally
            instellingen.Verbeteringsinstellingenpad = pad
            IO.Directory.Delete(map, True)
        End Try
    End Function

    <Fact>
    Public Sub EindredactieVerbetertDeTekstEnBewaartDeStatus()
        Openen(Artikel)
        ' Dialogs: the "gelieve" rule (option 1), the status, no feedback, the closing info.
        Dim getoond = Klik("EindredactieButton", Vervangen.Kiezen("Optie1RadioButton"), DialogResult.OK, DialogResult.No, DialogResult.OK)
        Assert.Equal("Zaterdag om 9.30 uur tot 17 uur aan het lokaal." & vbCr & "Bel 0471-12 34 56 of 02-123 45 67." & vbCr &
                     "Het is de 1e keer, 'echt'. Breng tent, slaapzak, enz. mee." & vbCr &
                     "Stuur je e-mailadres in verband met het kamp, niet ivmx." & vbCr & "Graag te antwoorden, Met vriendelijke groeten" & vbCr &
                     "Meer op de website." & vbCr, Verhaal())
        Selecteren("1e keer")
        Assert.Equal(0, App.Selection.Font.Superscript)
        Assert.Equal(0, App.ActiveDocument.Hyperlinks.Count)
        Assert.Equal(4, getoond.Count)
        Assert.StartsWith("Vervang 'gelieve'", getoond(0))
        Assert.StartsWith(Velvoto.My.Resources.Resources.AutomatischeEindredactieUitgevoerdString, Status())
        Assert.Equal(Status(), getoond(1))
        Assert.Equal(Velvoto.My.Resources.Resources.RedactiefeedbackVraagString, getoond(2))
    End Sub

    <Fact>
    Public Sub EindredactieZetFeedbackBijWoordcombinaties()
        Openen("We trekken een foto van de groep. Daarnaast is er ook soep. Een fotograaf trekt niets.")
        Klik("EindredactieButton", DialogResult.OK, DialogResult.No, DialogResult.OK)
        Dim foto = Velvoto.My.Resources.Resources.FotoTrekkenUitlegString & Environment.NewLine & "Zie " & New Uri(Velvoto.My.Resources.Resources.FotoTrekkenUrlString).ToString() & "."
        Assert.Equal({"We trekken een foto van de groep.=" & foto, "Daarnaast is er ook soep.=" & Velvoto.My.Resources.Resources.DubbeleOokUitlegString}, Opmerkingen())
    End Sub

    <Fact>
    Public Sub RedactiefeedbackZetEenOpmerkingBijElkeKwetsbarePlek()
        Openen("Veel leesplezier met dit blad. Onderzoek toont aan dat het werkt. Kijk op www.chiro.be voor meer.")
        Dim getoond = Klik("EindredactieButton", DialogResult.OK, DialogResult.Yes, DialogResult.OK)
        Assert.Equal(Velvoto.My.Resources.Resources.RedactiefeedbackAlsOpmerkingInfoString, getoond(2))
        Assert.Equal({"Veel leesplezier=" & Velvoto.My.Resources.Resources.ClichéWaarschuwingString,
                      "Onderzoek toont aan=" & Velvoto.My.Resources.Resources.BronvermeldingWaarschuwingString,
                      "www.=" & Velvoto.My.Resources.Resources.UrlVerkortingUitlegString}, Opmerkingen())
    End Sub

    <Fact>
    Public Sub HerhaaldeEindredactieVraagtOfZeOpnieuwMoet()
        ' Finished before, answer No: nothing but the quotes and links is touched, the status stays.
        Openen("Om 9u30 een ‘e-mail adres’.")
        StatusZetten(Velvoto.My.Resources.Resources.EindredactieAfgerondString)
        Dim getoond = Klik("EindredactieButton", DialogResult.No, DialogResult.No, DialogResult.OK)
        Assert.StartsWith(String.Format(Velvoto.My.Resources.Resources.EindredactieResettenString, Environment.NewLine, Velvoto.My.Resources.Resources.EindredactieAfgerondString), getoond(0))
        Assert.Equal(3, getoond.Count)
        Assert.Equal("Om 9u30 een 'e-mail adres'." & vbCr, Verhaal())
        Assert.Equal(Velvoto.My.Resources.Resources.EindredactieAfgerondString, Status())

        ' Replacements done before: restart (Yes), but skip the replacements (No); the notations are still done.
        Openen("Om 9u30 een e-mail adres.")
        StatusZetten(Velvoto.My.Resources.Resources.AutomatischeEindredactieUitgevoerdString & vbCrLf & Velvoto.My.Resources.Resources.VervangingenGeluktString)
        getoond = Klik("EindredactieButton", DialogResult.Yes, DialogResult.No, DialogResult.OK, DialogResult.No, DialogResult.OK)
        Assert.Equal(Velvoto.My.Resources.Resources.VervangingenOpnieuwString, getoond(1))
        Assert.Equal("Om 9.30 uur een e-mail adres." & vbCr, Verhaal())
        Assert.DoesNotContain(Velvoto.My.Resources.Resources.VervangingenGeluktString, Status())

        ' Language correction finished: its own question; Yes starts the final edit afresh.
        Openen("Om 20u.")
        StatusZetten(Velvoto.My.Resources.Resources.TaalcorrectieAfgewerktString)
        getoond = Klik("EindredactieButton", DialogResult.Yes, DialogResult.OK, DialogResult.No, DialogResult.OK)
        Assert.StartsWith(String.Format(Velvoto.My.Resources.Resources.TaalcorrectieResettenString, Environment.NewLine, Velvoto.My.Resources.Resources.TaalcorrectieAfgewerktString), getoond(0))
        Assert.Equal("Om 20 uur." & vbCr, Verhaal())
        Assert.StartsWith(Velvoto.My.Resources.Resources.AutomatischeEindredactieUitgevoerdString, Status())
    End Sub

    <Fact>
    Public Sub RegelsVanDeInstellingenVolgenHunSoort()
        Openen("De Chiro-groep en de chiro-groep. Een ondermeerwaarde. Kom middels de bus, niet middelste. Dit alsook dat.")
        ' Word-bound option rule "middels": one hit (not in "middelste"), option 2; "alsook": stop.
        Dim getoond = Klik("EindredactieButton", Vervangen.Kiezen("Optie2RadioButton"), DialogResult.Abort, DialogResult.OK, DialogResult.No, DialogResult.OK)
        Assert.Equal("De chirogroep en de chiro-groep. Een onder meerwaarde. Kom via de bus, niet middelste. Dit alsook dat." & vbCr, Verhaal())
        Assert.StartsWith("Vervang 'middels'", getoond(0))
        Assert.StartsWith("Vervang 'alsook'", getoond(1))
    End Sub

    <Fact>
    Public Sub ZonderInstellingenbestandGebeurenDeAndereStappenToch()
        Beantwoorden(Sub() AddIn())
        Openen("Om 9u30, … en verder.")
        Dim getoond = EindredactieMetRegels(Nothing, DialogResult.OK, DialogResult.OK, DialogResult.No, DialogResult.OK)
        Assert.Equal(Velvoto.My.Resources.Resources.InstellingenAutomatischVervangenOntbrekenString, getoond(0))
        Assert.Equal("Om 9.30 uur, enz. en verder." & vbCr, Verhaal())
    End Sub

    <Fact>
    Public Sub NotatiesEnLeestekensWordenRechtgezet()
        Openen("Van 9u - 17u, om 14u00 en 20uur.  daarna p.  5  " & vbLf & "Bel 012/34.56.78 of 0123/45.67.89.")
        Klik("EindredactieButton", DialogResult.OK, DialogResult.No, DialogResult.OK)
        Assert.Equal("Van 9 – 17 uur, om 14 uur en 20 uur. daarna p. 5" & vbCr & "Bel 012-34 56 78 of 0123-45 67 89." & vbCr, Verhaal())
    End Sub

    <Fact>
    Public Sub EenMislukteStapWordtGemeldEnInDeStatusGezet()
        Beantwoorden(Sub() AddIn())
        Openen("Om 9u30 ivm het kamp.")
        Dim getoond = EindredactieMetRegels(
            "<Vervangingen><ZonderMeer><WoordgrensVervanging><Zoekterm>ivm</Zoekterm><Vervangterm>in verband met</Vervangterm>" &
            "<Begingrens>ja</Begingrens><Eindgrens>True</Eindgrens></WoordgrensVervanging></ZonderMeer></Vervangingen>",
            DialogResult.OK, DialogResult.OK, DialogResult.No, DialogResult.OK)
        Assert.Equal(Velvoto.My.Resources.Resources.EindredactieFoutenString, getoond(0))
        Assert.Contains("Automatische vervangingen mislukt", Status())
        Assert.Contains(Velvoto.My.Resources.Resources.UurnotatieGeluktString, Status())
        Assert.DoesNotContain(Velvoto.My.Resources.Resources.AutomatischeEindredactieUitgevoerdString, Status())
        Assert.Equal("Om 9.30 uur ivm het kamp." & vbCr, Verhaal())
    End Sub

    <Fact>
    Public Sub VoltooienBewaartAlsUitroeptekensDocEnVerwijdertHetOude()
        Dim doc = Openen("Klaar voor de lay-out.", "Artikel.docx")
        Dim oud = doc.FullName
        Dim getoond = Klik("EindredactieVoltooienButton")
        Assert.Empty(getoond)
        Dim nieuw = IO.Path.Combine(IO.Path.GetDirectoryName(oud), "!!! Artikel.doc")
        Assert.False(IO.File.Exists(oud))
        Assert.True(IO.File.Exists(nieuw))
        Assert.False(App.Documents.Cast(Of Word.Document)().Contains(doc))
        App.Documents.Open(nieuw)
        Assert.Equal("Klaar voor de lay-out." & vbCr, Verhaal())
        Assert.StartsWith(Velvoto.My.Resources.Resources.EindredactieAfgerondString, Status())
    End Sub

    <Fact>
    Public Sub VoltooienWordtGeblokkeerdDoorOpenOpmerkingen()
        Dim inhoud = "<document><body><p>Nog een vraag hier.</p></body><comments><comment start=""4"" end=""7"">Welke?</comment></comments></document>"
        Dim doc = Openen(inhoud, "Vraag.docx")
        Dim getoond = Klik("EindredactieVoltooienButton", DialogResult.No)
        Assert.Equal({Velvoto.My.Resources.Resources.FinaliserenMisluktString}, getoond)
        Assert.Same(doc, App.ActiveDocument)
        Assert.Equal("Vraag.docx", doc.Name)
        Assert.Contains(Velvoto.My.Resources.Resources.EindredactieAfgerondString, IO.File.ReadAllText(doc.FullName))

        getoond = Klik("EindredactieVoltooienButton", DialogResult.Yes)
        Assert.Single(getoond)
        Assert.False(App.Documents.Cast(Of Word.Document)().Contains(doc))
        Assert.True(IO.File.Exists(doc.FullName))
    End Sub

    <Fact>
    Public Sub WoordgrensregelsVindenOokHoofdlettersEnStoppen()
        Beantwoorden(Sub() AddIn())
        Openen("Een vzw. Vzw of niet. Middels de bus.")
        ' The replacement holds the term itself; no plain rule before it stops Find from wrapping.
        ' Dialogs: "middels" (its one option), the status, no feedback, the closing info.
        EindredactieMetRegels(
            "<Vervangingen><ZonderMeer><WoordgrensVervanging><Zoekterm>vzw</Zoekterm><Vervangterm>vzw (vereniging zonder winstoogmerk)</Vervangterm>" &
            "<Begingrens>True</Begingrens><Eindgrens>True</Eindgrens></WoordgrensVervanging></ZonderMeer><MetOpties><WoordgrensVervanging>" &
            "<Zoekterm>middels</Zoekterm><Optie1>via</Optie1><Optie2/><Optie3/>" &
            "<Begingrens>True</Begingrens><Eindgrens>True</Eindgrens></WoordgrensVervanging></MetOpties></Vervangingen>",
            DialogResult.OK, DialogResult.OK, DialogResult.No, DialogResult.OK)
        Assert.Equal("Een vzw (vereniging zonder winstoogmerk). Vzw (vereniging zonder winstoogmerk) of niet. Via de bus." & vbCr, Verhaal())
    End Sub
End Class

