<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InstellingenVervangingVenster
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(InstellingenVervangingVenster))
        Me.ZoekwoordTextBox = New System.Windows.Forms.TextBox()
        Me.VervangwoordTextBox = New System.Windows.Forms.TextBox()
        Me.HoofdlettersCheckBox = New System.Windows.Forms.CheckBox()
        Me.BevestigingCheckBox = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.StartButton = New System.Windows.Forms.Button()
        Me.AnnulerenButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'ZoekwoordTextBox
        '
        Me.ZoekwoordTextBox.Location = New System.Drawing.Point(12, 28)
        Me.ZoekwoordTextBox.Margin = New System.Windows.Forms.Padding(2)
        Me.ZoekwoordTextBox.Name = "ZoekwoordTextBox"
        Me.ZoekwoordTextBox.Size = New System.Drawing.Size(207, 20)
        Me.ZoekwoordTextBox.TabIndex = 0
        '
        'VervangwoordTextBox
        '
        Me.VervangwoordTextBox.Location = New System.Drawing.Point(12, 66)
        Me.VervangwoordTextBox.Margin = New System.Windows.Forms.Padding(2)
        Me.VervangwoordTextBox.Name = "VervangwoordTextBox"
        Me.VervangwoordTextBox.Size = New System.Drawing.Size(207, 20)
        Me.VervangwoordTextBox.TabIndex = 1
        '
        'HoofdlettersCheckBox
        '
        Me.HoofdlettersCheckBox.AutoSize = True
        Me.HoofdlettersCheckBox.Location = New System.Drawing.Point(12, 100)
        Me.HoofdlettersCheckBox.Margin = New System.Windows.Forms.Padding(2)
        Me.HoofdlettersCheckBox.Name = "HoofdlettersCheckBox"
        Me.HoofdlettersCheckBox.Size = New System.Drawing.Size(114, 17)
        Me.HoofdlettersCheckBox.TabIndex = 2
        Me.HoofdlettersCheckBox.Text = "Zelfde hoofdletters"
        Me.HoofdlettersCheckBox.UseVisualStyleBackColor = True
        '
        'BevestigingCheckBox
        '
        Me.BevestigingCheckBox.AutoSize = True
        Me.BevestigingCheckBox.Location = New System.Drawing.Point(12, 121)
        Me.BevestigingCheckBox.Margin = New System.Windows.Forms.Padding(2)
        Me.BevestigingCheckBox.Name = "BevestigingCheckBox"
        Me.BevestigingCheckBox.Size = New System.Drawing.Size(117, 17)
        Me.BevestigingCheckBox.TabIndex = 4
        Me.BevestigingCheckBox.Text = "Bevestiging vragen"
        Me.BevestigingCheckBox.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 11)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(44, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Zoeken"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 49)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(83, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Vervangen door"
        '
        'StartButton
        '
        Me.StartButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.StartButton.Enabled = False
        Me.StartButton.Location = New System.Drawing.Point(148, 100)
        Me.StartButton.Margin = New System.Windows.Forms.Padding(2)
        Me.StartButton.Name = "StartButton"
        Me.StartButton.Size = New System.Drawing.Size(71, 23)
        Me.StartButton.TabIndex = 7
        Me.StartButton.Text = "Start"
        Me.StartButton.UseVisualStyleBackColor = True
        '
        'AnnulerenButton
        '
        Me.AnnulerenButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.AnnulerenButton.Location = New System.Drawing.Point(148, 127)
        Me.AnnulerenButton.Margin = New System.Windows.Forms.Padding(2)
        Me.AnnulerenButton.Name = "AnnulerenButton"
        Me.AnnulerenButton.Size = New System.Drawing.Size(71, 23)
        Me.AnnulerenButton.TabIndex = 8
        Me.AnnulerenButton.Text = "Annuleren"
        Me.AnnulerenButton.UseVisualStyleBackColor = True
        '
        'InstellingenVervangingVenster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(230, 167)
        Me.Controls.Add(Me.AnnulerenButton)
        Me.Controls.Add(Me.StartButton)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.BevestigingCheckBox)
        Me.Controls.Add(Me.HoofdlettersCheckBox)
        Me.Controls.Add(Me.VervangwoordTextBox)
        Me.Controls.Add(Me.ZoekwoordTextBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "InstellingenVervangingVenster"
        Me.ShowInTaskbar = False
        Me.Text = "Vervanging"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ZoekwoordTextBox As System.Windows.Forms.TextBox
    Friend WithEvents VervangwoordTextBox As System.Windows.Forms.TextBox
    Friend WithEvents HoofdlettersCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents BevestigingCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents StartButton As System.Windows.Forms.Button
    Friend WithEvents AnnulerenButton As System.Windows.Forms.Button

End Class
