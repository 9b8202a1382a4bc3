<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmParameter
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
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich. Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.grd = New System.Windows.Forms.DataGridView()
        Me.Para = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.wert = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cmdStandardAlle = New System.Windows.Forms.Button()
        Me.cmdStandard = New System.Windows.Forms.Button()
        Me.cmbBezeichnung = New System.Windows.Forms.ComboBox()
        Me.lblBezeichnung = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtVerfahrenBezeichnung = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtVerfahrenNummer = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cmdSchliessen = New System.Windows.Forms.Button()
        Me.cmdSpeichern = New System.Windows.Forms.Button()
        CType(Me.grd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'grd
        '
        Me.grd.AllowUserToAddRows = False
        Me.grd.AllowUserToDeleteRows = False
        Me.grd.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grd.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Para, Me.wert})
        Me.grd.Dock = System.Windows.Forms.DockStyle.Top
        Me.grd.Location = New System.Drawing.Point(0, 0)
        Me.grd.Name = "grd"
        Me.grd.ReadOnly = True
        Me.grd.Size = New System.Drawing.Size(592, 262)
        Me.grd.TabIndex = 0
        '
        'Para
        '
        Me.Para.HeaderText = "Parameter"
        Me.Para.Name = "Para"
        Me.Para.ReadOnly = True
        Me.Para.Width = 265
        '
        'wert
        '
        Me.wert.HeaderText = "Einstellung"
        Me.wert.Name = "wert"
        Me.wert.ReadOnly = True
        Me.wert.Width = 265
        '
        'GroupBox1
        '
        Me.GroupBox1.AutoSize = True
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Controls.Add(Me.lblBezeichnung)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Location = New System.Drawing.Point(0, 262)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(592, 62)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Einstellung des Parameters"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.cmdStandardAlle)
        Me.Panel1.Controls.Add(Me.cmdStandard)
        Me.Panel1.Controls.Add(Me.cmbBezeichnung)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(4, 30)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(4)
        Me.Panel1.Size = New System.Drawing.Size(584, 28)
        Me.Panel1.TabIndex = 3
        '
        'cmdStandardAlle
        '
        Me.cmdStandardAlle.Dock = System.Windows.Forms.DockStyle.Right
        Me.cmdStandardAlle.Location = New System.Drawing.Point(432, 4)
        Me.cmdStandardAlle.Name = "cmdStandardAlle"
        Me.cmdStandardAlle.Size = New System.Drawing.Size(148, 20)
        Me.cmdStandardAlle.TabIndex = 6
        Me.cmdStandardAlle.Text = "Alle Standardwerte setzen"
        Me.cmdStandardAlle.UseVisualStyleBackColor = True
        '
        'cmdStandard
        '
        Me.cmdStandard.Dock = System.Windows.Forms.DockStyle.Left
        Me.cmdStandard.Location = New System.Drawing.Point(355, 4)
        Me.cmdStandard.Name = "cmdStandard"
        Me.cmdStandard.Size = New System.Drawing.Size(75, 20)
        Me.cmdStandard.TabIndex = 3
        Me.cmdStandard.Text = "Standard"
        Me.cmdStandard.UseVisualStyleBackColor = True
        '
        'cmbBezeichnung
        '
        Me.cmbBezeichnung.Dock = System.Windows.Forms.DockStyle.Left
        Me.cmbBezeichnung.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBezeichnung.FormattingEnabled = True
        Me.cmbBezeichnung.Location = New System.Drawing.Point(4, 4)
        Me.cmbBezeichnung.Name = "cmbBezeichnung"
        Me.cmbBezeichnung.Size = New System.Drawing.Size(351, 21)
        Me.cmbBezeichnung.TabIndex = 2
        '
        'lblBezeichnung
        '
        Me.lblBezeichnung.AutoSize = True
        Me.lblBezeichnung.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblBezeichnung.Location = New System.Drawing.Point(4, 17)
        Me.lblBezeichnung.Name = "lblBezeichnung"
        Me.lblBezeichnung.Size = New System.Drawing.Size(0, 13)
        Me.lblBezeichnung.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.AutoSize = True
        Me.GroupBox2.Controls.Add(Me.txtVerfahrenBezeichnung)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.txtVerfahrenNummer)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox2.Location = New System.Drawing.Point(0, 324)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Size = New System.Drawing.Size(592, 87)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Verfahrenseinstellungen"
        '
        'txtVerfahrenBezeichnung
        '
        Me.txtVerfahrenBezeichnung.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtVerfahrenBezeichnung.Location = New System.Drawing.Point(4, 63)
        Me.txtVerfahrenBezeichnung.MaxLength = 20
        Me.txtVerfahrenBezeichnung.Name = "txtVerfahrenBezeichnung"
        Me.txtVerfahrenBezeichnung.Size = New System.Drawing.Size(584, 20)
        Me.txtVerfahrenBezeichnung.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label2.Location = New System.Drawing.Point(4, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(148, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Bezeichnung der Berechnung"
        '
        'txtVerfahrenNummer
        '
        Me.txtVerfahrenNummer.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtVerfahrenNummer.Location = New System.Drawing.Point(4, 30)
        Me.txtVerfahrenNummer.MaxLength = 37
        Me.txtVerfahrenNummer.Name = "txtVerfahrenNummer"
        Me.txtVerfahrenNummer.Size = New System.Drawing.Size(584, 20)
        Me.txtVerfahrenNummer.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Location = New System.Drawing.Point(4, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(178, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Verfahrensnummer, Verfahrensname"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.cmdSchliessen)
        Me.Panel2.Controls.Add(Me.cmdSpeichern)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 411)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(4)
        Me.Panel2.Size = New System.Drawing.Size(592, 36)
        Me.Panel2.TabIndex = 5
        '
        'cmdSchliessen
        '
        Me.cmdSchliessen.Dock = System.Windows.Forms.DockStyle.Right
        Me.cmdSchliessen.Location = New System.Drawing.Point(438, 4)
        Me.cmdSchliessen.Name = "cmdSchliessen"
        Me.cmdSchliessen.Size = New System.Drawing.Size(75, 28)
        Me.cmdSchliessen.TabIndex = 7
        Me.cmdSchliessen.Text = "Abbrechen"
        Me.cmdSchliessen.UseVisualStyleBackColor = True
        '
        'cmdSpeichern
        '
        Me.cmdSpeichern.Dock = System.Windows.Forms.DockStyle.Right
        Me.cmdSpeichern.Location = New System.Drawing.Point(513, 4)
        Me.cmdSpeichern.Name = "cmdSpeichern"
        Me.cmdSpeichern.Size = New System.Drawing.Size(75, 28)
        Me.cmdSpeichern.TabIndex = 6
        Me.cmdSpeichern.Text = "Speichern"
        Me.cmdSpeichern.UseVisualStyleBackColor = True
        '
        'FrmParameter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(592, 447)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.grd)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmParameter"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Parameter"
        Me.TopMost = True
        CType(Me.grd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents grd As DataGridView
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents lblBezeichnung As Label
    Friend WithEvents Para As DataGridViewTextBoxColumn
    Friend WithEvents wert As DataGridViewTextBoxColumn
    Friend WithEvents Panel1 As Panel
    Friend WithEvents cmdStandard As Button
    Friend WithEvents cmbBezeichnung As ComboBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents txtVerfahrenBezeichnung As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents txtVerfahrenNummer As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Panel2 As Panel
    Friend WithEvents cmdSchliessen As Button
    Friend WithEvents cmdSpeichern As Button
    Friend WithEvents cmdStandardAlle As Button
End Class
