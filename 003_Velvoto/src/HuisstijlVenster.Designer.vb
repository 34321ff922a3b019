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
        Me.components = New System.ComponentModel.Container
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.TekstComboBox = New System.Windows.Forms.ComboBox
        Me.TitelComboBox = New System.Windows.Forms.ComboBox
        Me.UitvoerenButton = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.BevatLayOutAanwijzingenCheckBox = New System.Windows.Forms.CheckBox
        Me.TitelsAnnoterenCheckBox = New System.Windows.Forms.CheckBox
        Me.CheckBoxToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 79)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(99, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Standaardlettertype"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 120)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(70, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Titellettertype"
        '
        'TekstComboBox
        '
        Me.TekstComboBox.FormattingEnabled = True
        Me.TekstComboBox.Location = New System.Drawing.Point(12, 95)
        Me.TekstComboBox.Name = "TekstComboBox"
        Me.TekstComboBox.Size = New System.Drawing.Size(260, 21)
        Me.TekstComboBox.TabIndex = 2
        '
        'TitelComboBox
        '
        Me.TitelComboBox.FormattingEnabled = True
        Me.TitelComboBox.Location = New System.Drawing.Point(12, 136)
        Me.TitelComboBox.Name = "TitelComboBox"
        Me.TitelComboBox.Size = New System.Drawing.Size(260, 21)
        Me.TitelComboBox.TabIndex = 3
        '
        'UitvoerenButton
        '
        Me.UitvoerenButton.Location = New System.Drawing.Point(96, 227)
        Me.UitvoerenButton.Name = "UitvoerenButton"
        Me.UitvoerenButton.Size = New System.Drawing.Size(75, 23)
        Me.UitvoerenButton.TabIndex = 4
        Me.UitvoerenButton.Text = "Uitvoeren"
        Me.UitvoerenButton.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(260, 40)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Definieert opmaakstijlen voor het standaardlettertype en de titels. Puntgrootte l" & _
            "igt vast, het lettertype mag je zelf kiezen."
        '
        'BevatLayOutAanwijzingenCheckBox
        '
        Me.BevatLayOutAanwijzingenCheckBox.AutoSize = True
        Me.BevatLayOutAanwijzingenCheckBox.Checked = True
        Me.BevatLayOutAanwijzingenCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.BevatLayOutAanwijzingenCheckBox.Location = New System.Drawing.Point(15, 166)
        Me.BevatLayOutAanwijzingenCheckBox.Name = "BevatLayOutAanwijzingenCheckBox"
        Me.BevatLayOutAanwijzingenCheckBox.Size = New System.Drawing.Size(149, 17)
        Me.BevatLayOutAanwijzingenCheckBox.TabIndex = 6
        Me.BevatLayOutAanwijzingenCheckBox.Text = "Bevat lay-outaanwijzingen"
        Me.CheckBoxToolTip.SetToolTip(Me.BevatLayOutAanwijzingenCheckBox, "Lay-outaanwijzingen zijn rode tekst die alleen dient als uitleg voor vormgevers. " & _
                "Alle rode tekst wordt als lay-outaanwijzing opgemaakt.")
        Me.BevatLayOutAanwijzingenCheckBox.UseVisualStyleBackColor = True
        '
        'TitelsAnnoterenCheckBox
        '
        Me.TitelsAnnoterenCheckBox.AutoSize = True
        Me.TitelsAnnoterenCheckBox.Checked = True
        Me.TitelsAnnoterenCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.TitelsAnnoterenCheckBox.Location = New System.Drawing.Point(15, 190)
        Me.TitelsAnnoterenCheckBox.Name = "TitelsAnnoterenCheckBox"
        Me.TitelsAnnoterenCheckBox.Size = New System.Drawing.Size(108, 17)
        Me.TitelsAnnoterenCheckBox.TabIndex = 7
        Me.TitelsAnnoterenCheckBox.Text = "Titels annoteren?"
        Me.CheckBoxToolTip.SetToolTip(Me.TitelsAnnoterenCheckBox, "Moet er achter elke titel een rode lay-outaanwijzing komen die aangeeft welk nive" & _
                "au de titel heeft, zodat de vormgevers dat kunnen controleren in hun opmaak?")
        Me.TitelsAnnoterenCheckBox.UseVisualStyleBackColor = True
        '
        'HuisstijlVenster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 262)
        Me.Controls.Add(Me.TitelsAnnoterenCheckBox)
        Me.Controls.Add(Me.BevatLayOutAanwijzingenCheckBox)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.UitvoerenButton)
        Me.Controls.Add(Me.TitelComboBox)
        Me.Controls.Add(Me.TekstComboBox)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Name = "HuisstijlVenster"
        Me.Text = "Opmaak instellen"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TekstComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents TitelComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents UitvoerenButton As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents BevatLayOutAanwijzingenCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents TitelsAnnoterenCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxToolTip As System.Windows.Forms.ToolTip
End Class
