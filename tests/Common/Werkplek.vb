''' <summary>
''' Test helper: starts the add-in once per test run through the host, as the host does, opens
''' documents in the Word stand-in and answers the dialogs a job opens, as a user would.
''' </summary>
Public Module Werkplek
    Public ReadOnly App As New Word.Application()
    Private starter As Host.AddInStarter
    Private ReadOnly map As String = IO.Path.Combine(IO.Path.GetTempPath(), "velvoto-tests-" & Process.GetCurrentProcess().Id)

    ''' <summary>The started add-in (started on first use).</summary>
    Public Function AddIn() As Host.AddInStarter
        If starter Is Nothing Then
            If App.Documents.Count = 0 Then Openen("Start")
            starter = Host.AddInStarter.Start(GetType(Velvoto.ThisAddIn).Assembly, App)
        End If
        Return starter
    End Function

    ''' <summary>
    ''' Opens a new document holding the given text (plain text, one paragraph a line, or the
    ''' stand-in's XML format when it starts with "&lt;") and makes it the active one.
    ''' </summary>
    Public Function Openen(ByVal inhoud As String, Optional ByVal naam As String = "doc.docx") As Word.Document
        Dim pad As String = IO.Path.Combine(map, Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(pad)
        pad = IO.Path.Combine(pad, naam)
        IO.File.WriteAllText(pad, inhoud)
        Return App.Documents.Open(pad)
    End Function

    ''' <summary>Selects the first occurrence of tekst in the active document.</summary>
    Public Sub Selecteren(ByVal tekst As String, Optional ByVal lengte As Integer = -1)
        Dim begin As Integer = Verhaal().IndexOf(tekst, StringComparison.Ordinal)
        If begin < 0 Then Throw New ArgumentException("niet gevonden: " & tekst)
        App.Selection.SetRange(begin, begin + If(lengte < 0, tekst.Length, lengte))
    End Sub

    ''' <summary>The text of the active document, paragraphs separated by Chr(13).</summary>
    Public Function Verhaal() As String
        Return App.ActiveDocument.Content.Text
    End Function

    ''' <summary>
    ''' Clicks a ribbon control. Each modal dialog that opens meanwhile is answered with the next
    ''' answer: a DialogResult, a String typed into the dialog's first text box before OK, or an
    ''' Action(Of Form). Returns the texts the dialogs showed.
    ''' </summary>
    Public Function Klik(ByVal naam As String, ParamArray antwoorden() As Object) As List(Of String)
        Return Beantwoorden(Sub() AddIn().Click(naam), antwoorden)
    End Function

    Public Function Beantwoorden(ByVal handeling As Action, ParamArray antwoorden() As Object) As List(Of String)
        Dim getoond As New List(Of String)
        Dim rij As New Queue(Of Object)(antwoorden)
        Dim gezien As New HashSet(Of Form)
        Dim klok As New Timer With {.Interval = 30}
        AddHandler klok.Tick,
            Sub()
                For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    If gezien.Contains(f) OrElse Not f.Visible OrElse Not f.Modal Then Continue For
                    gezien.Add(f)
                    ' Answered again when shown anew (a dialog reused per hit is hidden and shown without a tick between).
                    Dim weg As EventHandler = Sub(o, e)
                                                  If Not f.Visible Then gezien.Remove(f) : RemoveHandler f.VisibleChanged, weg
                                              End Sub
                    AddHandler f.VisibleChanged, weg
                    getoond.Add(Tekst(f))
                    Dim antwoord As Object = If(rij.Count > 0, rij.Dequeue(), DialogResult.Cancel)
                    If TypeOf antwoord Is DialogResult Then
                        f.DialogResult = CType(antwoord, DialogResult)
                    ElseIf TypeOf antwoord Is String Then
                        Dim vak = Alle(f).OfType(Of TextBox)().First()
                        vak.Text = CStr(antwoord)
                        f.DialogResult = DialogResult.OK
                    Else
                        CType(antwoord, Action(Of Form))(f)
                    End If
                Next
            End Sub
        klok.Start()
        Try
            handeling()
        Finally
            klok.Stop()
            klok.Dispose()
        End Try
        Return getoond
    End Function

    ''' <summary>The message of a message box, or else the title and labels of a form.</summary>
    Public Function Tekst(ByVal f As Form) As String
        Dim veld = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        If veld IsNot Nothing Then Return CStr(veld.GetValue(f))
        Return f.Text & " " & String.Join(" ", Alle(f).OfType(Of Label)().Select(Function(l) l.Text))
    End Function

    Public Function Alle(ByVal c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control)().SelectMany(Function(k) {k}.Concat(Alle(k)))
    End Function

    ''' <summary>
    ''' The URL the last lookup handed to Process.Start: the Url of the ribbon's WebOpzoeking.
    ''' (Mono 6.8 cannot hand a URL to xdg-open, so the add-in then shows its "no connection"
    ''' message, which the test answers.)
    ''' </summary>
    Public Function OpgezochteUrl() As String
        Const flags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic
        Dim ribbon As Object = AddIn().Ribbons(0)
        Dim opzoeking = ribbon.GetType().GetField("opzoeking", flags).GetValue(ribbon)
        Return CStr(opzoeking.GetType().GetProperty("Url", flags).GetValue(opzoeking))
    End Function

End Module
