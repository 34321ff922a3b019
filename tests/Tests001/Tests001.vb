' Tests of the jobs 001 (Garnolio) offers: each clicks the ribbon control as the user does and checks the document or what the job shows.
Imports Res = Velvoto.My.Resources.Resources
Imports Url = Velvoto.My.Resources.WebOpzoekingUrl

Friend Module Hulp
    ''' <summary>The range of the first occurrence of tekst in the active document.</summary>
    Public Function Bereik(ByVal tekst As String) As Word.Range
        Dim begin As Integer = Verhaal().IndexOf(tekst, StringComparison.Ordinal)
        Assert.True(begin >= 0, "niet gevonden: " & tekst)
        Return App.ActiveDocument.Range(begin, begin + tekst.Length)
    End Function

    Public Function Opmerkingen() As List(Of String)
        Return App.ActiveDocument.Comments.Cast(Of Word.Comment)().Select(Function(c) c.Range.Text).ToList()
    End Function

    Public Function Status() As String
        Return CStr(App.ActiveDocument.BuiltInDocumentProperties(Word.WdBuiltInProperty.wdPropertyComments).Value)
    End Function

    ''' <summary>Answer for a dialog: set it up, then close it with the given result.</summary>
    Public Function Met(Of T As Form)(ByVal invullen As Action(Of T), Optional ByVal resultaat As DialogResult = DialogResult.OK) As Action(Of Form)
        Return Sub(f)
                   invullen(CType(f, T))
                   f.DialogResult = resultaat
               End Sub
    End Function

    Public Function Venster(Of T As Form)() As T
        Application.DoEvents()
        Return Application.OpenForms.OfType(Of T)().Single()
    End Function
End Module

