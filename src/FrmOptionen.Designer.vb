<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmOptionen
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
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.grpVerfahren = New System.Windows.Forms.GroupBox()
        Me.cmdBrowseVerfahren = New System.Windows.Forms.Button()
        Me.txtVerfahren = New System.Windows.Forms.TextBox()
        Me.grpSchlüssel = New System.Windows.Forms.GroupBox()
        Me.cmdBrowseSchluesseldatei = New System.Windows.Forms.Button()
        Me.txtSchluesseldatei = New System.Windows.Forms.TextBox()
        Me.grpSchwerin = New System.Windows.Forms.GroupBox()
        Me.cmdBrowseSchwereprogramm = New System.Windows.Forms.Button()
        Me.txtSchwereprogramm = New System.Windows.Forms.TextBox()
        Me.grpEditor = New System.Windows.Forms.GroupBox()
        Me.cmdBrowseEditor = New System.Windows.Forms.Button()
        Me.txtEditor = New System.Windows.Forms.TextBox()
        Me.DiaOpen = New System.Windows.Forms.OpenFileDialog()
        Me.DiaFolder = New System.Windows.Forms.FolderBrowserDialog()
        Me.grpUpdateprüfung = New System.Windows.Forms.GroupBox()
        Me.ChkUpdateprüfung = New System.Windows.Forms.CheckBox()
        Me.grpVerfahren.SuspendLayout()
        Me.grpSchlüssel.SuspendLayout()
        Me.grpSchwerin.SuspendLayout()
        Me.grpEditor.SuspendLayout()
        Me.grpUpdateprüfung.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(504, 256)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(75, 23)
        Me.cmdOk.TabIndex = 12
        Me.cmdOk.Text = "OK"
        Me.cmdOk.UseVisualStyleBackColor = True
        '
        'grpVerfahren
        '
        Me.grpVerfahren.Controls.Add(Me.cmdBrowseVerfahren)
        Me.grpVerfahren.Controls.Add(Me.txtVerfahren)
        Me.grpVerfahren.Dock = System.Windows.Forms.DockStyle.Top
        Me.grpVerfahren.Location = New System.Drawing.Point(10, 10)
        Me.grpVerfahren.Name = "grpVerfahren"
        Me.grpVerfahren.Padding = New System.Windows.Forms.Padding(3, 6, 3, 6)
        Me.grpVerfahren.Size = New System.Drawing.Size(572, 46)
        Me.grpVerfahren.TabIndex = 13
        Me.grpVerfahren.TabStop = False
        Me.grpVerfahren.Text = "Standardverzeichnis der Verfahren"
        '
        'cmdBrowseVerfahren
        '
        Me.cmdBrowseVerfahren.Dock = System.Windows.Forms.DockStyle.Right
        Me.cmdBrowseVerfahren.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBrowseVerfahren.Location = New System.Drawing.Point(542, 19)
        Me.cmdBrowseVerfahren.Name = "cmdBrowseVerfahren"
        Me.cmdBrowseVerfahren.Size = New System.Drawing.Size(27, 21)
        Me.cmdBrowseVerfahren.TabIndex = 3
        Me.cmdBrowseVerfahren.Text = "..."
        Me.cmdBrowseVerfahren.UseVisualStyleBackColor = True
        '
        'txtVerfahren
        '
        Me.txtVerfahren.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtVerfahren.Location = New System.Drawing.Point(3, 19)
        Me.txtVerfahren.Name = "txtVerfahren"
        Me.txtVerfahren.Size = New System.Drawing.Size(566, 20)
        Me.txtVerfahren.TabIndex = 2
        '
        'grpSchlüssel
        '
        Me.grpSchlüssel.Controls.Add(Me.cmdBrowseSchluesseldatei)
        Me.grpSchlüssel.Controls.Add(Me.txtSchluesseldatei)
        Me.grpSchlüssel.Dock = System.Windows.Forms.DockStyle.Top
        Me.grpSchlüssel.Location = New System.Drawing.Point(10, 56)
        Me.grpSchlüssel.Name = "grpSchlüssel"
        Me.grpSchlüssel.Padding = New System.Windows.Forms.Padding(3, 6, 3, 6)
        Me.grpSchlüssel.Size = New System.Drawing.Size(572, 46)
        Me.grpSchlüssel.TabIndex = 14
        Me.grpSchlüssel.TabStop = False
        Me.grpSchlüssel.Text = "Schlüsseldatenbank oder Schlüsseldatei"
        '
        'cmdBrowseSchluesseldatei
        '
        Me.cmdBrowseSchluesseldatei.Dock = System.Windows.Forms.DockStyle.Right
        Me.cmdBrowseSchluesseldatei.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBrowseSchluesseldatei.Location = New System.Drawing.Point(542, 19)
        Me.cmdBrowseSchluesseldatei.Name = "cmdBrowseSchluesseldatei"
        Me.cmdBrowseSchluesseldatei.Size = New System.Drawing.Size(27, 21)
        Me.cmdBrowseSchluesseldatei.TabIndex = 16
        Me.cmdBrowseSchluesseldatei.Text = "..."
        Me.cmdBrowseSchluesseldatei.UseVisualStyleBackColor = True
        '
        'txtSchluesseldatei
        '
        Me.txtSchluesseldatei.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSchluesseldatei.Location = New System.Drawing.Point(3, 19)
        Me.txtSchluesseldatei.Name = "txtSchluesseldatei"
        Me.txtSchluesseldatei.Size = New System.Drawing.Size(566, 20)
        Me.txtSchluesseldatei.TabIndex = 15
        '
        'grpSchwerin
        '
        Me.grpSchwerin.Controls.Add(Me.cmdBrowseSchwereprogramm)
        Me.grpSchwerin.Controls.Add(Me.txtSchwereprogramm)
        Me.grpSchwerin.Dock = System.Windows.Forms.DockStyle.Top
        Me.grpSchwerin.Location = New System.Drawing.Point(10, 102)
        Me.grpSchwerin.Name = "grpSchwerin"
        Me.grpSchwerin.Padding = New System.Windows.Forms.Padding(3, 6, 3, 6)
        Me.grpSchwerin.Size = New System.Drawing.Size(572, 46)
        Me.grpSchwerin.TabIndex = 15
        Me.grpSchwerin.TabStop = False
        Me.grpSchwerin.Text = "Schwereinterpolationsprogramm"
        '
        'cmdBrowseSchwereprogramm
        '
        Me.cmdBrowseSchwereprogramm.Dock = System.Windows.Forms.DockStyle.Right
        Me.cmdBrowseSchwereprogramm.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBrowseSchwereprogramm.Location = New System.Drawing.Point(542, 19)
        Me.cmdBrowseSchwereprogramm.Name = "cmdBrowseSchwereprogramm"
        Me.cmdBrowseSchwereprogramm.Size = New System.Drawing.Size(27, 21)
        Me.cmdBrowseSchwereprogramm.TabIndex = 11
        Me.cmdBrowseSchwereprogramm.Text = "..."
        Me.cmdBrowseSchwereprogramm.UseVisualStyleBackColor = True
        '
        'txtSchwereprogramm
        '
        Me.txtSchwereprogramm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtSchwereprogramm.Location = New System.Drawing.Point(3, 19)
        Me.txtSchwereprogramm.Name = "txtSchwereprogramm"
        Me.txtSchwereprogramm.Size = New System.Drawing.Size(566, 20)
        Me.txtSchwereprogramm.TabIndex = 6
        '
        'grpEditor
        '
        Me.grpEditor.Controls.Add(Me.cmdBrowseEditor)
        Me.grpEditor.Controls.Add(Me.txtEditor)
        Me.grpEditor.Dock = System.Windows.Forms.DockStyle.Top
        Me.grpEditor.Location = New System.Drawing.Point(10, 148)
        Me.grpEditor.Name = "grpEditor"
        Me.grpEditor.Padding = New System.Windows.Forms.Padding(3, 6, 3, 6)
        Me.grpEditor.Size = New System.Drawing.Size(572, 46)
        Me.grpEditor.TabIndex = 16
        Me.grpEditor.TabStop = False
        Me.grpEditor.Text = "Editor"
        '
        'cmdBrowseEditor
        '
        Me.cmdBrowseEditor.Dock = System.Windows.Forms.DockStyle.Right
        Me.cmdBrowseEditor.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBrowseEditor.Location = New System.Drawing.Point(542, 19)
        Me.cmdBrowseEditor.Name = "cmdBrowseEditor"
        Me.cmdBrowseEditor.Size = New System.Drawing.Size(27, 21)
        Me.cmdBrowseEditor.TabIndex = 12
        Me.cmdBrowseEditor.Text = "..."
        Me.cmdBrowseEditor.UseVisualStyleBackColor = True
        '
        'txtEditor
        '
        Me.txtEditor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtEditor.Location = New System.Drawing.Point(3, 19)
        Me.txtEditor.Name = "txtEditor"
        Me.txtEditor.Size = New System.Drawing.Size(566, 20)
        Me.txtEditor.TabIndex = 7
        Me.txtEditor.Text = "c:\windows\notepad.exe"
        '
        'DiaOpen
        '
        Me.DiaOpen.FileName = "OpenFileDialog1"
        '
        'grpUpdateprüfung
        '
        Me.grpUpdateprüfung.Controls.Add(Me.ChkUpdateprüfung)
        Me.grpUpdateprüfung.Dock = System.Windows.Forms.DockStyle.Top
        Me.grpUpdateprüfung.Location = New System.Drawing.Point(10, 194)
        Me.grpUpdateprüfung.Name = "grpUpdateprüfung"
        Me.grpUpdateprüfung.Padding = New System.Windows.Forms.Padding(3, 6, 3, 6)
        Me.grpUpdateprüfung.Size = New System.Drawing.Size(572, 47)
        Me.grpUpdateprüfung.TabIndex = 17
        Me.grpUpdateprüfung.TabStop = False
        Me.grpUpdateprüfung.Text = "Updateprüfung"
        '
        'ChkUpdateprüfung
        '
        Me.ChkUpdateprüfung.AutoSize = True
        Me.ChkUpdateprüfung.Checked = True
        Me.ChkUpdateprüfung.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkUpdateprüfung.Location = New System.Drawing.Point(15, 21)
        Me.ChkUpdateprüfung.Name = "ChkUpdateprüfung"
        Me.ChkUpdateprüfung.Size = New System.Drawing.Size(408, 17)
        Me.ChkUpdateprüfung.TabIndex = 1
        Me.ChkUpdateprüfung.Text = "bei jedem Programmstart prüfen und ggf. Hinweis auf eine neue Version anzeigen"
        Me.ChkUpdateprüfung.UseVisualStyleBackColor = True
        '
        'FrmOptionen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(592, 292)
        Me.Controls.Add(Me.grpUpdateprüfung)
        Me.Controls.Add(Me.grpEditor)
        Me.Controls.Add(Me.grpSchwerin)
        Me.Controls.Add(Me.grpSchlüssel)
        Me.Controls.Add(Me.grpVerfahren)
        Me.Controls.Add(Me.cmdOk)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmOptionen"
        Me.Padding = New System.Windows.Forms.Padding(10, 10, 10, 0)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Optionen"
        Me.TopMost = True
        Me.grpVerfahren.ResumeLayout(False)
        Me.grpVerfahren.PerformLayout()
        Me.grpSchlüssel.ResumeLayout(False)
        Me.grpSchlüssel.PerformLayout()
        Me.grpSchwerin.ResumeLayout(False)
        Me.grpSchwerin.PerformLayout()
        Me.grpEditor.ResumeLayout(False)
        Me.grpEditor.PerformLayout()
        Me.grpUpdateprüfung.ResumeLayout(False)
        Me.grpUpdateprüfung.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents grpVerfahren As System.Windows.Forms.GroupBox
    Friend WithEvents cmdBrowseVerfahren As System.Windows.Forms.Button
    Friend WithEvents txtVerfahren As System.Windows.Forms.TextBox
    Friend WithEvents grpSchlüssel As System.Windows.Forms.GroupBox
    Friend WithEvents grpSchwerin As System.Windows.Forms.GroupBox
    Friend WithEvents cmdBrowseSchwereprogramm As System.Windows.Forms.Button
    Friend WithEvents txtSchwereprogramm As System.Windows.Forms.TextBox
    Friend WithEvents grpEditor As System.Windows.Forms.GroupBox
    Friend WithEvents cmdBrowseEditor As System.Windows.Forms.Button
    Friend WithEvents txtEditor As System.Windows.Forms.TextBox
    Friend WithEvents DiaOpen As System.Windows.Forms.OpenFileDialog
    Friend WithEvents cmdBrowseSchluesseldatei As System.Windows.Forms.Button
    Friend WithEvents txtSchluesseldatei As System.Windows.Forms.TextBox
    Friend WithEvents DiaFolder As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents grpUpdateprüfung As System.Windows.Forms.GroupBox
    Friend WithEvents ChkUpdateprüfung As System.Windows.Forms.CheckBox
End Class
