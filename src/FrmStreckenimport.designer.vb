<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmStreckenimport
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtImportdatei = New System.Windows.Forms.TextBox()
        Me.cmdBrowseImportdatei = New System.Windows.Forms.Button()
        Me.cmdStart = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbArtderMessung = New System.Windows.Forms.ComboBox()
        Me.diaOpen = New System.Windows.Forms.OpenFileDialog()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Importdatei"
        '
        'txtImportdatei
        '
        Me.txtImportdatei.Location = New System.Drawing.Point(11, 24)
        Me.txtImportdatei.Name = "txtImportdatei"
        Me.txtImportdatei.Size = New System.Drawing.Size(365, 20)
        Me.txtImportdatei.TabIndex = 1
        '
        'cmdBrowseImportdatei
        '
        Me.cmdBrowseImportdatei.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBrowseImportdatei.Location = New System.Drawing.Point(375, 21)
        Me.cmdBrowseImportdatei.Name = "cmdBrowseImportdatei"
        Me.cmdBrowseImportdatei.Size = New System.Drawing.Size(24, 23)
        Me.cmdBrowseImportdatei.TabIndex = 2
        Me.cmdBrowseImportdatei.Text = "..."
        Me.cmdBrowseImportdatei.UseVisualStyleBackColor = True
        '
        'cmdStart
        '
        Me.cmdStart.Location = New System.Drawing.Point(12, 103)
        Me.cmdStart.Name = "cmdStart"
        Me.cmdStart.Size = New System.Drawing.Size(388, 27)
        Me.cmdStart.TabIndex = 3
        Me.cmdStart.Text = "Start"
        Me.cmdStart.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 47)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(166, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Einstellung der ""Art der Messung"""
        '
        'cmbArtderMessung
        '
        Me.cmbArtderMessung.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbArtderMessung.FormattingEnabled = True
        Me.cmbArtderMessung.Items.AddRange(New Object() {"Bleibt bestehen", "5 = Kontrollmessung", "9 = Sonstige Messung"})
        Me.cmbArtderMessung.Location = New System.Drawing.Point(12, 63)
        Me.cmbArtderMessung.Name = "cmbArtderMessung"
        Me.cmbArtderMessung.Size = New System.Drawing.Size(387, 21)
        Me.cmbArtderMessung.TabIndex = 5
        '
        'diaOpen
        '
        Me.diaOpen.FileName = "*.s"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(87, 87)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(238, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Doppelt vorkommende Strecken werden ignoriert"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmStreckenimport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(410, 139)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmbArtderMessung)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmdStart)
        Me.Controls.Add(Me.cmdBrowseImportdatei)
        Me.Controls.Add(Me.txtImportdatei)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmStreckenimport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Streckendaten hinzufügen"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtImportdatei As System.Windows.Forms.TextBox
    Friend WithEvents cmdBrowseImportdatei As System.Windows.Forms.Button
    Friend WithEvents cmdStart As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbArtderMessung As System.Windows.Forms.ComboBox
    Friend WithEvents diaOpen As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