Public Class Start
    <Fact>
    Public Sub EersteStartImporteertWoordenboekEnMacrosEnBewaartDeVersie()
        Dim ribbon = AddIn().Ribbons(0)
        Dim modules = App.NormalTemplate.VBProject.VBComponents
        Dim namen = Function() modules.Cast(Of Microsoft.Vbe.Interop.VBComponent)().Select(Function(c) c.Name).ToList()
        Dim woordenboeken = Function() CType(App.CustomDictionaries.GetType().GetField("l", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(App.CustomDictionaries), IList).Cast(Of Word.Dictionary)().Select(Function(d) d.Name).ToList()
        Velvoto.MySettings.Default.LaatsteGebruikerVersie = "0.0"
        For Each c In modules.Cast(Of Microsoft.Vbe.Interop.VBComponent)().ToList() : modules.Remove(c) : Next
        Dim voor = woordenboeken().Count
        Assert.Empty(Beantwoorden(AddressOf ribbon.PerformLoad))
        Assert.Equal({"Redactiebewerkingen", "Sneltoetsen"}, namen().OrderBy(Function(n) n))
        Assert.Equal(voor + 1, woordenboeken().Count)
        Assert.Equal("Garnolio.dic", woordenboeken().Last())
        Assert.Equal(GetType(Velvoto.ThisAddIn).Assembly.GetName().Version.ToString(), Velvoto.MySettings.Default.LaatsteGebruikerVersie)
        ' The next start skips the imports.
        For Each c In modules.Cast(Of Microsoft.Vbe.Interop.VBComponent)().ToList() : modules.Remove(c) : Next
        Assert.Empty(Beantwoorden(AddressOf ribbon.PerformLoad))
        Assert.Empty(namen())
        Assert.Equal(voor + 1, woordenboeken().Count)
        Assert.Empty(AddIn().LoadErrors)
    End Sub
End Class

Public Class Opzoekingen
    <Fact>
    Public Sub ElkeOpzoekknopOpentDeZoekUrlMetDeSelectie()
        Velvoto.MySettings.Default.InternVensterVoorOpzoekingen = False
        Dim knoppen As New Dictionary(Of String, String) From {
            {"VrtTaalButton", Url.VrtTaal}, {"TaaltelefoonButton", Url.Taaltelefoon}, {"TaaladviesButton", Url.Taaladvies},
            {"GroeneBoekjeButton", Url.GroeneBoekje}, {"VanDaleButton", Url.VanDale}, {"WoordenboekButton", Url.WoordenOrg},
            {"EncycloButton", Url.Encyclo}, {"SynoniemenButton", Url.SynoniemenNet}, {"SpreekwoordenButton", Url.Spreekwoorden},
            {"GoogleButton", Url.Google}, {"WikiPediaButton", Url.WikiPedia}}
        Openen("Een zin met kampvuur erin.")
        For Each k In knoppen
            Selecteren("kampvuur ")
            Klik(k.Key, DialogResult.OK)
            Assert.Equal(String.Format(k.Value, "kampvuur"), OpgezochteUrl())
        Next
    End Sub

    <Fact>
    Public Sub ZonderSelectieWordtHetWoordAanDeCursorOpgezocht()
        Velvoto.MySettings.Default.InternVensterVoorOpzoekingen = False
        Openen("Een zin met kampvuur erin.")
        Selecteren("mpvuur", 0)
        Klik("VanDaleButton", DialogResult.OK)
        Assert.Equal(String.Format(Url.VanDale, "kampvuur"), OpgezochteUrl())
    End Sub

    <Fact>
    Public Sub UrlControleOpentDeControlesite()
        Velvoto.MySettings.Default.InternVensterVoorOpzoekingen = False
        Openen("Zie www.chiro.be voor meer.")
        Selecteren("www.chiro.be")
        Klik("UrlControleButton", DialogResult.OK)
        Assert.Equal(String.Format(Url.UrlControle, "www.chiro.be"), OpgezochteUrl())
    End Sub

    <Fact>
    Public Sub HandleidingOpentDeHandleiding()
        Velvoto.MySettings.Default.InternVensterVoorOpzoekingen = False
        Openen("Tekst")
        Klik("HandleidingButton", DialogResult.OK)
        Assert.Equal(Res.HandleidingUrlString, OpgezochteUrl())
    End Sub
End Class

Public Class Conversies
    Private Const Lijst As String = "<document><body><p>Mee:</p><p list=""{0}"">een slaapzak</p><p list=""{0}"">stevige schoenen</p><p>Einde</p></body></document>"

    <Fact>
    Public Sub OpsommingKrijgtCodesEnStreepjes()
        Openen(String.Format(Lijst, "bullet"))
        Selecteren("een slaapzak" & vbCr & "stevige schoenen" & vbCr)
        Klik("ConverteerOpsommingButton")
        Assert.Contains("Mee:" & vbCr & "<opsomming>" & vbCr & "- Een slaapzak" & vbCr & "- Stevige schoenen" & vbCr & "<einde opsomming>" & vbCr & "Einde", Verhaal())
        Assert.Equal(Word.WdColor.wdColorRed, Bereik("<einde opsomming>").Font.Color)
        Assert.Equal(0, App.ActiveDocument.Content.ListFormat.CountNumberedItems())
    End Sub

    <Fact>
    Public Sub NummeringWordtTekstTussenCodes()
        Openen(String.Format(Lijst, "number"))
        Selecteren("een slaapzak" & vbCr & "stevige schoenen" & vbCr)
        Klik("ConverteerNummeringButton")
        Assert.Contains("Mee:" & vbCr & "<opsomming>" & vbCr & "1." & vbTab & "Een slaapzak" & vbCr & "2." & vbTab & "Stevige schoenen" & vbCr & "<einde opsomming>" & vbCr & "Einde", Verhaal())
        Assert.Equal(Word.WdColor.wdColorRed, Bereik("<opsomming>").Font.Color)
    End Sub

    <Fact>
    Public Sub CodesRondDeSelectie()
        Openen("Kom naar het kamp en breng een zaklamp mee.")
        Selecteren("het kamp ")
        Dim getoond = Klik("CustomCodeButton", "nadruk")
        Assert.Contains("lay-outaanwijzing", getoond.Single())
        Assert.Contains("naar <nadruk>het kamp<einde nadruk> en", Verhaal())
        Assert.Equal(Word.WdColor.wdColorRed, Bereik("<einde nadruk>").Font.Color)
        Assert.Equal(Word.WdColor.wdColorAutomatic, Bereik("het kamp").Font.Color)
        Selecteren("een zaklamp")
        Klik("CodeVetButton")
        Assert.Contains("breng <vet>een zaklamp<einde vet> mee", Verhaal())
        Assert.Equal(True, CBool(Bereik("een zaklamp").Font.Bold))
        Selecteren("Kom")
        Klik("CodeCursiefButton")
        Assert.StartsWith("<cursief>Kom<einde cursief> naar", Verhaal())
        Assert.Equal(True, CBool(Bereik("Kom").Font.Italic))
    End Sub

    <Fact>
    Public Sub LegeSelectieGeeftEenFoutmelding()
        Openen("Kom naar het kamp.")
        Selecteren("kamp", 0)
        Dim getoond = Klik("CodeVetButton", DialogResult.OK)
        Assert.Contains(Res.GeenTekstInSelectieFoutString, getoond.Single())
        Assert.Equal("Kom naar het kamp." & vbCr, Verhaal())
    End Sub

    <Fact>
    Public Sub KaderWordtKadercodes()
        Openen("<document><body><p>Voor</p><p border=""1"">Vergeet je kaart niet.</p><p border=""1"">En je lamp.</p><p>Na</p></body></document>")
        Selecteren("Vergeet je kaart niet." & vbCr & "En je lamp." & vbCr)
        Klik("CodeKaderButton")
        Assert.Equal("Voor" & vbCr & "<kader>" & vbCr & "Vergeet je kaart niet." & vbCr & "En je lamp." & vbCr & "</kader>" & vbCr & "Na" & vbCr, Verhaal())
        Dim pad = IO.Path.GetTempFileName()
        App.ActiveDocument.SaveAs(pad)
        Assert.DoesNotContain("border=", IO.File.ReadAllText(pad))
    End Sub

    <Fact>
    Public Sub TabelInKaderWordtKadercodes()
        Openen("<document><body><p>Voor</p><table><tr><td>Opgelet: inschrijven tot 1 mei.</td></tr></table><p>Na</p></body></document>")
        Selecteren("Opgelet")
        Klik("CodeKaderButton")
        Assert.Equal("Voor" & vbCr & "<kader>" & vbCr & "Opgelet: inschrijven tot 1 mei." & vbCr & "</kader>" & vbCr & "Na" & vbCr, Verhaal())
        Assert.Equal(0, App.ActiveDocument.Content.Tables.Count)
    End Sub

    <Fact>
    Public Sub OpsommingWordtPlatteTekst()
        Openen(String.Format(Lijst, "bullet").Replace("<p>Einde</p>", "<p list=""number"">eerst</p><p list=""number"">dan</p>"))
        App.Selection.SetRange(0, App.ActiveDocument.Content.End)
        Klik("PlatteOpsommingButton")
        Assert.Equal("Mee:" & vbCr & "•" & vbTab & "een slaapzak" & vbCr & "•" & vbTab & "stevige schoenen" & vbCr & "1." & vbTab & "eerst" & vbCr & "2." & vbTab & "dan" & vbCr, Verhaal())
        Assert.Equal(0, App.ActiveDocument.Content.ListFormat.CountNumberedItems())
    End Sub

    <Fact>
    Public Sub TabelWordtTekstMetTabsOfAlineas()
        Const tabel As String = "<document><body><p>Voor</p><table><tr><td>dag</td><td>uur</td></tr><tr><td>zaterdag</td><td>9 uur</td></tr></table><p>Na</p></body></document>"
        For Each k In {"PlatteTabelTabsButton", "PlatteTabelAlineaButton", "PlatKaderButton"}
            Openen(tabel)
            Selecteren("dag")
            Klik(k)
            Dim sep = If(k = "PlatteTabelTabsButton", vbTab, vbCr)
            Assert.Equal("Voor" & vbCr & "dag" & sep & "uur" & vbCr & "zaterdag" & sep & "9 uur" & vbCr & "Na" & vbCr, Verhaal())
            Assert.Equal(0, App.ActiveDocument.Content.Tables.Count)
        Next
    End Sub

    <Fact>
    Public Sub TelefoonnummerKrijgtDeNotatie()
        Openen("Bel 020/123.45.67 vandaag.")
        Selecteren("020/123.45.67")
        Klik("TelefoonnummerButton")
        Assert.Equal("Bel 020-123 45 67 vandaag." & vbCr, Verhaal())
    End Sub
End Class

Public Class Zinsbouw
    <Theory>
    <InlineData("NevenschikkingButton", "Doe er zout en peper bij.", "zout en peper", "Doe er peper en zout bij.")>
    <InlineData("NevenschikkingButton", "Neem thee of koffie mee.", "thee of koffie", "Neem koffie of thee mee.")>
    <InlineData("NevenschikkingButton", "Doe er zout en peper en look bij.", "zout en peper en look", "Doe er peper en look en zout bij.")>
    <InlineData("WatBetreftButton", "Maar wat betreft de kosten: niets.", "wat betreft de kosten", "Maar Wat de kosten betreft: niets.")>
    <InlineData("NominaliseringButton", "Dat is de verwerking van gegevens.", "de verwerking van gegevens", "Dat is Gegevens verwerken.")>
    <InlineData("NominaliseringButton", "Tijd voor het schrijven van de tekst.", "voor het schrijven van de tekst", "Tijd Om de tekst te schrijven.")>
    <InlineData("NominaliseringButton", "Start het implementeren van alles.", "het implementeren van", "Start de implementatie van alles.")>
    <InlineData("WerkwoordgroepButton", "Omdat hij heeft gegeten.", "heeft gegeten", "Omdat hij gegeten heeft.")>
    Public Sub HerschrijftDeSelectie(knop As String, zin As String, selectie As String, verwacht As String)
        Openen(zin)
        Selecteren(selectie)
        Klik(knop)
        Assert.Equal(verwacht & vbCr, Verhaal())
    End Sub

    <Fact>
    Public Sub OngeldigeSelectieWordtGeweigerd()
        For Each knop In {"NominaliseringButton", "NevenschikkingButton"}
            Openen("Een zin zonder voegwoord.")
            Selecteren("zin zonder")
            Dim getoond = Klik(knop, DialogResult.OK)
            Assert.Equal("Je hebt geen geldige tekst geselecteerd.", getoond.Single())
            Assert.Equal("Een zin zonder voegwoord." & vbCr, Verhaal())
        Next
        ' " van" at the end of the selection, inside a longer word, is no " van " either.
        Openen("Dat is de verwerking vanavond.")
        Selecteren("de verwerking van")
        Assert.Equal("Je hebt geen geldige tekst geselecteerd.", Klik("NominaliseringButton", DialogResult.OK).Single())
        Assert.Equal("Dat is de verwerking vanavond." & vbCr, Verhaal())
    End Sub
End Class

Public Class Vervangen
    Private Shared Function Instellen(zoek As String, vervang As String, Optional bevestigen As Boolean = False, Optional hoofdletters As Boolean = False) As Action(Of Form)
        Return Sub(f)
                   Dim d = CType(f, Velvoto.InstellingenVervangingVenster)
                   d.ZoekwoordTextBox.Text = zoek
                   d.VervangwoordTextBox.Text = vervang
                   d.BevestigingCheckBox.Checked = bevestigen
                   d.HoofdlettersCheckBox.Checked = hoofdletters
                   d.BeginInvoke(Sub() d.StartButton.PerformClick())
               End Sub
    End Function

    <Fact>
    Public Sub VervangtElkVoorkomenMetBehoudVanHoofdletters()
        Openen("Kamp is fijn. Op kamp gaan we naar het KAMP." & vbLf & "Kampvuur ook.")
        App.Selection.Find.Wrap = Word.WdFindWrap.wdFindContinue ' as an earlier search left it
        Klik("VervangButton", Instellen("kamp", "tentenkamp"))
        Assert.Equal("Tentenkamp is fijn. Op tentenkamp gaan we naar het TENTENKAMP." & vbCr & "Tentenkampvuur ook." & vbCr, Verhaal())
    End Sub

    <Fact>
    Public Sub MetZelfdeHoofdlettersEnkelExacteTreffers()
        Openen("Kamp is fijn. Op kamp gaan we.")
        Klik("VervangButton", Instellen("kamp", "tent", hoofdletters:=True))
        Assert.Equal("Kamp is fijn. Op tent gaan we." & vbCr, Verhaal())
    End Sub

    <Fact>
    Public Sub MetBevestigingWordtPerTreffer()
        Openen("Kamp is fijn. Op kamp gaan we graag.")
        Dim getoond = Klik("VervangButton", Instellen("kamp", "weekend", True), DialogResult.OK, DialogResult.Ignore)
        Assert.Equal("Weekend is fijn. Op kamp gaan we graag." & vbCr, Verhaal())
        Assert.Equal(3, getoond.Count)
        Assert.Contains("Vervang 'kamp'", getoond(1))
    End Sub

    <Fact>
    Public Sub AnnulerenVervangtNiets()
        Openen("Kamp is fijn.")
        Klik("VervangButton", DialogResult.Cancel)
        Assert.Equal("Kamp is fijn." & vbCr, Verhaal())
        Klik("VervangMetOptiesButton", DialogResult.Cancel)
        Assert.Equal("Kamp is fijn." & vbCr, Verhaal())
    End Sub

    <Fact>
    Public Sub VervangMetOptiesVraagtPerTreffer()
        Openen("Gelieve te komen. Gelieve te betalen. Gelieve te zwijgen. Gelieve niets.")
        Dim getoond = Klik("VervangMetOptiesButton",
            Met(Of Velvoto.InstellingenVervangMetOptiesVenster)(Sub(d)
                                                                   d.ZoekwoordTextBox.Text = "gelieve"
                                                                   d.Vervangwoord1TextBox.Text = "graag"
                                                                   d.Vervangwoord2TextBox.Text = "wil je"
                                                                   d.Vervangwoord3TextBox.Text = "je kunt"
                                                               End Sub),
            Met(Of Velvoto.VervangMetOptiesVenster)(Sub(d) d.Optie2RadioButton.Checked = True),
            Met(Of Velvoto.VervangMetOptiesVenster)(Sub(d) d.CustomVervangingTextBox.Text = "probeer"),
            DialogResult.Ignore, DialogResult.Abort)
        Assert.Equal("Wil je te komen. Probeer te betalen. Gelieve te zwijgen. Gelieve niets." & vbCr, Verhaal())
        Assert.Equal(5, getoond.Count)
    End Sub
End Class

Public Class Eindredactie
    Private Const Tekst As String = "<document><body>" &
        "<p>Zie <link href=""https://www.chiro.be"">de site</link> voor ‘info’.</p>" &
        "<p>Start om 9u30 tot 11u, kost €5 of 1,5 euro en 0,50 euro.</p>" &
        "<p>Bel 0471/12.34.56 of 02/123.45.67 voor de 1<r sup=""1"">ste</r> keer.</p>" &
        "<p>Stuur je e-mail adres ivm de divmo, MVG en Mvg.</p>" &
        "<p>Gelieve te betalen.</p>" &
        "<p>Hij heeft de foto getrokken.</p>" &
        "<p>Dat is veel leesplezier.</p></body></document>"

    Private Shared ReadOnly Optie1 As Action(Of Form) = Met(Of Velvoto.VervangMetOptiesVenster)(Sub(d) d.Optie1RadioButton.Checked = True)

    <Fact>
    Public Sub EindredactieVerbetertDeTekstEnGeeftFeedback()
        Openen(Tekst)
        Dim getoond = Klik("EindredactieButton", Optie1, DialogResult.OK, DialogResult.Yes, DialogResult.OK)
        Assert.Equal("Zie de site voor 'info'." & vbCr &
                     "Start om 9.30 uur tot 11 uur, kost € 5 of 1,50 euro en 50 cent." & vbCr &
                     "Bel 0471-12 34 56 of 02-123 45 67 voor de 1e keer." & vbCr &
                     "Stuur je e-mailadres in verband met de divmo, Met vriendelijke groeten en Mvg." & vbCr &
                     "Graag te betalen." & vbCr & "Hij heeft de foto getrokken." & vbCr & "Dat is veel leesplezier." & vbCr, Verhaal())
        Assert.Equal(0, App.ActiveDocument.Hyperlinks.Count)
        Assert.Equal(False, CBool(Bereik("e keer").Characters(1).Font.Superscript))
        Assert.Contains("Vervang 'gelieve'", getoond(0))
        Assert.Contains(Res.AutomatischeEindredactieUitgevoerdString, getoond(1))
        Assert.Equal(Res.RedactiefeedbackVraagString, getoond(2))
        Assert.Equal(Res.RedactiefeedbackAlsOpmerkingInfoString, getoond(3))
        For Each s In {Res.EindredactieBegonnenString, Res.UurnotatieGeluktString, Res.BedragNotatieGeluktString, Res.TelNrNotatieGeluktString,
                       Res.SuperscriptInRangtelwoordenGeluktString, Res.VervangingenGeluktString, Res.AutomatischeEindredactieUitgevoerdString}
            Assert.Contains(s, Status())
        Next
        Dim o = Opmerkingen()
        Assert.Contains(Res.FotoTrekkenUitlegString, o(0))
        Assert.Contains(Res.FotoTrekkenUrlString, o(0))
        Assert.Contains(Res.ClichéWaarschuwingString, o)
    End Sub

    <Fact>
    Public Sub NogmaalsUitvoerenVraagtOmOpnieuwTeBeginnen()
        Openen("<document><properties><property name=""Comments"">" & Res.AutomatischeEindredactieUitgevoerdString & "</property></properties><body><p>Om 9u30 kost het €5.</p></body></document>")
        Dim getoond = Klik("EindredactieButton", DialogResult.No, DialogResult.No, DialogResult.OK)
        Assert.Contains(Res.AutomatischeEindredactieUitgevoerdString, getoond(0))
        Assert.Equal(Res.AutomatischeEindredactieUitgevoerdString, Status())
        Assert.Equal("Om 9u30 kost het €5." & vbCr, Verhaal())
        ' Yes starts over: the status is rewritten.
        Klik("EindredactieButton", DialogResult.Yes, DialogResult.OK, DialogResult.No, DialogResult.OK)
        Assert.Equal("Om 9.30 uur kost het € 5." & vbCr, Verhaal())
        Assert.StartsWith(Res.EindredactieBegonnenString, Status())
    End Sub

    <Fact>
    Public Sub EerdereVervangingenWordenPasNaBevestigingHerhaald()
        Openen("<document><properties><property name=""Comments"">" & Res.TaalcorrectieAfgewerktString & " " & Res.VervangingenGeluktString & "</property></properties><body><p>Mijn e-mail adres.</p></body></document>")
        Dim getoond = Klik("EindredactieButton", DialogResult.Yes, DialogResult.No, DialogResult.OK, DialogResult.No, DialogResult.OK)
        Assert.Equal(Res.VervangingenOpnieuwString, getoond(1))
        Assert.Equal("Mijn e-mail adres." & vbCr, Verhaal())
        Assert.DoesNotContain(Res.VervangingenGeluktString, Status())
    End Sub

    <Fact>
    Public Sub RegelsMetOptiesEnWoordgrenzen()
        Openen("Dit gaat middels mail. Tussenmiddelsen blijft. Het kan alsook dat. Ivm de kosten.")
        Dim getoond = Klik("EindredactieButton",
                           Met(Of Velvoto.VervangMetOptiesVenster)(Sub(d) d.Optie2RadioButton.Checked = True), DialogResult.Ignore,
                           DialogResult.OK, DialogResult.No, DialogResult.OK)
        Assert.Equal("Dit gaat via mail. Tussenmiddelsen blijft. Het kan alsook dat. In verband met de kosten." & vbCr, Verhaal())
        Assert.Contains("Vervang 'middels'", getoond(0))
        Assert.Contains("Vervang 'alsook'", getoond(1))
    End Sub

    <Fact>
    Public Sub TekstfeedbackZetOpmerkingen()
        Openen("Dat is eigenlijk veel leesplezier. Men weet het. Kijk op www.chiro.be?utm_source=x.")
        Klik("TekstfeedbackButton")
        Dim o = Opmerkingen()
        Assert.Equal(5, o.Count)
        Assert.Equal(2, o.Where(Function(t) t = Res.UrlVerkortingUitlegString).Count())
        Assert.Contains(Res.StopwoordWaarschuwingString, o)
        Assert.Contains(Res.VerouderdTaalgebruikWaarschuwingString, o)
        Assert.Contains(Res.ClichéWaarschuwingString, o)
        Assert.Equal("Dat is eigenlijk veel leesplezier. Men weet het. Kijk op www.chiro.be?utm_source=x." & vbCr, Verhaal())
    End Sub
End Class

Public Class Afronden
    <Fact>
    Public Sub VoltooienBewaartAlsUitroeptekensEnSchatDeCorrectietijd()
        Velvoto.MySettings.Default.TaalcorrectieTekensPerMinuut = 10
        Dim doc = Openen("Een korte tekst van een paar woorden.", "verslag.docx")
        Dim map = doc.Path
        Klik("EindredactieVoltooienButton")
        Assert.False(IO.File.Exists(IO.Path.Combine(map, "verslag.docx")))
        Dim nieuw = App.Documents.Open(IO.Path.Combine(map, "!!! verslag.docx"))
        Dim eigenschap = CType(nieuw.CustomDocumentProperties, Microsoft.Office.Core.DocumentProperties)("Geschatte taalcorrectietijd")
        Assert.Equal("0.1h", CStr(eigenschap.Value))
        Assert.Contains(Res.EindredactieAfgerondString, Status())
        Assert.Equal("Een korte tekst van een paar woorden." & vbCr, Verhaal())
    End Sub

    <Fact>
    Public Sub OpenOpmerkingenBlokkerenHetAfronden()
        Dim doc = Openen("<document><body><p>Tekst met opmerking.</p></body><comments><comment start=""0"" end=""5"">Nakijken</comment></comments></document>")
        Dim getoond = Klik("EindredactieVoltooienButton", DialogResult.No)
        Assert.Equal(Res.EindredactieFinaliserenMisluktString, getoond.Single())
        Assert.Same(doc, App.ActiveDocument)
        Assert.Equal({"doc.docx"}, IO.Directory.GetFiles(doc.Path).Select(Function(f) IO.Path.GetFileName(f)))
        Klik("EindredactieVoltooienButton", DialogResult.Yes)
        Assert.False(App.Documents.Cast(Of Word.Document)().Contains(doc))
    End Sub
End Class

Public Class Vensters
    <Fact>
    Public Sub TellenToontDeWoordenMetFiltersEnMarkeert()
        Openen("Chiro is fijn. De chiroleiding kan misschien komen, de leiding kan het." & vbLf & "Het werd laat.")
        Klik("TellenButton")
        Dim v = Venster(Of Velvoto.WoordentellingVenster)()
        Try
            Dim rijen = Function() v.DataGridView1.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells(0).Value) & "=" & CStr(r.Cells(1).Value)).ToList()
            Assert.Equal({"leiding=1", "chiro=1", "fijn=1", "chiroleiding=1", "misschien=1", "komen=1", "werd=1", "laat=1"}.OrderBy(Function(x) x), rijen().OrderBy(Function(x) x))
            Assert.Contains(CStr(App.ActiveDocument.Words.Count), v.Label1.Text)
            v.DortatraRadioButton.Checked = True
            Assert.Equal({"chiro=1", "chiroleiding=1"}, rijen().OrderBy(Function(x) x))
            v.WordenRadioButton.Checked = True
            Assert.Equal({"werd=1"}, rijen())
            v.TwijfelstijlRadioButton.Checked = True
            Assert.Equal({"kan=2", "misschien=1"}, rijen())
            v.DataGridView1.ClearSelection()
            v.DataGridView1.Rows(0).Selected = True
            Dim hits = App.ActiveDocument.HitHighlightRanges()
            Assert.Equal(2, hits.Count)
            Assert.All(hits, Sub(h) Assert.Equal("kan", Verhaal().Substring(h(0), h(1) - h(0))))
            App.ActiveDocument.Range(0, 0).InsertBefore("Misschien. ")
            v.HertellenButton.PerformClick()
            Assert.Equal({"kan=2", "misschien=2"}, rijen().OrderBy(Function(x) x))
        Finally
            v.Close()
        End Try
        Assert.Empty(App.ActiveDocument.HitHighlightRanges())
    End Sub

    <Fact>
    Public Sub HuisstijlZetDeLettertypesVanDeStijlen()
        Dim fonts = Enumerable.Range(1, App.FontNames.Count).Select(Function(i) App.FontNames(i)).OrderBy(Function(n) n).ToList()
        Assert.NotEmpty(fonts)
        Openen("<document><body><p style=""Kop 1"">Titel</p><p>Tekst met <r color=""255"">&lt;code&gt;</r>.</p></body></document>")
        Dim getoond = Klik("HuisstijlButton", DialogResult.Yes)
        Assert.Equal(Res.OpmaakOpsommingenWaarschuwingString, getoond.Single())
        Dim v = Venster(Of Velvoto.HuisstijlVenster)()
        v.TekstComboBox.Text = fonts.First()
        v.TitelComboBox.Text = fonts.Last()
        v.TekstgrootteTextBox.Text = "12"
        v.TitelgrootteTextBox.Text = "18"
        v.BevatLayOutAanwijzingenCheckBox.Checked = True
        getoond = Beantwoorden(Sub() v.UitvoerenButton.PerformClick(), DialogResult.OK)
        Assert.Equal("Opmaak ingesteld!", getoond.Single())
        Dim doc = App.ActiveDocument
        Assert.Equal(fonts.First(), doc.Styles("Standaard").Font.Name)
        Assert.Equal(12, CInt(doc.Styles("Standaard").Font.Size))
        Assert.Equal(fonts.Last(), doc.Styles("Kop 3").Font.Name)
        Assert.Equal(18, CInt(doc.Styles("Kop 1").Font.Size))
        Assert.Equal(fonts.First(), Bereik("<code>").Font.Name)
        Assert.False(v.Visible)
    End Sub

    <Fact>
    Public Sub HuisstijlWeigertOngeldigeInvoer()
        Openen("Tekst")
        Klik("HuisstijlButton", DialogResult.Yes)
        Dim v = Venster(Of Velvoto.HuisstijlVenster)()
        Try
            v.TekstComboBox.Text = "Geen Bestaand Lettertype"
            Assert.Contains("ongeldig lettertype", Beantwoorden(Sub() v.UitvoerenButton.PerformClick(), DialogResult.OK).Single())
            ' A font the window itself listed (the default setting's font may not be installed).
            v.TekstComboBox.Text = CStr(v.TekstComboBox.Items(0))
            v.TitelComboBox.Text = CStr(v.TitelComboBox.Items(0))
            v.TekstgrootteTextBox.Text = "10.5"
            Assert.Contains("geen geldig getal", Beantwoorden(Sub() v.UitvoerenButton.PerformClick(), DialogResult.OK).Single())
            Assert.True(v.Visible)
        Finally
            v.Close()
        End Try
    End Sub
