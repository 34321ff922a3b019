' The host example's window: the add-in's ribbon, the active document, its Word comments and properties.
Imports Microsoft.Office.Tools.Ribbon

Public Class HostForm
    Inherits Form
    Private ReadOnly starter As AddInStarter
    Private ReadOnly app As Microsoft.Office.Interop.Word.Application
    Private ReadOnly lint As New TabControl With {.Dock = DockStyle.Top, .Height = 150}
    Private ReadOnly tekst As New RichTextBox With {.Dock = DockStyle.Fill, .HideSelection = False, .ReadOnly = True, .BackColor = Color.White, .Font = New Font(FontFamily.GenericSansSerif, 11)}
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
                Dim vak As New GroupBox With {.Text = group.Label, .AutoSize = True, .AutoSizeMode = AutoSizeMode.GrowAndShrink}
                Dim items As New FlowLayoutPanel With {.FlowDirection = FlowDirection.TopDown, .Location = New Point(3, 16), .AutoSize = True, .AutoSizeMode = AutoSizeMode.GrowAndShrink, .MaximumSize = New Size(0, 96)}
                For Each c In group.Items
                    Dim knop As ButtonBase = If(TypeOf c Is RibbonCheckBox, New CheckBox With {.AutoCheck = False}, New Button With {.FlatStyle = FlatStyle.Flat})
                    knop.Text = c.Label
                    knop.Tag = c
                    knop.AutoSize = True
                    knop.Margin = New Padding(1)
                    tips.SetToolTip(knop, c.ScreenTip)
                    AddHandler knop.Click, AddressOf Knop_Click
                    items.Controls.Add(knop)
                    knoppen.Add(knop)
                Next
                vak.Controls.Add(items)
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
        AddHandler Shown, Sub() Verversen()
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
            For Each naam In {"Title", "Subject", "Author", "Keywords", "Comments"}
                regels.Add(naam & ": " & CStr(doc.BuiltInDocumentProperties(naam).Value))
            Next
            For Each p In doc.CustomDocumentProperties
                regels.Add(p.Name & " (eigen): " & CStr(p.Value))
            Next
            eigenschappen.Lines = regels.ToArray()
        Finally
            bezig = False
        End Try
    End Sub

    ' Text with bold, italic, colour, super- and subscript; hit highlights; Word's selection.
    Private Sub DocumentTonen(ByVal doc As Object)
        Dim inhoud As String = doc.Content.Text
        tekst.Text = New String(inhoud.Select(Function(ch) If(ch = Chr(13) OrElse ch = Chr(11), Chr(10), If(Char.IsControl(ch) AndAlso ch <> vbTab, "¤"c, ch))).ToArray())
        Dim basis = tekst.Font
        Dim begin = 0, vorige As String = Nothing
        For i = 0 To inhoud.Length
            Dim opmaak As String = Nothing, f As Object = Nothing
            If i < inhoud.Length Then
                f = doc.Characters(i + 1).Font
                opmaak = String.Join("|", CBool(f.Bold), CBool(f.Italic), CInt(f.Color), CBool(f.Superscript), CBool(f.Subscript))
            End If
            If i > 0 AndAlso opmaak <> vorige Then
                Dim d = vorige.Split("|"c)
                tekst.Select(begin, i - begin)
                Dim stijl = If(CBool(d(0)), FontStyle.Bold, FontStyle.Regular) Or If(CBool(d(1)), FontStyle.Italic, FontStyle.Regular)
                Dim klein = CBool(d(3)) OrElse CBool(d(4))
                tekst.SelectionFont = New Font(basis.FontFamily, If(klein, basis.Size * 0.7F, basis.Size), stijl)
                tekst.SelectionCharOffset = If(CBool(d(3)), 4, If(CBool(d(4)), -3, 0))
                Dim kleur = CInt(d(2))
                tekst.SelectionColor = If(kleur = Microsoft.Office.Interop.Word.WdColor.wdColorAutomatic, Color.Black, ColorTranslator.FromOle(kleur))
                begin = i
            End If
            vorige = opmaak
        Next
        For Each hit As Integer() In doc.HitHighlightRanges()
            tekst.Select(hit(0), hit(1) - hit(0))
            tekst.SelectionBackColor = Color.Yellow
        Next
        Dim start = Math.Min(CInt(app.Selection.Start), tekst.TextLength)
        tekst.Select(start, Math.Max(0, Math.Min(CInt(app.Selection.End), tekst.TextLength) - start))
    End Sub
End Class
