' Builds a web search address from the text selected in Word and opens it with the system's
' default handler. The constructor reads and escapes the selection, inserts it into a URL template
' and validates it through Url. Uitvoeren then launches it and shows a message box if the launch
' fails.
Imports Microsoft.Office.Interop
Imports System.Windows.Forms

Public Class WebOpzoeking

    Private mUrl As String
    Public Property Url() As String
        Get
            Return mUrl
        End Get
        Set(ByVal value As String)
            Dim result As Uri
            ' Only absolute URIs pass, so a relative or malformed result throws and leaves mUrl
            ' unchanged.
            If Uri.TryCreate(value, UriKind.Absolute, result) = True Then
                mUrl = value
            Else
                Throw New ArgumentException("Ongeldige opzoeking", "value")
            End If
        End Set
    End Property


    Public Sub New(ByVal UrlParam As String)
        ' UrlParam is a format string whose {0} receives the text, escaped for a URL; the
        ' constructor throws ArgumentException when the result is not an absolute URI.
        Url = String.Format(UrlParam, Uri.EscapeDataString(GeselecteerdeTekst))
    End Sub


    Public Sub Uitvoeren()
        Try
            Process.Start(Url)
        Catch ex As Exception
            MessageBox.Show("Fout: geen internetverbinding of de browser start te traag op", My.Resources.FoutString, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    Private Function GeselecteerdeTekst() As String
        Dim winSelectie As Word.Selection = Globals.ThisAddIn.Application.Selection
        Dim tekst As String = Trim(winSelectie.Text)

        ' With at most one character selected, the selection is widened to a word by moving right
        ' one word and extending back left. This also changes the user's visible selection in the
        ' document.
        If winSelectie.Characters.Count <= 1 Then
            winSelectie.MoveRight(Microsoft.Office.Interop.Word.WdUnits.wdWord, 1)
            winSelectie.MoveLeft(Microsoft.Office.Interop.Word.WdUnits.wdWord, 1, Microsoft.Office.Interop.Word.WdMovementType.wdExtend)
            tekst = Trim(winSelectie.Text)
        End If

        Return tekst
    End Function

End Class
