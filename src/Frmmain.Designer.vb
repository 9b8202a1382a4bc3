<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMain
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMain))
        Me.MsPulldown = New System.Windows.Forms.MenuStrip()
        Me.TsmVerfahren = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmiVerfahrenAuswahlS = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmiVerfahrenAuswahlINI = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem18 = New System.Windows.Forms.ToolStripSeparator()
        Me.mVerfahren1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mVerfahren2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mVerfahren3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mVerfahren4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mVerfahren5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mVerfahren6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mVerfahren7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mVerfahren8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mVerfahren9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem15 = New System.Windows.Forms.ToolStripSeparator()
        Me.mVerfahrenBeenden = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmDatei = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmiStreckendatei = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmiPunktdateiPrimär = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmiPunktdateiSekundär = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmiPunktliste = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmiFehlerdatei = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmiSchlüsseldatenbank = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem16 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsmiAuswerteprotokoll = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmiÜbernahmedatei = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmiZeichendatei = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmiPunktdateiAlteHöhen = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmiPunktdateiNeueHöhen = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmBearbeiten = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmiParameter = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmiNetzdefinition = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmiAuswertung = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmiRechennetzbild = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem17 = New System.Windows.Forms.ToolStripSeparator()
        Me.TsmiStreckendatenImportieren = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmiPunktlisteErstellen = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmiEditor = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmExtras = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmiOptionen = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmHilfe = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsmiInfo = New System.Windows.Forms.ToolStripMenuItem()
        Me.LINIVImWebToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AufNeueVersionPrüfenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TsBar = New System.Windows.Forms.ToolStrip()
        Me.TsParameter = New System.Windows.Forms.ToolStripButton()
        Me.TsNetzdefinition = New System.Windows.Forms.ToolStripButton()
        Me.TsAuswertung = New System.Windows.Forms.ToolStripButton()
        Me.TsErgebnisprotokoll = New System.Windows.Forms.ToolStripButton()
        Me.TsRechennetzbild = New System.Windows.Forms.ToolStripButton()
        Me.lblVerfahren = New System.Windows.Forms.Label()
        Me.txtVerfahren = New System.Windows.Forms.TextBox()
        Me.lblBezeichnung = New System.Windows.Forms.Label()
        Me.txtBezeichnung = New System.Windows.Forms.TextBox()
        Me.lblArt = New System.Windows.Forms.Label()
        Me.txtArt = New System.Windows.Forms.TextBox()
        Me.lblHST = New System.Windows.Forms.Label()
        Me.txtHST = New System.Windows.Forms.TextBox()
        Me.lblDateiS = New System.Windows.Forms.Label()
        Me.txtDateiS = New System.Windows.Forms.TextBox()
        Me.lblDateiP = New System.Windows.Forms.Label()
        Me.txtDateiP = New System.Windows.Forms.TextBox()
        Me.lblDateiPN = New System.Windows.Forms.Label()
        Me.txtDateiPN = New System.Windows.Forms.TextBox()
        Me.DiaOpen = New System.Windows.Forms.OpenFileDialog()
        Me.DiaSave = New System.Windows.Forms.SaveFileDialog()
        Me.MsPulldown.SuspendLayout()
        Me.TsBar.SuspendLayout()
        Me.SuspendLayout()
        '
        'MsPulldown
        '
        Me.MsPulldown.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsmVerfahren, Me.TsmDatei, Me.TsmBearbeiten, Me.TsmExtras, Me.TsmHilfe})
        Me.MsPulldown.Location = New System.Drawing.Point(10, 0)
        Me.MsPulldown.Name = "MsPulldown"
        Me.MsPulldown.Size = New System.Drawing.Size(572, 24)
        Me.MsPulldown.TabIndex = 0
        '
        'TsmVerfahren
        '
        Me.TsmVerfahren.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsmiVerfahrenAuswahlS, Me.TsmiVerfahrenAuswahlINI, Me.ToolStripMenuItem18, Me.mVerfahren1, Me.mVerfahren2, Me.mVerfahren3, Me.mVerfahren4, Me.mVerfahren5, Me.mVerfahren6, Me.mVerfahren7, Me.mVerfahren8, Me.mVerfahren9, Me.ToolStripMenuItem15, Me.mVerfahrenBeenden})
        Me.TsmVerfahren.Name = "TsmVerfahren"
        Me.TsmVerfahren.Size = New System.Drawing.Size(70, 20)
        Me.TsmVerfahren.Text = "&Verfahren"
        '
        'TsmiVerfahrenAuswahlS
        '
        Me.TsmiVerfahrenAuswahlS.Image = CType(resources.GetObject("TsmiVerfahrenAuswahlS.Image"), System.Drawing.Image)
        Me.TsmiVerfahrenAuswahlS.Name = "TsmiVerfahrenAuswahlS"
        Me.TsmiVerfahrenAuswahlS.Size = New System.Drawing.Size(248, 22)
        Me.TsmiVerfahrenAuswahlS.Text = "Durch Auswahl der Streckendatei"
        '
        'TsmiVerfahrenAuswahlINI
        '
        Me.TsmiVerfahrenAuswahlINI.Image = CType(resources.GetObject("TsmiVerfahrenAuswahlINI.Image"), System.Drawing.Image)
        Me.TsmiVerfahrenAuswahlINI.Name = "TsmiVerfahrenAuswahlINI"
        Me.TsmiVerfahrenAuswahlINI.Size = New System.Drawing.Size(248, 22)
        Me.TsmiVerfahrenAuswahlINI.Text = "Verfahrensdatei wählen"
        '
        'ToolStripMenuItem18
        '
        Me.ToolStripMenuItem18.Name = "ToolStripMenuItem18"
        Me.ToolStripMenuItem18.Size = New System.Drawing.Size(245, 6)
        '
        'mVerfahren1
        '
        Me.mVerfahren1.Image = CType(resources.GetObject("mVerfahren1.Image"), System.Drawing.Image)
        Me.mVerfahren1.Name = "mVerfahren1"
        Me.mVerfahren1.Size = New System.Drawing.Size(248, 22)
        Me.mVerfahren1.Text = "1"
        Me.mVerfahren1.Visible = False
        '
        'mVerfahren2
        '
        Me.mVerfahren2.Image = CType(resources.GetObject("mVerfahren2.Image"), System.Drawing.Image)
        Me.mVerfahren2.Name = "mVerfahren2"
        Me.mVerfahren2.Size = New System.Drawing.Size(248, 22)
        Me.mVerfahren2.Text = "2"
        Me.mVerfahren2.Visible = False
        '
        'mVerfahren3
        '
        Me.mVerfahren3.Image = CType(resources.GetObject("mVerfahren3.Image"), System.Drawing.Image)
        Me.mVerfahren3.Name = "mVerfahren3"
        Me.mVerfahren3.Size = New System.Drawing.Size(248, 22)
        Me.mVerfahren3.Text = "3"
        Me.mVerfahren3.Visible = False
        '
        'mVerfahren4
        '
        Me.mVerfahren4.Image = CType(resources.GetObject("mVerfahren4.Image"), System.Drawing.Image)
        Me.mVerfahren4.Name = "mVerfahren4"
        Me.mVerfahren4.Size = New System.Drawing.Size(248, 22)
        Me.mVerfahren4.Text = "4"
        Me.mVerfahren4.Visible = False
        '
        'mVerfahren5
        '
        Me.mVerfahren5.Image = CType(resources.GetObject("mVerfahren5.Image"), System.Drawing.Image)
        Me.mVerfahren5.Name = "mVerfahren5"
        Me.mVerfahren5.Size = New System.Drawing.Size(248, 22)
        Me.mVerfahren5.Text = "5"
        Me.mVerfahren5.Visible = False
        '
        'mVerfahren6
        '
        Me.mVerfahren6.Image = CType(resources.GetObject("mVerfahren6.Image"), System.Drawing.Image)
        Me.mVerfahren6.Name = "mVerfahren6"
        Me.mVerfahren6.Size = New System.Drawing.Size(248, 22)
        Me.mVerfahren6.Text = "6"
        Me.mVerfahren6.Visible = False
        '
        'mVerfahren7
        '
        Me.mVerfahren7.Image = CType(resources.GetObject("mVerfahren7.Image"), System.Drawing.Image)
        Me.mVerfahren7.Name = "mVerfahren7"
        Me.mVerfahren7.Size = New System.Drawing.Size(248, 22)
        Me.mVerfahren7.Text = "7"
        Me.mVerfahren7.Visible = False
        '
        'mVerfahren8
        '
        Me.mVerfahren8.Image = CType(resources.GetObject("mVerfahren8.Image"), System.Drawing.Image)
        Me.mVerfahren8.Name = "mVerfahren8"
        Me.mVerfahren8.Size = New System.Drawing.Size(248, 22)
        Me.mVerfahren8.Text = "8"
        Me.mVerfahren8.Visible = False
        '
        'mVerfahren9
        '
        Me.mVerfahren9.Image = CType(resources.GetObject("mVerfahren9.Image"), System.Drawing.Image)
        Me.mVerfahren9.Name = "mVerfahren9"
        Me.mVerfahren9.Size = New System.Drawing.Size(248, 22)
        Me.mVerfahren9.Text = "9"
        Me.mVerfahren9.Visible = False
        '
        'ToolStripMenuItem15
        '
        Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        Me.ToolStripMenuItem15.Size = New System.Drawing.Size(245, 6)
        '
        'mVerfahrenBeenden
        '
        Me.mVerfahrenBeenden.Image = CType(resources.GetObject("mVerfahrenBeenden.Image"), System.Drawing.Image)
        Me.mVerfahrenBeenden.Name = "mVerfahrenBeenden"
        Me.mVerfahrenBeenden.Size = New System.Drawing.Size(248, 22)
        Me.mVerfahrenBeenden.Text = "Beenden"
        '
        'TsmDatei
        '
        Me.TsmDatei.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsmiStreckendatei, Me.TsmiPunktdateiPrimär, Me.TsmiPunktdateiSekundär, Me.TsmiPunktliste, Me.TsmiFehlerdatei, Me.TsmiSchlüsseldatenbank, Me.ToolStripMenuItem16, Me.TsmiAuswerteprotokoll, Me.TsmiÜbernahmedatei, Me.TsmiZeichendatei, Me.TsmiPunktdateiAlteHöhen, Me.TsmiPunktdateiNeueHöhen})
        Me.TsmDatei.Enabled = False
        Me.TsmDatei.Name = "TsmDatei"
        Me.TsmDatei.Size = New System.Drawing.Size(46, 20)
        Me.TsmDatei.Text = "&Datei"
        '
        'TsmiStreckendatei
        '
        Me.TsmiStreckendatei.Image = CType(resources.GetObject("TsmiStreckendatei.Image"), System.Drawing.Image)
        Me.TsmiStreckendatei.Name = "TsmiStreckendatei"
        Me.TsmiStreckendatei.Size = New System.Drawing.Size(199, 22)
        Me.TsmiStreckendatei.Text = "Streckendatei"
        '
        'TsmiPunktdateiPrimär
        '
        Me.TsmiPunktdateiPrimär.Image = CType(resources.GetObject("TsmiPunktdateiPrimär.Image"), System.Drawing.Image)
        Me.TsmiPunktdateiPrimär.Name = "TsmiPunktdateiPrimär"
        Me.TsmiPunktdateiPrimär.Size = New System.Drawing.Size(199, 22)
        Me.TsmiPunktdateiPrimär.Text = "Punktdatei primär"
        '
        'TsmiPunktdateiSekundär
        '
        Me.TsmiPunktdateiSekundär.Image = CType(resources.GetObject("TsmiPunktdateiSekundär.Image"), System.Drawing.Image)
        Me.TsmiPunktdateiSekundär.Name = "TsmiPunktdateiSekundär"
        Me.TsmiPunktdateiSekundär.Size = New System.Drawing.Size(199, 22)
        Me.TsmiPunktdateiSekundär.Text = "Punktdatei sekundär"
        '
        'TsmiPunktliste
        '
        Me.TsmiPunktliste.Image = CType(resources.GetObject("TsmiPunktliste.Image"), System.Drawing.Image)
        Me.TsmiPunktliste.Name = "TsmiPunktliste"
        Me.TsmiPunktliste.Size = New System.Drawing.Size(199, 22)
        Me.TsmiPunktliste.Text = "Punktliste"
        '
        'TsmiFehlerdatei
        '
        Me.TsmiFehlerdatei.Image = CType(resources.GetObject("TsmiFehlerdatei.Image"), System.Drawing.Image)
        Me.TsmiFehlerdatei.Name = "TsmiFehlerdatei"
        Me.TsmiFehlerdatei.Size = New System.Drawing.Size(199, 22)
        Me.TsmiFehlerdatei.Text = "Fehlerdatei"
        '
        'TsmiSchlüsseldatenbank
        '
        Me.TsmiSchlüsseldatenbank.Image = CType(resources.GetObject("TsmiSchlüsseldatenbank.Image"), System.Drawing.Image)
        Me.TsmiSchlüsseldatenbank.Name = "TsmiSchlüsseldatenbank"
        Me.TsmiSchlüsseldatenbank.Size = New System.Drawing.Size(199, 22)
        Me.TsmiSchlüsseldatenbank.Text = "Schlüsseldatei"
        '
        'ToolStripMenuItem16
        '
        Me.ToolStripMenuItem16.Name = "ToolStripMenuItem16"
        Me.ToolStripMenuItem16.Size = New System.Drawing.Size(196, 6)
        '
        'TsmiAuswerteprotokoll
        '
        Me.TsmiAuswerteprotokoll.Image = CType(resources.GetObject("TsmiAuswerteprotokoll.Image"), System.Drawing.Image)
        Me.TsmiAuswerteprotokoll.Name = "TsmiAuswerteprotokoll"
        Me.TsmiAuswerteprotokoll.Size = New System.Drawing.Size(199, 22)
        Me.TsmiAuswerteprotokoll.Text = "Auswerteprotokoll"
        '
        'TsmiÜbernahmedatei
        '
        Me.TsmiÜbernahmedatei.Image = CType(resources.GetObject("TsmiÜbernahmedatei.Image"), System.Drawing.Image)
        Me.TsmiÜbernahmedatei.Name = "TsmiÜbernahmedatei"
        Me.TsmiÜbernahmedatei.Size = New System.Drawing.Size(199, 22)
        Me.TsmiÜbernahmedatei.Text = "Übernahmedatei"
        '
        'TsmiZeichendatei
        '
        Me.TsmiZeichendatei.Image = CType(resources.GetObject("TsmiZeichendatei.Image"), System.Drawing.Image)
        Me.TsmiZeichendatei.Name = "TsmiZeichendatei"
        Me.TsmiZeichendatei.Size = New System.Drawing.Size(199, 22)
        Me.TsmiZeichendatei.Text = "Zeichendatei"
        '
        'TsmiPunktdateiAlteHöhen
        '
        Me.TsmiPunktdateiAlteHöhen.Image = CType(resources.GetObject("TsmiPunktdateiAlteHöhen.Image"), System.Drawing.Image)
        Me.TsmiPunktdateiAlteHöhen.Name = "TsmiPunktdateiAlteHöhen"
        Me.TsmiPunktdateiAlteHöhen.Size = New System.Drawing.Size(199, 22)
        Me.TsmiPunktdateiAlteHöhen.Text = "Punktdatei alte Höhen"
        '
        'TsmiPunktdateiNeueHöhen
        '
        Me.TsmiPunktdateiNeueHöhen.Image = CType(resources.GetObject("TsmiPunktdateiNeueHöhen.Image"), System.Drawing.Image)
        Me.TsmiPunktdateiNeueHöhen.Name = "TsmiPunktdateiNeueHöhen"
        Me.TsmiPunktdateiNeueHöhen.Size = New System.Drawing.Size(199, 22)
        Me.TsmiPunktdateiNeueHöhen.Text = "Punktdatei neue Höhen"
        '
        'TsmBearbeiten
        '
        Me.TsmBearbeiten.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsmiParameter, Me.TsmiNetzdefinition, Me.TsmiAuswertung, Me.TsmiRechennetzbild, Me.ToolStripMenuItem17, Me.TsmiStreckendatenImportieren, Me.TsmiPunktlisteErstellen, Me.TsmiEditor})
        Me.TsmBearbeiten.Enabled = False
        Me.TsmBearbeiten.Name = "TsmBearbeiten"
        Me.TsmBearbeiten.Size = New System.Drawing.Size(75, 20)
        Me.TsmBearbeiten.Text = "&Bearbeiten"
        '
        'TsmiParameter
        '
        Me.TsmiParameter.Image = CType(resources.GetObject("TsmiParameter.Image"), System.Drawing.Image)
        Me.TsmiParameter.Name = "TsmiParameter"
        Me.TsmiParameter.Size = New System.Drawing.Size(214, 22)
        Me.TsmiParameter.Text = "Parametereinstellungen"
        '
        'TsmiNetzdefinition
        '
        Me.TsmiNetzdefinition.Image = CType(resources.GetObject("TsmiNetzdefinition.Image"), System.Drawing.Image)
        Me.TsmiNetzdefinition.Name = "TsmiNetzdefinition"
        Me.TsmiNetzdefinition.Size = New System.Drawing.Size(214, 22)
        Me.TsmiNetzdefinition.Text = "Netzdefinition"
        '
        'TsmiAuswertung
        '
        Me.TsmiAuswertung.Image = CType(resources.GetObject("TsmiAuswertung.Image"), System.Drawing.Image)
        Me.TsmiAuswertung.Name = "TsmiAuswertung"
        Me.TsmiAuswertung.Size = New System.Drawing.Size(214, 22)
        Me.TsmiAuswertung.Text = "Auswertung"
        '
        'TsmiRechennetzbild
        '
        Me.TsmiRechennetzbild.Image = CType(resources.GetObject("TsmiRechennetzbild.Image"), System.Drawing.Image)
        Me.TsmiRechennetzbild.Name = "TsmiRechennetzbild"
        Me.TsmiRechennetzbild.Size = New System.Drawing.Size(214, 22)
        Me.TsmiRechennetzbild.Text = "Rechennetzbild"
        '
        'ToolStripMenuItem17
        '
        Me.ToolStripMenuItem17.Name = "ToolStripMenuItem17"
        Me.ToolStripMenuItem17.Size = New System.Drawing.Size(211, 6)
        '
        'TsmiStreckendatenImportieren
        '
        Me.TsmiStreckendatenImportieren.Image = CType(resources.GetObject("TsmiStreckendatenImportieren.Image"), System.Drawing.Image)
        Me.TsmiStreckendatenImportieren.Name = "TsmiStreckendatenImportieren"
        Me.TsmiStreckendatenImportieren.Size = New System.Drawing.Size(214, 22)
        Me.TsmiStreckendatenImportieren.Text = "Streckendaten importieren"
        '
        'TsmiPunktlisteErstellen
        '
        Me.TsmiPunktlisteErstellen.Image = CType(resources.GetObject("TsmiPunktlisteErstellen.Image"), System.Drawing.Image)
        Me.TsmiPunktlisteErstellen.Name = "TsmiPunktlisteErstellen"
        Me.TsmiPunktlisteErstellen.Size = New System.Drawing.Size(214, 22)
        Me.TsmiPunktlisteErstellen.Text = "Punktliste erstellen"
        '
        'TsmiEditor
        '
        Me.TsmiEditor.Image = CType(resources.GetObject("TsmiEditor.Image"), System.Drawing.Image)
        Me.TsmiEditor.Name = "TsmiEditor"
        Me.TsmiEditor.Size = New System.Drawing.Size(214, 22)
        Me.TsmiEditor.Text = "Editor öffnen"
        '
        'TsmExtras
        '
        Me.TsmExtras.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsmiOptionen})
        Me.TsmExtras.Name = "TsmExtras"
        Me.TsmExtras.Size = New System.Drawing.Size(49, 20)
        Me.TsmExtras.Text = "&Extras"
        '
        'TsmiOptionen
        '
        Me.TsmiOptionen.Image = CType(resources.GetObject("TsmiOptionen.Image"), System.Drawing.Image)
        Me.TsmiOptionen.Name = "TsmiOptionen"
        Me.TsmiOptionen.Size = New System.Drawing.Size(179, 22)
        Me.TsmiOptionen.Text = "Programm&optionen"
        '
        'TsmHilfe
        '
        Me.TsmHilfe.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsmiInfo, Me.LINIVImWebToolStripMenuItem, Me.AufNeueVersionPrüfenToolStripMenuItem})
        Me.TsmHilfe.Name = "TsmHilfe"
        Me.TsmHilfe.Size = New System.Drawing.Size(44, 20)
        Me.TsmHilfe.Text = "&Hilfe"
        '
        'TsmiInfo
        '
        Me.TsmiInfo.Image = CType(resources.GetObject("TsmiInfo.Image"), System.Drawing.Image)
        Me.TsmiInfo.Name = "TsmiInfo"
        Me.TsmiInfo.Size = New System.Drawing.Size(202, 22)
        Me.TsmiInfo.Text = "&Info"
        '
        'LINIVImWebToolStripMenuItem
        '
        Me.LINIVImWebToolStripMenuItem.Name = "LINIVImWebToolStripMenuItem"
        Me.LINIVImWebToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.LINIVImWebToolStripMenuItem.Text = "LINIV im Web"
        '
        'AufNeueVersionPrüfenToolStripMenuItem
        '
        Me.AufNeueVersionPrüfenToolStripMenuItem.Name = "AufNeueVersionPrüfenToolStripMenuItem"
        Me.AufNeueVersionPrüfenToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.AufNeueVersionPrüfenToolStripMenuItem.Text = "Auf neue Version prüfen"
        '
        'TsBar
        '
        Me.TsBar.Enabled = False
        Me.TsBar.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.TsBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsParameter, Me.TsNetzdefinition, Me.TsAuswertung, Me.TsErgebnisprotokoll, Me.TsRechennetzbild})
        Me.TsBar.Location = New System.Drawing.Point(10, 24)
        Me.TsBar.Name = "TsBar"
        Me.TsBar.Size = New System.Drawing.Size(572, 31)
        Me.TsBar.TabIndex = 1
        '
        'TsParameter
        '
        Me.TsParameter.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsParameter.Image = CType(resources.GetObject("TsParameter.Image"), System.Drawing.Image)
        Me.TsParameter.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsParameter.Name = "TsParameter"
        Me.TsParameter.Padding = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.TsParameter.Size = New System.Drawing.Size(36, 28)
        Me.TsParameter.Text = "Parametereinstellungen"
        '
        'TsNetzdefinition
        '
        Me.TsNetzdefinition.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsNetzdefinition.Image = CType(resources.GetObject("TsNetzdefinition.Image"), System.Drawing.Image)
        Me.TsNetzdefinition.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsNetzdefinition.Name = "TsNetzdefinition"
        Me.TsNetzdefinition.Padding = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.TsNetzdefinition.Size = New System.Drawing.Size(36, 28)
        Me.TsNetzdefinition.Text = "Netzdefinition"
        '
        'TsAuswertung
        '
        Me.TsAuswertung.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsAuswertung.Image = CType(resources.GetObject("TsAuswertung.Image"), System.Drawing.Image)
        Me.TsAuswertung.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsAuswertung.Name = "TsAuswertung"
        Me.TsAuswertung.Padding = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.TsAuswertung.Size = New System.Drawing.Size(36, 28)
        Me.TsAuswertung.Text = "Auswertung"
        '
        'TsErgebnisprotokoll
        '
        Me.TsErgebnisprotokoll.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsErgebnisprotokoll.Image = CType(resources.GetObject("TsErgebnisprotokoll.Image"), System.Drawing.Image)
        Me.TsErgebnisprotokoll.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsErgebnisprotokoll.Name = "TsErgebnisprotokoll"
        Me.TsErgebnisprotokoll.Padding = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.TsErgebnisprotokoll.Size = New System.Drawing.Size(36, 28)
        Me.TsErgebnisprotokoll.Text = "Ergebnisprotokoll"
        '
        'TsRechennetzbild
        '
        Me.TsRechennetzbild.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TsRechennetzbild.Image = CType(resources.GetObject("TsRechennetzbild.Image"), System.Drawing.Image)
        Me.TsRechennetzbild.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsRechennetzbild.Name = "TsRechennetzbild"
        Me.TsRechennetzbild.Padding = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.TsRechennetzbild.Size = New System.Drawing.Size(36, 28)
        Me.TsRechennetzbild.Text = "Rechennetzbild"
        '
        'lblVerfahren
        '
        Me.lblVerfahren.AutoSize = True
        Me.lblVerfahren.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblVerfahren.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVerfahren.Location = New System.Drawing.Point(10, 55)
        Me.lblVerfahren.Name = "lblVerfahren"
        Me.lblVerfahren.Padding = New System.Windows.Forms.Padding(4, 8, 0, 2)
        Me.lblVerfahren.Size = New System.Drawing.Size(182, 23)
        Me.lblVerfahren.TabIndex = 2
        Me.lblVerfahren.Text = "Verfahrensnummer, Verfahrensname"
        '
        'txtVerfahren
        '
        Me.txtVerfahren.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtVerfahren.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtVerfahren.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtVerfahren.Location = New System.Drawing.Point(10, 78)
        Me.txtVerfahren.Margin = New System.Windows.Forms.Padding(0)
        Me.txtVerfahren.Name = "txtVerfahren"
        Me.txtVerfahren.ReadOnly = True
        Me.txtVerfahren.Size = New System.Drawing.Size(572, 20)
        Me.txtVerfahren.TabIndex = 3
        Me.txtVerfahren.TabStop = False
        '
        'lblBezeichnung
        '
        Me.lblBezeichnung.AutoSize = True
        Me.lblBezeichnung.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblBezeichnung.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBezeichnung.Location = New System.Drawing.Point(10, 98)
        Me.lblBezeichnung.Name = "lblBezeichnung"
        Me.lblBezeichnung.Padding = New System.Windows.Forms.Padding(4, 8, 0, 2)
        Me.lblBezeichnung.Size = New System.Drawing.Size(152, 23)
        Me.lblBezeichnung.TabIndex = 4
        Me.lblBezeichnung.Text = "Bezeichnung der Berechnung"
        '
        'txtBezeichnung
        '
        Me.txtBezeichnung.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtBezeichnung.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBezeichnung.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtBezeichnung.Location = New System.Drawing.Point(10, 121)
        Me.txtBezeichnung.Name = "txtBezeichnung"
        Me.txtBezeichnung.ReadOnly = True
        Me.txtBezeichnung.Size = New System.Drawing.Size(572, 20)
        Me.txtBezeichnung.TabIndex = 5
        Me.txtBezeichnung.TabStop = False
        '
        'lblArt
        '
        Me.lblArt.AutoSize = True
        Me.lblArt.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblArt.Location = New System.Drawing.Point(10, 141)
        Me.lblArt.Name = "lblArt"
        Me.lblArt.Padding = New System.Windows.Forms.Padding(4, 8, 0, 2)
        Me.lblArt.Size = New System.Drawing.Size(103, 23)
        Me.lblArt.TabIndex = 6
        Me.lblArt.Text = "Art der Berechnung"
        '
        'txtArt
        '
        Me.txtArt.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtArt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtArt.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtArt.Location = New System.Drawing.Point(10, 164)
        Me.txtArt.Name = "txtArt"
        Me.txtArt.ReadOnly = True
        Me.txtArt.Size = New System.Drawing.Size(572, 20)
        Me.txtArt.TabIndex = 7
        Me.txtArt.TabStop = False
        '
        'lblHST
        '
        Me.lblHST.AutoSize = True
        Me.lblHST.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblHST.Location = New System.Drawing.Point(10, 184)
        Me.lblHST.Name = "lblHST"
        Me.lblHST.Padding = New System.Windows.Forms.Padding(4, 8, 0, 2)
        Me.lblHST.Size = New System.Drawing.Size(71, 23)
        Me.lblHST.TabIndex = 8
        Me.lblHST.Text = "Höhenstatus"
        '
        'txtHST
        '
        Me.txtHST.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtHST.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtHST.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtHST.Location = New System.Drawing.Point(10, 207)
        Me.txtHST.Name = "txtHST"
        Me.txtHST.ReadOnly = True
        Me.txtHST.Size = New System.Drawing.Size(572, 20)
        Me.txtHST.TabIndex = 9
        Me.txtHST.TabStop = False
        '
        'lblDateiS
        '
        Me.lblDateiS.AutoSize = True
        Me.lblDateiS.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblDateiS.Location = New System.Drawing.Point(10, 227)
        Me.lblDateiS.Name = "lblDateiS"
        Me.lblDateiS.Padding = New System.Windows.Forms.Padding(4, 16, 0, 2)
        Me.lblDateiS.Size = New System.Drawing.Size(77, 31)
        Me.lblDateiS.TabIndex = 11
        Me.lblDateiS.Text = "Streckendatei"
        '
        'txtDateiS
        '
        Me.txtDateiS.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtDateiS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDateiS.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtDateiS.Location = New System.Drawing.Point(10, 258)
        Me.txtDateiS.Name = "txtDateiS"
        Me.txtDateiS.ReadOnly = True
        Me.txtDateiS.Size = New System.Drawing.Size(572, 20)
        Me.txtDateiS.TabIndex = 12
        Me.txtDateiS.TabStop = False
        '
        'lblDateiP
        '
        Me.lblDateiP.AutoSize = True
        Me.lblDateiP.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblDateiP.Location = New System.Drawing.Point(10, 278)
        Me.lblDateiP.Name = "lblDateiP"
        Me.lblDateiP.Padding = New System.Windows.Forms.Padding(4, 8, 0, 2)
        Me.lblDateiP.Size = New System.Drawing.Size(96, 23)
        Me.lblDateiP.TabIndex = 13
        Me.lblDateiP.Text = "Punktdatei, primär"
        '
        'txtDateiP
        '
        Me.txtDateiP.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtDateiP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDateiP.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtDateiP.Location = New System.Drawing.Point(10, 301)
        Me.txtDateiP.Name = "txtDateiP"
        Me.txtDateiP.ReadOnly = True
        Me.txtDateiP.Size = New System.Drawing.Size(572, 20)
        Me.txtDateiP.TabIndex = 14
        Me.txtDateiP.TabStop = False
        '
        'lblDateiPN
        '
        Me.lblDateiPN.AutoSize = True
        Me.lblDateiPN.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblDateiPN.Location = New System.Drawing.Point(10, 321)
        Me.lblDateiPN.Name = "lblDateiPN"
        Me.lblDateiPN.Padding = New System.Windows.Forms.Padding(4, 8, 0, 2)
        Me.lblDateiPN.Size = New System.Drawing.Size(112, 23)
        Me.lblDateiPN.TabIndex = 15
        Me.lblDateiPN.Text = "Punktdatei, sekundär"
        '
        'txtDateiPN
        '
        Me.txtDateiPN.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtDateiPN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDateiPN.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtDateiPN.Location = New System.Drawing.Point(10, 344)
        Me.txtDateiPN.Name = "txtDateiPN"
        Me.txtDateiPN.ReadOnly = True
        Me.txtDateiPN.Size = New System.Drawing.Size(572, 20)
        Me.txtDateiPN.TabIndex = 16
        Me.txtDateiPN.TabStop = False
        '
        'DiaOpen
        '
        Me.DiaOpen.FileName = "*.s"
        '
        'FrmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(592, 379)
        Me.Controls.Add(Me.txtDateiPN)
        Me.Controls.Add(Me.lblDateiPN)
        Me.Controls.Add(Me.txtDateiP)
        Me.Controls.Add(Me.lblDateiP)
        Me.Controls.Add(Me.txtDateiS)
        Me.Controls.Add(Me.lblDateiS)
        Me.Controls.Add(Me.txtHST)
        Me.Controls.Add(Me.lblHST)
        Me.Controls.Add(Me.txtArt)
        Me.Controls.Add(Me.lblArt)
        Me.Controls.Add(Me.txtBezeichnung)
        Me.Controls.Add(Me.lblBezeichnung)
        Me.Controls.Add(Me.txtVerfahren)
        Me.Controls.Add(Me.lblVerfahren)
        Me.Controls.Add(Me.TsBar)
        Me.Controls.Add(Me.MsPulldown)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MsPulldown
        Me.Name = "FrmMain"
        Me.Padding = New System.Windows.Forms.Padding(10, 0, 10, 0)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "LINIV"
        Me.MsPulldown.ResumeLayout(False)
        Me.MsPulldown.PerformLayout()
        Me.TsBar.ResumeLayout(False)
        Me.TsBar.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents MsPulldown As System.Windows.Forms.MenuStrip
    Friend WithEvents TsBar As System.Windows.Forms.ToolStrip
    Friend WithEvents lblVerfahren As System.Windows.Forms.Label
    Friend WithEvents txtVerfahren As System.Windows.Forms.TextBox
    Friend WithEvents lblBezeichnung As System.Windows.Forms.Label
    Friend WithEvents txtBezeichnung As System.Windows.Forms.TextBox
    Friend WithEvents lblArt As System.Windows.Forms.Label
    Friend WithEvents txtArt As System.Windows.Forms.TextBox
    Friend WithEvents lblHST As System.Windows.Forms.Label
    Friend WithEvents txtHST As System.Windows.Forms.TextBox
    Friend WithEvents lblDateiS As System.Windows.Forms.Label
    Friend WithEvents txtDateiS As System.Windows.Forms.TextBox
    Friend WithEvents lblDateiP As System.Windows.Forms.Label
    Friend WithEvents txtDateiP As System.Windows.Forms.TextBox
    Friend WithEvents lblDateiPN As System.Windows.Forms.Label
    Friend WithEvents txtDateiPN As System.Windows.Forms.TextBox
    Friend WithEvents TsParameter As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsNetzdefinition As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsAuswertung As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsErgebnisprotokoll As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsRechennetzbild As System.Windows.Forms.ToolStripButton
    Friend WithEvents TsmVerfahren As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsmDatei As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsmBearbeiten As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsmExtras As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsmHilfe As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mVerfahren1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mVerfahren2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mVerfahren3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mVerfahren4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mVerfahren5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mVerfahren6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mVerfahren7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mVerfahren8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mVerfahren9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mVerfahrenBeenden As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsmiStreckendatei As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsmiPunktdateiPrimär As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsmiPunktdateiSekundär As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsmiPunktliste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsmiFehlerdatei As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsmiSchlüsseldatenbank As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TsmiAuswerteprotokoll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsmiÜbernahmedatei As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsmiZeichendatei As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsmiPunktdateiAlteHöhen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsmiPunktdateiNeueHöhen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsmiParameter As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsmiNetzdefinition As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsmiAuswertung As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TsmiStreckendatenImportieren As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsmiPunktlisteErstellen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsmiEditor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsmiOptionen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsmiInfo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsmiVerfahrenAuswahlS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DiaOpen As System.Windows.Forms.OpenFileDialog
    Friend WithEvents DiaSave As System.Windows.Forms.SaveFileDialog
    Friend WithEvents TsmiVerfahrenAuswahlINI As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsmiRechennetzbild As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LINIVImWebToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AufNeueVersionPrüfenToolStripMenuItem As ToolStripMenuItem
End Class
