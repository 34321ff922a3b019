' Stand-in for Word's object model: Word cannot run here. The stand-in's own small XML file format
' (a file not starting with "<" opens as plain text, one paragraph per line).
Imports System.Xml.Linq
Imports System.Globalization
Imports Microsoft.Office.Core

Namespace Microsoft.Office.Interop.Word
    Partial Public Class Document
        Private Sub Load(path As String)
            Dim all = IO.File.ReadAllText(path)
            If Not all.TrimStart(ChrW(&HFEFF)).StartsWith("<") Then
                Dim lines = IO.File.ReadAllLines(path)
                If lines.Length = 0 Then lines = {""}
                For Each l In lines
                    Add(l, New CharFormat)
                    Add(vbCr, New CharFormat, New ParaFormat)
                Next
                Return
            End If
            Dim x = XDocument.Load(path, LoadOptions.PreserveWhitespace).Root
            For Each e In x.Elements("properties").Elements()
                If e.Name = "property" Then
                    Props(e.@name).Value = e.Value
                Else
                    Dim t = CType([Enum].Parse(GetType(MsoDocProperties), "msoPropertyType" & e.@type), MsoDocProperties)
                    Dim v As Object = e.Value
                    Select Case t
                        Case MsoDocProperties.msoPropertyTypeDate : v = Date.Parse(e.Value, CultureInfo.InvariantCulture, DateTimeStyles.RoundtripKind)
                        Case MsoDocProperties.msoPropertyTypeNumber : v = Integer.Parse(e.Value, CultureInfo.InvariantCulture)
                        Case MsoDocProperties.msoPropertyTypeFloat : v = Double.Parse(e.Value, CultureInfo.InvariantCulture)
                        Case MsoDocProperties.msoPropertyTypeBoolean : v = Boolean.Parse(e.Value)
                    End Select
                    CProps.Add(e.@name, False, t, v)
                End If
            Next
            For Each e In x.Elements("styles").Elements("style")
                Dim s = GetStyle(e.@name)
                If e.@font IsNot Nothing Then s.FontName = e.@font
                If e.@size IsNot Nothing Then s.FontSize = Single.Parse(e.@size, CultureInfo.InvariantCulture)
            Next
            For Each e In x.Elements("body").Elements()
                If e.Name = "table" Then
                    Dim t As New Table(Me, Txt.Length)
                    For Each tr In e.Elements("tr")
                        t.Rows.Add(tr.Elements("td").Count)
                        For Each td In tr.Elements("td") : ReadPara(td) : Next
                    Next
                    t.P(1) = Txt.Length
                    If t.P(1) > t.P(0) Then Tbls.Add(t)
                ElseIf e.Name = "p" Then
                    ReadPara(e)
                End If
            Next
            If Txt.Length = 0 Then Add(vbCr, New CharFormat, New ParaFormat)
            For Each e In x.Elements("links").Elements("link")
                Links.Add(New Hyperlink(Me, CInt(e.@start), CInt(e.@end), e.@href))
            Next
            For Each e In x.Elements("comments").Elements("comment")
                Cmts.Add(New Comment(Me, CInt(e.@start), CInt(e.@end), e.Value))
            Next
        End Sub
        Private Sub Add(s As String, f As CharFormat, Optional p As ParaFormat = Nothing)
            For Each c In s
                Txt.Append(c) : Fmt.Add(f.Clone()) : Pf.Add(p)
            Next
        End Sub
        Private Sub ReadPara(e As XElement)
            Dim l = e.@list
            Dim p As New ParaFormat With {.Style = If(e.@style, "Standaard"), .List = If(l = "bullet", 1, If(l = "number", 2, 0)), .Box = e.@border = "1", .Indent = e.@indent = "1"}
            ReadRuns(e, New CharFormat)
            Add(vbCr, New CharFormat, p)
        End Sub
        ' Adds the text of e's children with format f.
        Private Sub ReadRuns(e As XElement, f As CharFormat)
            For Each n In e.Nodes()
                If TypeOf n Is XText Then
                    Dim t = DirectCast(n, XText).Value
                    If t.Trim() = "" AndAlso (t.Contains(vbLf) OrElse t.Contains(vbCr)) Then Continue For
                    Add(t, f)
                ElseIf TypeOf n Is XElement Then
                    Dim el = DirectCast(n, XElement)
                    If el.Name = "r" Then
                        Dim g = f.Clone()
                        If el.@b IsNot Nothing Then g.Bold = el.@b = "1"
                        If el.@i IsNot Nothing Then g.Italic = el.@i = "1"
                        If el.@sup IsNot Nothing Then g.Superscript = el.@sup = "1"
                        If el.@sub IsNot Nothing Then g.Subscript = el.@sub = "1"
                        If el.@color IsNot Nothing Then g.Color = CInt(el.@color)
                        If el.@font IsNot Nothing Then g.Name = el.@font
                        If el.@size IsNot Nothing Then g.Size = Single.Parse(el.@size, CultureInfo.InvariantCulture)
                        ReadRuns(el, g)
                    ElseIf el.Name = "link" Then
                        Dim a = Txt.Length
                        ReadRuns(el, f)
                        Links.Add(New Hyperlink(Me, a, Txt.Length, el.@href))
                    End If
                End If
            Next
        End Sub

        Private Sub WriteXml(path As String)
            Dim pe As New XElement("properties")
            For Each p As DocumentProperty In Props
                If CStr(p.Value) <> "" Then pe.Add(New XElement("property", New XAttribute("name", p.Name), p.Value))
            Next
            For Each p As DocumentProperty In CProps
                Dim v = If(TypeOf p.Value Is Date, CDate(p.Value).ToString("o"), Convert.ToString(p.Value, CultureInfo.InvariantCulture))
                pe.Add(New XElement("custom", New XAttribute("name", p.Name), New XAttribute("type", p.Type.ToString().Substring(15)), v))
            Next
            Dim se As New XElement("styles", StyleList.Values.Select(Function(s) New XElement("style", New XAttribute("name", s.NameLocal),
                New XAttribute("font", s.FontName), New XAttribute("size", s.FontSize.ToString(CultureInfo.InvariantCulture)))))
            Dim body As New XElement("body"), i = 0
            While i < Txt.Length
                Dim a = i
                Dim t = Tbls.FirstOrDefault(Function(x) x.P(0) = a)
                If t Is Nothing Then
                    body.Add(ParaXml("p", i))
                Else
                    Dim te As New XElement("table")
                    For Each cells In t.Rows
                        Dim tr As New XElement("tr")
                        For c = 1 To cells
                            If i < Txt.Length Then tr.Add(ParaXml("td", i))
                        Next
                        te.Add(tr)
                    Next
                    body.Add(te)
                End If
            End While
            Dim de As New XElement("document", pe, se, body,
                New XElement("links", Links.Select(Function(l) New XElement("link", New XAttribute("start", l.P(0)), New XAttribute("end", l.P(1)), New XAttribute("href", l.Address)))),
                New XElement("comments", Cmts.Select(Function(c) New XElement("comment", New XAttribute("start", c.P(0)), New XAttribute("end", c.P(1)), c.Text))))
            de.Save(path)
        End Sub
        ' The paragraph starting at i as an element; moves i past its mark.
        Private Function ParaXml(name As String, ByRef i As Integer) As XElement
            Dim m = Mark(i), p = Pf(m), e As New XElement(name)
            If p.Style <> "Standaard" Then e.Add(New XAttribute("style", p.Style))
            If p.List > 0 Then e.Add(New XAttribute("list", If(p.List = 1, "bullet", "number")))
            If p.Box Then e.Add(New XAttribute("border", "1"))
            If p.Indent Then e.Add(New XAttribute("indent", "1"))
            Dim plain As New CharFormat
            While i < m
                Dim f = Fmt(i), j = i
                While j < m AndAlso Fmt(j).Same(f) : j += 1 : End While
                Dim t = Txt.ToString(i, j - i)
                If f.Same(plain) Then
                    e.Add(New XText(t))
                Else
                    Dim r As New XElement("r", t)
                    If f.Bold Then r.Add(New XAttribute("b", "1"))
                    If f.Italic Then r.Add(New XAttribute("i", "1"))
                    If f.Superscript Then r.Add(New XAttribute("sup", "1"))
                    If f.Subscript Then r.Add(New XAttribute("sub", "1"))
                    If f.Color <> plain.Color Then r.Add(New XAttribute("color", f.Color))
                    If f.Name <> "" Then r.Add(New XAttribute("font", f.Name))
                    If f.Size > 0 Then r.Add(New XAttribute("size", f.Size.ToString(CultureInfo.InvariantCulture)))
                    e.Add(r)
                End If
                i = j
            End While
            i = m + 1
            Return e
        End Function
    End Class
End Namespace
