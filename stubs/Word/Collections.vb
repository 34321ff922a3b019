' Stand-in for Word's object model: Word cannot run here. The collections and small objects a range
' hands out: words, characters, sentences, paragraphs, font, borders, lists, comments, tables, links, styles.
Namespace Microsoft.Office.Interop.Word
    Public MustInherit Class UnitCollection
        Implements IEnumerable
        Private ReadOnly r As Range, u As WdUnits, l As List(Of Integer())
        Friend Sub New(rg As Range, un As WdUnits)
            r = rg : u = un
            If u <> WdUnits.wdCharacter Then l = r.Doc.Items(u, r.S, r.E)
        End Sub
        Public ReadOnly Property Count As Integer
            Get
                Return If(l Is Nothing, r.E - r.S, l.Count)
            End Get
        End Property
        Friend Function Span(i As Integer) As Integer()
            If i < 1 OrElse i > Count Then Throw New ArgumentOutOfRangeException("Index")
            Return If(l Is Nothing, {r.S + i - 1, r.S + i}, l(i - 1))
        End Function
        Default Public ReadOnly Property Item(Index As Integer) As Range
            Get
                Dim p = Span(Index)
                Return r.Doc.R(p(0), p(1))
            End Get
        End Property
        Protected Overridable Function Element(i As Integer) As Object
            Return Item(i)
        End Function
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Enumerable.Range(1, Count).Select(Function(i) Element(i)).ToList().GetEnumerator()
        End Function
    End Class
    Public Class Words
        Inherits UnitCollection
        Friend Sub New(r As Range)
            MyBase.New(r, WdUnits.wdWord)
        End Sub
    End Class
    Public Class Characters
        Inherits UnitCollection
        Friend Sub New(r As Range)
            MyBase.New(r, WdUnits.wdCharacter)
        End Sub
    End Class
    Public Class Sentences
        Inherits UnitCollection
        Friend Sub New(r As Range)
            MyBase.New(r, WdUnits.wdSentence)
        End Sub
    End Class

    Public Class Paragraphs
        Inherits UnitCollection
        Friend Sub New(r As Range)
            MyBase.New(r, WdUnits.wdParagraph)
        End Sub
        Default Public Shadows ReadOnly Property Item(Index As Integer) As Paragraph
            Get
                Return New Paragraph(MyBase.Item(Index))
            End Get
        End Property
        Protected Overrides Function Element(i As Integer) As Object
            Return Item(i)
        End Function
    End Class
    Public Class Paragraph
        Public ReadOnly Property Range As Range
        Friend Sub New(r As Range)
            Range = r
        End Sub
        Public ReadOnly Property Style As Object
            Get
                Return Range.Style
            End Get
        End Property
    End Class

    ' Font of a range (or of the insertion point of a selection), or of a style.
    Public Class Font
        Private ReadOnly r As Range, st As Style
        Friend Sub New(rg As Range)
            r = rg
        End Sub
        Friend Sub New(s As Style)
            st = s
        End Sub
        Private Function Formats() As List(Of KeyValuePair(Of Integer, CharFormat))
            Dim l As New List(Of KeyValuePair(Of Integer, CharFormat)), d = r.Doc
            If r.E > r.S Then
                For i = r.S To r.E - 1 : l.Add(New KeyValuePair(Of Integer, CharFormat)(i, d.Fmt(i))) : Next
            Else
                Dim i = Math.Max(0, Math.Min(r.S - 1, d.Txt.Length - 1)), sel = TryCast(r, Selection)
                l.Add(New KeyValuePair(Of Integer, CharFormat)(i, If(sel IsNot Nothing AndAlso sel.Pending IsNot Nothing AndAlso sel.PendingPos = r.S, sel.Pending, d.Fmt(i))))
            End If
            Return l
        End Function
        Private Function GetV(g As Func(Of CharFormat, Integer, Object)) As Object
            Dim vs = Formats().Select(Function(p) g(p.Value, p.Key)).Distinct().ToList()
            Return If(vs.Count = 1, vs(0), 9999999)
        End Function
        Private Sub SetV(a As Action(Of CharFormat))
            If r.E > r.S Then
                For i = r.S To r.E - 1 : a(r.Doc.Fmt(i)) : Next
                r.Doc.Touch()
            ElseIf TypeOf r Is Selection Then
                Dim sel = DirectCast(r, Selection), f = Formats()(0).Value.Clone()
                a(f) : sel.Pending = f : sel.PendingPos = r.S
            End If
        End Sub
        Public Property Bold As Integer
            Get
                Return GetV(Function(f, i) If(f.Bold, -1, 0))
            End Get
            Set(v As Integer)
                SetV(Sub(f) f.Bold = v <> 0)
            End Set
        End Property
        Public Property Italic As Integer
            Get
                Return GetV(Function(f, i) If(f.Italic, -1, 0))
            End Get
            Set(v As Integer)
                SetV(Sub(f) f.Italic = v <> 0)
            End Set
        End Property
        Public Property Superscript As Integer
            Get
                Return GetV(Function(f, i) If(f.Superscript, -1, 0))
            End Get
            Set(v As Integer)
                SetV(Sub(f)
                         f.Superscript = v <> 0
                         If v <> 0 Then f.Subscript = False
                     End Sub)
            End Set
        End Property
        Public Property Subscript As Integer
            Get
                Return GetV(Function(f, i) If(f.Subscript, -1, 0))
            End Get
            Set(v As Integer)
                SetV(Sub(f)
                         f.Subscript = v <> 0
                         If v <> 0 Then f.Superscript = False
                     End Sub)
            End Set
        End Property
        Public Property Color As WdColor
            Get
                Return CType(GetV(Function(f, i) f.Color), WdColor)
            End Get
            Set(v As WdColor)
                SetV(Sub(f) f.Color = v)
            End Set
        End Property
        Public Property Name As String
            Get
                If st IsNot Nothing Then Return st.FontName
                Dim v = GetV(Function(f, i) If(f.Name <> "", f.Name, r.Doc.GetStyle(r.Doc.Pf(r.Doc.Mark(i)).Style).FontName))
                Return If(TypeOf v Is String, CStr(v), "")
            End Get
            Set(v As String)
                If st IsNot Nothing Then st.FontName = v Else SetV(Sub(f) f.Name = v)
            End Set
        End Property
        Public Property Size As Single
            Get
                If st IsNot Nothing Then Return st.FontSize
                Return CSng(GetV(Function(f, i) If(f.Size > 0, f.Size, r.Doc.GetStyle(r.Doc.Pf(r.Doc.Mark(i)).Style).FontSize)))
            End Get
            Set(v As Single)
                If st IsNot Nothing Then st.FontSize = v Else SetV(Sub(f) f.Size = v)
            End Set
        End Property
    End Class

    Public Class Borders
        Private ReadOnly r As Range
        Friend Sub New(rg As Range)
            r = rg
        End Sub
        ''' <summary>
        ''' Index is ignored here, so each WdBorderType returns the same Border. Word keeps separate
        ''' top, bottom, left and right borders.
        ''' </summary>
        Default Public ReadOnly Property Item(Index As WdBorderType) As Border
            Get
                Return New Border(r)
            End Get
        End Property
    End Class
    ' Any side stands for the paragraphs' box border.
    Public Class Border
        Private ReadOnly r As Range
        Friend Sub New(rg As Range)
            r = rg
        End Sub
        Public Property LineStyle As WdLineStyle
            Get
                Return If(r.Doc.Pf(r.Doc.Mark(r.S)).Box, WdLineStyle.wdLineStyleSingle, WdLineStyle.wdLineStyleNone)
            End Get
            Set(v As WdLineStyle)
                For Each m In r.Doc.MarksIn(r.S, r.E) : r.Doc.Pf(m).Box = v <> WdLineStyle.wdLineStyleNone : Next
                r.Doc.Touch()
            End Set
        End Property
    End Class

    Public Class ListFormat
        Private ReadOnly r As Range
        Friend Sub New(rg As Range)
            r = rg
        End Sub
        Private Function Marks() As List(Of Integer)
            Return r.Doc.MarksIn(r.S, r.E).Where(Function(m) r.Doc.Pf(m).List > 0).ToList()
        End Function
        ''' <summary>
        ''' NumberType and Level are ignored here, so the count is simply the paragraphs in the
        ''' range that carry a bullet or a number. Word filters the count by those arguments.
        ''' </summary>
        Public Function CountNumberedItems(Optional NumberType As Object = Nothing, Optional Level As Object = Nothing) As Integer
            Return Marks().Count
        End Function
        ''' <summary>
        ''' NumberType is ignored here, unlike Word, which removes only the kind of numbers that the
        ''' argument names.
        ''' </summary>
        Public Sub RemoveNumbers(Optional NumberType As Object = Nothing)
            For Each m In Marks() : r.Doc.Pf(m).List = 0 : Next
            r.Doc.Touch()
        End Sub
        Public Sub ConvertNumbersToText(Optional NumberType As Object = Nothing)
            Dim d = r.Doc, ms = Marks(), a = r.S, b = r.E
            Dim marker = ms.Select(Function(m) If(d.Pf(m).List = 1, "•", Number(m) & ".") & vbTab).ToList()
            For Each m In ms : d.Pf(m).List = 0 : d.Pf(m).Indent = True : Next
            For k = ms.Count - 1 To 0 Step -1
                Dim p = d.ParaStart(ms(k))
                d.ReplaceText(p, p, marker(k))
                If p < a Then a += marker(k).Length
                If p <= b Then b += marker(k).Length
            Next
            r.SetRange(Math.Min(a, d.ParaStart(ms.FirstOrDefault())), b)
            d.Touch()
        End Sub
        ' Place of the numbered paragraph with mark m in its run of numbered paragraphs.
        Private Function Number(m As Integer) As Integer
            Dim d = r.Doc, n = 1, p = d.ParaStart(m)
            While p > 0 AndAlso d.Pf(p - 1).List = 2
                n += 1 : p = d.ParaStart(p - 1)
            End While
            Return n
        End Function
    End Class

    Public Class Comments
        Implements IEnumerable
        Private ReadOnly d As Document
        Friend Sub New(doc As Document)
            d = doc
        End Sub
        Public ReadOnly Property Count As Integer
            Get
                Return d.Cmts.Count
            End Get
        End Property
        Default Public ReadOnly Property Item(Index As Integer) As Comment
            Get
                Return d.Cmts(Index - 1)
            End Get
        End Property
        Public Function Add(Range As Range, Optional Text As Object = Nothing) As Comment
            Dim c As New Comment(d, Range.S, Range.E, If(Text Is Nothing, "", CStr(Text)))
            d.Cmts.Add(c) : d.Cmts.Sort(Function(x, y) x.P(0).CompareTo(y.P(0))) : d.Touch()
            Return c
        End Function
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return d.Cmts.ToList().GetEnumerator()
        End Function
    End Class
    Public Class Comment
        Friend ReadOnly P As Integer(), d As Document
        Friend Text As String
        Friend Sub New(doc As Document, a As Integer, b As Integer, t As String)
            d = doc : P = {a, b} : Text = t
        End Sub
        Public ReadOnly Property Scope As Range
            Get
                Return d.R(P(0), P(1))
            End Get
        End Property
        Public ReadOnly Property Range As Range
            Get
                Dim r = d.R(0, 0)
                r.Cmt = Me
                Return r
            End Get
        End Property
    End Class

    Public Class Tables
        Implements IEnumerable
        Private ReadOnly l As List(Of Table)
        Friend Sub New(d As Document, a As Integer, b As Integer)
            l = d.Tbls.Where(Function(t) t.P(0) < Math.Max(b, a + 1) AndAlso t.P(1) > a).OrderBy(Function(t) t.P(0)).ToList()
        End Sub
        Public ReadOnly Property Count As Integer
            Get
                Return l.Count
            End Get
        End Property
        Default Public ReadOnly Property Item(Index As Integer) As Table
            Get
                Return l(Index - 1)
            End Get
        End Property
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return l.GetEnumerator()
        End Function
    End Class
    ' A table: its cells are paragraphs of the story, Rows holds the cell count of each row.
    Public Class Table
        Friend ReadOnly P As Integer(), Rows As New List(Of Integer), d As Document
        Friend Sub New(doc As Document, a As Integer)
            d = doc : P = {a, a}
        End Sub
        Public Function ConvertToText(Optional Separator As Object = WdTableFieldSeparator.wdSeparateByTabs) As Range
            ' Any number other than 0 or 1 gives a comma here. That includes
            ' wdSeparateByDefaultListSeparator, which in Word uses the system's list separator.
            Dim sep = If(TypeOf Separator Is String, CStr(Separator), If(CInt(Separator) = 0, vbCr, If(CInt(Separator) = 1, vbTab, ",")))
            Dim marks As New List(Of Integer), m = P(0) - 1
            For Each cells In Rows
                For c = 1 To cells
                    m = d.Mark(m + 1)
                    If c < cells Then marks.Add(m)
                Next
            Next
            d.Tbls.Remove(Me)
            If sep <> vbCr Then
                For k = marks.Count - 1 To 0 Step -1 : d.ReplaceText(marks(k), marks(k) + 1, sep) : Next
            End If
            d.Touch()
            Return d.R(P(0), P(1))
        End Function
    End Class

    Public Class Hyperlinks
        Implements IEnumerable
        Private ReadOnly d As Document
        Friend Sub New(doc As Document)
            d = doc
        End Sub
        Public ReadOnly Property Count As Integer
            Get
                Return d.Links.Count
            End Get
        End Property
        Default Public ReadOnly Property Item(Index As Integer) As Hyperlink
            Get
                Return d.Links(Index - 1)
            End Get
        End Property
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return d.Links.ToList().GetEnumerator()
        End Function
    End Class
    Public Class Hyperlink
        Friend ReadOnly P As Integer(), d As Document
        Public ReadOnly Property Address As String
        Friend Sub New(doc As Document, a As Integer, b As Integer, adr As String)
            d = doc : P = {a, b} : Address = adr
        End Sub
        Public ReadOnly Property Range As Range
            Get
                Return d.R(P(0), P(1))
            End Get
        End Property
        Public Sub Delete()
            d.Links.Remove(Me) : d.Touch()
        End Sub
    End Class

    Public Class Styles
        Private ReadOnly d As Document
        Friend Sub New(doc As Document)
            d = doc
        End Sub
        Default Public ReadOnly Property Item(Index As Object) As Style
            Get
                ' An unknown style name yields a new style copied from Standaard here, whereas
                ' Word raises an error for a style name that does not exist.
                Return d.GetStyle(CStr(Index))
            End Get
        End Property
    End Class
    Public Class Style
        Public ReadOnly Property NameLocal As String
        Friend FontName As String, FontSize As Single
        Friend Sub New(n As String, f As String, s As Single)
            NameLocal = n : FontName = f : FontSize = s
        End Sub
        Public ReadOnly Property Font As Font
            Get
                Return New Font(Me)
            End Get
        End Property
        Public Overrides Function ToString() As String
            Return NameLocal
        End Function
    End Class
End Namespace
