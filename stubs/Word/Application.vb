' Stand-in for Word's object model: Word cannot run here. The application: open documents, the
' selection, window settings, fonts, browsing by heading, dictionaries, the Normal template's modules.
Namespace Microsoft.Office.Interop.Word
    Public Class Application
        Public ReadOnly Property Documents As New Documents
        Public ReadOnly Property ActiveWindow As New Window
        Public ReadOnly Property Options As New Options
        Public ReadOnly Property FontNames As New FontNames
        Public ReadOnly Property CustomDictionaries As New Dictionaries
        Public ReadOnly Property NormalTemplate As New Template
        Public ReadOnly Property Browser As Browser
        ' A plain setting of the stand-in.
        Public Property Version As String = "14.0"
        Private find As Find

        Public Sub New()
            Documents.App = Me
            Browser = New Browser(Me)
        End Sub
        Public ReadOnly Property ActiveDocument As Document
            Get
                Return Documents.Active
            End Get
        End Property
        Public ReadOnly Property Selection As Selection
            Get
                Return ActiveDocument?.Sel
            End Get
        End Property
        Friend ReadOnly Property FindObject As Find
            Get
                If find Is Nothing Then find = New Find()
                Return find
            End Get
        End Property
        ''' <summary>
        ''' Activate does nothing here, whereas Word's Activate brings the Word application window
        ''' to the front.
        ''' </summary>
        Public Sub Activate()
        End Sub
        ' Checks that the macro exists in an imported module (VBA itself does not run here).
        Public Function Run(MacroName As String) As Object
            Dim p = MacroName.Split("."c), m = p.Last()
            ' The pattern only matches Sub declarations, so a macro declared as Function is
            ' reported as missing here, though Word's Run can run it.
            Dim found = NormalTemplate.VBProject.VBComponents.L.Any(Function(c) (p.Length = 1 OrElse c.Name = p(p.Length - 2)) AndAlso
                Text.RegularExpressions.Regex.IsMatch(c.Code, "^\s*((Public|Private)\s+)?Sub\s+" & Text.RegularExpressions.Regex.Escape(m) & "\b", Text.RegularExpressions.RegexOptions.Multiline Or Text.RegularExpressions.RegexOptions.IgnoreCase))
            If Not found Then Throw New System.Runtime.InteropServices.COMException("Kan de macro " & MacroName & " niet uitvoeren.")
            ' Nothing runs and Nothing is always returned here, whereas Word runs the macro and
            ' returns the value that a Function macro gives.
            Return Nothing
        End Function
    End Class

    Public Class Documents
        Implements IEnumerable
        Friend App As Application, Active As Document
        Private ReadOnly l As New List(Of Document)
        Public Function Open(FileName As String) As Document
            Dim full = IO.Path.GetFullPath(FileName)
            Dim d = l.FirstOrDefault(Function(x) x.FullName = full)
            If d Is Nothing Then d = New Document(App, full) : l.Add(d)
            Active = d
            Return d
        End Function
        Friend Sub Remove(d As Document)
            l.Remove(d)
            If Active Is d Then Active = l.LastOrDefault()
        End Sub
        Public ReadOnly Property Count As Integer
            Get
                Return l.Count
            End Get
        End Property
        Default Public ReadOnly Property Item(Index As Object) As Document
            Get
                If TypeOf Index Is String Then Return l.First(Function(x) x.Name = CStr(Index))
                Return l(CInt(Index) - 1)
            End Get
        End Property
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return l.ToList().GetEnumerator()
        End Function
    End Class

    Public Class Window
        Public ReadOnly Property View As New View
        Public ReadOnly Property Panes As New Panes
        Public Property DocumentMap As Boolean
        Public ReadOnly Property ActivePane As Pane
            Get
                Return New Pane(Me)
            End Get
        End Property
        Public Sub SetFocus()
        End Sub
    End Class
    Public Class View
        Public Property Type As WdViewType = WdViewType.wdPrintView
        Public Property DisplayPageBoundaries As Boolean = True
        Public ReadOnly Property Zoom As New Zoom
    End Class
    Public Class Zoom
        Public Property PageFit As WdPageFit
    End Class
    Public Class Panes
        Friend N As Integer = 1
        Public ReadOnly Property Count As Integer
            Get
                Return N
            End Get
        End Property
    End Class
    Public Class Pane
        Private ReadOnly w As Window
        Friend Sub New(win As Window)
            w = win
        End Sub
        Public ReadOnly Property View As View
            Get
                Return w.View
            End Get
        End Property
        Public Sub Close()
            If w.Panes.N > 1 Then w.Panes.N -= 1
        End Sub
    End Class

    Public Class Options
        Public Property AutoFormatAsYouTypeReplaceOrdinals As Boolean = True
        Public Property AutoFormatReplaceOrdinals As Boolean = True
    End Class

    ' The machine's installed font families.
    Public Class FontNames
        Implements IEnumerable
        Private l As List(Of String)
        Private Function Names() As List(Of String)
            If l Is Nothing Then l = New Drawing.Text.InstalledFontCollection().Families.Select(Function(f) f.Name).ToList()
            Return l
        End Function
        Public ReadOnly Property Count As Integer
            Get
                Return Names().Count
            End Get
        End Property
        Default Public ReadOnly Property Item(Index As Integer) As String
            Get
                Return Names()(Index - 1)
            End Get
        End Property
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Names().GetEnumerator()
        End Function
    End Class

    ' Browses the active document's heading paragraphs (styles "Kop n").
    Public Class Browser
        Private ReadOnly app As Application
        Public Property Target As WdBrowseTarget = WdBrowseTarget.wdBrowseHeading
        Friend Sub New(a As Application)
            app = a
        End Sub
        Private Function Headings() As List(Of Integer)
            Dim d = app.ActiveDocument
            Return d.Items(WdUnits.wdParagraph, 0, d.Txt.Length).Select(Function(p) p(0)).
                Where(Function(p) d.Pf(d.Mark(p)).Style.StartsWith("Kop ")).ToList()
        End Function
        Public Sub [Next]()
            ' Only heading browsing is modelled here. For any other target, Next and Previous
            ' leave the selection where it is, whereas Word moves to the next or previous page,
            ' table, field and so on.
            If Target <> WdBrowseTarget.wdBrowseHeading Then Return
            Dim s = app.Selection, h = Headings().Where(Function(p) p > s.S).ToList()
            If h.Count > 0 Then s.SetRange(h(0), h(0))
        End Sub
        Public Sub Previous()
            If Target <> WdBrowseTarget.wdBrowseHeading Then Return
            Dim s = app.Selection, h = Headings().Where(Function(p) p < s.S).ToList()
            If h.Count > 0 Then s.SetRange(h.Last(), h.Last())
        End Sub
    End Class

    Public Class Dictionaries
        Private ReadOnly l As New List(Of Dictionary)
        Public Function Add(FileName As String) As Dictionary
            If Not IO.File.Exists(FileName) Then Throw New IO.FileNotFoundException("Woordenboek niet gevonden.", FileName)
            Dim d As New Dictionary(FileName)
            l.Add(d)
            Return d
        End Function
    End Class
    Public Class Dictionary
        Public ReadOnly Property Name As String
        Friend ReadOnly Words As String()
        Friend Sub New(f As String)
            Name = IO.Path.GetFileName(f)
            Words = IO.File.ReadAllLines(f).Where(Function(w) w.Trim() <> "").ToArray()
        End Sub
    End Class

    Public Class Template
        Public ReadOnly Property VBProject As New Microsoft.Vbe.Interop.VBProject
    End Class
End Namespace