End Class

Public Class Foutlog
    <Fact>
    Public Sub OokEenNooitGegooideFoutWordtGelogd()
        Dim pad = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Garnolio\foutlog.txt"
        Velvoto.Foutlogger.Loggen(New InvalidOperationException("nooit gegooid", New Exception("ook niet")))
        Dim log = IO.File.ReadAllText(pad)
        Assert.Contains("Message:" & vbTab & "nooit gegooid", log)
        Assert.Contains("InnerExceptionMessage:" & vbTab & "ook niet", log)
    End Sub
End Class

Public Class Controles
    <Fact>
    Public Sub NrControleNetjesEnBeschrijving()
        Openen("Bel 070/245.245 of 0123 nu.")
        Selecteren("070/245.245 ") ' with its trailing space, as a double-click selects it
        Dim getoond = Klik("NrControleButton", DialogResult.OK)
        Assert.Equal("Antigifcentrum", getoond.Single())
        Assert.Equal("Bel 070-245 245 of 0123 nu." & vbCr, Verhaal())
        Selecteren("0123")
        getoond = Klik("NrControleButton", DialogResult.OK)
        Assert.Equal(Res.GeenGekendNrFout, getoond.Single())
        Selecteren("nu", 0)
        getoond = Klik("NrControleButton", DialogResult.OK)
        Assert.Equal(Res.FragmentSelectieFoutString, getoond.Single())
        ' (The editor closes itself in its Load; Mono keeps such a form open.)
        For Each f In Application.OpenForms.OfType(Of Velvoto.NrControleEditor)().ToList() : f.Close() : Next
    End Sub

    <Fact>
    Public Sub InternationaalNummerZonderNul()
        Openen("Bel +32 (0)70/245.245 nu.")
        Selecteren("+32 (0)70/245.245")
        Dim getoond = Klik("NrControleButton", DialogResult.OK)
        Assert.Equal("Antigifcentrum (vanuit het buitenland)", getoond.Single())
        Assert.Equal("Bel +32 70 245 245 nu." & vbCr, Verhaal())
    End Sub

    <Fact>
    Public Sub TeTenTerVolgensDeLijst()
        Openen("Hij was ter plaatse. Ze kwam te aanzien van hem. Tegen hem.")
        Selecteren("ter plaatse")
        Assert.Equal("Die formulering komt voor in het lijstje, dus dat mag zo blijven staan!", Klik("TeTenTerButton", DialogResult.OK).Single())
        Selecteren("te aanzien van ")
        Dim getoond = Klik("TeTenTerButton", DialogResult.Yes)
        Assert.Contains("'aanzien' komt voor in 'ten aanzien van'", getoond.Single())
        Assert.Equal("Hij was ter plaatse. Ze kwam Ten aanzien van hem. Tegen hem." & vbCr, Verhaal())
        Selecteren("Tegen")
        Assert.Equal(Res.FragmentSelectieFoutString, Klik("TeTenTerButton", DialogResult.OK).Single())
    End Sub

    <Fact>
    Public Sub AansprekingZoektJeVormen()
        Openen("Wij zien jullie graag. Kom ook, jij!")
        Selecteren("Wij", 0)
        Klik("AansprekingControleButton")
        Assert.Equal("jij", App.Selection.Text)
        Openen("Wij zien u graag.")
        Assert.Equal(Res.GeenJeGevonden, Klik("AansprekingControleButton", DialogResult.OK).Single())
    End Sub
End Class
