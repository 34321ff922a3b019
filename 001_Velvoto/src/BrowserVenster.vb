''' <summary>
''' Shows a search page in an embedded browser dialog. On load, a window larger than the primary
''' screen's working area is resized to 90% of it, and the scheme-toggle menu item is labelled for
''' the current URL. The menu handlers act on the loaded URL: switch it between http and https, open
''' it outside the dialog and close the dialog, or copy it to the clipboard.
''' </summary>
Public Class BrowserVenster
    Private Sub BrowserVenster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Afmetingen en locatie aanpassen
        Dim Werkzone As Rectangle = Screen.PrimaryScreen.WorkingArea()
        If Me.Height > Werkzone.Height OrElse Me.Width > Werkzone.Width Then
            Me.Height = CInt(Screen.PrimaryScreen.WorkingArea.Height * 0.9)
            Me.Width = CInt(Screen.PrimaryScreen.WorkingArea.Width * 0.9)
            Dim Bounds As Rectangle = Me.DesktopBounds
            ' Bounds is read after the resize, so a third of the leftover space goes above and
            ' left; e.g. a 1920x1040 working area gives 1728x936 and location (64, 35).
            Me.DesktopLocation = New Point(CInt((Werkzone.Width - Bounds.Width) / 3), CInt((Werkzone.Height - Bounds.Height) / 3))
        End If

        'Titels van de menu items.
        If Not OpzoekingWebBrowser.Url Is Nothing AndAlso OpzoekingWebBrowser.Url.Scheme = Uri.UriSchemeHttps Then
            SwitchenNaarHttpsToolStripMenuItem.Text = My.Resources.Switchen_naar_http
        Else
            SwitchenNaarHttpsToolStripMenuItem.Text = My.Resources.Switchen_naar_https
        End If
    End Sub

    Private Sub SwitchenNaarHttpsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SwitchenNaarHttpsToolStripMenuItem.Click
        ' The label is set as soon as navigation starts, without waiting for the page to finish
        ' loading.
        If OpzoekingWebBrowser.Url.Scheme = Uri.UriSchemeHttps Then
            ' Count 1 replaces only the first "https:", so a later one inside a query string is
            ' kept.
            OpzoekingWebBrowser.Navigate(New Uri(Replace(OpzoekingWebBrowser.Url.ToString(), "https:", "http:", 1, 1)), Nothing, Nothing, WebOpzoeking.USER_AGENT)
            SwitchenNaarHttpsToolStripMenuItem.Text = My.Resources.Switchen_naar_https
        Else
            OpzoekingWebBrowser.Navigate(New Uri(Replace(OpzoekingWebBrowser.Url.ToString(), "http:", "https:", 1, 1)), Nothing, Nothing, WebOpzoeking.USER_AGENT)
            SwitchenNaarHttpsToolStripMenuItem.Text = My.Resources.Switchen_naar_http
        End If
    End Sub

    Private Sub OpenenInBrowserToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenenInBrowserToolStripMenuItem.Click
        Process.Start(OpzoekingWebBrowser.Url.ToString)
        Me.Close()
    End Sub

    Private Sub UrlKopiërenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UrlKopiërenToolStripMenuItem.Click
        Clipboard.SetText(OpzoekingWebBrowser.Url.ToString)
        ' The message appears only when reading the clipboard back returns the same URL.
        If Clipboard.GetText = OpzoekingWebBrowser.Url.ToString Then
            MessageBox.Show(My.Resources.UrlOpgeslagen, My.Resources.InfoString, MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        End If
    End Sub
    
End Class
