Partial Class frmMenu
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMenu))
        Me.lblDateVers = New System.Windows.Forms.Label
        Me.cboFrequence = New System.Windows.Forms.ComboBox
        Me.lblFrequence = New System.Windows.Forms.Label
        Me.cboTypeVers = New System.Windows.Forms.ComboBox
        Me.lblTypeVers = New System.Windows.Forms.Label
        Me.grpDepots = New System.Windows.Forms.GroupBox
        Me.txtDepotTot = New System.Windows.Forms.TextBox
        Me.lblDepotTot = New System.Windows.Forms.Label
        Me.lblDepots = New System.Windows.Forms.Label
        Me.txt5ans = New System.Windows.Forms.TextBox
        Me.chk5ans = New System.Windows.Forms.CheckBox
        Me.txt1an = New System.Windows.Forms.TextBox
        Me.chk1an = New System.Windows.Forms.CheckBox
        Me.txt2ans = New System.Windows.Forms.TextBox
        Me.txt4ans = New System.Windows.Forms.TextBox
        Me.chk2ans = New System.Windows.Forms.CheckBox
        Me.chk4ans = New System.Windows.Forms.CheckBox
        Me.chk3ans = New System.Windows.Forms.CheckBox
        Me.txt3ans = New System.Windows.Forms.TextBox
        Me.cboTypeProduit = New System.Windows.Forms.ComboBox
        Me.lblTypeProduit = New System.Windows.Forms.Label
        Me.lblEmission = New System.Windows.Forms.Label
        Me.cboProv = New System.Windows.Forms.ComboBox
        Me.cboSexe = New System.Windows.Forms.ComboBox
        Me.txtNom = New System.Windows.Forms.TextBox
        Me.chkAgeConj = New System.Windows.Forms.CheckBox
        Me.cboSexeConj = New System.Windows.Forms.ComboBox
        Me.lblSexeConj = New System.Windows.Forms.Label
        Me.lblNomConj = New System.Windows.Forms.Label
        Me.txtNomConj = New System.Windows.Forms.TextBox
        Me.lblDDNConj = New System.Windows.Forms.Label
        Me.lblRenteBrute = New System.Windows.Forms.Label
        Me.txtRenteBrute = New System.Windows.Forms.TextBox
        Me.mnuMenu = New System.Windows.Forms.MenuStrip
        Me.mnuFichier = New System.Windows.Forms.ToolStripMenuItem
        Me.smNouveau = New System.Windows.Forms.ToolStripMenuItem
        Me.smOuvrir = New System.Windows.Forms.ToolStripMenuItem
        Me.smSep1Fichier = New System.Windows.Forms.ToolStripSeparator
        Me.smEnregistrer = New System.Windows.Forms.ToolStripMenuItem
        Me.smEnregistrerSous = New System.Windows.Forms.ToolStripMenuItem
        Me.smSep2Fichier = New System.Windows.Forms.ToolStripSeparator
        Me.smQuitter = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuRapport = New System.Windows.Forms.ToolStripMenuItem
        Me.smVisualiser = New System.Windows.Forms.ToolStripMenuItem
        Me.smImprimer = New System.Windows.Forms.ToolStripMenuItem
        Me.smChiffrier = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCourtier = New System.Windows.Forms.ToolStripMenuItem
        Me.smInfoCourtier = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAide = New System.Windows.Forms.ToolStripMenuItem
        Me.smAPropos = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLangue = New System.Windows.Forms.ToolStripMenuItem
        Me.tlbMenu = New System.Windows.Forms.ToolStrip
        Me.tlbNouveau = New System.Windows.Forms.ToolStripButton
        Me.tlbOuvrir = New System.Windows.Forms.ToolStripButton
        Me.tlbEnregistrer = New System.Windows.Forms.ToolStripButton
        Me.tlbSep1 = New System.Windows.Forms.ToolStripSeparator
        Me.tlbVisualiser = New System.Windows.Forms.ToolStripButton
        Me.tlbImprimer = New System.Windows.Forms.ToolStripButton
        Me.tlbChiffrier = New System.Windows.Forms.ToolStripButton
        Me.tlbSep2 = New System.Windows.Forms.ToolStripSeparator
        Me.tlbCourtier = New System.Windows.Forms.ToolStripButton
        Me.tlbDefinir = New System.Windows.Forms.ToolStripButton
        Me.tlbAPropos = New System.Windows.Forms.ToolStripButton
        Me.ProgBarRapport = New System.Windows.Forms.ToolStripProgressBar
        Me.pnlRentier = New System.Windows.Forms.Panel
        Me.dtpDDN = New NouveauDateTimePicker.DateTimePicker
        Me.lblRentier = New System.Windows.Forms.Label
        Me.lblProv = New System.Windows.Forms.Label
        Me.lblSexe = New System.Windows.Forms.Label
        Me.lblNom = New System.Windows.Forms.Label
        Me.lblDDN = New System.Windows.Forms.Label
        Me.pnlConjoint = New System.Windows.Forms.Panel
        Me.dtpDDNConj = New NouveauDateTimePicker.DateTimePicker
        Me.pnlProduit = New System.Windows.Forms.Panel
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.chk6Var = New System.Windows.Forms.CheckBox
        Me.lblDepotVar = New System.Windows.Forms.Label
        Me.txt6Var = New System.Windows.Forms.TextBox
        Me.lblTauxVar = New System.Windows.Forms.Label
        Me.txtTauxVar = New System.Windows.Forms.TextBox
        Me.dtpEmission = New NouveauDateTimePicker.DateTimePicker
        Me.lblProduit = New System.Windows.Forms.Label
        Me.chkIndex = New System.Windows.Forms.CheckBox
        Me.txtIndex = New System.Windows.Forms.TextBox
        Me.pnlRente = New System.Windows.Forms.Panel
        Me.dtpDateVers = New NouveauDateTimePicker.DateTimePicker
        Me.lblRente = New System.Windows.Forms.Label
        Me.grpDepots.SuspendLayout()
        Me.mnuMenu.SuspendLayout()
        Me.tlbMenu.SuspendLayout()
        Me.pnlRentier.SuspendLayout()
        Me.pnlConjoint.SuspendLayout()
        Me.pnlProduit.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.pnlRente.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblDateVers
        '
        Me.lblDateVers.AutoSize = True
        Me.lblDateVers.BackColor = System.Drawing.Color.Transparent
        Me.lblDateVers.Location = New System.Drawing.Point(10, 30)
        Me.lblDateVers.Name = "lblDateVers"
        Me.lblDateVers.Size = New System.Drawing.Size(113, 13)
        Me.lblDateVers.TabIndex = 1
        Me.lblDateVers.Text = "Début des versements"
        '
        'cboFrequence
        '
        Me.cboFrequence.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(105, Byte), Integer))
        Me.cboFrequence.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFrequence.FormattingEnabled = True
        Me.cboFrequence.Location = New System.Drawing.Point(149, 49)
        Me.cboFrequence.Name = "cboFrequence"
        Me.cboFrequence.Size = New System.Drawing.Size(100, 21)
        Me.cboFrequence.TabIndex = 4
        '
        'lblFrequence
        '
        Me.lblFrequence.AutoSize = True
        Me.lblFrequence.BackColor = System.Drawing.Color.Transparent
        Me.lblFrequence.Location = New System.Drawing.Point(10, 57)
        Me.lblFrequence.Name = "lblFrequence"
        Me.lblFrequence.Size = New System.Drawing.Size(58, 13)
        Me.lblFrequence.TabIndex = 3
        Me.lblFrequence.Text = "Fréquence"
        '
        'cboTypeVers
        '
        Me.cboTypeVers.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(105, Byte), Integer))
        Me.cboTypeVers.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTypeVers.FormattingEnabled = True
        Me.cboTypeVers.Location = New System.Drawing.Point(149, 76)
        Me.cboTypeVers.Name = "cboTypeVers"
        Me.cboTypeVers.Size = New System.Drawing.Size(100, 21)
        Me.cboTypeVers.TabIndex = 6
        '
        'lblTypeVers
        '
        Me.lblTypeVers.AutoSize = True
        Me.lblTypeVers.BackColor = System.Drawing.Color.Transparent
        Me.lblTypeVers.Location = New System.Drawing.Point(10, 84)
        Me.lblTypeVers.Name = "lblTypeVers"
        Me.lblTypeVers.Size = New System.Drawing.Size(98, 13)
        Me.lblTypeVers.TabIndex = 5
        Me.lblTypeVers.Text = "Type de versement"
        '
        'grpDepots
        '
        Me.grpDepots.BackColor = System.Drawing.Color.Transparent
        Me.grpDepots.Controls.Add(Me.txtDepotTot)
        Me.grpDepots.Controls.Add(Me.lblDepotTot)
        Me.grpDepots.Controls.Add(Me.lblDepots)
        Me.grpDepots.Controls.Add(Me.txt5ans)
        Me.grpDepots.Controls.Add(Me.chk5ans)
        Me.grpDepots.Controls.Add(Me.txt1an)
        Me.grpDepots.Controls.Add(Me.chk1an)
        Me.grpDepots.Controls.Add(Me.txt2ans)
        Me.grpDepots.Controls.Add(Me.txt4ans)
        Me.grpDepots.Controls.Add(Me.chk2ans)
        Me.grpDepots.Controls.Add(Me.chk4ans)
        Me.grpDepots.Controls.Add(Me.chk3ans)
        Me.grpDepots.Controls.Add(Me.txt3ans)
        Me.grpDepots.Location = New System.Drawing.Point(13, 56)
        Me.grpDepots.Name = "grpDepots"
        Me.grpDepots.Size = New System.Drawing.Size(497, 79)
        Me.grpDepots.TabIndex = 5
        Me.grpDepots.TabStop = False
        '
        'txtDepotTot
        '
        Me.txtDepotTot.BackColor = System.Drawing.Color.FromArgb(CType(CType(111, Byte), Integer), CType(CType(193, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.txtDepotTot.Location = New System.Drawing.Point(409, 50)
        Me.txtDepotTot.Name = "txtDepotTot"
        Me.txtDepotTot.ReadOnly = True
        Me.txtDepotTot.Size = New System.Drawing.Size(82, 20)
        Me.txtDepotTot.TabIndex = 12
        Me.txtDepotTot.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDepotTot
        '
        Me.lblDepotTot.AutoSize = True
        Me.lblDepotTot.BackColor = System.Drawing.Color.Transparent
        Me.lblDepotTot.Location = New System.Drawing.Point(311, 57)
        Me.lblDepotTot.Name = "lblDepotTot"
        Me.lblDepotTot.Size = New System.Drawing.Size(97, 13)
        Me.lblDepotTot.TabIndex = 11
        Me.lblDepotTot.Text = "Somme des dépôts"
        '
        'lblDepots
        '
        Me.lblDepots.AutoSize = True
        Me.lblDepots.BackColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.lblDepots.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDepots.Location = New System.Drawing.Point(7, 0)
        Me.lblDepots.Name = "lblDepots"
        Me.lblDepots.Size = New System.Drawing.Size(135, 13)
        Me.lblDepots.TabIndex = 0
        Me.lblDepots.Text = "Dépôt à intérêt garanti"
        '
        'txt5ans
        '
        Me.txt5ans.BackColor = System.Drawing.Color.FromArgb(CType(CType(111, Byte), Integer), CType(CType(193, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.txt5ans.Location = New System.Drawing.Point(409, 20)
        Me.txt5ans.MaxLength = 7
        Me.txt5ans.Name = "txt5ans"
        Me.txt5ans.Size = New System.Drawing.Size(82, 20)
        Me.txt5ans.TabIndex = 10
        Me.txt5ans.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chk5ans
        '
        Me.chk5ans.AutoSize = True
        Me.chk5ans.Location = New System.Drawing.Point(351, 23)
        Me.chk5ans.Name = "chk5ans"
        Me.chk5ans.Size = New System.Drawing.Size(52, 17)
        Me.chk5ans.TabIndex = 9
        Me.chk5ans.Text = "5 ans"
        Me.chk5ans.UseVisualStyleBackColor = True
        '
        'txt1an
        '
        Me.txt1an.BackColor = System.Drawing.Color.FromArgb(CType(CType(111, Byte), Integer), CType(CType(193, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.txt1an.Location = New System.Drawing.Point(66, 21)
        Me.txt1an.MaxLength = 7
        Me.txt1an.Name = "txt1an"
        Me.txt1an.Size = New System.Drawing.Size(82, 20)
        Me.txt1an.TabIndex = 2
        Me.txt1an.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chk1an
        '
        Me.chk1an.AutoSize = True
        Me.chk1an.Location = New System.Drawing.Point(8, 23)
        Me.chk1an.Name = "chk1an"
        Me.chk1an.Size = New System.Drawing.Size(47, 17)
        Me.chk1an.TabIndex = 1
        Me.chk1an.Text = "1 an"
        Me.chk1an.UseVisualStyleBackColor = True
        '
        'txt2ans
        '
        Me.txt2ans.BackColor = System.Drawing.Color.FromArgb(CType(CType(111, Byte), Integer), CType(CType(193, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.txt2ans.Location = New System.Drawing.Point(66, 50)
        Me.txt2ans.MaxLength = 7
        Me.txt2ans.Name = "txt2ans"
        Me.txt2ans.Size = New System.Drawing.Size(82, 20)
        Me.txt2ans.TabIndex = 4
        Me.txt2ans.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt4ans
        '
        Me.txt4ans.BackColor = System.Drawing.Color.FromArgb(CType(CType(111, Byte), Integer), CType(CType(193, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.txt4ans.Location = New System.Drawing.Point(223, 50)
        Me.txt4ans.MaxLength = 7
        Me.txt4ans.Name = "txt4ans"
        Me.txt4ans.Size = New System.Drawing.Size(82, 20)
        Me.txt4ans.TabIndex = 8
        Me.txt4ans.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chk2ans
        '
        Me.chk2ans.AutoSize = True
        Me.chk2ans.Location = New System.Drawing.Point(8, 53)
        Me.chk2ans.Name = "chk2ans"
        Me.chk2ans.Size = New System.Drawing.Size(52, 17)
        Me.chk2ans.TabIndex = 3
        Me.chk2ans.Text = "2 ans"
        Me.chk2ans.UseVisualStyleBackColor = True
        '
        'chk4ans
        '
        Me.chk4ans.AutoSize = True
        Me.chk4ans.Location = New System.Drawing.Point(165, 53)
        Me.chk4ans.Name = "chk4ans"
        Me.chk4ans.Size = New System.Drawing.Size(52, 17)
        Me.chk4ans.TabIndex = 7
        Me.chk4ans.Text = "4 ans"
        Me.chk4ans.UseVisualStyleBackColor = True
        '
        'chk3ans
        '
        Me.chk3ans.AutoSize = True
        Me.chk3ans.Location = New System.Drawing.Point(165, 23)
        Me.chk3ans.Name = "chk3ans"
        Me.chk3ans.Size = New System.Drawing.Size(52, 17)
        Me.chk3ans.TabIndex = 5
        Me.chk3ans.Text = "3 ans"
        Me.chk3ans.UseVisualStyleBackColor = True
        '
        'txt3ans
        '
        Me.txt3ans.BackColor = System.Drawing.Color.FromArgb(CType(CType(111, Byte), Integer), CType(CType(193, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.txt3ans.Location = New System.Drawing.Point(223, 20)
        Me.txt3ans.MaxLength = 7
        Me.txt3ans.Name = "txt3ans"
        Me.txt3ans.Size = New System.Drawing.Size(82, 20)
        Me.txt3ans.TabIndex = 6
        Me.txt3ans.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cboTypeProduit
        '
        Me.cboTypeProduit.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(105, Byte), Integer))
        Me.cboTypeProduit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTypeProduit.FormattingEnabled = True
        Me.cboTypeProduit.Location = New System.Drawing.Point(143, 23)
        Me.cboTypeProduit.Name = "cboTypeProduit"
        Me.cboTypeProduit.Size = New System.Drawing.Size(100, 21)
        Me.cboTypeProduit.TabIndex = 2
        '
        'lblTypeProduit
        '
        Me.lblTypeProduit.AutoSize = True
        Me.lblTypeProduit.BackColor = System.Drawing.Color.Transparent
        Me.lblTypeProduit.Location = New System.Drawing.Point(10, 30)
        Me.lblTypeProduit.Name = "lblTypeProduit"
        Me.lblTypeProduit.Size = New System.Drawing.Size(31, 13)
        Me.lblTypeProduit.TabIndex = 1
        Me.lblTypeProduit.Text = "Type"
        '
        'lblEmission
        '
        Me.lblEmission.AutoSize = True
        Me.lblEmission.BackColor = System.Drawing.Color.Transparent
        Me.lblEmission.Location = New System.Drawing.Point(277, 31)
        Me.lblEmission.Name = "lblEmission"
        Me.lblEmission.Size = New System.Drawing.Size(81, 13)
        Me.lblEmission.TabIndex = 3
        Me.lblEmission.Text = "Date d'émission"
        '
        'cboProv
        '
        Me.cboProv.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(105, Byte), Integer))
        Me.cboProv.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboProv.FormattingEnabled = True
        Me.cboProv.Location = New System.Drawing.Point(143, 117)
        Me.cboProv.Name = "cboProv"
        Me.cboProv.Size = New System.Drawing.Size(100, 21)
        Me.cboProv.TabIndex = 8
        '
        'cboSexe
        '
        Me.cboSexe.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(105, Byte), Integer))
        Me.cboSexe.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSexe.FormattingEnabled = True
        Me.cboSexe.Location = New System.Drawing.Point(143, 53)
        Me.cboSexe.Name = "cboSexe"
        Me.cboSexe.Size = New System.Drawing.Size(100, 21)
        Me.cboSexe.TabIndex = 4
        '
        'txtNom
        '
        Me.txtNom.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(105, Byte), Integer))
        Me.txtNom.Location = New System.Drawing.Point(98, 23)
        Me.txtNom.MaxLength = 26
        Me.txtNom.Name = "txtNom"
        Me.txtNom.Size = New System.Drawing.Size(145, 20)
        Me.txtNom.TabIndex = 2
        '
        'chkAgeConj
        '
        Me.chkAgeConj.AutoSize = True
        Me.chkAgeConj.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(73, Byte), Integer), CType(CType(144, Byte), Integer))
        Me.chkAgeConj.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkAgeConj.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAgeConj.ForeColor = System.Drawing.Color.White
        Me.chkAgeConj.Location = New System.Drawing.Point(0, 0)
        Me.chkAgeConj.Name = "chkAgeConj"
        Me.chkAgeConj.Padding = New System.Windows.Forms.Padding(10, 1, 0, 0)
        Me.chkAgeConj.Size = New System.Drawing.Size(259, 18)
        Me.chkAgeConj.TabIndex = 0
        Me.chkAgeConj.Text = "Utiliser l'âge du conjoint"
        Me.chkAgeConj.UseVisualStyleBackColor = False
        '
        'cboSexeConj
        '
        Me.cboSexeConj.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(105, Byte), Integer))
        Me.cboSexeConj.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSexeConj.FormattingEnabled = True
        Me.cboSexeConj.Location = New System.Drawing.Point(143, 53)
        Me.cboSexeConj.Name = "cboSexeConj"
        Me.cboSexeConj.Size = New System.Drawing.Size(100, 21)
        Me.cboSexeConj.TabIndex = 4
        '
        'lblSexeConj
        '
        Me.lblSexeConj.AutoSize = True
        Me.lblSexeConj.BackColor = System.Drawing.Color.Transparent
        Me.lblSexeConj.Location = New System.Drawing.Point(10, 60)
        Me.lblSexeConj.Name = "lblSexeConj"
        Me.lblSexeConj.Size = New System.Drawing.Size(31, 13)
        Me.lblSexeConj.TabIndex = 3
        Me.lblSexeConj.Text = "Sexe"
        '
        'lblNomConj
        '
        Me.lblNomConj.AutoSize = True
        Me.lblNomConj.BackColor = System.Drawing.Color.Transparent
        Me.lblNomConj.Location = New System.Drawing.Point(10, 30)
        Me.lblNomConj.Name = "lblNomConj"
        Me.lblNomConj.Size = New System.Drawing.Size(29, 13)
        Me.lblNomConj.TabIndex = 1
        Me.lblNomConj.Text = "Nom"
        '
        'txtNomConj
        '
        Me.txtNomConj.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(105, Byte), Integer))
        Me.txtNomConj.Location = New System.Drawing.Point(98, 23)
        Me.txtNomConj.MaxLength = 26
        Me.txtNomConj.Name = "txtNomConj"
        Me.txtNomConj.Size = New System.Drawing.Size(145, 20)
        Me.txtNomConj.TabIndex = 2
        '
        'lblDDNConj
        '
        Me.lblDDNConj.AutoSize = True
        Me.lblDDNConj.BackColor = System.Drawing.Color.Transparent
        Me.lblDDNConj.Location = New System.Drawing.Point(10, 90)
        Me.lblDDNConj.Name = "lblDDNConj"
        Me.lblDDNConj.Size = New System.Drawing.Size(SmallFont, 13)
        Me.lblDDNConj.TabIndex = 5
        Me.lblDDNConj.Text = "Date de naissance"
        '
        'lblRenteBrute
        '
        Me.lblRenteBrute.AutoSize = True
        Me.lblRenteBrute.BackColor = System.Drawing.Color.Transparent
        Me.lblRenteBrute.Location = New System.Drawing.Point(264, 84)
        Me.lblRenteBrute.Name = "lblRenteBrute"
        Me.lblRenteBrute.Size = New System.Drawing.Size(120, 13)
        Me.lblRenteBrute.TabIndex = 7
        Me.lblRenteBrute.Text = "Versement brut mensuel"
        '
        'txtRenteBrute
        '
        Me.txtRenteBrute.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(226, Byte), Integer), CType(CType(105, Byte), Integer))
        Me.txtRenteBrute.Location = New System.Drawing.Point(417, 76)
        Me.txtRenteBrute.MaxLength = 10
        Me.txtRenteBrute.Name = "txtRenteBrute"
        Me.txtRenteBrute.Size = New System.Drawing.Size(100, 20)
        Me.txtRenteBrute.TabIndex = 8
        Me.txtRenteBrute.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'mnuMenu
        '
        Me.mnuMenu.AutoSize = False
        Me.mnuMenu.BackColor = System.Drawing.SystemColors.Control
        Me.mnuMenu.GripMargin = New System.Windows.Forms.Padding(0)
        Me.mnuMenu.ImageScalingSize = New System.Drawing.Size(17, 17)
        Me.mnuMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFichier, Me.mnuRapport, Me.mnuCourtier, Me.mnuAide, Me.mnuLangue})
        Me.mnuMenu.Location = New System.Drawing.Point(0, 0)
        Me.mnuMenu.Name = "mnuMenu"
        Me.mnuMenu.Padding = New System.Windows.Forms.Padding(2, 1, 0, 2)
        Me.mnuMenu.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.mnuMenu.Size = New System.Drawing.Size(551, 24)
        Me.mnuMenu.TabIndex = 0
        Me.mnuMenu.Text = "MenuStrip1"
        '
        'mnuFichier
        '
        Me.mnuFichier.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.smNouveau, Me.smOuvrir, Me.smSep1Fichier, Me.smEnregistrer, Me.smEnregistrerSous, Me.smSep2Fichier, Me.smQuitter})
        Me.mnuFichier.Name = "mnuFichier"
        Me.mnuFichier.Size = New System.Drawing.Size(50, 21)
        Me.mnuFichier.Text = "Fichier"
        '
        'smNouveau
        '
        Me.smNouveau.Name = "smNouveau"
        Me.smNouveau.Size = New System.Drawing.Size(163, 22)
        Me.smNouveau.Text = "Nouveau"
        '
        'smOuvrir
        '
        Me.smOuvrir.Name = "smOuvrir"
        Me.smOuvrir.Size = New System.Drawing.Size(163, 22)
        Me.smOuvrir.Text = "Ouvrir"
        Me.smOuvrir.Visible = False
        '
        'smSep1Fichier
        '
        Me.smSep1Fichier.Name = "smSep1Fichier"
        Me.smSep1Fichier.Size = New System.Drawing.Size(160, 6)
        Me.smSep1Fichier.Visible = False
        '
        'smEnregistrer
        '
        Me.smEnregistrer.Name = "smEnregistrer"
        Me.smEnregistrer.Size = New System.Drawing.Size(163, 22)
        Me.smEnregistrer.Text = "Enregistrer"
        Me.smEnregistrer.Visible = False
        '
        'smEnregistrerSous
        '
        Me.smEnregistrerSous.Name = "smEnregistrerSous"
        Me.smEnregistrerSous.Size = New System.Drawing.Size(163, 22)
        Me.smEnregistrerSous.Text = "Enregistrer sous"
        Me.smEnregistrerSous.Visible = False
        '
        'smSep2Fichier
        '
        Me.smSep2Fichier.Name = "smSep2Fichier"
        Me.smSep2Fichier.Size = New System.Drawing.Size(160, 6)
        '
        'smQuitter
        '
        Me.smQuitter.Name = "smQuitter"
        Me.smQuitter.Size = New System.Drawing.Size(163, 22)
        Me.smQuitter.Text = "Quitter"
        '
        'mnuRapport
        '
        Me.mnuRapport.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.smVisualiser, Me.smImprimer, Me.smChiffrier})
        Me.mnuRapport.Name = "mnuRapport"
        Me.mnuRapport.Size = New System.Drawing.Size(58, 21)
        Me.mnuRapport.Text = "Rapport"
        '
        'smVisualiser
        '
        Me.smVisualiser.Name = "smVisualiser"
        Me.smVisualiser.Size = New System.Drawing.Size(129, 22)
        Me.smVisualiser.Text = "Visualiser"
        '
        'smImprimer
        '
        Me.smImprimer.Name = "smImprimer"
        Me.smImprimer.Size = New System.Drawing.Size(129, 22)
        Me.smImprimer.Text = "Imprimer"
        '
        'smChiffrier
        '
        Me.smChiffrier.Name = "smChiffrier"
        Me.smChiffrier.Size = New System.Drawing.Size(129, 22)
        Me.smChiffrier.Text = "Chiffrier"
        '
        'mnuCourtier
        '
        Me.mnuCourtier.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.smInfoCourtier})
        Me.mnuCourtier.Name = "mnuCourtier"
        Me.mnuCourtier.Size = New System.Drawing.Size(58, 21)
        Me.mnuCourtier.Text = "Courtier"
        '
        'smInfoCourtier
        '
        Me.smInfoCourtier.Name = "smInfoCourtier"
        Me.smInfoCourtier.Size = New System.Drawing.Size(210, 22)
        Me.smInfoCourtier.Text = "Information sur le courtier"
        '
        'mnuAide
        '
        Me.mnuAide.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.smAPropos})
        Me.mnuAide.Name = "mnuAide"
        Me.mnuAide.Size = New System.Drawing.Size(40, 21)
        Me.mnuAide.Text = "Aide"
        '
        'smAPropos
        '
        Me.smAPropos.Name = "smAPropos"
        Me.smAPropos.Size = New System.Drawing.Size(143, 22)
        Me.smAPropos.Text = "À propos de"
        '
        'mnuLangue
        '
        Me.mnuLangue.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.mnuLangue.AutoSize = False
        Me.mnuLangue.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.mnuLangue.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.mnuLangue.Enabled = False
        Me.mnuLangue.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuLangue.Name = "mnuLangue"
        Me.mnuLangue.Padding = New System.Windows.Forms.Padding(0)
        Me.mnuLangue.Size = New System.Drawing.Size(94, 23)
        Me.mnuLangue.Text = "Français"
        Me.mnuLangue.Visible = False
        '
        'tlbMenu
        '
        Me.tlbMenu.AutoSize = False
        Me.tlbMenu.BackColor = System.Drawing.SystemColors.Control
        Me.tlbMenu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.tlbMenu.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tlbMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlbNouveau, Me.tlbOuvrir, Me.tlbEnregistrer, Me.tlbSep1, Me.tlbVisualiser, Me.tlbImprimer, Me.tlbChiffrier, Me.tlbSep2, Me.tlbCourtier, Me.tlbDefinir, Me.tlbAPropos, Me.ProgBarRapport})
        Me.tlbMenu.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.tlbMenu.Location = New System.Drawing.Point(0, 24)
        Me.tlbMenu.Name = "tlbMenu"
        Me.tlbMenu.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.tlbMenu.Size = New System.Drawing.Size(551, 25)
        Me.tlbMenu.TabIndex = 1
        Me.tlbMenu.Text = "ToolStrip1"
        '
        'tlbNouveau
        '
        Me.tlbNouveau.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlbNouveau.Image = My.Resources.Resources.NewDoc
        Me.tlbNouveau.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbNouveau.Name = "tlbNouveau"
        Me.tlbNouveau.Size = New System.Drawing.Size(23, 22)
        Me.tlbNouveau.Text = "Nouveau"
        '
        'tlbOuvrir
        '
        Me.tlbOuvrir.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlbOuvrir.Image = My.Resources.Resources.ouvrir2
        Me.tlbOuvrir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbOuvrir.Name = "tlbOuvrir"
        Me.tlbOuvrir.Size = New System.Drawing.Size(23, 22)
        Me.tlbOuvrir.Text = "Ouvrir"
        Me.tlbOuvrir.Visible = False
        '
        'tlbEnregistrer
        '
        Me.tlbEnregistrer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlbEnregistrer.Image = My.Resources.Resources.Save
        Me.tlbEnregistrer.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.tlbEnregistrer.Name = "tlbEnregistrer"
        Me.tlbEnregistrer.Size = New System.Drawing.Size(23, 22)
        Me.tlbEnregistrer.Text = "Enregistrer"
        Me.tlbEnregistrer.Visible = False
        '
        'tlbSep1
        '
        Me.tlbSep1.Name = "tlbSep1"
        Me.tlbSep1.Size = New System.Drawing.Size(6, 25)
        '
        'tlbVisualiser
        '
        Me.tlbVisualiser.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlbVisualiser.Image = My.Resources.Resources.visualiserpng
        Me.tlbVisualiser.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbVisualiser.Name = "tlbVisualiser"
        Me.tlbVisualiser.Size = New System.Drawing.Size(23, 22)
        Me.tlbVisualiser.Text = "Visualiser"
        '
        'tlbImprimer
        '
        Me.tlbImprimer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlbImprimer.Image = My.Resources.Resources.Print
        Me.tlbImprimer.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbImprimer.Name = "tlbImprimer"
        Me.tlbImprimer.Size = New System.Drawing.Size(23, 22)
        Me.tlbImprimer.Text = "Imprimer"
        '
        'tlbChiffrier
        '
        Me.tlbChiffrier.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlbChiffrier.Image = My.Resources.Resources.chiffrier1
        Me.tlbChiffrier.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbChiffrier.Name = "tlbChiffrier"
        Me.tlbChiffrier.Size = New System.Drawing.Size(23, 22)
        Me.tlbChiffrier.Text = "Chiffrier"
        '
        'tlbSep2
        '
        Me.tlbSep2.Name = "tlbSep2"
        Me.tlbSep2.Size = New System.Drawing.Size(6, 25)
        '
        'tlbCourtier
        '
        Me.tlbCourtier.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlbCourtier.Image = My.Resources.Resources.info_courtier
        Me.tlbCourtier.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbCourtier.Name = "tlbCourtier"
        Me.tlbCourtier.Size = New System.Drawing.Size(23, 22)
        Me.tlbCourtier.Text = "Information sur le courtier"
        '
        'tlbDefinir
        '
        Me.tlbDefinir.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlbDefinir.Image = My.Resources.Resources.Definir
        Me.tlbDefinir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbDefinir.Name = "tlbDefinir"
        Me.tlbDefinir.Size = New System.Drawing.Size(23, 22)
        Me.tlbDefinir.Text = "Définir"
        '
        'tlbAPropos
        '
        Me.tlbAPropos.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlbAPropos.Image = My.Resources.Resources.a_propos
        Me.tlbAPropos.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlbAPropos.Name = "tlbAPropos"
        Me.tlbAPropos.Size = New System.Drawing.Size(23, 22)
        Me.tlbAPropos.Text = "À propos"
        '
        'ProgBarRapport
        '
        Me.ProgBarRapport.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ProgBarRapport.AutoSize = False
        Me.ProgBarRapport.Name = "ProgBarRapport"
        Me.ProgBarRapport.Size = New System.Drawing.Size(100, 18)
        Me.ProgBarRapport.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        '
        'pnlRentier
        '
        Me.pnlRentier.BackgroundImage = My.Resources.Resources.rosace_fond
        Me.pnlRentier.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlRentier.Controls.Add(Me.dtpDDN)
        Me.pnlRentier.Controls.Add(Me.lblRentier)
        Me.pnlRentier.Controls.Add(Me.cboProv)
        Me.pnlRentier.Controls.Add(Me.lblProv)
        Me.pnlRentier.Controls.Add(Me.cboSexe)
        Me.pnlRentier.Controls.Add(Me.lblSexe)
        Me.pnlRentier.Controls.Add(Me.txtNom)
        Me.pnlRentier.Controls.Add(Me.lblNom)
        Me.pnlRentier.Controls.Add(Me.lblDDN)
        Me.pnlRentier.Location = New System.Drawing.Point(10, 60)
        Me.pnlRentier.Name = "pnlRentier"
        Me.pnlRentier.Size = New System.Drawing.Size(261, 155)
        Me.pnlRentier.TabIndex = 2
        '
        'dtpDDN
        '
        Me.dtpDDN.DropDownAlign = System.Windows.Forms.LeftRightAlignment.Right
        Me.dtpDDN.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDDN.Location = New System.Drawing.Point(143, 86)
        Me.dtpDDN.Name = "dtpDDN"
        Me.dtpDDN.ShowUpDown = True
        Me.dtpDDN.Size = New System.Drawing.Size(100, 20)
        Me.dtpDDN.TabIndex = 6
        Me.dtpDDN.Value = New Date(2011, 11, 24, 11, 46, 17, 460)
        '
        'lblRentier
        '
        Me.lblRentier.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(73, Byte), Integer), CType(CType(144, Byte), Integer))
        Me.lblRentier.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblRentier.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRentier.ForeColor = System.Drawing.Color.White
        Me.lblRentier.Location = New System.Drawing.Point(0, 0)
        Me.lblRentier.Name = "lblRentier"
        Me.lblRentier.Padding = New System.Windows.Forms.Padding(10, 2, 0, 0)
        Me.lblRentier.Size = New System.Drawing.Size(259, 18)
        Me.lblRentier.TabIndex = 0
        Me.lblRentier.Text = "Rentier"
        '
        'lblProv
        '
        Me.lblProv.AutoSize = True
        Me.lblProv.BackColor = System.Drawing.Color.Transparent
        Me.lblProv.Location = New System.Drawing.Point(10, 120)
        Me.lblProv.Name = "lblProv"
        Me.lblProv.Size = New System.Drawing.Size(49, 13)
        Me.lblProv.TabIndex = 7
        Me.lblProv.Text = "Province"
        '
        'lblSexe
        '
        Me.lblSexe.AutoSize = True
        Me.lblSexe.BackColor = System.Drawing.Color.Transparent
        Me.lblSexe.Location = New System.Drawing.Point(10, 60)
        Me.lblSexe.Name = "lblSexe"
        Me.lblSexe.Size = New System.Drawing.Size(31, 13)
        Me.lblSexe.TabIndex = 3
        Me.lblSexe.Text = "Sexe"
        '
        'lblNom
        '
        Me.lblNom.AutoSize = True
        Me.lblNom.BackColor = System.Drawing.Color.Transparent
        Me.lblNom.Location = New System.Drawing.Point(10, 30)
        Me.lblNom.Name = "lblNom"
        Me.lblNom.Size = New System.Drawing.Size(29, 13)
        Me.lblNom.TabIndex = 1
        Me.lblNom.Text = "Nom"
        '
        'lblDDN
        '
        Me.lblDDN.AutoSize = True
        Me.lblDDN.BackColor = System.Drawing.Color.Transparent
        Me.lblDDN.Location = New System.Drawing.Point(10, 90)
        Me.lblDDN.Name = "lblDDN"
        Me.lblDDN.Size = New System.Drawing.Size(SmallFont, 13)
        Me.lblDDN.TabIndex = 5
        Me.lblDDN.Text = "Date de naissance"
        '
        'pnlConjoint
        '
        Me.pnlConjoint.BackgroundImage = My.Resources.Resources.rosace_fond
        Me.pnlConjoint.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlConjoint.Controls.Add(Me.dtpDDNConj)
        Me.pnlConjoint.Controls.Add(Me.chkAgeConj)
        Me.pnlConjoint.Controls.Add(Me.cboSexeConj)
        Me.pnlConjoint.Controls.Add(Me.lblDDNConj)
        Me.pnlConjoint.Controls.Add(Me.txtNomConj)
        Me.pnlConjoint.Controls.Add(Me.lblNomConj)
        Me.pnlConjoint.Controls.Add(Me.lblSexeConj)
        Me.pnlConjoint.Location = New System.Drawing.Point(277, 60)
        Me.pnlConjoint.Name = "pnlConjoint"
        Me.pnlConjoint.Size = New System.Drawing.Size(261, 155)
        Me.pnlConjoint.TabIndex = 3
        '
        'dtpDDNConj
        '
        Me.dtpDDNConj.DropDownAlign = System.Windows.Forms.LeftRightAlignment.Right
        Me.dtpDDNConj.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDDNConj.Location = New System.Drawing.Point(143, 86)
        Me.dtpDDNConj.Name = "dtpDDNConj"
        Me.dtpDDNConj.ShowUpDown = True
        Me.dtpDDNConj.Size = New System.Drawing.Size(100, 20)
        Me.dtpDDNConj.TabIndex = 6
        Me.dtpDDNConj.Value = New Date(2011, 11, 24, 11, 46, 17, 397)
        '
        'pnlProduit
        '
        Me.pnlProduit.BackgroundImage = My.Resources.Resources.rosace_fond
        Me.pnlProduit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlProduit.Controls.Add(Me.GroupBox1)
        Me.pnlProduit.Controls.Add(Me.dtpEmission)
        Me.pnlProduit.Controls.Add(Me.grpDepots)
        Me.pnlProduit.Controls.Add(Me.lblProduit)
        Me.pnlProduit.Controls.Add(Me.cboTypeProduit)
        Me.pnlProduit.Controls.Add(Me.lblTypeProduit)
        Me.pnlProduit.Controls.Add(Me.lblEmission)
        Me.pnlProduit.Location = New System.Drawing.Point(10, 221)
        Me.pnlProduit.Name = "pnlProduit"
        Me.pnlProduit.Size = New System.Drawing.Size(528, 205)
        Me.pnlProduit.TabIndex = 4
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.chk6Var)
        Me.GroupBox1.Controls.Add(Me.lblDepotVar)
        Me.GroupBox1.Controls.Add(Me.txt6Var)
        Me.GroupBox1.Controls.Add(Me.lblTauxVar)
        Me.GroupBox1.Controls.Add(Me.txtTauxVar)
        Me.GroupBox1.Location = New System.Drawing.Point(13, 145)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(258, 50)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        '
        'chk6Var
        '
        Me.chk6Var.AutoSize = True
        Me.chk6Var.BackColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.chk6Var.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk6Var.Location = New System.Drawing.Point(7, 0)
        Me.chk6Var.Name = "chk6Var"
        Me.chk6Var.Size = New System.Drawing.Size(105, 17)
        Me.chk6Var.TabIndex = 0
        Me.chk6Var.Text = "Calcul manuel"
        Me.chk6Var.UseVisualStyleBackColor = False
        '
        'lblDepotVar
        '
        Me.lblDepotVar.AutoSize = True
        Me.lblDepotVar.BackColor = System.Drawing.Color.Transparent
        Me.lblDepotVar.Location = New System.Drawing.Point(105, 28)
        Me.lblDepotVar.Name = "lblDepotVar"
        Me.lblDepotVar.Size = New System.Drawing.Size(36, 13)
        Me.lblDepotVar.TabIndex = 3
        Me.lblDepotVar.Text = "Dépôt"
        '
        'txt6Var
        '
        Me.txt6Var.BackColor = System.Drawing.Color.FromArgb(CType(CType(111, Byte), Integer), CType(CType(193, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.txt6Var.Location = New System.Drawing.Point(154, 21)
        Me.txt6Var.MaxLength = 7
        Me.txt6Var.Name = "txt6Var"
        Me.txt6Var.Size = New System.Drawing.Size(82, 20)
        Me.txt6Var.TabIndex = 4
        Me.txt6Var.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTauxVar
        '
        Me.lblTauxVar.AutoSize = True
        Me.lblTauxVar.BackColor = System.Drawing.Color.Transparent
        Me.lblTauxVar.Location = New System.Drawing.Point(7, 28)
        Me.lblTauxVar.Name = "lblTauxVar"
        Me.lblTauxVar.Size = New System.Drawing.Size(31, 13)
        Me.lblTauxVar.TabIndex = 1
        Me.lblTauxVar.Text = "Taux"
        '
        'txtTauxVar
        '
        Me.txtTauxVar.BackColor = System.Drawing.Color.FromArgb(CType(CType(111, Byte), Integer), CType(CType(193, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.txtTauxVar.Location = New System.Drawing.Point(44, 21)
        Me.txtTauxVar.MaxLength = 5
        Me.txtTauxVar.Name = "txtTauxVar"
        Me.txtTauxVar.Size = New System.Drawing.Size(49, 20)
        Me.txtTauxVar.TabIndex = 2
        Me.txtTauxVar.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'dtpEmission
        '
        Me.dtpEmission.DropDownAlign = System.Windows.Forms.LeftRightAlignment.Right
        Me.dtpEmission.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpEmission.Location = New System.Drawing.Point(410, 27)
        Me.dtpEmission.Name = "dtpEmission"
        Me.dtpEmission.ShowUpDown = True
        Me.dtpEmission.Size = New System.Drawing.Size(100, 20)
        Me.dtpEmission.TabIndex = 4
        Me.dtpEmission.Value = New Date(2011, 11, 24, 11, 46, 17, 272)
        '
        'lblProduit
        '
        Me.lblProduit.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(73, Byte), Integer), CType(CType(144, Byte), Integer))
        Me.lblProduit.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblProduit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProduit.ForeColor = System.Drawing.Color.White
        Me.lblProduit.Location = New System.Drawing.Point(0, 0)
        Me.lblProduit.Name = "lblProduit"
        Me.lblProduit.Padding = New System.Windows.Forms.Padding(10, 2, 0, 0)
        Me.lblProduit.Size = New System.Drawing.Size(526, 18)
        Me.lblProduit.TabIndex = 0
        Me.lblProduit.Text = "Produit"
        '
        'chkIndex
        '
        Me.chkIndex.AutoSize = True
        Me.chkIndex.BackColor = System.Drawing.Color.FromArgb(CType(CType(168, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.chkIndex.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIndex.Location = New System.Drawing.Point(267, 30)
        Me.chkIndex.Name = "chkIndex"
        Me.chkIndex.Size = New System.Drawing.Size(75, 17)
        Me.chkIndex.TabIndex = 0
        Me.chkIndex.Text = "Indexation"
        Me.chkIndex.UseVisualStyleBackColor = False
        '
        'txtIndex
        '
        Me.txtIndex.BackColor = System.Drawing.Color.FromArgb(CType(CType(111, Byte), Integer), CType(CType(193, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.txtIndex.Location = New System.Drawing.Point(348, 25)
        Me.txtIndex.MaxLength = 4
        Me.txtIndex.Name = "txtIndex"
        Me.txtIndex.Size = New System.Drawing.Size(49, 20)
        Me.txtIndex.TabIndex = 2
        Me.txtIndex.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'pnlRente
        '
        Me.pnlRente.BackgroundImage = My.Resources.Resources.rosace_fond
        Me.pnlRente.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlRente.Controls.Add(Me.chkIndex)
        Me.pnlRente.Controls.Add(Me.dtpDateVers)
        Me.pnlRente.Controls.Add(Me.lblRenteBrute)
        Me.pnlRente.Controls.Add(Me.txtIndex)
        Me.pnlRente.Controls.Add(Me.lblRente)
        Me.pnlRente.Controls.Add(Me.txtRenteBrute)
        Me.pnlRente.Controls.Add(Me.cboTypeVers)
        Me.pnlRente.Controls.Add(Me.lblTypeVers)
        Me.pnlRente.Controls.Add(Me.lblDateVers)
        Me.pnlRente.Controls.Add(Me.lblFrequence)
        Me.pnlRente.Controls.Add(Me.cboFrequence)
        Me.pnlRente.Location = New System.Drawing.Point(10, 434)
        Me.pnlRente.Name = "pnlRente"
        Me.pnlRente.Size = New System.Drawing.Size(528, 114)
        Me.pnlRente.TabIndex = 5
        '
        'dtpDateVers
        '
        Me.dtpDateVers.DropDownAlign = System.Windows.Forms.LeftRightAlignment.Right
        Me.dtpDateVers.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDateVers.Location = New System.Drawing.Point(149, 23)
        Me.dtpDateVers.Name = "dtpDateVers"
        Me.dtpDateVers.ShowUpDown = True
        Me.dtpDateVers.Size = New System.Drawing.Size(100, 20)
        Me.dtpDateVers.TabIndex = 2
        Me.dtpDateVers.Value = New Date(2011, 11, 24, 11, 46, 17, 194)
        '
        'lblRente
        '
        Me.lblRente.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(73, Byte), Integer), CType(CType(144, Byte), Integer))
        Me.lblRente.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblRente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRente.ForeColor = System.Drawing.Color.White
        Me.lblRente.Location = New System.Drawing.Point(0, 0)
        Me.lblRente.Name = "lblRente"
        Me.lblRente.Padding = New System.Windows.Forms.Padding(10, 2, 0, 0)
        Me.lblRente.Size = New System.Drawing.Size(526, 18)
        Me.lblRente.TabIndex = 0
        Me.lblRente.Text = "Rente"
        '
        'frmMenu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(551, 559)
        Me.Controls.Add(Me.pnlRente)
        Me.Controls.Add(Me.pnlProduit)
        Me.Controls.Add(Me.pnlConjoint)
        Me.Controls.Add(Me.pnlRentier)
        Me.Controls.Add(Me.tlbMenu)
        Me.Controls.Add(Me.mnuMenu)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(557, 800)
        Me.MinimumSize = New System.Drawing.Size(557, 520)
        Me.Name = "frmMenu"
        Me.Text = "Cotation de BRIMETRO / FRV"
        Me.grpDepots.ResumeLayout(False)
        Me.grpDepots.PerformLayout()
        Me.mnuMenu.ResumeLayout(False)
        Me.mnuMenu.PerformLayout()
        Me.tlbMenu.ResumeLayout(False)
        Me.tlbMenu.PerformLayout()
        Me.pnlRentier.ResumeLayout(False)
        Me.pnlRentier.PerformLayout()
        Me.pnlConjoint.ResumeLayout(False)
        Me.pnlConjoint.PerformLayout()
        Me.pnlProduit.ResumeLayout(False)
        Me.pnlProduit.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.pnlRente.ResumeLayout(False)
        Me.pnlRente.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
