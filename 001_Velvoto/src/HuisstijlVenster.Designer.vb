<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HuisstijlVenster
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HuisstijlVenster))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TekstComboBox = New System.Windows.Forms.ComboBox()
        Me.TitelComboBox = New System.Windows.Forms.ComboBox()
        Me.UitvoerenButton = New System.Windows.Forms.Button()
        Me.BevatLayOutAanwijzingenCheckBox = New System.Windows.Forms.CheckBox()
        Me.CheckBoxToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.TekstgrootteTextBox = New System.Windows.Forms.TextBox()
        Me.TitelgrootteTextBox = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(99, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Standaardlettertype"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(70, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Titellettertype"
        '
        'TekstComboBox
        '
        Me.TekstComboBox.FormattingEnabled = True
        Me.TekstComboBox.Location = New System.Drawing.Point(12, 31)
        Me.TekstComboBox.Name = "TekstComboBox"
        Me.TekstComboBox.Size = New System.Drawing.Size(188, 21)
        Me.TekstComboBox.TabIndex = 2
        '
        'TitelComboBox
        '
        Me.TitelComboBox.FormattingEnabled = True
        Me.TitelComboBox.Location = New System.Drawing.Point(12, 72)
        Me.TitelComboBox.Name = "TitelComboBox"
        Me.TitelComboBox.Size = New System.Drawing.Size(188, 21)
        Me.TitelComboBox.TabIndex = 3
        '
        'UitvoerenButton
        '
        Me.UitvoerenButton.Location = New System.Drawing.Point(96, 163)
        Me.UitvoerenButton.Name = "UitvoerenButton"
        Me.UitvoerenButton.Size = New System.Drawing.Size(75, 23)
        Me.UitvoerenButton.TabIndex = 4
        Me.UitvoerenButton.Text = "Uitvoeren"
        Me.UitvoerenButton.UseVisualStyleBackColor = True
        '
        'BevatLayOutAanwijzingenCheckBox
        '
        Me.BevatLayOutAanwijzingenCheckBox.AutoSize = True
        Me.BevatLayOutAanwijzingenCheckBox.Checked = True
        Me.BevatLayOutAanwijzingenCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.BevatLayOutAanwijzingenCheckBox.Location = New System.Drawing.Point(15, 102)
        Me.BevatLayOutAanwijzingenCheckBox.Name = "BevatLayOutAanwijzingenCheckBox"
        Me.BevatLayOutAanwijzingenCheckBox.Size = New System.Drawing.Size(149, 17)
        Me.BevatLayOutAanwijzingenCheckBox.TabIndex = 6
        Me.BevatLayOutAanwijzingenCheckBox.Text = "Bevat lay-outaanwijzingen"
        Me.CheckBoxToolTip.SetToolTip(Me.BevatLayOutAanwijzingenCheckBox, "Lay-outaanwijzingen zijn rode tekst die alleen dient als uitleg voor vormgevers. " & _
                "Alle rode tekst wordt als lay-outaanwijzing opgemaakt.")
        Me.BevatLayOutAanwijzingenCheckBox.UseVisualStyleBackColor = True
        '
        'TekstgrootteTextBox
        '
        Me.TekstgrootteTextBox.Location = New System.Drawing.Point(209, 31)
        Me.TekstgrootteTextBox.Name = "TekstgrootteTextBox"
        Me.TekstgrootteTextBox.Size = New System.Drawing.Size(40, 20)
        Me.TekstgrootteTextBox.TabIndex = 8
        Me.TekstgrootteTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TitelgrootteTextBox
        '
        Me.TitelgrootteTextBox.Location = New System.Drawing.Point(209, 73)
        Me.TitelgrootteTextBox.Name = "TitelgrootteTextBox"
        Me.TitelgrootteTextBox.Size = New System.Drawing.Size(40, 20)
        Me.TitelgrootteTextBox.TabIndex = 9
        Me.TitelgrootteTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'HuisstijlVenster
        '
        Me.AcceptButton = Me.UitvoerenButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(264, 205)
        Me.Controls.Add(Me.TitelgrootteTextBox)
        Me.Controls.Add(Me.TekstgrootteTextBox)
        Me.Controls.Add(Me.BevatLayOutAanwijzingenCheckBox)
        Me.Controls.Add(Me.UitvoerenButton)
        Me.Controls.Add(Me.TitelComboBox)
        Me.Controls.Add(Me.TekstComboBox)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "HuisstijlVenster"
        Me.Text = "Opmaak instellen"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TekstComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents TitelComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents UitvoerenButton As System.Windows.Forms.Button
    Friend WithEvents BevatLayOutAanwijzingenCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents TekstgrootteTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TitelgrootteTextBox As System.Windows.Forms.TextBox
End Class
