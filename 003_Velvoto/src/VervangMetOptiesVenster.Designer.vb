<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VervangMetOptiesVenster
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(VervangMetOptiesVenster))
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.CustomVervangingTextBox = New System.Windows.Forms.TextBox
        Me.Optie3RadioButton = New System.Windows.Forms.RadioButton
        Me.CustomOptieRadioButton = New System.Windows.Forms.RadioButton
        Me.Optie2RadioButton = New System.Windows.Forms.RadioButton
        Me.Optie1RadioButton = New System.Windows.Forms.RadioButton
        Me.VervangButton = New System.Windows.Forms.Button
        Me.OverslaanButton = New System.Windows.Forms.Button
        Me.StopButton = New System.Windows.Forms.Button
        Me.uitlegToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.uitlegPictureBox = New System.Windows.Forms.PictureBox
        Me.Panel1.SuspendLayout()
        CType(Me.uitlegPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 11)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(74, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Vervang door:"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.CustomVervangingTextBox)
        Me.Panel1.Controls.Add(Me.Optie3RadioButton)
        Me.Panel1.Controls.Add(Me.CustomOptieRadioButton)
        Me.Panel1.Controls.Add(Me.Optie2RadioButton)
        Me.Panel1.Controls.Add(Me.Optie1RadioButton)
        Me.Panel1.Location = New System.Drawing.Point(12, 27)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(213, 98)
        Me.Panel1.TabIndex = 1
        '
        'CustomVervangingTextBox
        '
        Me.CustomVervangingTextBox.Location = New System.Drawing.Point(16, 5)
        Me.CustomVervangingTextBox.Margin = New System.Windows.Forms.Padding(2)
        Me.CustomVervangingTextBox.Name = "CustomVervangingTextBox"
        Me.CustomVervangingTextBox.Size = New System.Drawing.Size(175, 20)
        Me.CustomVervangingTextBox.TabIndex = 6
        '
        'Optie3RadioButton
        '
        Me.Optie3RadioButton.AutoSize = True
        Me.Optie3RadioButton.Location = New System.Drawing.Point(2, 82)
        Me.Optie3RadioButton.Margin = New System.Windows.Forms.Padding(2)
        Me.Optie3RadioButton.Name = "Optie3RadioButton"
        Me.Optie3RadioButton.Size = New System.Drawing.Size(14, 13)
        Me.Optie3RadioButton.TabIndex = 2
        Me.Optie3RadioButton.TabStop = True
        Me.Optie3RadioButton.UseVisualStyleBackColor = True
        Me.Optie3RadioButton.Visible = False
        '
        'CustomOptieRadioButton
        '
        Me.CustomOptieRadioButton.AutoSize = True
        Me.CustomOptieRadioButton.Location = New System.Drawing.Point(2, 7)
        Me.CustomOptieRadioButton.Margin = New System.Windows.Forms.Padding(2)
        Me.CustomOptieRadioButton.Name = "CustomOptieRadioButton"
        Me.CustomOptieRadioButton.Size = New System.Drawing.Size(14, 13)
        Me.CustomOptieRadioButton.TabIndex = 5
        Me.CustomOptieRadioButton.TabStop = True
        Me.CustomOptieRadioButton.UseVisualStyleBackColor = True
        '
        'Optie2RadioButton
        '
        Me.Optie2RadioButton.AutoSize = True
        Me.Optie2RadioButton.Location = New System.Drawing.Point(2, 57)
        Me.Optie2RadioButton.Margin = New System.Windows.Forms.Padding(2)
        Me.Optie2RadioButton.Name = "Optie2RadioButton"
        Me.Optie2RadioButton.Size = New System.Drawing.Size(14, 13)
        Me.Optie2RadioButton.TabIndex = 1
        Me.Optie2RadioButton.TabStop = True
        Me.Optie2RadioButton.UseVisualStyleBackColor = True
        Me.Optie2RadioButton.Visible = False
        '
        'Optie1RadioButton
        '
        Me.Optie1RadioButton.AutoSize = True
        Me.Optie1RadioButton.Location = New System.Drawing.Point(2, 32)
        Me.Optie1RadioButton.Margin = New System.Windows.Forms.Padding(2)
        Me.Optie1RadioButton.Name = "Optie1RadioButton"
        Me.Optie1RadioButton.Size = New System.Drawing.Size(14, 13)
        Me.Optie1RadioButton.TabIndex = 0
        Me.Optie1RadioButton.TabStop = True
        Me.Optie1RadioButton.UseVisualStyleBackColor = True
        Me.Optie1RadioButton.Visible = False
        '
        'VervangButton
        '
        Me.VervangButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.VervangButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VervangButton.Location = New System.Drawing.Point(10, 129)
        Me.VervangButton.Margin = New System.Windows.Forms.Padding(2)
        Me.VervangButton.Name = "VervangButton"
        Me.VervangButton.Size = New System.Drawing.Size(71, 39)
        Me.VervangButton.TabIndex = 2
        Me.VervangButton.Text = "Vervangen"
        Me.VervangButton.UseVisualStyleBackColor = True
        '
        'OverslaanButton
        '
        Me.OverslaanButton.DialogResult = System.Windows.Forms.DialogResult.Ignore
        Me.OverslaanButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OverslaanButton.Location = New System.Drawing.Point(84, 129)
        Me.OverslaanButton.Margin = New System.Windows.Forms.Padding(2)
        Me.OverslaanButton.Name = "OverslaanButton"
        Me.OverslaanButton.Size = New System.Drawing.Size(71, 39)
        Me.OverslaanButton.TabIndex = 3
        Me.OverslaanButton.Text = "Niet vervangen"
        Me.OverslaanButton.UseVisualStyleBackColor = True
        '
        'StopButton
        '
        Me.StopButton.DialogResult = System.Windows.Forms.DialogResult.Abort
        Me.StopButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StopButton.Location = New System.Drawing.Point(158, 129)
        Me.StopButton.Margin = New System.Windows.Forms.Padding(2)
        Me.StopButton.Name = "StopButton"
        Me.StopButton.Size = New System.Drawing.Size(69, 39)
        Me.StopButton.TabIndex = 4
        Me.StopButton.Text = "Nergens vervangen"
        Me.StopButton.UseVisualStyleBackColor = True
        '
        'uitlegToolTip
        '
        Me.uitlegToolTip.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.uitlegToolTip.ToolTipTitle = "Taaltip"
        '
        'uitlegPictureBox
        '
        Me.uitlegPictureBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uitlegPictureBox.Image = My.Resources.windows_users
        Me.uitlegPictureBox.Location = New System.Drawing.Point(208, 5)
        Me.uitlegPictureBox.Name = "uitlegPictureBox"
        Me.uitlegPictureBox.Size = New System.Drawing.Size(18, 22)
        Me.uitlegPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.uitlegPictureBox.TabIndex = 5
        Me.uitlegPictureBox.TabStop = False
        Me.uitlegPictureBox.Visible = False
        '
        'VervangMetOptiesVenster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(236, 171)
        Me.Controls.Add(Me.uitlegPictureBox)
        Me.Controls.Add(Me.StopButton)
        Me.Controls.Add(Me.OverslaanButton)
        Me.Controls.Add(Me.VervangButton)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "VervangMetOptiesVenster"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "VervangMetOpties"
        Me.TopMost = True
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.uitlegPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents VervangButton As System.Windows.Forms.Button
    Friend WithEvents OverslaanButton As System.Windows.Forms.Button
    Friend WithEvents StopButton As System.Windows.Forms.Button
    Friend WithEvents Optie1RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents CustomOptieRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents CustomVervangingTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Optie3RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents Optie2RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents uitlegToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents uitlegPictureBox As System.Windows.Forms.PictureBox
End Class
