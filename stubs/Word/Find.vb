' Stand-in for Word's Find and Replace (Selection.Find): Word cannot run here.
Imports System.Text
Imports System.Text.RegularExpressions

Namespace Microsoft.Office.Interop.Word

    ' Font attributes of Find.Font / Replacement.Font; an attribute counts only once assigned.
    Public Class FindFont
        ''' <summary>
        ''' Only superscript, subscript, colour, font name and size are kept, so these are the only
        ''' attributes this stub can search for or set. Word's Find.Font also covers bold, italic
        ''' and many other attributes.
        ''' </summary>
        Private mSup, mSub As Boolean?
        Private mColor As Integer?
        Private mSize As Single?
        Private mName As String

        Public Property Superscript As Integer
            Get
                Return If(mSup.HasValue, If(mSup.Value, -1, 0), 9999999)
            End Get
            Set(value As Integer)
                mSup = value <> 0
            End Set
        End Property

        Public Property Subscript As Integer
            Get
                Return If(mSub.HasValue, If(mSub.Value, -1, 0), 9999999)
            End Get
            Set(value As Integer)
                mSub = value <> 0
            End Set
        End Property

        Public Property Color As Integer
            Get
                Return If(mColor.HasValue, mColor.Value, 9999999)
            End Get
            Set(value As Integer)
                mColor = value
            End Set
        End Property

        Public Property Name As String
            Get
                Return If(mName, "")
            End Get
            Set(value As String)
                mName = value
            End Set
        End Property

        Public Property Size As Single
            Get
                Return If(mSize.HasValue, mSize.Value, 9999999)
            End Get
            Set(value As Single)
                mSize = value
            End Set
        End Property

        Friend Sub Clear()
            mSup = Nothing : mSub = Nothing : mColor = Nothing : mSize = Nothing : mName = Nothing
        End Sub

        Friend ReadOnly Property IsSet As Boolean
            Get
                Return mSup.HasValue OrElse mSub.HasValue OrElse mColor.HasValue OrElse mSize.HasValue OrElse mName IsNot Nothing
            End Get
        End Property

        Friend Function Fits(f As CharFormat) As Boolean
            Return (Not mSup.HasValue OrElse f.Superscript = mSup.Value) AndAlso
                   (Not mSub.HasValue OrElse f.Subscript = mSub.Value) AndAlso
                   (Not mColor.HasValue OrElse f.Color = mColor.Value) AndAlso
                   (Not mSize.HasValue OrElse f.Size = mSize.Value) AndAlso (mName Is Nothing OrElse f.Name = mName)
        End Function

        Friend Sub Apply(f As CharFormat)
            If mSup.HasValue Then f.Superscript = mSup.Value : If mSup.Value Then f.Subscript = False
            If mSub.HasValue Then f.Subscript = mSub.Value : If mSub.Value Then f.Superscript = False
            If mColor.HasValue Then f.Color = mColor.Value
            If mSize.HasValue Then f.Size = mSize.Value
            If mName IsNot Nothing Then f.Name = mName
        End Sub
    End Class

    Public Class Replacement
        Public Property Text As String = ""
        Public ReadOnly Property Font As New FindFont

        Public Sub ClearFormatting()
            Font.Clear()
        End Sub
    End Class

    Public Class Find
        Private Const W As String = "[\p{L}\p{N}]"
        Private mFound As Boolean

        Friend Property Target As Selection
        Public Property Text As String = ""
        Public ReadOnly Property Replacement As New Replacement
        Public ReadOnly Property Font As New FindFont
        Public Property Forward As Boolean = True
        Public Property Wrap As WdFindWrap = WdFindWrap.wdFindStop
        Public Property Format As Boolean
        Public Property MatchCase As Boolean
        Public Property MatchWholeWord As Boolean
        Public Property MatchWildcards As Boolean
        Public Property MatchSoundsLike As Boolean
        Public Property MatchAllWordForms As Boolean

        Friend Sub New()
        End Sub

        Public ReadOnly Property Found As Boolean
            Get
                Return mFound
            End Get
        End Property

        Public Sub ClearFormatting()
            Font.Clear()
        End Sub

        ' Word's Execute: given arguments also become the persistent settings.
        Public Function Execute(Optional FindText As Object = Nothing, Optional MatchCase As Object = Nothing,
                                Optional MatchWholeWord As Object = Nothing, Optional MatchWildcards As Object = Nothing,
                                Optional MatchSoundsLike As Object = Nothing, Optional MatchAllWordForms As Object = Nothing,
                                Optional Forward As Object = Nothing, Optional Wrap As Object = Nothing,
                                Optional Format As Object = Nothing, Optional ReplaceWith As Object = Nothing,
                                Optional Replace As Object = Nothing) As Boolean
            If FindText IsNot Nothing Then Text = CStr(FindText)
            If MatchCase IsNot Nothing Then Me.MatchCase = CBool(MatchCase)
            If MatchWholeWord IsNot Nothing Then Me.MatchWholeWord = CBool(MatchWholeWord)
            If MatchWildcards IsNot Nothing Then Me.MatchWildcards = CBool(MatchWildcards)
            If MatchSoundsLike IsNot Nothing Then Me.MatchSoundsLike = CBool(MatchSoundsLike)
            If MatchAllWordForms IsNot Nothing Then Me.MatchAllWordForms = CBool(MatchAllWordForms)
            If Forward IsNot Nothing Then Me.Forward = CBool(Forward)
            If Wrap IsNot Nothing Then Me.Wrap = CType(Wrap, WdFindWrap)
            If Format IsNot Nothing Then Me.Format = CBool(Format)
            If ReplaceWith IsNot Nothing Then Replacement.Text = CStr(ReplaceWith)
            Dim mode = If(Replace Is Nothing, WdReplace.wdReplaceNone, CType(Replace, WdReplace))

            ' Format is stored but never read: Font conditions and Replacement.Font apply even
            ' when Format is False, whereas Word ignores formatting in that case. MatchSoundsLike
            ' and MatchAllWordForms are likewise stored without changing the search.
            Dim doc = Target.Document, story = doc.StoryText()
            ' A Text set to Nothing searches as "", as COM hands Word an empty string.
            Dim rx = Pattern(If(Text, ""), Me.MatchWildcards, Me.MatchCase, Me.MatchWholeWord)
            ' Forward is stored but not consulted, so the search always runs towards the end of
            ' the story. wdFindAsk stops just like wdFindStop, where Word would ask the user
            ' whether to go on.
            Dim a = Target.Start, b = Target.End, wraps = Me.Wrap = WdFindWrap.wdFindContinue
            If mode = WdReplace.wdReplaceAll Then
                Dim lo = If(wraps, 0, a), hi = If(wraps OrElse a = b, story.Length, b)
                Dim hits As New List(Of Match)
                Dim m = Hit(rx, story, doc, lo, hi, hi, Font)
                While m IsNot Nothing
                    hits.Add(m)
                    m = Hit(rx, story, doc, m.Index + m.Length, hi, hi, Font)
                End While
                For i = hits.Count - 1 To 0 Step -1
                    Dim s = hits(i).Index, e = s + hits(i).Length, n = Put(doc, hits(i))
                    a = Shift(a, s, e, n) : b = Shift(b, s, e, n)
                Next
                Target.SetRange(a, b)
                mFound = hits.Count > 0
            Else
                Dim m = Hit(rx, story, doc, a, story.Length, story.Length, Font)
                If m Is Nothing AndAlso wraps Then m = Hit(rx, story, doc, 0, a, story.Length, Font)
                mFound = m IsNot Nothing
                If mFound Then
                    Dim n = If(mode = WdReplace.wdReplaceOne, Put(doc, m), m.Length)
                    Target.SetRange(m.Index, m.Index + n)
                End If
            End If
            Return mFound
        End Function

        ' Marks every occurrence of FindText (plain text, any case) in the story.
        Public Function HitHighlight(FindText As Object) As Boolean
            ' Word's HitHighlight also accepts highlight colours and matching options, which this
            ' stub does not take.
            Dim doc = Target.Document, story = doc.StoryText()
            Dim rx = Pattern(CStr(FindText), False, False, False), any = False
            Dim m = Hit(rx, story, doc, 0, story.Length, story.Length, Nothing)
            While m IsNot Nothing
                doc.HitHighlights.Add({m.Index, m.Index + m.Length})
                any = True
                m = Hit(rx, story, doc, m.Index + m.Length, story.Length, story.Length, Nothing)
            End While
            Return any
        End Function

        Public Function ClearHitHighlight() As Boolean
            Target.Document.HitHighlights.Clear()
            Return True
        End Function

        ' First non-empty match starting at or after pos and before startLim, ending by endLim,
        ' whose characters all have the Find.Font attributes.
        Private Shared Function Hit(rx As Regex, story As String, doc As Document, pos As Integer,
                                    startLim As Integer, endLim As Integer, f As FindFont) As Match
            While pos <= story.Length
                Dim m = rx.Match(story, pos)
                If Not m.Success OrElse m.Index >= startLim Then Return Nothing
                ' Because a hit must be non-empty, an empty Text never finds anything here, even
                ' with Font set. Word can find text by its formatting alone.
                Dim ok = m.Length > 0 AndAlso m.Index + m.Length <= endLim
                If ok AndAlso f IsNot Nothing AndAlso f.IsSet Then
                    For i = m.Index To m.Index + m.Length - 1
                        If Not f.Fits(doc.GetFormat(i)) Then ok = False : Exit For
                    Next
                End If
                If ok Then Return m
                pos = m.Index + 1
            End While
            Return Nothing
        End Function

        ' Replaces a hit by Replacement.Text (with its codes) and applies Replacement.Font;
        ' returns the new length.
        Private Function Put(doc As Document, m As Match) As Integer
            Dim t = Replacement.Text, sb As New StringBuilder, i = 0
            While i < t.Length
                Dim c = t(i), d = If(i + 1 < t.Length, t(i + 1), ChrW(0))
                ' Only ^p, ^t, ^& and ^^ are expanded. Other Word replacement codes, such as ^c
                ' for the clipboard, are copied as typed.
                If c = "^"c AndAlso "pt^&".IndexOf(d) >= 0 Then
                    sb.Append(If(d = "p"c, vbCr, If(d = "t"c, vbTab, If(d = "&"c, m.Value, "^"))))
                    i += 2
                ElseIf c = "\"c AndAlso MatchWildcards AndAlso Char.IsDigit(d) AndAlso d <> "0"c Then
                    sb.Append(m.Groups(AscW(d) - 48).Value)
                    i += 2
                Else
                    sb.Append(c)
                    i += 1
                End If
            End While
            Dim r = sb.ToString()
            If r = "" AndAlso Replacement.Font.IsSet Then r = m.Value ' as Word: format only
            If r <> m.Value Then doc.ReplaceText(m.Index, m.Index + m.Length, r)
            If Replacement.Font.IsSet Then
                For k = m.Index To m.Index + r.Length - 1
                    Dim f = doc.GetFormat(k)
                    Replacement.Font.Apply(f)
                    doc.SetFormat(k, f)
                Next
            End If
            Return r.Length
        End Function

        Private Shared Function Shift(p As Integer, s As Integer, e As Integer, n As Integer) As Integer
            If p >= e Then Return p + n - (e - s)
            Return If(p > s, Math.Min(p, s + n), p)
        End Function

        ' Translates Word's search text (plain with ^ codes, or wildcards) into a regex.
        Private Shared Function Pattern(text As String, wild As Boolean, matchCase As Boolean,
                                        whole As Boolean) As Regex
            Dim sb As New StringBuilder, i = 0
            While i < text.Length
                Dim c = text(i), d = If(i + 1 < text.Length, text(i + 1), ChrW(0))
                ' Only ^p, ^t, ^# and ^? are special here. Other Word codes, such as ^$ for any
                ' letter or ^w for white space, fall to the escape branch and match their second
                ' character literally.
                If c = "^"c AndAlso d <> ChrW(0) Then
                    Select Case d
                        Case "p"c : sb.Append("\r")
                        Case "t"c : sb.Append("\t")
                        Case "#"c : sb.Append("[0-9]")
                        Case "?"c : sb.Append(".")
                        Case Else : sb.Append(Regex.Escape(d))
                    End Select
                    i += 2
                    Continue While
                End If
                i += 1
                If Not wild Then sb.Append(Regex.Escape(c)) : Continue While
                Select Case c
                    Case "?"c : sb.Append(".")
                    Case "*"c : sb.Append(".*?")
                    Case "@"c : sb.Append("+")
                    Case "<"c : sb.Append("(?<!" & W & ")(?=\S)")
                    Case ">"c : sb.Append("(?<=\S)(?!" & W & ")")
                    Case "("c, ")"c : sb.Append(c)
                    Case "\"c
                        If d <> ChrW(0) Then sb.Append(Regex.Escape(d)) : i += 1
                    Case "{"c
                        Dim j = text.IndexOf("}"c, i)
                        If j < 0 Then sb.Append("\{") Else sb.Append(text, i - 1, j - i + 2) : i = j + 1
                    Case "["c
                        Dim j = text.IndexOf("]"c, i + 1)
                        If j < 0 Then sb.Append("\[") : Continue While
                        sb.Append("[")
                        If text(i) = "!"c Then sb.Append("^") : i += 1
                        Dim first = i
                        While i < j
                            Dim k = text(i)
                            If k = "\"c AndAlso i + 1 < j Then i += 1 : k = text(i)
                            If k = "-"c AndAlso i > first AndAlso i + 1 < j Then sb.Append("-") Else sb.Append(If("\]^[-".IndexOf(k) >= 0, "\" & k, k))
                            i += 1
                        End While
                        sb.Append("]")
                        i = j + 1
                    Case Else : sb.Append(Regex.Escape(c))
                End Select
            End While
            Dim p = sb.ToString()
            If whole AndAlso Not wild Then p = "(?<!" & W & ")(?:" & p & ")(?!" & W & ")"
            Dim o = RegexOptions.Singleline Or RegexOptions.CultureInvariant
            If Not (matchCase OrElse wild) Then o = o Or RegexOptions.IgnoreCase
            Return New Regex(p, o)
        End Function
    End Class

End Namespace
