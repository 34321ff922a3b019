<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NrControleEditor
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(NrControleEditor))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ToevoegenButton = New System.Windows.Forms.Button()
        Me.NrTextBox = New System.Windows.Forms.TextBox()
        Me.BeschrijvingTextBox = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ToevoegenButton)
        Me.SplitContainer1.Panel1.Controls.Add(Me.NrTextBox)
        Me.SplitContainer1.Panel1.Controls.Add(Me.BeschrijvingTextBox)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label1)
        Me.SplitContainer1.Size = New System.Drawing.Size(502, 364)
        Me.SplitContainer1.SplitterDistance = 134
        Me.SplitContainer1.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Beschrijving"
        '
        'ToevoegenButton
        '
        Me.ToevoegenButton.Location = New System.Drawing.Point(404, 100)
        Me.ToevoegenButton.Name = "ToevoegenButton"
        Me.ToevoegenButton.Size = New System.Drawing.Size(75, 23)
        Me.ToevoegenButton.TabIndex = 3
        Me.ToevoegenButton.Text = "Toevoegen"
        Me.ToevoegenButton.UseVisualStyleBackColor = True
        '
        'NrTextBox
        '
        Me.NrTextBox.Location = New System.Drawing.Point(12, 74)
        Me.NrTextBox.Name = "NrTextBox"
        Me.NrTextBox.Size = New System.Drawing.Size(467, 20)
        Me.NrTextBox.TabIndex = 2
        '
        'BeschrijvingTextBox
        '
        Me.BeschrijvingTextBox.Location = New System.Drawing.Point(12, 29)
        Me.BeschrijvingTextBox.Name = "BeschrijvingTextBox"
        Me.BeschrijvingTextBox.Size = New System.Drawing.Size(467, 20)
        Me.BeschrijvingTextBox.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 58)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(385, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Nummer: telefoon, rekening, btw, IBAN, enz. (hou rekening met de BIN-normen!)"
        '
        'NrControleEditor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(502, 364)
        Me.Controls.Add(Me.SplitContainer1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "NrControleEditor"
        Me.Text = "Nr-controles"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ToevoegenButton As System.Windows.Forms.Button
    Friend WithEvents NrTextBox As System.Windows.Forms.TextBox
    Friend WithEvents BeschrijvingTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
