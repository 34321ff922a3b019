<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WoordentellingVenster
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WoordentellingVenster))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.HertellenButton = New System.Windows.Forms.Button
        Me.TwijfelstijlRadioButton = New System.Windows.Forms.RadioButton
        Me.WordenRadioButton = New System.Windows.Forms.RadioButton
        Me.DortatraRadioButton = New System.Windows.Forms.RadioButton
        Me.KleineWoordenRadioButton = New System.Windows.Forms.RadioButton
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.HertellenButton)
        Me.SplitContainer1.Panel1.Controls.Add(Me.TwijfelstijlRadioButton)
        Me.SplitContainer1.Panel1.Controls.Add(Me.WordenRadioButton)
        Me.SplitContainer1.Panel1.Controls.Add(Me.DortatraRadioButton)
        Me.SplitContainer1.Panel1.Controls.Add(Me.KleineWoordenRadioButton)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.DataGridView1)
        Me.SplitContainer1.Size = New System.Drawing.Size(429, 326)
        Me.SplitContainer1.SplitterDistance = 112
        Me.SplitContainer1.TabIndex = 0
        '
        'HertellenButton
        '
        Me.HertellenButton.Location = New System.Drawing.Point(12, 52)
        Me.HertellenButton.Name = "HertellenButton"
        Me.HertellenButton.Size = New System.Drawing.Size(126, 23)
        Me.HertellenButton.TabIndex = 6
        Me.HertellenButton.Text = "Opnieuw tellen"
        Me.HertellenButton.UseVisualStyleBackColor = True
        '
        'TwijfelstijlRadioButton
        '
        Me.TwijfelstijlRadioButton.AutoSize = True
        Me.TwijfelstijlRadioButton.Location = New System.Drawing.Point(223, 92)
        Me.TwijfelstijlRadioButton.Name = "TwijfelstijlRadioButton"
        Me.TwijfelstijlRadioButton.Size = New System.Drawing.Size(69, 17)
        Me.TwijfelstijlRadioButton.TabIndex = 5
        Me.TwijfelstijlRadioButton.Text = "Twijfelstijl"
        Me.TwijfelstijlRadioButton.UseVisualStyleBackColor = True
        '
        'WordenRadioButton
        '
        Me.WordenRadioButton.AutoSize = True
        Me.WordenRadioButton.Location = New System.Drawing.Point(149, 92)
        Me.WordenRadioButton.Name = "WordenRadioButton"
        Me.WordenRadioButton.Size = New System.Drawing.Size(68, 17)
        Me.WordenRadioButton.TabIndex = 4
        Me.WordenRadioButton.Text = "Passivitis"
        Me.WordenRadioButton.UseVisualStyleBackColor = True
        '
        'DortatraRadioButton
        '
        Me.DortatraRadioButton.AutoSize = True
        Me.DortatraRadioButton.Location = New System.Drawing.Point(94, 92)
        Me.DortatraRadioButton.Name = "DortatraRadioButton"
        Me.DortatraRadioButton.Size = New System.Drawing.Size(49, 17)
        Me.DortatraRadioButton.TabIndex = 3
        Me.DortatraRadioButton.Text = "Dortatra"
        Me.DortatraRadioButton.UseVisualStyleBackColor = True
        '
        'KleineWoordenRadioButton
        '
        Me.KleineWoordenRadioButton.AutoSize = True
        Me.KleineWoordenRadioButton.Location = New System.Drawing.Point(16, 92)
        Me.KleineWoordenRadioButton.Name = "KleineWoordenRadioButton"
        Me.KleineWoordenRadioButton.Size = New System.Drawing.Size(72, 17)
        Me.KleineWoordenRadioButton.TabIndex = 2
        Me.KleineWoordenRadioButton.Text = "Algemeen"
        Me.KleineWoordenRadioButton.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 36)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(350, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Selecteer een rij om na te gaan waar dat woord zoal voorkomt in je tekst."
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(125, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Totaal aantal woorden: 0"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.Size = New System.Drawing.Size(429, 210)
        Me.DataGridView1.TabIndex = 1
        '
        'WoordentellingVenster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(429, 326)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "WoordentellingVenster"
        Me.Text = "Meest gebruikte woorden"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents DortatraRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents KleineWoordenRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents TwijfelstijlRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents WordenRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents HertellenButton As System.Windows.Forms.Button
End Class
