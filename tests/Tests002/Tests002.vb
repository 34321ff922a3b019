Imports Velvoto.My.Resources

''' <summary>Shared bits of the 002 tests: the add-in's data folder, its controls and windows.</summary>
Module Hulp002
    Public ReadOnly DataMap As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles), "Chirojeugd-Vlaanderen vzw\Chiroredactie voor MS Word\AppData")

    Public Function Veld(Of T As Control)(ByVal f As Control, ByVal naam As String) As T
        Return Alle(f).OfType(Of T)().First(Function(c) c.Name = naam)
    End Function

    Public Function Modules() As List(Of String)
        Return App.NormalTemplate.VBProject.VBComponents.Cast(Of Microsoft.Vbe.Interop.VBComponent)().Select(Function(c) c.Name).ToList()
    End Function

    Public Function AantalWoordenboeken() As Integer
        Dim l = App.CustomDictionaries.GetType().GetField("l", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Return CType(l.GetValue(App.CustomDictionaries), ICollection).Count
    End Function

    ''' <summary>Runs the ribbon's Load again, as Office does at a start; returns the dialogs shown.</summary>
    Public Function Laden(ParamArray antwoorden() As Object) As List(Of String)
        Dim ribbon = AddIn().Ribbons(0)
        Return Beantwoorden(Sub() ribbon.PerformLoad(), antwoorden)
    End Function

    ''' <summary>Starts the add-in and points it at its data folder (Mono's settings save can blank the stored path).</summary>
    Public Sub Starten()
        AddIn()
        Velvoto.MySettings.Default.Verbeteringsinstellingenpad = DataMap
    End Sub

    Public Function Status() As String
        Return CStr(App.ActiveDocument.BuiltInDocumentProperties(Word.WdBuiltInProperty.wdPropertyComments).Value)
    End Function

    ''' <summary>An answer for one VervangMetOptiesVenster: pick the option (1-3) or type the text, then OK.</summary>
    Public Function Kies(ByVal keuze As Object) As Action(Of Form)
        Return Sub(f)
                   If TypeOf keuze Is String Then
                       Veld(Of TextBox)(f, "CustomVervangingTextBox").Text = CStr(keuze)
                   Else
                       Veld(Of RadioButton)(f, "Optie" & CInt(keuze) & "RadioButton").Checked = True
                   End If
                   f.DialogResult = DialogResult.OK
               End Sub
    End Function

    ''' <summary>Waits (pumping messages) for the modeless window of type T.</summary>
    Public Function Venster(Of T As Form)() As T
        For i = 1 To 100
            Application.DoEvents()
            Dim f = Application.OpenForms.OfType(Of T)().FirstOrDefault()
            If f IsNot Nothing Then Return f
            Threading.Thread.Sleep(10)
        Next
        Throw New InvalidOperationException(GetType(T).Name & " is niet geopend.")
    End Function
End Module

Public Class Start
    <Fact>
    Public Sub EersteStartImporteertWoordenboekEnMacrosEnBewaartDeVersie()
        Assert.Empty(AddIn().LoadErrors)
        Assert.True(AddIn().IsVisible("EindredactieButton"))
        Assert.False(AddIn().IsVisible("FeedbackVragenButton"))
        Dim versie As String = GetType(Velvoto.ThisAddIn).Assembly.GetName().Version.ToString()
        Velvoto.MySettings.Default.LaatsteGebruikerVersie = "0.0"
        Dim woordenboeken As Integer = AantalWoordenboeken()
        Assert.Empty(Laden())
        Assert.Equal(woordenboeken + 1, AantalWoordenboeken())
        Assert.Equal(1, Modules().Where(Function(m) m = "Redactiebewerkingen").Count())
        Assert.Equal(1, Modules().Where(Function(m) m = "Sneltoetsen").Count())
        App.Run("Sneltoetsen.SneltoetsenInstellen")
        Assert.Equal(versie, Velvoto.MySettings.Default.LaatsteGebruikerVersie)
        ' The next start skips the imports.
        For Each c As Microsoft.Vbe.Interop.VBComponent In App.NormalTemplate.VBProject.VBComponents
            App.NormalTemplate.VBProject.VBComponents.Remove(c)
        Next
        Assert.Empty(Laden())
        Assert.Empty(Modules())
        Assert.Equal(woordenboeken + 1, AantalWoordenboeken())
    End Sub

    <Fact>
    Public Sub OntbrekendeBestandenGevenWaarschuwingEnFoutmeldingen()
        ' The data lies in the one-name folder and, for Mono's mapped paths, in the nested folders.
        Dim bestanden = From map In {DataMap, DataMap.Replace("\", "/")} From naam In {"Chiroredactie.dic", "Sneltoetsen.txt"} Select IO.Path.Combine(map, naam)
        For Each b In bestanden : IO.File.Move(b, b & ".weg") : Next
        Try
            ' Version stored: only the warning.
            Velvoto.MySettings.Default.LaatsteGebruikerVersie = GetType(Velvoto.ThisAddIn).Assembly.GetName().Version.ToString()
            Assert.Equal({Resources.OntbrekendeOntwikkelaarsbestandenWaarschuwingString}, Laden(DialogResult.OK))
            ' First start: the failed imports are reported too, and the version is still stored.
            Velvoto.MySettings.Default.LaatsteGebruikerVersie = ""
            Assert.Equal({Resources.OntbrekendeOntwikkelaarsbestandenWaarschuwingString, Resources.WoordenboekImporterenMisluktString, Resources.MacrobestandImporterenMislukt},
                         Laden(DialogResult.OK, DialogResult.OK, DialogResult.OK))
            Assert.Equal(GetType(Velvoto.ThisAddIn).Assembly.GetName().Version.ToString(), Velvoto.MySettings.Default.LaatsteGebruikerVersie)
        Finally
            For Each b In bestanden : IO.File.Move(b & ".weg", b) : Next
        End Try
    End Sub
End Class

Public Class Opzoekingen
    <Fact>
    Public Sub ElkeOpzoekknopOpentDeZoekUrlVanZijnSite()
        Dim knoppen = {"VrtTaal", "VrtTaal", "Taaltelefoon", "Taaltelefoon", "Taaladvies", "Taaladvies", "GroeneBoekje", "GroeneBoekje",
                       "VanDale", "VanDale", "Woordenboek", "WoordenOrg", "Encyclo", "Encyclo", "Synoniemen", "SynoniemenNet",
                       "Spreekwoorden", "Spreekwoorden", "Google", "Google", "WikiPedia", "WikiPedia"}
        Openen("Een zin met kampvuur erin.")
        For i = 0 To knoppen.Length - 1 Step 2
            Selecteren("kampvuur")
            Assert.Equal({GeenInternetverbindingOfTrageBrowserFoutString.TrimEnd("."c)}, Klik(knoppen(i) & "Button", DialogResult.OK))
            Assert.Equal(String.Format(CStr(GetType(WebOpzoekingUrl).GetProperty(knoppen(i + 1), Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).GetValue(Nothing)), "kampvuur"), OpgezochteUrl())
        Next
    End Sub

    <Fact>
    Public Sub ZonderSelectieWordtHetWoordAanDeCursorOpgezocht()
        Openen("Een zin met kampvuur erin.")
        Selecteren("kampvuur", 0)
        App.Selection.MoveRight(Word.WdUnits.wdCharacter, 3)
        Klik("GoogleButton", DialogResult.OK)
        Assert.Equal(String.Format(WebOpzoekingUrl.Google, "kampvuur"), OpgezochteUrl())
    End Sub
End Class

Public Class Conversies
    <Fact>
    Public Sub ConverteerOpsommingZetCodesRondDeLijst()
        Openen("<document><body><p>Mee:</p><p list=""bullet"">een slaapzak</p><p list=""bullet"">stevige schoenen</p><p>Einde</p></body></document>")
        Selecteren("een slaapzak" & vbCr & "stevige schoenen" & vbCr)
        Klik("ConverteerOpsommingButton")
        Assert.Equal("Mee:" & vbCr & "<opsomming>" & vbCr & "- Een slaapzak" & vbCr & "- Stevige schoenen" & vbCr & "<einde opsomming>" & vbCr & "Einde" & vbCr, Verhaal())
        Assert.Equal(0, App.ActiveDocument.Content.ListFormat.CountNumberedItems())
        Assert.Equal(Word.WdColor.wdColorRed, App.ActiveDocument.Range(5, 16).Font.Color)
    End Sub

    <Fact>
    Public Sub ConverteerNummeringSchrijftDeNummersUit()
        Openen("<document><body><p>Programma:</p><p list=""number"">aankomst</p><p list=""number"">spelnamiddag</p><p>Einde</p></body></document>")
        Selecteren("aankomst" & vbCr & "spelnamiddag" & vbCr)
        Klik("ConverteerNummeringButton")
        Assert.Equal("Programma:" & vbCr & "<opsomming>" & vbCr & "1." & vbTab & "Aankomst" & vbCr & "2." & vbTab & "Spelnamiddag" & vbCr & "<einde opsomming>" & vbCr & "Einde" & vbCr, Verhaal())
        Assert.Equal(0, App.ActiveDocument.Content.ListFormat.CountNumberedItems())
    End Sub

    <Fact>
    Public Sub CodeKnoppenZettenRodeCodesRondDeSelectie()
        Openen("Weekend in Gent")
        Selecteren("Weekend")
        Klik("CustomCodeButton", "titel")
        Assert.Equal("<titel>Weekend<einde titel> in Gent" & vbCr, Verhaal())
        Assert.Equal(Word.WdColor.wdColorRed, App.ActiveDocument.Range(0, 7).Font.Color)
        Assert.Equal(Word.WdColor.wdColorAutomatic, App.ActiveDocument.Range(7, 14).Font.Color)
        Assert.Equal(Word.WdColor.wdColorRed, App.ActiveDocument.Range(14, 27).Font.Color)
        Selecteren("Gent")
        Klik("CodeVetButton")
        Assert.Equal("<titel>Weekend<einde titel> in <vet>Gent<einde vet>" & vbCr, Verhaal())
        Assert.True(CBool(App.ActiveDocument.Range(36, 40).Font.Bold))
        Selecteren("in <vet>", 2)
        Klik("CodeCursiefButton")
        Assert.Contains(" <cursief>in<einde cursief> ", Verhaal())
        Assert.True(CBool(App.ActiveDocument.Range(Verhaal().IndexOf(">in<") + 1, Verhaal().IndexOf(">in<") + 3).Font.Italic))
        ' Empty selection: the error message, nothing typed.
        Dim voor = Verhaal()
        Selecteren("Gent", 0)
        Dim getoond = Klik("CodeVetButton", DialogResult.OK)
        Assert.Contains(GeenTekstInSelectieFoutString, getoond.Single())
        Assert.Equal(voor, Verhaal())
    End Sub

    <Fact>
    Public Sub CodeKaderZetKadercodesRondHetKader()
        Openen("<document><body><p>Voor</p><p border=""1"">Vergeet je identiteitskaart niet.</p><p>Na</p></body></document>")
        Selecteren("Vergeet je identiteitskaart niet." & vbCr)
        Klik("CodeKaderButton")
        Assert.Equal("Voor" & vbCr & "<kader>" & vbCr & "Vergeet je identiteitskaart niet." & vbCr & "</kader>" & vbCr & "Na" & vbCr, Verhaal())
        Assert.Equal(Word.WdLineStyle.wdLineStyleNone, App.ActiveDocument.Paragraphs(3).Range.Borders(Word.WdBorderType.wdBorderTop).LineStyle)
    End Sub

    <Fact>
    Public Sub PlatteOpsommingMaaktVanDeTekensTekst()
        Openen("<document><body><p list=""bullet"">slaapzak</p><p list=""bullet"">schoenen</p></body></document>")
        App.Selection.SetRange(0, Verhaal().Length)
        Klik("PlatteOpsommingButton")
        Assert.Equal("•" & vbTab & "slaapzak" & vbCr & "•" & vbTab & "schoenen" & vbCr, Verhaal())
        Assert.Equal(0, App.ActiveDocument.Content.ListFormat.CountNumberedItems())
    End Sub

    <Fact>
    Public Sub KaderEnTabelWordenPlatteTekst()
        Const tabel = "<table><tr><td>a</td><td>b</td></tr><tr><td>c</td><td>d</td></tr></table>"
        For Each geval In {({"PlatteTabelTabsButton", "a" & vbTab & "b" & vbCr & "c" & vbTab & "d" & vbCr}),
                           ({"PlatteTabelAlineaButton", "a" & vbCr & "b" & vbCr & "c" & vbCr & "d" & vbCr}),
                           ({"PlatKaderButton", "a" & vbCr & "b" & vbCr & "c" & vbCr & "d" & vbCr})}
            Openen("<document><body>" & tabel & "<p border=""1"">kader</p></body></document>")
            App.Selection.SetRange(0, Verhaal().Length)
            Klik(geval(0))
            Assert.Equal(geval(1) & "kader" & vbCr, Verhaal())
            Assert.Equal(0, App.ActiveDocument.Content.Tables.Count)
            Assert.Equal(Word.WdLineStyle.wdLineStyleNone, App.ActiveDocument.Paragraphs(App.ActiveDocument.Paragraphs.Count).Range.Borders(Word.WdBorderType.wdBorderBottom).LineStyle)
        Next
    End Sub

    <Fact>
    Public Sub TelefoonnummerKrijgtStreepjeEnSpaties()
        Openen("Bel 020/123.45.67 vandaag.")
        Selecteren("020/123.45.67")
        Klik("TelefoonnummerButton")
        Assert.Equal("Bel 020-123 45 67 vandaag." & vbCr, Verhaal())
    End Sub

    <Fact>
    Public Sub ZinsherschikkingenHerschrijvenDeSelectie()
        For Each geval In {({"NevenschikkingButton", "zout en peper", "peper en zout"}),
                           ({"WatBetreftButton", "wat betreft de kosten", "Wat de kosten betreft"}),
                           ({"NominaliseringButton", "de verwerking van gegevens", "Gegevens verwerken"}),
                           ({"WerkwoordgroepButton", "heeft gedaan", "gedaan heeft"})}
            Openen("Zij nam " & geval(1) & " mee.")
            Selecteren(geval(1))
            Klik(geval(0))
            Assert.Equal("Zij nam " & geval(2) & " mee." & vbCr, Verhaal())
        Next
        Openen("Zij nam zout mee.")
        Selecteren("nam zout")
        Assert.Equal({"Je hebt geen geldige tekst geselecteerd."}, Klik("NevenschikkingButton", DialogResult.OK))
        Assert.Equal("Zij nam zout mee." & vbCr, Verhaal())
    End Sub
End Class

Public Class Vervangen
    <Fact>
    Public Sub VervangVervangtElkWoordMetBehoudVanHoofdletters()
        Openen("Tent op. De tent staat. TENT weg.")
        Klik("VervangButton", Instellen("tent", "huis"))
        Assert.Equal("Huis op. De huis staat. HUIS weg." & vbCr, Verhaal())
        ' Case-sensitive: only the exact form, once.
        Klik("VervangButton", Instellen("huis", "huisje", "HoofdlettersCheckBox"))
        Assert.Equal("Huis op. De huisje staat. HUIS weg." & vbCr, Verhaal())
        ' With "confirm each": a dialog per hit.
        Dim getoond = Klik("VervangButton", Instellen("huis", "kamp", "BevestigingCheckBox"), Kies(1), DialogResult.Ignore, Kies(1))
        Assert.Equal(4, getoond.Count)
        Assert.Equal("Kamp op. De huisje staat. KAMP weg." & vbCr, Verhaal())
    End Sub

    Private Function Instellen(ByVal zoek As String, ByVal vervang As String, ParamArray vakjes() As String) As Action(Of Form)
        Return Sub(f)
                   Veld(Of TextBox)(f, "ZoekwoordTextBox").Text = zoek
                   Veld(Of TextBox)(f, "VervangwoordTextBox").Text = vervang
                   For Each v In vakjes : Veld(Of CheckBox)(f, v).Checked = True : Next
                   f.BeginInvoke(New Action(AddressOf Veld(Of Button)(f, "StartButton").PerformClick))
               End Sub
    End Function

    <Fact>
    Public Sub VervangMetOptiesVraagtPerTreffer()
        Openen("Een tocht, een tocht, een tocht en een tocht.")
        Dim getoond = Klik("VervangMetOptiesButton", New Action(Of Form)(
            Sub(f)
                Veld(Of TextBox)(f, "ZoekwoordTextBox").Text = "tocht"
                Veld(Of TextBox)(f, "Vervangwoord1TextBox").Text = "wandeling"
                Veld(Of TextBox)(f, "Vervangwoord2TextBox").Text = "trip"
                Veld(Of TextBox)(f, "Vervangwoord3TextBox").Text = "reis"
                f.DialogResult = DialogResult.OK
            End Sub), Kies(2), Kies("fietstocht"), DialogResult.Ignore, DialogResult.Abort)
        Assert.Equal(5, getoond.Count)
        Assert.StartsWith("Vervang 'tocht'", getoond(1))
        Assert.Equal("Een trip, een fietstocht, een tocht en een tocht." & vbCr, Verhaal())
    End Sub
End Class

Public Class Eindredactie
    Private Const Tekst As String = "<document><body><p>We vertrekken om 9u30. Bel 0471/12.34.56 voor de 1<r sup=""1"">ste</r> keer, " &
        "ondermeer over <link href=""https://www.chiro.be"">de site</link>.</p><p>Gelieve te komen. Ik trek een foto.</p></body></document>"

    <Fact>
    Public Sub EindredactieVerbetertDeTekstEnHoudtDeStatusBij()
        Starten()
        Openen(Tekst)
        Dim getoond = Klik("EindredactieButton", Kies(1), DialogResult.OK, DialogResult.No, DialogResult.OK)
        Assert.Equal("We vertrekken om 9.30 uur. Bel 0471-12 34 56 voor de 1e keer, onder meer over de site." & vbCr &
                     "Graag te komen. Ik trek een foto." & vbCr, Verhaal())
        Assert.Equal(0, App.ActiveDocument.Hyperlinks.Count)
        Assert.False(CBool(App.ActiveDocument.Range(Verhaal().IndexOf("1e"), Verhaal().IndexOf("1e") + 2).Font.Superscript))
        Assert.Equal(1, App.ActiveDocument.Comments.Count)
        Assert.Contains(FotoTrekkenUitlegString, App.ActiveDocument.Comments(1).Range.Text)
        Assert.StartsWith(AutomatischeEindredactieUitgevoerdString & ", op ", Status())
        Assert.Equal({Status(), RedactiefeedbackVraagString, RedactiefeedbackAlsOpmerkingInfoString}, getoond.Skip(1))
        ' A rerun asks to restart; No leaves the document as it is.
        Dim voor = Verhaal()
        getoond = Klik("EindredactieButton", DialogResult.No, DialogResult.No, DialogResult.OK)
        Assert.Equal(String.Format(EindredactieResettenString, Environment.NewLine, Status()), getoond(0))
        Assert.Equal(voor, Verhaal())
    End Sub

    <Fact>
    Public Sub RedactiefeedbackZetOpmerkingenBijClichesEnStopwoorden()
        Starten()
        Openen("Hier vind je tips en tricks. Dat is eigenlijk alles.")
        Klik("EindredactieButton", DialogResult.OK, DialogResult.Yes, DialogResult.OK)
        Dim opmerkingen = App.ActiveDocument.Comments.Cast(Of Word.Comment)().Select(Function(c) c.Scope.Text & "|" & c.Range.Text).ToList()
        Assert.Contains("tips en tricks|" & ClichéWaarschuwingString, opmerkingen)
        Assert.Contains("eigenlijk|" & StopwoordWaarschuwingString, opmerkingen)
        Openen("Wat betreft de kosten: dat is ook zo.")
        Assert.Empty(Klik("TekstfeedbackButton"))
        opmerkingen = App.ActiveDocument.Comments.Cast(Of Word.Comment)().Select(Function(c) c.Scope.Text & "|" & c.Range.Text).ToList()
        Assert.Equal(2, opmerkingen.Count)
        Assert.Contains("ook|" & StopwoordWaarschuwingString, opmerkingen)
    End Sub

    <Fact>
    Public Sub VoltooienBewaartAlsDocMetUitroeptekens()
        Dim doc = Openen("Klaar.", "verslag.docx")
        Dim map = doc.Path
        Klik("EindredactieVoltooienButton")
        Assert.False(IO.File.Exists(IO.Path.Combine(map, "verslag.docx")))
        Assert.True(IO.File.Exists(IO.Path.Combine(map, "!!! verslag.doc")))
        Assert.DoesNotContain(doc, App.Documents.Cast(Of Word.Document)())
        App.Documents.Open(IO.Path.Combine(map, "!!! verslag.doc"))
        Assert.StartsWith(EindredactieAfgerondString & ", op ", Status())
    End Sub
End Class

Public Class Vensters
    <Fact>
    Public Sub TellenToontElkWoordMetZijnAantal()
        Openen("De chiro en de chirogroep. Het kamp wordt leuk, de kampvuren worden warm.")
        Klik("TellenButton")
        Dim f = Venster(Of Velvoto.WoordentellingVenster)()
        Try
            Dim rooster = Veld(Of DataGridView)(f, "DataGridView1")
            Dim rijen = Function() rooster.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(0).Value) & "=" & CStr(r.Cells(1).Value)).ToList()
            Dim gesorteerd = Function() String.Join(" ", rijen().OrderBy(Function(x) x))
            Assert.Equal("chiro=1 chirogroep=1 kamp=1 kampvuren=1 leuk=1 warm=1 worden=1 wordt=1", gesorteerd())
            Veld(Of RadioButton)(f, "DortatraRadioButton").Checked = True
            Assert.Equal("chiro=1 chirogroep=1", gesorteerd())
            Veld(Of RadioButton)(f, "WordenRadioButton").Checked = True
            Assert.Equal("worden=1 wordt=1", gesorteerd())
            rooster.Rows(rijen().IndexOf("wordt=1")).Selected = True
            Assert.Equal({Verhaal().IndexOf("wordt")}, App.ActiveDocument.HitHighlightRanges().Select(Function(h) h(0)))
            App.ActiveDocument.Content.InsertAfter("Het wordt later.")
            Veld(Of Button)(f, "HertellenButton").PerformClick()
            Veld(Of RadioButton)(f, "WordenRadioButton").Checked = False
            Veld(Of RadioButton)(f, "WordenRadioButton").Checked = True
            Assert.Contains("wordt=2", rijen())
        Finally
            f.Close()
        End Try
        Assert.Empty(App.ActiveDocument.HitHighlightRanges())
    End Sub

    <Fact>
    Public Sub HuisstijlZetDeLettertypesVanDeStijlenEnCodes()
        Openen("<document><body><p style=""Kop 1"">Kamp</p><p>Tekst met <r color=""255"">&lt;vet&gt;</r>code.</p></body></document>")
        Dim fonts = Enumerable.Range(1, App.FontNames.Count).Select(Function(i) App.FontNames(i)).OrderBy(Function(n) n).ToList()
        Assert.Equal({OpmaakOpsommingenWaarschuwingString}, Klik("HuisstijlButton", DialogResult.Yes))
        Dim f = Venster(Of Velvoto.HuisstijlVenster)()
        Try
            Assert.Empty(Klik("HuisstijlButton"))
            Veld(Of ComboBox)(f, "TekstComboBox").SelectedItem = fonts(0)
            Veld(Of ComboBox)(f, "TitelComboBox").SelectedItem = fonts(1)
            Veld(Of CheckBox)(f, "BevatLayOutAanwijzingenCheckBox").Checked = True
            Veld(Of CheckBox)(f, "TitelsAnnoterenCheckBox").Checked = False
            Dim getoond = Beantwoorden(Sub() Veld(Of Button)(f, "UitvoerenButton").PerformClick(), DialogResult.Yes, DialogResult.OK)
            Assert.Equal({"Heb je alle titels kopstijlen gegeven?", "All done!"}, getoond)
        Finally
            f.Close()
        End Try
        Dim doc = App.ActiveDocument
        Assert.Equal(fonts(0), doc.Styles("Standaard").Font.Name)
        Assert.Equal(fonts(1), doc.Styles("Kop 1").Font.Name)
        Dim code = Verhaal().IndexOf("<vet>")
        Assert.Equal(fonts(0), doc.Range(code, code + 5).Font.Name)
    End Sub
End Class

''' <summary>002's own modules: Taalcorrectie and BestandsEigenschap.</summary>
Public Class Taalcorrectie
    <Fact>
    Public Sub AfsluitenZonderOpmerkingenMaaktOkeDocEnVraagtKopie()
        AddIn()
        For Each geval In {({"tekst.docx", "oké tekst.doc"}), ({"!!! tekst.docx", "oké tekst.doc"}), ({"ngl tekst.docx", "oké tekst.doc"}), ({"oké tekst.doc", "oké tekst.doc"})}
            Dim doc = Openen("Klaar.", geval(0))
            Dim getoond = Beantwoorden(AddressOf Velvoto.Taalcorrectie.Afsluiten, DialogResult.Cancel)
            Assert.Single(getoond)
            Assert.True(doc.Final)
            Assert.Equal({geval(1)}, IO.Directory.GetFiles(doc.Path).Select(AddressOf IO.Path.GetFileName))
            Assert.DoesNotContain(doc, App.Documents.Cast(Of Word.Document)())
            App.Documents.Open(IO.Path.Combine(doc.Path, geval(1)))
            Assert.StartsWith(TaalcorrectieAfgewerktString & ", op ", Status())
        Next
    End Sub

    <Fact>
    Public Sub AfsluitenMetOpmerkingenSluitVoorlopigAfAlsNgl()
        AddIn()
        Dim doc = Openen("<document><body><p>Nog te doen.</p></body><comments><comment start=""0"" end=""3"">Vraag</comment></comments></document>", "!!! tekst.docx")
        Assert.Equal({FinaliserenMisluktString}, Beantwoorden(AddressOf Velvoto.Taalcorrectie.Afsluiten, DialogResult.No))
        Assert.Same(doc, App.ActiveDocument)
        Assert.StartsWith(NogOpmerkingenString & ", op ", Status())
        Beantwoorden(AddressOf Velvoto.Taalcorrectie.Afsluiten, DialogResult.Yes)
        Assert.Equal({"ngl tekst.docx"}, IO.Directory.GetFiles(doc.Path).Select(AddressOf IO.Path.GetFileName))
        App.Documents.Open(IO.Path.Combine(doc.Path, "ngl tekst.docx"))
        Dim regels = Status().Split({Environment.NewLine}, StringSplitOptions.None)
        Assert.Equal(3, regels.Length)
        Assert.StartsWith(TaalcorrectieVoorlopigAfgerondString & ", op ", regels(2))
        ' Resetten clears the final mark and the status.
        App.ActiveDocument.Final = True
        Velvoto.Taalcorrectie.Resetten()
        Assert.False(App.ActiveDocument.Final)
        Assert.StartsWith(", op ", Status())
        ' An "ngl" document closed provisionally again keeps its file.
        Beantwoorden(AddressOf Velvoto.Taalcorrectie.Afsluiten, DialogResult.Yes)
        Assert.Equal({"ngl tekst.docx"}, IO.Directory.GetFiles(doc.Path).Select(AddressOf IO.Path.GetFileName))
    End Sub

    <Fact>
    Public Sub UitvoerenPastBinSpatieringToe()
        Starten()
        Openen("Je verdeelt de groep in 4 ploegen. Wacht even ... of niet ( echt ) !")
        Dim getoond = Beantwoorden(AddressOf Velvoto.Taalcorrectie.Uitvoeren, DialogResult.OK, DialogResult.OK)
        Assert.Equal(BinSpatiëringToegepastString, getoond.Last())
        Assert.Equal("Verdeel de groep in 4 ploegen. Wacht even ... of niet (echt)!" & vbCr, Verhaal())
        Assert.False(App.ActiveDocument.TrackRevisions)
    End Sub
