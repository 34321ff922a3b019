<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InstellingenVervangMetOptiesVenster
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(InstellingenVervangMetOptiesVenster))
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.ZoekwoordTextBox = New System.Windows.Forms.TextBox
        Me.Vervangwoord1TextBox = New System.Windows.Forms.TextBox
        Me.Vervangwoord2TextBox = New System.Windows.Forms.TextBox
        Me.Vervangwoord3TextBox = New System.Windows.Forms.TextBox
        Me.StartButton = New System.Windows.Forms.Button
        Me.StopButton = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Zoeken"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 59)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(190, 17)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Vaste vervangmogelijkheden"
        '
        'ZoekwoordTextBox
        '
        Me.ZoekwoordTextBox.Location = New System.Drawing.Point(14, 30)
        Me.ZoekwoordTextBox.Name = "ZoekwoordTextBox"
        Me.ZoekwoordTextBox.Size = New System.Drawing.Size(262, 22)
        Me.ZoekwoordTextBox.TabIndex = 2
        '
        'Vervangwoord1TextBox
        '
        Me.Vervangwoord1TextBox.Location = New System.Drawing.Point(14, 83)
        Me.Vervangwoord1TextBox.Name = "Vervangwoord1TextBox"
        Me.Vervangwoord1TextBox.Size = New System.Drawing.Size(262, 22)
        Me.Vervangwoord1TextBox.TabIndex = 3
        '
        'Vervangwoord2TextBox
        '
        Me.Vervangwoord2TextBox.Location = New System.Drawing.Point(14, 112)
        Me.Vervangwoord2TextBox.Name = "Vervangwoord2TextBox"
        Me.Vervangwoord2TextBox.Size = New System.Drawing.Size(262, 22)
        Me.Vervangwoord2TextBox.TabIndex = 4
        '
        'Vervangwoord3TextBox
        '
        Me.Vervangwoord3TextBox.Location = New System.Drawing.Point(14, 141)
        Me.Vervangwoord3TextBox.Name = "Vervangwoord3TextBox"
        Me.Vervangwoord3TextBox.Size = New System.Drawing.Size(262, 22)
        Me.Vervangwoord3TextBox.TabIndex = 5
        '
        'StartButton
        '
        Me.StartButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.StartButton.Location = New System.Drawing.Point(59, 169)
        Me.StartButton.Name = "StartButton"
        Me.StartButton.Size = New System.Drawing.Size(83, 28)
        Me.StartButton.TabIndex = 6
        Me.StartButton.Text = "Doorgaan"
        Me.StartButton.UseVisualStyleBackColor = True
        '
        'StopButton
        '
        Me.StopButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.StopButton.Location = New System.Drawing.Point(148, 169)
        Me.StopButton.Name = "StopButton"
        Me.StopButton.Size = New System.Drawing.Size(83, 28)
        Me.StopButton.TabIndex = 7
        Me.StopButton.Text = "Stoppen"
        Me.StopButton.UseVisualStyleBackColor = True
        '
        'InstellingenVervangMetOpties
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(290, 201)
        Me.Controls.Add(Me.StopButton)
        Me.Controls.Add(Me.StartButton)
        Me.Controls.Add(Me.Vervangwoord3TextBox)
        Me.Controls.Add(Me.Vervangwoord2TextBox)
        Me.Controls.Add(Me.Vervangwoord1TextBox)
        Me.Controls.Add(Me.ZoekwoordTextBox)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "InstellingenVervangMetOpties"
        Me.Text = "Vervang met opties"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ZoekwoordTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Vervangwoord1TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Vervangwoord2TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Vervangwoord3TextBox As System.Windows.Forms.TextBox
    Friend WithEvents StartButton As System.Windows.Forms.Button
    Friend WithEvents StopButton As System.Windows.Forms.Button
End Class
