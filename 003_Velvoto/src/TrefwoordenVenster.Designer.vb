<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TrefwoordenVenster
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TrefwoordenVenster))
        Me.OpslaanButton = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.TrefwoordenTextBox = New System.Windows.Forms.TextBox
        Me.VasteTrefwoordenCheckedListBox = New System.Windows.Forms.CheckedListBox
        Me.SuspendLayout()
        '
        'OpslaanButton
        '
        Me.OpslaanButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.OpslaanButton.Location = New System.Drawing.Point(82, 242)
        Me.OpslaanButton.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.OpslaanButton.Name = "OpslaanButton"
        Me.OpslaanButton.Size = New System.Drawing.Size(56, 22)
        Me.OpslaanButton.TabIndex = 0
        Me.OpslaanButton.Text = "Opslaan"
        Me.OpslaanButton.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 7)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(109, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Voeg trefwoorden toe"
        '
        'TrefwoordenTextBox
        '
        Me.TrefwoordenTextBox.AcceptsReturn = True
        Me.TrefwoordenTextBox.Location = New System.Drawing.Point(9, 28)
        Me.TrefwoordenTextBox.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.TrefwoordenTextBox.Multiline = True
        Me.TrefwoordenTextBox.Name = "TrefwoordenTextBox"
        Me.TrefwoordenTextBox.Size = New System.Drawing.Size(202, 137)
        Me.TrefwoordenTextBox.TabIndex = 2
        '
        'VasteTrefwoordenCheckedListBox
        '
        Me.VasteTrefwoordenCheckedListBox.FormattingEnabled = True
        Me.VasteTrefwoordenCheckedListBox.Items.AddRange(New Object() {"activiteit", "ribbels", "speelclub", "rakwi's", "tito's", "keti's", "aspi's", "jaarthema", "begeleidingshouding"})
        Me.VasteTrefwoordenCheckedListBox.Location = New System.Drawing.Point(11, 171)
        Me.VasteTrefwoordenCheckedListBox.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.VasteTrefwoordenCheckedListBox.Name = "VasteTrefwoordenCheckedListBox"
        Me.VasteTrefwoordenCheckedListBox.Size = New System.Drawing.Size(200, 49)
        Me.VasteTrefwoordenCheckedListBox.TabIndex = 3
        '
        'TrefwoordenForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(219, 274)
        Me.Controls.Add(Me.VasteTrefwoordenCheckedListBox)
        Me.Controls.Add(Me.TrefwoordenTextBox)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.OpslaanButton)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Name = "TrefwoordenForm"
        Me.Text = "Trefwoorden"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OpslaanButton As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TrefwoordenTextBox As System.Windows.Forms.TextBox
    Friend WithEvents VasteTrefwoordenCheckedListBox As System.Windows.Forms.CheckedListBox
End Class