End Class

Public Class BestandsEigenschap
    <Fact>
    Public Sub StatusregelsEnTrefwoordenWordenAangevuld()
        AddIn()
        Openen("Tekst.")
        Velvoto.BestandsEigenschap.CommentToevoegen("Eerste")
        Velvoto.BestandsEigenschap.CommentToevoegen("Tweede")
        Dim regels = Status().Split({Environment.NewLine}, StringSplitOptions.None)
        Assert.Equal(2, regels.Length)
        Assert.Matches("^Eerste, op .+ om .+$", regels(0))
        Assert.Matches("^Tweede, op .+ om .+$", regels(1))
        Velvoto.BestandsEigenschap.CommentSchrijven("Enige")
        Assert.Matches("^Enige, op .+ om .+$", Status())
        App.ActiveDocument.BuiltInDocumentProperties(Word.WdBuiltInProperty.wdPropertyKeywords).Value = Nothing
        Velvoto.BestandsEigenschap.TrefwoordToevoegen("kamp")
        Velvoto.BestandsEigenschap.TrefwoordToevoegen("tocht")
        Assert.Equal("kamp; tocht", CStr(App.ActiveDocument.BuiltInDocumentProperties(Word.WdBuiltInProperty.wdPropertyKeywords).Value))
        Dim datum As New Date(2024, 5, 1)
        Velvoto.BestandsEigenschap.CustomPropertyToevoegen("Ingeleverd", datum)
        Dim eigenschap = CType(App.ActiveDocument.CustomDocumentProperties, Microsoft.Office.Core.DocumentProperties)("Ingeleverd")
        Assert.Equal(Microsoft.Office.Core.MsoDocProperties.msoPropertyTypeDate, eigenschap.Type)
        Assert.Equal(datum, eigenschap.Value)
    End Sub
End Class
