' Stand-in for Word's object model: Word cannot run here. Range and Selection over a document's story.
Namespace Microsoft.Office.Interop.Word
    Public Class Range
        Friend ReadOnly Doc As Document
        Friend S As Integer, E As Integer
        Friend Cmt As Comment   ' set: the range is a comment's own text

        Friend Sub New(d As Document, a As Integer, b As Integer)
            Doc = d : SetRange(a, b)
        End Sub

        Friend ReadOnly Property Document As Document
            Get
                Return Doc
            End Get
        End Property
        Public Property Start As Integer
            Get
                Return S
            End Get
            Set(v As Integer)
                SetRange(v, Math.Max(v, E))
            End Set
        End Property
        Public Property [End] As Integer
            Get
                Return E
            End Get
            Set(v As Integer)
                SetRange(Math.Min(S, v), v)
            End Set
        End Property
        Public Sub SetRange(Start As Integer, [End] As Integer)
            Dim n = Doc.Txt.Length
            S = Math.Max(0, Math.Min(Start, n)) : E = Math.Max(S, Math.Min([End], n))
        End Sub

        Public Overridable Property Text As String
            Get
                If Cmt IsNot Nothing Then Return Cmt.Text
                Return Doc.StoryText().Substring(S, E - S)
            End Get
            Set(v As String)
                If Cmt IsNot Nothing Then Cmt.Text = If(v, "") : Return
                Dim a = S : v = Norm(v)
                Doc.ReplaceText(S, E, v)
                SetRange(a, a + v.Length)
            End Set
        End Property
        ' A line break typed or inserted becomes a paragraph mark, as in Word.
        Friend Shared Function Norm(t As String) As String
            Return If(t, "").Replace(vbCrLf, vbCr).Replace(vbLf, vbCr)
        End Function
        Public Sub InsertBefore(Text As String)
            Dim a = S, b = E : Text = Norm(Text)
            Doc.ReplaceText(a, a, Text)
            SetRange(a, b + Text.Length)
        End Sub
        Public Sub InsertAfter(Text As String)
            Dim a = S, b = E : Text = Norm(Text)
            Doc.ReplaceText(b, b, Text)
            SetRange(a, b + Text.Length)
        End Sub

        Public Property [Case] As WdCharacterCase
            Get
                Dim t = Text, letters = t.Where(AddressOf Char.IsLetter).ToArray()
                If letters.Length = 0 Then Return WdCharacterCase.wdToggleCase
                Dim lw = New String(letters)
                If lw = lw.ToLower() Then Return WdCharacterCase.wdLowerCase
                If lw = lw.ToUpper() Then Return WdCharacterCase.wdUpperCase
                If Char.IsUpper(letters(0)) AndAlso lw.Substring(1) = lw.Substring(1).ToLower() Then Return WdCharacterCase.wdTitleSentence
                If t = Cased(t, WdCharacterCase.wdTitleWord) Then Return WdCharacterCase.wdTitleWord
                Return WdCharacterCase.wdToggleCase
            End Get
            Set(v As WdCharacterCase)
                If E > S Then Doc.SetChars(S, Cased(Text, v))
            End Set
        End Property
        Private Shared Function Cased(t As String, v As WdCharacterCase) As String
            Dim c = t.ToCharArray(), cap = True
            For i = 0 To c.Length - 1
                Select Case v
                    Case WdCharacterCase.wdLowerCase : c(i) = Char.ToLower(c(i))
                    Case WdCharacterCase.wdUpperCase : c(i) = Char.ToUpper(c(i))
                    Case WdCharacterCase.wdToggleCase : c(i) = If(Char.IsUpper(c(i)), Char.ToLower(c(i)), Char.ToUpper(c(i)))
                    Case WdCharacterCase.wdTitleWord
                        c(i) = If(i = 0 OrElse Not (Char.IsLetterOrDigit(t(i - 1)) OrElse t(i - 1) = "'"c), Char.ToUpper(c(i)), Char.ToLower(c(i)))
                    Case WdCharacterCase.wdTitleSentence
                        If Char.IsLetter(c(i)) Then
                            c(i) = If(cap, Char.ToUpper(c(i)), Char.ToLower(c(i))) : cap = False
                        ElseIf Char.IsDigit(c(i)) Then
                            cap = False
                        ElseIf ".!?".IndexOf(c(i)) >= 0 OrElse c(i) = vbCr Then
                            cap = True
                        End If
                End Select
            Next
            Return New String(c)
        End Function

        Public ReadOnly Property Font As Font
            Get
                Return New Font(Me)
            End Get
        End Property
        Public ReadOnly Property Borders As Borders
            Get
                Return New Borders(Me)
            End Get
        End Property
        Public ReadOnly Property Style As Object
            Get
                Return Doc.GetStyle(Doc.Pf(Doc.Mark(S)).Style)
            End Get
        End Property
        Public ReadOnly Property ListFormat As ListFormat
            Get
                Return New ListFormat(Me)
            End Get
        End Property
        Public ReadOnly Property Comments As Comments
            Get
                Return New Comments(Doc)
            End Get
        End Property
        Public ReadOnly Property Tables As Tables
            Get
                Return New Tables(Doc, S, E)
            End Get
        End Property
        Public ReadOnly Property Words As Words
            Get
                Return New Words(Me)
            End Get
        End Property
        Public ReadOnly Property Characters As Characters
            Get
                Return New Characters(Me)
            End Get
        End Property
        Public ReadOnly Property Sentences As Sentences
            Get
                Return New Sentences(Me)
            End Get
        End Property
        Public ReadOnly Property Paragraphs As Paragraphs
            Get
                Return New Paragraphs(Me)
            End Get
        End Property

        Public Function Expand(Optional Unit As WdUnits = WdUnits.wdWord) As Integer
            Dim b = Doc.Bounds(Unit), n = E - S
            Dim a = b.Last(Function(x) x <= S)
            Dim z = b.FirstOrDefault(Function(x) If(E > S, x >= E, x > S))
            If z <= S Then z = b.Last()
            SetRange(a, z)
            Return E - S - n
        End Function
        Public Function StartOf(Optional Unit As WdUnits = WdUnits.wdWord, Optional Extend As WdMovementType = WdMovementType.wdMove) As Integer
            Dim a = Doc.Bounds(Unit).Last(Function(x) x <= S), n = S - a
            SetRange(a, If(Extend = WdMovementType.wdMove, a, E))
            Return -n
        End Function
        Public Sub Collapse(Optional Direction As WdCollapseDirection = WdCollapseDirection.wdCollapseStart)
            If Direction = WdCollapseDirection.wdCollapseStart Then E = S Else S = E
        End Sub
        Public Overridable Sub [Select]()
            Doc.Sel.SetRange(S, E)
        End Sub
    End Class

    Public Class Selection
        Inherits Range
        Friend Pending As CharFormat, PendingPos As Integer   ' format set on the insertion point for the next typing

        Friend Sub New(d As Document)
            MyBase.New(d, 0, 0)
        End Sub

        Public ReadOnly Property Range As Range
            Get
                Return Doc.R(S, E)
            End Get
        End Property
        Public ReadOnly Property Find As Find
            Get
                Dim f = Document.Application.FindObject
                f.Target = Me
                Return f
            End Get
        End Property
        Public Overrides Sub [Select]()
        End Sub

        Public Sub TypeText(Text As String)
            Text = Norm(Text)
            Dim a = S, p = If(S = E AndAlso PendingPos = S, Pending, Nothing)
            Doc.ReplaceText(S, E, Text)
            If p IsNot Nothing Then
                For i = a To a + Text.Length - 1 : Doc.SetFormat(i, p) : Next
            End If
            SetRange(a + Text.Length, a + Text.Length)
            Pending = Nothing
        End Sub
        Public Sub TypeParagraph()
            TypeText(vbCr)
        End Sub
        Public Sub TypeBackspace()
            Dim m = Doc.Mark(S)
            If S = E AndAlso S = Doc.ParaStart(S) AndAlso Doc.Pf(m).Indent Then Doc.Pf(m).Indent = False : Doc.Touch() : Return
            Dim a = If(S < E, S, Math.Max(0, S - 1))
            Doc.ReplaceText(a, E, "")
            SetRange(a, a)
        End Sub

        Public Function MoveRight(Optional Unit As WdUnits = WdUnits.wdCharacter, Optional Count As Integer = 1, Optional Extend As WdMovementType = WdMovementType.wdMove) As Integer
            Return Mv(Unit, Count, Extend, True)
        End Function
        Public Function MoveLeft(Optional Unit As WdUnits = WdUnits.wdCharacter, Optional Count As Integer = 1, Optional Extend As WdMovementType = WdMovementType.wdMove) As Integer
            Return Mv(Unit, Count, Extend, False)
        End Function
        Private Function Mv(u As WdUnits, c As Integer, x As WdMovementType, right As Boolean) As Integer
            Dim b = Doc.Bounds(If(u = WdUnits.wdLine, WdUnits.wdParagraph, u)), n = Doc.Txt.Length, p = E, k = 0
            If x = WdMovementType.wdExtend Then
                For k = 1 To c : p = Nxt(b, p, right) : Next
                If p < S Then SetRange(p, S) Else SetRange(S, p)
                Return c
            End If
            If S < E Then p = If(right, E, S) : k = 1
            For i = k + 1 To c : p = Nxt(b, p, right) : Next
            p = Math.Min(p, n - 1)
            SetRange(p, p)
            Return c
        End Function
        Private Shared Function Nxt(b As List(Of Integer), p As Integer, right As Boolean) As Integer
            If right Then Return If(b.Any(Function(x) x > p), b.First(Function(x) x > p), b.Last())
            Return If(b.Any(Function(x) x < p), b.Last(Function(x) x < p), 0)
        End Function
        Public Function MoveDown(Optional Unit As WdUnits = WdUnits.wdLine, Optional Count As Integer = 1, Optional Extend As WdMovementType = WdMovementType.wdMove) As Integer
            Dim b = Doc.Bounds(WdUnits.wdParagraph), k = b.FindLastIndex(Function(x) x <= If(S = E, S, E))
            Dim p = If(k + Count < b.Count - 1, b(k + Count), Doc.Txt.Length - 1)
            If Extend = WdMovementType.wdExtend Then SetRange(S, p) Else SetRange(p, p)
            Return Count
        End Function
        Public Function HomeKey(Optional Unit As WdUnits = WdUnits.wdLine, Optional Extend As WdMovementType = WdMovementType.wdMove) As Integer
            Dim p = If(Unit = WdUnits.wdStory, 0, Doc.ParaStart(S)), n = S - p
            SetRange(p, If(Extend = WdMovementType.wdExtend, E, p))
            Return n
        End Function
        Public Function EndKey(Optional Unit As WdUnits = WdUnits.wdLine, Optional Extend As WdMovementType = WdMovementType.wdMove) As Integer
            Dim p = If(Unit = WdUnits.wdStory, Doc.Txt.Length - 1, Doc.Mark(If(S = E, E, E - 1))), n = p - E
            SetRange(If(Extend = WdMovementType.wdExtend, S, p), p)
            Return n
        End Function
    End Class
End Namespace
