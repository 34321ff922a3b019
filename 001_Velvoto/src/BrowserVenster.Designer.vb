<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BrowserVenster
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BrowserVenster))
        Me.OpzoekingWebBrowser = New System.Windows.Forms.WebBrowser()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.SwitchenNaarHttpsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenenInBrowserToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UrlKopiërenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'OpzoekingWebBrowser
        '
        Me.OpzoekingWebBrowser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.OpzoekingWebBrowser.Location = New System.Drawing.Point(0, 24)
        Me.OpzoekingWebBrowser.MinimumSize = New System.Drawing.Size(20, 20)
        Me.OpzoekingWebBrowser.Name = "OpzoekingWebBrowser"
        Me.OpzoekingWebBrowser.ScriptErrorsSuppressed = True
        Me.OpzoekingWebBrowser.Size = New System.Drawing.Size(284, 237)
        Me.OpzoekingWebBrowser.TabIndex = 2
        Me.OpzoekingWebBrowser.WebBrowserShortcutsEnabled = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SwitchenNaarHttpsToolStripMenuItem, Me.OpenenInBrowserToolStripMenuItem, Me.UrlKopiërenToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(284, 24)
        Me.MenuStrip1.TabIndex = 3
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'SwitchenNaarHttpsToolStripMenuItem
        '
        Me.SwitchenNaarHttpsToolStripMenuItem.Name = "SwitchenNaarHttpsToolStripMenuItem"
        Me.SwitchenNaarHttpsToolStripMenuItem.Size = New System.Drawing.Size(123, 20)
        Me.SwitchenNaarHttpsToolStripMenuItem.Text = "Switchen naar https"
        '
        'OpenenInBrowserToolStripMenuItem
        '
        Me.OpenenInBrowserToolStripMenuItem.Name = "OpenenInBrowserToolStripMenuItem"
        Me.OpenenInBrowserToolStripMenuItem.Size = New System.Drawing.Size(119, 20)
        Me.OpenenInBrowserToolStripMenuItem.Text = "Openen in browser"
        '
        'UrlKopiërenToolStripMenuItem
        '
        Me.UrlKopiërenToolStripMenuItem.Name = "UrlKopiërenToolStripMenuItem"
        Me.UrlKopiërenToolStripMenuItem.Size = New System.Drawing.Size(83, 20)
        Me.UrlKopiërenToolStripMenuItem.Text = "Url kopiëren"
        '
        'BrowserVenster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 261)
        Me.Controls.Add(Me.OpzoekingWebBrowser)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "BrowserVenster"
        Me.Text = "BrowserVenster"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents OpzoekingWebBrowser As System.Windows.Forms.WebBrowser
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents SwitchenNaarHttpsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenenInBrowserToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UrlKopiërenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
