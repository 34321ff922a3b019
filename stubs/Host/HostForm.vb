' The host example's window: the add-in's ribbon, the active document, its Word comments and properties.
Imports Microsoft.Office.Tools.Ribbon

Public Class HostForm
    Inherits Form
    Private ReadOnly starter As AddInStarter
    Private ReadOnly app As Microsoft.Office.Interop.Word.Application
    Private ReadOnly lint As New TabControl With {.Dock = DockStyle.Top, .Height = 160}
    Private ReadOnly tekst As New RichTextBox With {.Dock = DockStyle.Fill, .HideSelection = False, .ReadOnly = True, .BackColor = Color.White, .Font = New Font(FontFamily.GenericMonospace, 10)}
    Private ReadOnly opmerkingen As New TextBox With {.Dock = DockStyle.Fill, .Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Vertical}
    Private ReadOnly eigenschappen As New TextBox With {.Dock = DockStyle.Fill, .Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Vertical}
    Private ReadOnly knoppen As New List(Of ButtonBase)
    Private bezig As Boolean
    Private toont As Boolean

    Public Sub New(ByVal starter As AddInStarter)
        Me.starter = starter
        app = starter.Application
        Size = New Size(1150, 780)
        Dim tips As New ToolTip()
        For Each tab As RibbonTab In starter.Ribbons.SelectMany(Function(r) r.Tabs).Where(Function(t) t.Visible AndAlso t.Groups.Any(Function(g) g.Visible))
            Dim page As New TabPage(tab.Label)
            Dim groepen As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .AutoScroll = True, .WrapContents = False}
            For Each group As RibbonGroup In tab.Groups.Where(Function(g) g.Visible)
                ' Office's look: the controls in columns of three.
                Dim vak As New GroupBox With {.Text = group.Label}
                Dim x = 6, breedte = 0, rij = 0
                For Each c In group.Items.Where(Function(i) i.Visible)
                    Dim knop As ButtonBase = If(TypeOf c Is RibbonCheckBox, New CheckBox With {.AutoCheck = False}, New Button With {.FlatStyle = FlatStyle.Flat})
                    knop.Text = c.Label
                    knop.Tag = c
                    knop.AutoSize = True
                    knop.Location = New Point(x, 18 + rij * 28)
                    breedte = Math.Max(breedte, knop.GetPreferredSize(Size.Empty).Width)
                    tips.SetToolTip(knop, c.ScreenTip)
                    AddHandler knop.Click, AddressOf Knop_Click
                    vak.Controls.Add(knop)
                    knoppen.Add(knop)
                    rij = (rij + 1) Mod 3
                    If rij = 0 Then x += breedte + 4 : breedte = 0
                Next
                vak.Size = New Size(Math.Max(If(rij = 0, x, x + breedte + 4) + 2, TextRenderer.MeasureText(group.Label, vak.Font).Width + 16), 106)
                groepen.Controls.Add(vak)
            Next
            page.Controls.Add(groepen)
            lint.TabPages.Add(page)
        Next
        Dim rechts As New SplitContainer With {.Dock = DockStyle.Fill, .Orientation = Orientation.Horizontal}
        rechts.Panel1.Controls.Add(opmerkingen)
        rechts.Panel1.Controls.Add(New Label With {.Text = "Opmerkingen", .Dock = DockStyle.Top})
        rechts.Panel2.Controls.Add(eigenschappen)
        rechts.Panel2.Controls.Add(New Label With {.Text = "Eigenschappen", .Dock = DockStyle.Top})
        Dim midden As New SplitContainer With {.Dock = DockStyle.Fill, .SplitterDistance = 780}
        midden.Panel1.Controls.Add(tekst)
        midden.Panel2.Controls.Add(rechts)
        Controls.Add(midden)
        Controls.Add(lint)
        AddHandler tekst.SelectionChanged, AddressOf SelectieNaarWord
        AddHandler Activated, Sub() Verversen()
        AddHandler FormClosed, Sub() starter.Shutdown()
        AddHandler Shown, Sub()
                              Verversen()
                              tekst.Focus()
                          End Sub
        For Each fout In starter.LoadErrors
            AddHandler Shown, Sub() MessageBox.Show(fout.ToString(), "Fout bij het laden van het lint", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Next
    End Sub

    Private Sub Knop_Click(ByVal sender As Object, ByVal e As EventArgs)
        SelectieNaarWord(Nothing, Nothing)
        Try
            starter.Click(CType(CType(sender, ButtonBase).Tag, RibbonControl).Name)
        Catch ex As Exception
            MessageBox.Show(ex.Message, ex.GetType().Name, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Verversen()
    End Sub

    ' The user's selection in the box is Word's selection.
    Private Sub SelectieNaarWord(ByVal sender As Object, ByVal e As EventArgs)
        If bezig OrElse Not toont OrElse app.ActiveDocument Is Nothing Then Return
        app.Selection.SetRange(tekst.SelectionStart, tekst.SelectionStart + tekst.SelectionLength)
    End Sub

    Private Sub Verversen()
        If bezig Then Return
        bezig = True
        Try
            For Each knop In knoppen
                Dim c = CType(knop.Tag, RibbonControl)
                knop.Text = c.Label
                knop.Visible = c.Visible
                If TypeOf c Is RibbonCheckBox Then CType(knop, CheckBox).Checked = CType(c, RibbonCheckBox).Checked
            Next
            Dim doc = app.ActiveDocument
            toont = doc IsNot Nothing
            tekst.Clear()
            opmerkingen.Clear()
            eigenschappen.Clear()
            If doc Is Nothing Then
                Text = "Word-stand-in"
                tekst.Text = "Geen document geopend"
                Return
            End If
            Text = "Word-stand-in - " & doc.FullName
            DocumentTonen(doc)
            Dim regels As New List(Of String)
            For Each c As Microsoft.Office.Interop.Word.Comment In doc.Comments
                regels.Add("«" & c.Scope.Text & "»  " & c.Range.Text)
            Next
            opmerkingen.Lines = regels.ToArray()
            regels.Clear()
            For Each naam In {"Title:Titel", "Subject:Onderwerp", "Author:Auteur", "Keywords:Trefwoorden", "Comments:Opmerkingen"}
                regels.Add(naam.Split(":"c)(1) & ": " & CStr(doc.BuiltInDocumentProperties(naam.Split(":"c)(0)).Value))
            Next
            For Each p In doc.CustomDocumentProperties
                regels.Add(p.Name & " (eigen): " & CStr(p.Value))
            Next
            eigenschappen.Lines = regels.ToArray()
        Finally
            bezig = False
        End Try
    End Sub

    ' Text with bold, italic and colour, as RTF; then Word's selection. Mono's RichTextBox paints no
    ' background and misplaces text of mixed widths: a fixed-width font, superscript in blue, subscript
    ' in green, hit highlights in orange.
    Private Sub DocumentTonen(ByVal doc As Object)
        Dim inhoud As String = doc.Content.Text
        Dim hits As New HashSet(Of Integer)
        For Each hit As Integer() In doc.HitHighlightRanges()
            For p = hit(0) To hit(1) - 1
                hits.Add(p)
            Next
        Next
        Dim kleuren As New List(Of Integer) From {&H8CFF, &HFF0000, &H8000}
        Dim rtf As New System.Text.StringBuilder(), vorige As String = Nothing
        For i = 0 To inhoud.Length - 1
            Dim f As Object = doc.Characters(i + 1).Font, kleur = CInt(f.Color)
            Dim opmaak = If(CBool(f.Bold), "\b", "") & If(CBool(f.Italic), "\i", "")
            If hits.Contains(i) Then
                opmaak &= "\cf1"
            ElseIf CBool(f.Superscript) Then
                opmaak &= "\cf2"
            ElseIf CBool(f.Subscript) Then
                opmaak &= "\cf3"
            ElseIf kleur <> Microsoft.Office.Interop.Word.WdColor.wdColorAutomatic Then
                If Not kleuren.Contains(kleur) Then kleuren.Add(kleur)
                opmaak &= "\cf" & (kleuren.IndexOf(kleur) + 1)
            End If
            If opmaak <> vorige Then rtf.Append(If(i = 0, "", "}") & "{\f0" & opmaak & " ")
            vorige = opmaak
            Dim ch = inhoud(i)
            If ch = Chr(13) OrElse ch = Chr(11) Then
                rtf.Append("\par ")
            ElseIf ch = vbTab Then
                rtf.Append("\tab ")
            ElseIf Char.IsControl(ch) Then
                rtf.Append("\'a4")
            ElseIf ch = "\"c OrElse ch = "{"c OrElse ch = "}"c Then
                rtf.Append("\" & ch)
            ElseIf AscW(ch) > 127 Then
                rtf.Append("\u" & AscW(ch) & "?")
            Else
                rtf.Append(ch)
            End If
        Next
        If inhoud.Length > 0 Then rtf.Append("}")
        Dim tabel = String.Concat(kleuren.Select(Function(k) String.Format("\red{0}\green{1}\blue{2};", k And 255, (k >> 8) And 255, (k >> 16) And 255)))
        tekst.Rtf = "{\rtf1\ansi{\fonttbl{\f0 " & tekst.Font.Name & ";}}{\colortbl;" & tabel & "}\f0\fs20 " & rtf.ToString() & "}"
        Dim start = Math.Min(app.Selection.Start, tekst.TextLength)
        tekst.Select(start, Math.Max(0, Math.Min(app.Selection.End, tekst.TextLength) - start))
    End Sub
End Class
