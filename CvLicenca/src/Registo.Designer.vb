<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Registo
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.AppLabel = New System.Windows.Forms.Label
        Me.AppComboBox = New System.Windows.Forms.ComboBox
        Me.LerButton = New System.Windows.Forms.Button
        Me.HaspLabel = New System.Windows.Forms.Label
        Me.HaspTextBox = New System.Windows.Forms.TextBox
        Me.GravarButton = New System.Windows.Forms.Button
        Me.FecharButton = New System.Windows.Forms.Button
        Me.EstadoLabel = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'AppLabel
        '
        Me.AppLabel.Location = New System.Drawing.Point(12, 15)
        Me.AppLabel.Name = "AppLabel"
        Me.AppLabel.Size = New System.Drawing.Size(70, 20)
        Me.AppLabel.TabIndex = 0
        Me.AppLabel.Text = "Aplicação"
        '
        'AppComboBox
        '
        Me.AppComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.AppComboBox.Location = New System.Drawing.Point(88, 12)
        Me.AppComboBox.Name = "AppComboBox"
        Me.AppComboBox.Size = New System.Drawing.Size(160, 21)
        Me.AppComboBox.TabIndex = 1
        '
        'LerButton
        '
        Me.LerButton.Location = New System.Drawing.Point(254, 11)
        Me.LerButton.Name = "LerButton"
        Me.LerButton.Size = New System.Drawing.Size(75, 23)
        Me.LerButton.TabIndex = 2
        Me.LerButton.Text = "&Ler"
        '
        'HaspLabel
        '
        Me.HaspLabel.Location = New System.Drawing.Point(12, 45)
        Me.HaspLabel.Name = "HaspLabel"
        Me.HaspLabel.Size = New System.Drawing.Size(70, 20)
        Me.HaspLabel.TabIndex = 3
        Me.HaspLabel.Text = "HASP ID"
        '
        'HaspTextBox
        '
        Me.HaspTextBox.Location = New System.Drawing.Point(88, 42)
        Me.HaspTextBox.Name = "HaspTextBox"
        Me.HaspTextBox.Size = New System.Drawing.Size(160, 20)
        Me.HaspTextBox.TabIndex = 4
        '
        'GravarButton
        '
        Me.GravarButton.Enabled = False
        Me.GravarButton.Location = New System.Drawing.Point(254, 41)
        Me.GravarButton.Name = "GravarButton"
        Me.GravarButton.Size = New System.Drawing.Size(75, 23)
        Me.GravarButton.TabIndex = 5
        Me.GravarButton.Text = "&Gravar"
        '
        'EstadoLabel
        '
        Me.EstadoLabel.Location = New System.Drawing.Point(12, 75)
        Me.EstadoLabel.Name = "EstadoLabel"
        Me.EstadoLabel.Size = New System.Drawing.Size(236, 30)
        Me.EstadoLabel.TabIndex = 7
        '
        'FecharButton
        '
        Me.FecharButton.Location = New System.Drawing.Point(254, 80)
        Me.FecharButton.Name = "FecharButton"
        Me.FecharButton.Size = New System.Drawing.Size(75, 23)
        Me.FecharButton.TabIndex = 6
        Me.FecharButton.Text = "&Fechar"
        '
        'Registo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(341, 115)
        Me.Controls.Add(Me.EstadoLabel)
        Me.Controls.Add(Me.FecharButton)
        Me.Controls.Add(Me.GravarButton)
        Me.Controls.Add(Me.HaspTextBox)
        Me.Controls.Add(Me.HaspLabel)
        Me.Controls.Add(Me.LerButton)
        Me.Controls.Add(Me.AppComboBox)
        Me.Controls.Add(Me.AppLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Registo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Registo da Licença"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents AppLabel As System.Windows.Forms.Label
    Friend WithEvents AppComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents LerButton As System.Windows.Forms.Button
    Friend WithEvents HaspLabel As System.Windows.Forms.Label
    Friend WithEvents HaspTextBox As System.Windows.Forms.TextBox
    Friend WithEvents GravarButton As System.Windows.Forms.Button
    Friend WithEvents FecharButton As System.Windows.Forms.Button
    Friend WithEvents EstadoLabel As System.Windows.Forms.Label
End Class
