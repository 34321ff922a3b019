Imports Microsoft.Office.Interop

Public Class WebOpzoeking
    Friend Const USER_AGENT As String = "Mozilla/5.0 (Windows NT 6.1; WOW64; Trident/7.0; rv:11.0) like Gecko"
    Private mUrl As String
    Private Property Url() As String
        Get
            Return mUrl
        End Get
        Set(ByVal value As String)
            Dim UriValue As Uri = Nothing
            ' Only an absolute URI is accepted; any other value throws ArgumentException, so a bad
            ' lookup address already fails in the constructor.
            If Uri.TryCreate(value, UriKind.Absolute, UriValue) Then
                mUrl = value
            Else
                Throw New ArgumentException(My.Resources.OngeldigeOpzoekingFoutString, "value")
            End If
        End Set
    End Property

    Public Sub New(ByVal UrlParam As String)
        ' UrlParam is a format string whose {0} receives the selected text, escaped as URL data;
        ' reading that text can change the selection in the document.
        Url = String.Format(UrlParam, Uri.EscapeDataString(GeselecteerdeTekst()))

    End Sub

#Region "Function - Uitvoeren"
    Public Sub Uitvoeren()
        If My.Settings.InternVensterVoorOpzoekingen Then
            Dim BroweserVensterInstance As New BrowserVenster
            ' Navigate is called before ShowDialog, which blocks until the window is closed, so
            ' focus returns only after that.
            BroweserVensterInstance.OpzoekingWebBrowser.Navigate(New System.Uri(Url), Nothing, Nothing, USER_AGENT)
            BroweserVensterInstance.ShowDialog()
            BroweserVensterInstance.Dispose()
        Else
            Try
                System.Diagnostics.Process.Start(Url)
            Catch ex As Exception
                'Er is geen internet verbinding of een trage browser - doe dan maar niets.             
                MessageBox.Show(My.Resources.GeenInternetverbindingOfTrageBrowserFoutString, My.Resources.FoutString, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            End Try
        End If
        ' Runs on both paths, also after the error message.
        EindredactieRibbon.FocusTerugbrengen()
    End Sub
#End Region

    ''' <summary>
    ''' Always uses the built-in window, whatever the setting says.
    ''' </summary>
    Public Sub Controleren()
        Dim BroweserVensterInstance As New BrowserVenster
        BroweserVensterInstance.OpzoekingWebBrowser.Navigate(New System.Uri(Url), Nothing, Nothing, USER_AGENT)
        BroweserVensterInstance.ShowDialog()
        BroweserVensterInstance.Dispose()
        EindredactieRibbon.FocusTerugbrengen()
    End Sub

#Region "Function - GeselecteerdeBrontekst"
    Private Function GeselecteerdeTekst() As String
        'Geef de geselecteerde tekst terug, waarbij extra spaties voor- en achteraan zijn weggehaald.

        Dim Selecteren As Word.Selection = Globals.ThisAddIn.Application.Selection

        Dim GeselecteerdeBrontekst As String = Trim(Selecteren.Text)
        'Wat als de geselecteerde tekst een enkel teken is?
        If Selecteren.Characters.Count <= 1 Then
            Selecteren.MoveRight(Word.WdUnits.wdWord, 1)
            Selecteren.MoveLeft(Word.WdUnits.wdWord, 1, Word.WdMovementType.wdExtend)
            'De geselecteerde brontekst is nu wel een woord i.p.v. een enkel teken.
            GeselecteerdeBrontekst = Trim(Selecteren.Text)
        End If
        Return GeselecteerdeBrontekst
    End Function
#End Region
End Class
