' Stand-in for Word's object model: Word cannot run here. A document: one story of characters
' (paragraph mark Chr(13)) with character and paragraph formatting, links, comments, tables, properties.
Imports Microsoft.Office.Core

Namespace Microsoft.Office.Interop.Word
    Friend Class CharFormat
        Public Bold As Boolean, Italic As Boolean, Color As Integer = WdColor.wdColorAutomatic
        Public Superscript As Boolean, Subscript As Boolean, Name As String = "", Size As Single
        Function Clone() As CharFormat
            Return DirectCast(MemberwiseClone(), CharFormat)
        End Function
        Function Same(o As CharFormat) As Boolean
            Return Bold = o.Bold AndAlso Italic = o.Italic AndAlso Color = o.Color AndAlso Superscript = o.Superscript AndAlso
                Subscript = o.Subscript AndAlso Name = o.Name AndAlso Size = o.Size
        End Function
    End Class

    ' Kept on each paragraph mark. List: 0 none, 1 bullet, 2 number; Indent: left by a list made text.
    Friend Class ParaFormat
        Public Style As String = "Standaard", List As Integer, Box As Boolean, Indent As Boolean
        Function Clone() As ParaFormat
            Return DirectCast(MemberwiseClone(), ParaFormat)
        End Function
    End Class

    Public Class Document
        Friend ReadOnly Txt As New Text.StringBuilder
        Friend ReadOnly Fmt As New List(Of CharFormat)
        Friend ReadOnly Pf As New List(Of ParaFormat)
        Friend ReadOnly Links As New List(Of Hyperlink)
        Friend ReadOnly Cmts As New List(Of Comment)
        Friend ReadOnly Tbls As New List(Of Table)
        Friend ReadOnly Hits As New List(Of Integer())
        Friend ReadOnly StyleList As New Dictionary(Of String, Style)
        Friend ReadOnly Props As New DocumentProperties(True), CProps As New DocumentProperties(False)
        Friend ReadOnly Sel As Selection
        Private ReadOnly app As Application
        Private ReadOnly cache As New Dictionary(Of Integer, List(Of Integer))
        Private story As String
        Private Shared ReadOnly Closers As String = ".!?""')]" & ChrW(187) & ChrW(8221) & ChrW(8217)

        Public Property FullName As String
        Public Property Saved As Boolean
        Public Property TrackRevisions As Boolean
        Public Property Final As Boolean

        Friend Sub New(a As Application, path As String)
            app = a
            For Each s In {"Standaard|Calibri|11", "Kop 1|Cambria|14", "Kop 2|Cambria|13", "Kop 3|Cambria|12", "Kop 4|Cambria|11"}
                Dim p = s.Split("|"c)
                StyleList(p(0)) = New Style(p(0), p(1), CSng(p(2)))
            Next
            FullName = path
            Load(path)
            Sel = New Selection(Me)
            Saved = True
        End Sub

        Friend ReadOnly Property Application As Application
            Get
                Return app
            End Get
        End Property
        Public ReadOnly Property Name As String
            Get
                Return IO.Path.GetFileName(FullName)
            End Get
        End Property
        Public ReadOnly Property Path As String
            Get
                Return IO.Path.GetDirectoryName(FullName)
            End Get
        End Property
        Public ReadOnly Property Content As Range
            Get
                Return R(0, Txt.Length)
            End Get
        End Property
        Public Function Range(Optional Start As Object = Nothing, Optional [End] As Object = Nothing) As Range
            Return R(If(Start Is Nothing, 0, CInt(Start)), If([End] Is Nothing, Txt.Length, CInt([End])))
        End Function
        Public ReadOnly Property Words As Words
            Get
                Return Content.Words
            End Get
        End Property
        Public ReadOnly Property Characters As Characters
            Get
                Return Content.Characters
            End Get
        End Property
        Public ReadOnly Property Paragraphs As Paragraphs
            Get
                Return Content.Paragraphs
            End Get
        End Property
        Public ReadOnly Property Comments As Comments
            Get
                Return Content.Comments
            End Get
        End Property
        Public ReadOnly Property Hyperlinks As New Hyperlinks(Me)
        Public ReadOnly Property Styles As New Styles(Me)
        Public ReadOnly Property BuiltInDocumentProperties As Object
            Get
                Return Props
            End Get
        End Property
        Public ReadOnly Property CustomDocumentProperties As Object
            Get
                Return CProps
            End Get
        End Property

        Public Sub Save()
            WriteXml(FullName)
            Saved = True
        End Sub
        ''' <summary>
        ''' FileFormat is ignored here, and Save always writes the file through WriteXml, whereas
        ''' Word saves in the format that is given.
        ''' </summary>
        Public Sub SaveAs(Optional FileName As Object = Nothing, Optional FileFormat As Object = Nothing)
            If FileName IsNot Nothing Then FullName = IO.Path.GetFullPath(CStr(FileName))
            Save()
        End Sub
        ''' <summary>
        ''' SaveChanges is ignored and nothing is saved here: the document only leaves the list of
        ''' open documents. Word saves, discards or prompts according to that argument.
        ''' </summary>
        Public Sub Close(Optional SaveChanges As Object = Nothing)
            app.Documents.Remove(Me)
        End Sub

        ' The ranges the host shows as hit highlights, each {start, end}.
        Public Function HitHighlightRanges() As List(Of Integer())
            Return Hits.Select(Function(h) New Integer() {h(0), h(1)}).ToList()
        End Function
        Friend ReadOnly Property HitHighlights As List(Of Integer())
            Get
                Return Hits
            End Get
        End Property

        Friend Function R(a As Integer, b As Integer) As Range
            Return New Range(Me, a, b)
        End Function
        Friend Function StoryText() As String
            If story Is Nothing Then story = Txt.ToString()
            Return story
        End Function
        Friend Function GetFormat(index As Integer) As CharFormat
            Return Fmt(index).Clone()
        End Function
        Friend Sub SetFormat(index As Integer, f As CharFormat)
            Fmt(index) = f.Clone()
            Saved = False
        End Sub
        Friend Function GetStyle(n As String) As Style
            If Not StyleList.ContainsKey(n) Then
                Dim b = StyleList("Standaard")
                StyleList(n) = New Style(n, b.FontName, b.FontSize)
            End If
            Return StyleList(n)
        End Function
        ' Index of the paragraph mark of the paragraph holding position p.
        Friend Function Mark(p As Integer) As Integer
            If p >= Txt.Length Then Return Txt.Length - 1
            Dim m = StoryText().IndexOf(vbCr, Math.Max(p, 0))
            Return If(m < 0, Txt.Length - 1, m)
        End Function
        Friend Function ParaStart(p As Integer) As Integer
            If p <= 0 Then Return 0
            Return StoryText().LastIndexOf(vbCr, Math.Min(p, Txt.Length) - 1) + 1
        End Function
        ' Marks of the paragraphs that [a, b) covers (the one holding a when collapsed).
        Friend Function MarksIn(a As Integer, b As Integer) As List(Of Integer)
            Dim l As New List(Of Integer), m = Mark(a)
            l.Add(m)
            While m + 1 < b AndAlso m + 1 < Txt.Length
                m = Mark(m + 1) : l.Add(m)
            End While
            Return l
        End Function

        ' Replaces story chars [start, end) with text (Nothing as ""), keeps the closing paragraph mark and
        ' moves the selection and the spans of hits, links, comments and tables along.
        Friend Sub ReplaceText(start As Integer, [end] As Integer, text As String)
            If text Is Nothing Then text = ""
            start = Math.Max(0, Math.Min(start, Txt.Length)) : [end] = Math.Max(start, Math.Min([end], Txt.Length))
            Dim n = text.Length
            Dim f = If([end] > start, Fmt(start), If(start > 0, Fmt(start - 1), If(Fmt.Count > 0, Fmt(0), New CharFormat)))
            Dim pi = If(Txt.Length > 0, Pf(Mark(start)), New ParaFormat)
            Txt.Remove(start, [end] - start) : Fmt.RemoveRange(start, [end] - start) : Pf.RemoveRange(start, [end] - start)
            Txt.Insert(start, text)
            Fmt.InsertRange(start, text.Select(Function(c) f.Clone()))
            Pf.InsertRange(start, text.Select(Function(c) If(c = vbCr, pi.Clone(), Nothing)))
            If Txt.Length = 0 OrElse Txt(Txt.Length - 1) <> vbCr Then
                Txt.Append(vbCr) : Fmt.Add(f.Clone()) : Pf.Add(pi.Clone())
            End If
            If Sel IsNot Nothing Then
                If Sel.S = Sel.E Then
                    Sel.S = Adj(Sel.S, start, [end], n, True, False) : Sel.E = Sel.S
                Else
                    Sel.S = Adj(Sel.S, start, [end], n, True, True) : Sel.E = Adj(Sel.E, start, [end], n, False, True)
                End If
                Sel.E = Math.Min(Sel.E, Txt.Length) : Sel.S = Math.Min(Sel.S, Sel.E)
            End If
            Dim spans = Hits.Concat(Links.Select(Function(x) x.P)).Concat(Cmts.Select(Function(x) x.P)).Concat(Tbls.Select(Function(x) x.P))
            For Each p In spans
                p(0) = Adj(p(0), start, [end], n, True, False) : p(1) = Math.Max(p(0), Adj(p(1), start, [end], n, False, False))
            Next
            Hits.RemoveAll(Function(h) h(0) = h(1)) : Links.RemoveAll(Function(h) h.P(0) = h.P(1)) : Tbls.RemoveAll(Function(h) h.P(0) = h.P(1))
            Touch()
        End Sub
        ' New place of position p after [s, e) became n chars; expand: a range grows over text inserted at its edges.
        Private Shared Function Adj(p As Integer, s As Integer, e As Integer, n As Integer, isStart As Boolean, expand As Boolean) As Integer
            If p < s Then Return p
            If p > e Then Return p + n - (e - s)
            If s = e Then Return If(isStart Xor expand, p + n, p)
            If isStart Then Return If(p = e, s + n, s)
            Return If(p = s, s, s + n)
        End Function
        ' Changes letters in place (same length), keeping all formatting.
        Friend Sub SetChars(start As Integer, s As String)
            For i = 0 To s.Length - 1
                Txt(start + i) = s(i)
            Next
            Touch()
        End Sub
        Friend Sub Touch()
            Saved = False : cache.Clear() : story = Nothing
        End Sub

        ' Start positions of the units of the story, ending with the story length.
        Friend Function Bounds(u As WdUnits) As List(Of Integer)
            If cache.ContainsKey(u) Then Return cache(u)
            Dim s = StoryText(), n = s.Length, b As New List(Of Integer), i = 0
            While i < n
                b.Add(i)
                Select Case u
                    Case WdUnits.wdCharacter
                        i += 1
                    Case WdUnits.wdWord
                        If Char.IsLetterOrDigit(s(i)) Then
                            i += 1
                            While i < n AndAlso (Char.IsLetterOrDigit(s(i)) OrElse ((s(i) = "'"c OrElse s(i) = "-"c) AndAlso i + 1 < n AndAlso Char.IsLetterOrDigit(s(i + 1))))
                                i += 1
                            End While
                        Else
                            i += 1
                        End If
                        While i < n AndAlso s(i) = " "c : i += 1 : End While
                    Case WdUnits.wdSentence
                        While i < n
                            Dim c = s(i) : i += 1
                            If c = vbCr Then Exit While
                            If ".!?".IndexOf(c) >= 0 Then
                                While i < n AndAlso Closers.IndexOf(s(i)) >= 0 : i += 1 : End While
                                If i >= n OrElse s(i) = " "c OrElse s(i) = vbCr Then
                                    While i < n AndAlso s(i) = " "c : i += 1 : End While
                                    If i < n AndAlso s(i) = vbCr Then i += 1
                                    Exit While
                                End If
                            End If
                        End While
                    ' Each paragraph counts as one line here, whereas in Word a line is a laid-out
                    ' line, so one paragraph can hold several.
                    Case WdUnits.wdParagraph, WdUnits.wdLine
                        i = s.IndexOf(vbCr, i) + 1 : If i = 0 Then i = n
                    ' Any other unit covers the whole story as a single unit here, which matches
                    ' wdStory but not Word's sections or pages.
                    Case Else
                        i = n
                End Select
            End While
            b.Add(n)
            cache(u) = b
            Return b
        End Function
        ' Units overlapping [a, b), each {start, end}; when collapsed the unit holding a (none for characters).
        Friend Function Items(u As WdUnits, a As Integer, b As Integer) As List(Of Integer())
            Dim bs = Bounds(u), l As New List(Of Integer())
            If a >= b Then
                If u = WdUnits.wdCharacter Then Return l
                a = Math.Min(a, Txt.Length - 1) : b = a + 1
            End If
            For k = 0 To bs.Count - 2
                If bs(k) < b AndAlso bs(k + 1) > a Then l.Add({bs(k), bs(k + 1)})
            Next
            Return l
        End Function
    End Class
End Namespace
