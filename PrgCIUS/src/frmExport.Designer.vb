<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExport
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmExport))
        Me.bt_Close = New System.Windows.Forms.Button()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.lblDoc = New System.Windows.Forms.Label()
        Me.Barra = New System.Windows.Forms.ProgressBar()
        Me.InfoTxt = New System.Windows.Forms.TextBox()
        Me.lblNome = New System.Windows.Forms.Label()
        Me.bt_File = New System.Windows.Forms.Button()
        Me.oSave = New System.Windows.Forms.SaveFileDialog()
        Me.bt_Export = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'bt_Close
        '
        Me.bt_Close.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_Close.Location = New System.Drawing.Point(397, 236)
        Me.bt_Close.Name = "bt_Close"
        Me.bt_Close.Size = New System.Drawing.Size(97, 28)
        Me.bt_Close.TabIndex = 0
        Me.bt_Close.Text = "Fechar"
        Me.bt_Close.UseVisualStyleBackColor = True
        '
        'lblInfo
        '
        Me.lblInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblInfo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblInfo.Location = New System.Drawing.Point(5, 236)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(279, 28)
        Me.lblInfo.TabIndex = 18
        Me.lblInfo.Text = "..."
        Me.lblInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDoc
        '
        Me.lblDoc.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDoc.BackColor = System.Drawing.SystemColors.Desktop
        Me.lblDoc.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDoc.ForeColor = System.Drawing.SystemColors.Window
        Me.lblDoc.Location = New System.Drawing.Point(5, 9)
        Me.lblDoc.Name = "lblDoc"
        Me.lblDoc.Size = New System.Drawing.Size(489, 27)
        Me.lblDoc.TabIndex = 19
        Me.lblDoc.Text = "..."
        Me.lblDoc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Barra
        '
        Me.Barra.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Barra.Location = New System.Drawing.Point(5, 223)
        Me.Barra.Name = "Barra"
        Me.Barra.Size = New System.Drawing.Size(489, 10)
        Me.Barra.TabIndex = 20
        Me.Barra.Visible = False
        '
        'InfoTxt
        '
        Me.InfoTxt.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InfoTxt.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.InfoTxt.Location = New System.Drawing.Point(5, 72)
        Me.InfoTxt.Multiline = True
        Me.InfoTxt.Name = "InfoTxt"
        Me.InfoTxt.Size = New System.Drawing.Size(489, 145)
        Me.InfoTxt.TabIndex = 23
        '
        'lblNome
        '
        Me.lblNome.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblNome.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNome.Location = New System.Drawing.Point(69, 39)
        Me.lblNome.Name = "lblNome"
        Me.lblNome.Size = New System.Drawing.Size(425, 27)
        Me.lblNome.TabIndex = 22
        Me.lblNome.Text = "..."
        Me.lblNome.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'bt_File
        '
        Me.bt_File.Image = CType(resources.GetObject("bt_File.Image"), System.Drawing.Image)
        Me.bt_File.Location = New System.Drawing.Point(5, 39)
        Me.bt_File.Name = "bt_File"
        Me.bt_File.Size = New System.Drawing.Size(62, 27)
        Me.bt_File.TabIndex = 21
        Me.bt_File.UseVisualStyleBackColor = True
        '
        'bt_Export
        '
        Me.bt_Export.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bt_Export.Location = New System.Drawing.Point(290, 236)
        Me.bt_Export.Name = "bt_Export"
        Me.bt_Export.Size = New System.Drawing.Size(101, 28)
        Me.bt_Export.TabIndex = 24
        Me.bt_Export.Text = "Exportar"
        Me.bt_Export.UseVisualStyleBackColor = True
        '
        'frmExport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(499, 267)
        Me.Controls.Add(Me.Barra)
        Me.Controls.Add(Me.bt_Export)
        Me.Controls.Add(Me.InfoTxt)
        Me.Controls.Add(Me.lblNome)
        Me.Controls.Add(Me.bt_File)
        Me.Controls.Add(Me.lblDoc)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.bt_Close)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.Name = "frmExport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Exportar Invoice CIUS"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents bt_Close As System.Windows.Forms.Button
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents lblDoc As System.Windows.Forms.Label
    Friend WithEvents Barra As System.Windows.Forms.ProgressBar
    Friend WithEvents InfoTxt As System.Windows.Forms.TextBox
    Friend WithEvents lblNome As System.Windows.Forms.Label
    Friend WithEvents bt_File As System.Windows.Forms.Button
    Friend WithEvents oSave As System.Windows.Forms.SaveFileDialog
    Friend WithEvents bt_Export As System.Windows.Forms.Button
End Class
