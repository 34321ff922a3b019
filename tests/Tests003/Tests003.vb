Public Class Start
    <Fact>
    Public Sub LoadToontDeRedactieknoppenEnVerbergtDeOptionele()
        Assert.Empty(Beantwoorden(Sub() AddIn()))
        Dim a = AddIn()
        Assert.Empty(a.LoadErrors)
        For Each naam In {"EindredactieButton", "EindredactieVoltooienButton", "VervangButton", "GoogleButton", "ConverteerOpsommingButton", "TelefoonnummerButton"}
            Assert.True(a.IsVisible(naam), naam)
        Next
        For Each naam In {"Tab3", "TaalcorrectieGroup", "SchandpaalButton", "TrefwoordenButton", "CodeKaderButton", "PlatKaderButton", "PlatteTabelTabsButton", "LinksVerwijderenButton"}
            Assert.False(a.IsVisible(naam), naam)
        Next
        ' The dictionary is imported again at every load, without a message.
        Assert.Empty(Beantwoorden(Sub() a.Ribbons(0).PerformLoad()))
        Dim lijst = CType(App.CustomDictionaries.GetType().GetField("l", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(App.CustomDictionaries), IList)
        Assert.True(lijst.Cast(Of Word.Dictionary)().Count(Function(d) d.Name = "Chiroredactie.dic") >= 2)
    End Sub

    <Fact>
    Public Sub LoadMeldtEenOntbrekendWoordenboek()
        Beantwoorden(Sub() AddIn())
        Dim instellingen = Velvoto.MySettings.Default
        Dim pad = instellingen.Verbeteringsinstellingenpad
        Try
            instellingen.Verbeteringsinstellingenpad = IO.Path.Combine(IO.Path.GetTempPath(), "bestaat-niet")
            Dim getoond = Beantwoorden(Sub() AddIn().Ribbons(0).PerformLoad(), DialogResult.OK)
            Assert.Equal({Velvoto.My.Resources.Resources.WoordenboekImporterenMisluktString}, getoond)
        Finally
            instellingen.Verbeteringsinstellingenpad = pad
        End Try
        Assert.True(AddIn().IsVisible("EindredactieButton"))
    End Sub
End Class

Public Class Opzoekingen
    <Fact>
    Public Sub ElkeOpzoekknopOpentDeZoekUrlMetHetGeselecteerdeWoord()
        Dim knoppen As New Dictionary(Of String, String) From {
            {"VrtTaalButton", "VrtTaal"}, {"TaaltelefoonButton", "Taaltelefoon"}, {"TaaladviesButton", "Taaladvies"},
            {"GroeneBoekjeButton", "GroeneBoekje"}, {"VanDaleButton", "VanDale"}, {"WoordenboekButton", "WoordenOrg"},
            {"EncycloButton", "Encyclo"}, {"SynoniemenButton", "SynoniemenNet"}, {"SpreekwoordenButton", "Spreekwoorden"},
            {"GoogleButton", "Google"}, {"WikiPediaButton", "WikiPedia"}}
        Openen("Een zin met kampvuur erin.")
        For Each k In knoppen
            Selecteren("kampvuur ")
            Klik(k.Key, DialogResult.OK)
            Dim url = Velvoto.My.Resources.WebOpzoekingUrl.ResourceManager.GetString(k.Value)
            Assert.Equal(String.Format(url, "kampvuur"), OpgezochteUrl())
        Next
    End Sub

    <Fact>
    Public Sub ZonderSelectieWordtHetWoordAanDeCursorOpgezocht()
        Openen("Een zin met kampvuur erin.")
        Selecteren("kampvuur", 0)
        Dim getoond = Klik("VanDaleButton", DialogResult.OK)
        Assert.Equal(String.Format(Velvoto.My.Resources.WebOpzoekingUrl.VanDale, "kampvuur"), OpgezochteUrl())
        Assert.Single(getoond)
    End Sub
End Class

Public Class Conversies
    <Fact>
    Public Sub ConverteerOpsommingZetCodesRondDeLijst()
        Openen("<document><body><p>Mee:</p><p list=""bullet"">een slaapzak</p><p list=""bullet"">stevige schoenen</p><p>Einde</p></body></document>")
        Selecteren("een slaapzak" & vbCr & "stevige schoenen" & vbCr)
        Klik("ConverteerOpsommingButton")
        Assert.Contains("Mee:" & vbCr & "<opsomming>" & vbCr & "- Een slaapzak" & vbCr & "- Stevige schoenen" & vbCr & "<einde opsomming>" & vbCr & "Einde", Verhaal())
        Assert.Equal(0, App.ActiveDocument.Content.ListFormat.CountNumberedItems())
        Selecteren("<einde opsomming>")
        Assert.Equal(Word.WdColor.wdColorRed, App.Selection.Font.Color)
    End Sub

    <Fact>
    Public Sub ConverteerNummeringSchrijftDeNummersUit()
        Openen("<document><body><p>Programma:</p><p list=""number"">aankomst</p><p list=""number"">spelnamiddag</p><p>Einde</p></body></document>")
        Selecteren("aankomst" & vbCr & "spelnamiddag")
        Klik("ConverteerNummeringButton")
        Assert.Equal("Programma:" & vbCr & "<opsomming>" & vbCr & "1." & vbTab & "Aankomst" & vbCr & "2." & vbTab & "Spelnamiddag" & vbCr & "<einde opsomming>" & vbCr & "Einde" & vbCr, Verhaal())
        Assert.Equal(0, App.ActiveDocument.Content.ListFormat.CountNumberedItems())
    End Sub

    <Fact>
    Public Sub PlatteOpsommingMaaktVanDeTekensTekst()
        Openen("<document><body><p list=""bullet"">tent</p><p list=""bullet"">touw</p></body></document>")
        Selecteren("tent" & vbCr & "touw")
        Klik("PlatteOpsommingButton")
        Assert.Equal(ChrW(8226) & vbTab & "tent" & vbCr & ChrW(8226) & vbTab & "touw" & vbCr, Verhaal())
        Assert.Equal(0, App.ActiveDocument.Content.ListFormat.CountNumberedItems())
    End Sub

    <Fact>
    Public Sub TelefoonnummerKrijgtStreepjeEnSpaties()
        Openen("Bel 020/123.45.67 vandaag.")
        Selecteren("020/123.45.67")
        Klik("TelefoonnummerButton")
        Assert.Equal("Bel 020-123 45 67 vandaag." & vbCr, Verhaal())
    End Sub

    <Fact>
    Public Sub ConversieZonderTekstInDeSelectieMeldtEenFout()
        Openen("Bel vandaag.")
        Selecteren("Bel", 0)
        Dim getoond = Klik("TelefoonnummerButton", DialogResult.OK)
        Assert.Contains(Velvoto.My.Resources.Resources.GeenTekstInSelectieFoutString, Assert.Single(getoond))
        Assert.Equal("Bel vandaag." & vbCr, Verhaal())
    End Sub
End Class

Public Class LayOutCodes
    <Fact>
    Public Sub VrijeCodeZetDeGevraagdeCodeRondDeSelectie()
        Openen("Lees dit kader goed.")
        Selecteren("dit kader ")
        Klik("CustomCodeButton", "kader")
        Assert.Equal("Lees <kader>dit kader<einde kader> goed." & vbCr, Verhaal())
        Selecteren("<kader>")
        Assert.Equal(Word.WdColor.wdColorRed, App.Selection.Font.Color)
        Selecteren("<einde kader>")
        Assert.Equal(Word.WdColor.wdColorRed, App.Selection.Font.Color)
        Selecteren("dit kader")
        Assert.Equal(Word.WdColor.wdColorAutomatic, App.Selection.Font.Color)
    End Sub

    <Fact>
    Public Sub VetEnCursiefZettenOpmaakEnCode()
        Openen("Een sterk en schuin woord.")
        Selecteren("sterk")
        Klik("CodeVetButton")
        Selecteren("schuin")
        Klik("CodeCursiefButton")
        Assert.Equal("Een <vet>sterk<einde vet> en <cursief>schuin<einde cursief> woord." & vbCr, Verhaal())
        Selecteren("sterk")
        Assert.Equal(-1, App.Selection.Font.Bold)
        Selecteren("schuin")
        Assert.Equal(-1, App.Selection.Font.Italic)
        Selecteren("<vet>")
        Assert.Equal(Word.WdColor.wdColorRed, App.Selection.Font.Color)
    End Sub

    <Fact>
    Public Sub CodeZonderSelectieMeldtEenFout()
        Openen("Niets geselecteerd.")
        Selecteren("Niets", 0)
        Dim getoond = Klik("CodeVetButton", DialogResult.OK)
        Assert.Contains(Velvoto.My.Resources.Resources.GeenTekstInSelectieFoutString, Assert.Single(getoond))
        Assert.Equal("Niets geselecteerd." & vbCr, Verhaal())
    End Sub
End Class

Public Class Zinsbouw
    <Fact>
    Public Sub DeVierHerschikkingenHerschrijvenDeSelectie()
        Openen("Neem zout en peper en olie mee." & vbLf & "Wat betreft de kosten, niets." & vbLf & "De tweede verwerking van gegevens van leden." & vbLf & "Het zal gespeeld worden.")
        Selecteren("zout en peper en olie")
        Klik("NevenschikkingButton")
        Selecteren("Wat betreft de kosten")
        Klik("WatBetreftButton")
        Selecteren("De tweede verwerking van gegevens van leden")
        Klik("NominaliseringButton")
        Selecteren("zal gespeeld worden")
        Klik("WerkwoordgroepButton")
        ' No text after a second "en" or "van" is lost; only the article goes, not "de " at the end
        ' of "tweede".
        Assert.Equal("Neem peper en olie en zout mee." & vbCr & "Wat de kosten betreft, niets." & vbCr & "Gegevens van leden tweede verwerken." & vbCr & "Het gespeeld zal worden." & vbCr, Verhaal())
    End Sub

    <Fact>
    Public Sub HerschikkingWeigertEenOngeldigeSelectie()
        Openen("Neem zout mee.")
        Selecteren("zout mee")
        Dim getoond = Klik("NevenschikkingButton", DialogResult.OK)
        getoond.AddRange(Klik("NominaliseringButton", DialogResult.OK))
        Assert.Equal({"Je hebt geen geldige tekst geselecteerd.", "Je hebt geen geldige tekst geselecteerd."}, getoond)
        Assert.Equal("Neem zout mee." & vbCr, Verhaal())
    End Sub
End Class

Public Class Vensters
    <Fact>
    Public Sub HuisstijlKiestDeBewaardeLettertypes()
        Beantwoorden(Sub() AddIn())
        Dim fonts = Enumerable.Range(1, App.FontNames.Count).Select(Function(i) App.FontNames(i)).OrderBy(Function(n) n).ToList()
        Velvoto.MySettings.Default.DefaultTekstlettertype = fonts.Last()
        Velvoto.MySettings.Default.DefaultTitellettertype = fonts(fonts.Count \ 2)
        Dim v As New Velvoto.HuisstijlVenster
        v.Show()
        Try
            Assert.Equal(fonts.Last(), v.TekstComboBox.SelectedItem)
            Assert.Equal(fonts(fonts.Count \ 2), v.TitelComboBox.SelectedItem)
        Finally
            v.Close()
        End Try
    End Sub

    <Fact>
    Public Sub SchandpaalOpentZonderAdNrEnHoudtOnvolledigeInvoer()
        Beantwoorden(Sub() AddIn())
        Velvoto.MySettings.Default.AdNr = 0
        Dim v As New Velvoto.SchandpaalVenster
        ' The registration question cancelled: the window opens all the same.
        Assert.Equal({"Registratie Wat is je AD-nr?"}, Beantwoorden(Sub() v.Show(), DialogResult.Cancel))
        Try
            Assert.True(v.Visible)
            v.FoutTextBox.Text = "fout"
            v.VerbeteringTextBox.Text = "verbetering"
            ' No title, then no correction either: the message each time, and the input stays.
            Assert.Equal({"De gegevens zijn onvolledig of onjuist."}, Beantwoorden(Sub() v.OpslaanButton.PerformClick(), DialogResult.OK))
            Assert.True(v.Visible)
            Assert.Equal("verbetering", v.VerbeteringTextBox.Text)
            v.VerbeteringTextBox.Text = ""
            Assert.Equal({"De gegevens zijn onvolledig of onjuist."}, Beantwoorden(Sub() v.OpslaanButton.PerformClick(), DialogResult.OK))
            Assert.Equal("fout", v.FoutTextBox.Text)
        Finally
            v.Close()
        End Try
    End Sub
End Class

''' <summary>003's modules that every job leans on: the error log and the document properties.</summary>
Public Class Modules
    <Fact>
    Public Sub OokEenNooitGegooideFoutWordtGelogd()
        Dim pad = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Chiroredactie\foutlog.txt"
        Velvoto.Foutlogger.Loggen(New InvalidOperationException("nooit gegooid", New Exception("ook niet")))
        Dim log = IO.File.ReadAllText(pad)
        Assert.Contains("Message:" & vbTab & "nooit gegooid", log)
        Assert.Contains("InnerExceptionMessage:" & vbTab & "ook niet", log)
    End Sub

    <Fact>
    Public Sub TrefwoordenOokZonderEerdereWaarde()
        AddIn()
        Openen("Tekst.")
        App.ActiveDocument.BuiltInDocumentProperties(Word.WdBuiltInProperty.wdPropertyKeywords).Value = Nothing
        Velvoto.BestandsEigenschap.TrefwoordToevoegen("kamp")
        Velvoto.BestandsEigenschap.TrefwoordToevoegen("tocht")
        Assert.Equal("kamp; tocht", CStr(App.ActiveDocument.BuiltInDocumentProperties(Word.WdBuiltInProperty.wdPropertyKeywords).Value))
    End Sub
End Class
