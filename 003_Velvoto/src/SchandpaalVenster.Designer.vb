<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SchandpaalVenster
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
        Me.InputErrorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.CommentaarTextBox = New System.Windows.Forms.TextBox()
        Me.DatumTextBox = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.UitlegToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.KopieButton = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.PingTimer = New System.Windows.Forms.Timer(Me.components)
        Me.TitelTextBox = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ResettenButton = New System.Windows.Forms.Button()
        Me.OpslaanButton = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.VerbeteringTextBox = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.FoutTextBox = New System.Windows.Forms.TextBox()
        CType(Me.InputErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'InputErrorProvider
        '
        Me.InputErrorProvider.BlinkStyle = System.Windows.Forms.ErrorBlinkStyle.NeverBlink
        Me.InputErrorProvider.ContainerControl = Me
        '
        'CommentaarTextBox
        '
        Me.CommentaarTextBox.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CommentaarTextBox.Location = New System.Drawing.Point(12, 292)
        Me.CommentaarTextBox.Multiline = True
        Me.CommentaarTextBox.Name = "CommentaarTextBox"
        Me.CommentaarTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.CommentaarTextBox.Size = New System.Drawing.Size(502, 66)
        Me.CommentaarTextBox.TabIndex = 20
        '
        'DatumTextBox
        '
        Me.DatumTextBox.Location = New System.Drawing.Point(391, 373)
        Me.DatumTextBox.Name = "DatumTextBox"
        Me.DatumTextBox.Size = New System.Drawing.Size(91, 20)
        Me.DatumTextBox.TabIndex = 23
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(332, 376)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(43, 13)
        Me.Label4.TabIndex = 31
        Me.Label4.Text = "Datum"
        '
        'KopieButton
        '
        Me.KopieButton.Location = New System.Drawing.Point(193, 138)
        Me.KopieButton.Name = "KopieButton"
        Me.KopieButton.Size = New System.Drawing.Size(112, 23)
        Me.KopieButton.TabIndex = 34
        Me.KopieButton.Text = "V   kopiëren   V"
        Me.UitlegToolTip.SetToolTip(Me.KopieButton, "Kopieert de tekst uit het bovenste tekstvak naar dat voor de verbetering")
        Me.KopieButton.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(12, 276)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(76, 13)
        Me.Label5.TabIndex = 33
        Me.Label5.Text = "Commentaar"
        '
        'PingTimer
        '
        Me.PingTimer.Interval = 1000000
        '
        'TitelTextBox
        '
        Me.TitelTextBox.Location = New System.Drawing.Point(71, 373)
        Me.TitelTextBox.Name = "TitelTextBox"
        Me.TitelTextBox.Size = New System.Drawing.Size(235, 20)
        Me.TitelTextBox.TabIndex = 22
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(12, 376)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(63, 13)
        Me.Label3.TabIndex = 27
        Me.Label3.Text = "Publicatie"
        '
        'ResettenButton
        '
        Me.ResettenButton.Location = New System.Drawing.Point(436, 408)
        Me.ResettenButton.Name = "ResettenButton"
        Me.ResettenButton.Size = New System.Drawing.Size(73, 23)
        Me.ResettenButton.TabIndex = 26
        Me.ResettenButton.Text = "Resetten"
        Me.ResettenButton.UseVisualStyleBackColor = True
        '
        'OpslaanButton
        '
        Me.OpslaanButton.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.OpslaanButton.Location = New System.Drawing.Point(357, 408)
        Me.OpslaanButton.Name = "OpslaanButton"
        Me.OpslaanButton.Size = New System.Drawing.Size(73, 23)
        Me.OpslaanButton.TabIndex = 25
        Me.OpslaanButton.Text = "Opslaan"
        Me.OpslaanButton.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 149)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 13)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "Verbetering"
        '
        'VerbeteringTextBox
        '
        Me.VerbeteringTextBox.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VerbeteringTextBox.Location = New System.Drawing.Point(12, 166)
        Me.VerbeteringTextBox.Multiline = True
        Me.VerbeteringTextBox.Name = "VerbeteringTextBox"
        Me.VerbeteringTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.VerbeteringTextBox.Size = New System.Drawing.Size(502, 107)
        Me.VerbeteringTextBox.TabIndex = 18
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 13)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "Fout"
        '
        'FoutTextBox
        '
        Me.FoutTextBox.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FoutTextBox.Location = New System.Drawing.Point(12, 30)
        Me.FoutTextBox.Multiline = True
        Me.FoutTextBox.Name = "FoutTextBox"
        Me.FoutTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.FoutTextBox.Size = New System.Drawing.Size(502, 107)
        Me.FoutTextBox.TabIndex = 17
        '
        'SchandpaalVenster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(527, 442)
        Me.Controls.Add(Me.KopieButton)
        Me.Controls.Add(Me.CommentaarTextBox)
        Me.Controls.Add(Me.DatumTextBox)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TitelTextBox)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ResettenButton)
        Me.Controls.Add(Me.OpslaanButton)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.VerbeteringTextBox)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.FoutTextBox)
        Me.Name = "SchandpaalVenster"
        Me.Text = "Schandpaal"
        CType(Me.InputErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents InputErrorProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents CommentaarTextBox As System.Windows.Forms.TextBox
    Friend WithEvents UitlegToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents DatumTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TitelTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ResettenButton As System.Windows.Forms.Button
    Friend WithEvents OpslaanButton As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PingTimer As System.Windows.Forms.Timer
    Public WithEvents FoutTextBox As System.Windows.Forms.TextBox
    Public WithEvents VerbeteringTextBox As System.Windows.Forms.TextBox
    Friend WithEvents KopieButton As System.Windows.Forms.Button
End Class
