<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMain
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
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

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.mnuPrincipal = New System.Windows.Forms.MenuStrip()
        Me.grpDossiers = New System.Windows.Forms.GroupBox()
        Me.lblDossierCipraIniEtCipraMdb = New System.Windows.Forms.Label()
        Me.txtDossierCipraIniEtCipraMdb = New System.Windows.Forms.TextBox()
        Me.btnDossierCipraIniEtCipraMdb = New System.Windows.Forms.Button()
        Me.lblDossierPrincipalAnnées = New System.Windows.Forms.Label()
        Me.txtDossierPrincipalAnnées = New System.Windows.Forms.TextBox()
        Me.btnDossierPrincipalAnnées = New System.Windows.Forms.Button()
        Me.lblDossierFichNormales = New System.Windows.Forms.Label()
        Me.txtDossierFichNormales = New System.Windows.Forms.TextBox()
        Me.btnDossierFichNormales = New System.Windows.Forms.Button()
        Me.grpGroupesEtStations = New System.Windows.Forms.GroupBox()
        Me.chkLstGroupesEtStations = New System.Windows.Forms.CheckedListBox()
        Me.grpRapports = New System.Windows.Forms.GroupBox()
        Me.lblRapportSynthèse = New System.Windows.Forms.Label()
        Me.txtRapportSynthèse = New System.Windows.Forms.TextBox()
        Me.btnRapportSynthèse = New System.Windows.Forms.Button()
        Me.lblRapportMétéo = New System.Windows.Forms.Label()
        Me.txtRapportMétéo = New System.Windows.Forms.TextBox()
        Me.btnRapportMétéo = New System.Windows.Forms.Button()
        Me.btnEnregistrer = New System.Windows.Forms.Button()
        Me.mnuRapports = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSynthèse = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInsectes = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInsecte1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInsecte2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInsecte3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInsecte4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInsecte5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInsecte6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInsecte7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInsecte8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInsecte9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInsecte10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInsecte11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInsecte12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInsecte13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMaladies = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMaladie1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMaladie2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMaladie3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAutres = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAutre1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAutre2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMétéo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDonnéeMétéo1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDonnéeMétéo2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDonnéeMétéo3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDonnéeMétéo4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDonnéeMétéo5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDonnéeMétéo6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDonnéeMétéo7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDonnéeMétéo8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAide = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuÀProposDe = New System.Windows.Forms.ToolStripMenuItem()
        Me.dlgDossier = New System.Windows.Forms.FolderBrowserDialog()
        Me.dlgFichierRapport = New System.Windows.Forms.SaveFileDialog()
        Me.mnuPrincipal.SuspendLayout()
        Me.grpDossiers.SuspendLayout()
        Me.grpGroupesEtStations.SuspendLayout()
        Me.grpRapports.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuPrincipal
        '
        Me.mnuPrincipal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuRapports, Me.mnuAide})
        Me.mnuPrincipal.Location = New System.Drawing.Point(0, 0)
        Me.mnuPrincipal.Name = "mnuPrincipal"
        Me.mnuPrincipal.Size = New System.Drawing.Size(560, 24)
        Me.mnuPrincipal.TabIndex = 0
        '
        'mnuRapports
        '
        Me.mnuRapports.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSynthèse, Me.mnuMétéo})
        Me.mnuRapports.Name = "mnuRapports"
        Me.mnuRapports.Text = "&Rapports"
        '
        'mnuSynthèse
        '
        Me.mnuSynthèse.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuInsectes, Me.mnuMaladies, Me.mnuAutres})
        Me.mnuSynthèse.Name = "mnuSynthèse"
        Me.mnuSynthèse.Text = "&Synthèse"
        '
        'mnuInsectes
        '
        Me.mnuInsectes.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuInsecte1, Me.mnuInsecte2, Me.mnuInsecte3, Me.mnuInsecte4, Me.mnuInsecte5, Me.mnuInsecte6, Me.mnuInsecte7, Me.mnuInsecte8, Me.mnuInsecte9, Me.mnuInsecte10, Me.mnuInsecte11, Me.mnuInsecte12, Me.mnuInsecte13})
        Me.mnuInsectes.Name = "mnuInsectes"
        Me.mnuInsectes.Text = "&Insectes"
        '
        'mnuInsecte1
        '
        Me.mnuInsecte1.CheckOnClick = True
        Me.mnuInsecte1.Name = "mnuInsecte1"
        Me.mnuInsecte1.Text = "Carpocapse de la pomme"
        '
        'mnuInsecte2
        '
        Me.mnuInsecte2.CheckOnClick = True
        Me.mnuInsecte2.Name = "mnuInsecte2"
        Me.mnuInsecte2.Text = "Charançon de la prune"
        '
        'mnuInsecte3
        '
        Me.mnuInsecte3.CheckOnClick = True
        Me.mnuInsecte3.Name = "mnuInsecte3"
        Me.mnuInsecte3.Text = "Hoplocampe des pommes"
        '
        'mnuInsecte4
        '
        Me.mnuInsecte4.CheckOnClick = True
        Me.mnuInsecte4.Name = "mnuInsecte4"
        Me.mnuInsecte4.Text = "Mineuse marbrée"
        '
        'mnuInsecte5
        '
        Me.mnuInsecte5.CheckOnClick = True
        Me.mnuInsecte5.Name = "mnuInsecte5"
        Me.mnuInsecte5.Text = "Mouche de la pomme"
        '
        'mnuInsecte6
        '
        Me.mnuInsecte6.CheckOnClick = True
        Me.mnuInsecte6.Name = "mnuInsecte6"
        Me.mnuInsecte6.Text = "Noctuelle du fruit vert"
        '
        'mnuInsecte7
        '
        Me.mnuInsecte7.CheckOnClick = True
        Me.mnuInsecte7.Name = "mnuInsecte7"
        Me.mnuInsecte7.Text = "Punaise terne"
        '
        'mnuInsecte8
        '
        Me.mnuInsecte8.CheckOnClick = True
        Me.mnuInsecte8.Name = "mnuInsecte8"
        Me.mnuInsecte8.Text = "Sésie du cornouiller"
        '
        'mnuInsecte9
        '
        Me.mnuInsecte9.CheckOnClick = True
        Me.mnuInsecte9.Name = "mnuInsecte9"
        Me.mnuInsecte9.Text = "Tétranyque rouge"
        '
        'mnuInsecte10
        '
        Me.mnuInsecte10.CheckOnClick = True
        Me.mnuInsecte10.Name = "mnuInsecte10"
        Me.mnuInsecte10.Text = "Tordeuse à bandes obliques"
        '
        'mnuInsecte11
        '
        Me.mnuInsecte11.CheckOnClick = True
        Me.mnuInsecte11.Name = "mnuInsecte11"
        Me.mnuInsecte11.Text = "Tordeuse à bandes rouges"
        '
        'mnuInsecte12
        '
        Me.mnuInsecte12.CheckOnClick = True
        Me.mnuInsecte12.Name = "mnuInsecte12"
        Me.mnuInsecte12.Text = "Tordeuse du pommier"
        '
        'mnuInsecte13
        '
        Me.mnuInsecte13.CheckOnClick = True
        Me.mnuInsecte13.Name = "mnuInsecte13"
        Me.mnuInsecte13.Text = "Tordeuse orientale du pêcher (Michigan)"
        '
        'mnuMaladies
        '
        Me.mnuMaladies.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMaladie1, Me.mnuMaladie2, Me.mnuMaladie3})
        Me.mnuMaladies.Name = "mnuMaladies"
        Me.mnuMaladies.Text = "&Maladies"
        '
        'mnuMaladie1
        '
        Me.mnuMaladie1.CheckOnClick = True
        Me.mnuMaladie1.Name = "mnuMaladie1"
        Me.mnuMaladie1.Text = "Tavelure du pommier (Mills)"
        '
        'mnuMaladie2
        '
        Me.mnuMaladie2.CheckOnClick = True
        Me.mnuMaladie2.Name = "mnuMaladie2"
        Me.mnuMaladie2.Text = "Tavelure du pommier (St-Arnaud, Z=0)"
        '
        'mnuMaladie3
        '
        Me.mnuMaladie3.CheckOnClick = True
        Me.mnuMaladie3.Name = "mnuMaladie3"
        Me.mnuMaladie3.Text = "Tavelure du pommier (AAC/IRDA)"
        '
        'mnuAutres
        '
        Me.mnuAutres.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAutre1, Me.mnuAutre2})
        Me.mnuAutres.Name = "mnuAutres"
        Me.mnuAutres.Text = "&Autres"
        '
        'mnuAutre1
        '
        Me.mnuAutre1.CheckOnClick = True
        Me.mnuAutre1.Name = "mnuAutre1"
        Me.mnuAutre1.Text = "Phénologie McIntosh"
        '
        'mnuAutre2
        '
        Me.mnuAutre2.CheckOnClick = True
        Me.mnuAutre2.Name = "mnuAutre2"
        Me.mnuAutre2.Text = "Brunissement vasculaire"
        '
        'mnuMétéo
        '
        Me.mnuMétéo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDonnéeMétéo1, Me.mnuDonnéeMétéo2, Me.mnuDonnéeMétéo3, Me.mnuDonnéeMétéo4, Me.mnuDonnéeMétéo5, Me.mnuDonnéeMétéo6, Me.mnuDonnéeMétéo7, Me.mnuDonnéeMétéo8})
        Me.mnuMétéo.Name = "mnuMétéo"
        Me.mnuMétéo.Text = "Mé&téo"
        '
        'mnuDonnéeMétéo1
        '
        Me.mnuDonnéeMétéo1.CheckOnClick = True
        Me.mnuDonnéeMétéo1.Name = "mnuDonnéeMétéo1"
        Me.mnuDonnéeMétéo1.Text = "Température minimum de l'air"
        '
        'mnuDonnéeMétéo2
        '
        Me.mnuDonnéeMétéo2.CheckOnClick = True
        Me.mnuDonnéeMétéo2.Name = "mnuDonnéeMétéo2"
        Me.mnuDonnéeMétéo2.Text = "Température maximum de l'air"
        '
        'mnuDonnéeMétéo3
        '
        Me.mnuDonnéeMétéo3.CheckOnClick = True
        Me.mnuDonnéeMétéo3.Name = "mnuDonnéeMétéo3"
        Me.mnuDonnéeMétéo3.Text = "Température moyenne de l'air"
        '
        'mnuDonnéeMétéo4
        '
        Me.mnuDonnéeMétéo4.CheckOnClick = True
        Me.mnuDonnéeMétéo4.Name = "mnuDonnéeMétéo4"
        Me.mnuDonnéeMétéo4.Text = "Humidité relative"
        '
        'mnuDonnéeMétéo5
        '
        Me.mnuDonnéeMétéo5.CheckOnClick = True
        Me.mnuDonnéeMétéo5.Name = "mnuDonnéeMétéo5"
        Me.mnuDonnéeMétéo5.Text = "Précipitations"
        '
        'mnuDonnéeMétéo6
        '
        Me.mnuDonnéeMétéo6.CheckOnClick = True
        Me.mnuDonnéeMétéo6.Name = "mnuDonnéeMétéo6"
        Me.mnuDonnéeMétéo6.Text = "Précipitations cumulées"
        '
        'mnuDonnéeMétéo7
        '
        Me.mnuDonnéeMétéo7.CheckOnClick = True
        Me.mnuDonnéeMétéo7.Name = "mnuDonnéeMétéo7"
        Me.mnuDonnéeMétéo7.Text = "Degrés-jours cumulés, base 5 °C"
        '
        'mnuDonnéeMétéo8
        '
        Me.mnuDonnéeMétéo8.CheckOnClick = True
        Me.mnuDonnéeMétéo8.Name = "mnuDonnéeMétéo8"
        Me.mnuDonnéeMétéo8.Text = "Degrés-jours cumulés, base 10 °C"
        '
        'mnuAide
        '
        Me.mnuAide.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuÀProposDe})
        Me.mnuAide.Name = "mnuAide"
        Me.mnuAide.Text = "&Aide"
        '
        'mnuÀProposDe
        '
        Me.mnuÀProposDe.Name = "mnuÀProposDe"
        Me.mnuÀProposDe.Text = "À &propos de..."
        '
        'grpDossiers
        '
        Me.grpDossiers.Controls.Add(Me.lblDossierCipraIniEtCipraMdb)
        Me.grpDossiers.Controls.Add(Me.txtDossierCipraIniEtCipraMdb)
        Me.grpDossiers.Controls.Add(Me.btnDossierCipraIniEtCipraMdb)
        Me.grpDossiers.Controls.Add(Me.lblDossierPrincipalAnnées)
        Me.grpDossiers.Controls.Add(Me.txtDossierPrincipalAnnées)
        Me.grpDossiers.Controls.Add(Me.btnDossierPrincipalAnnées)
        Me.grpDossiers.Controls.Add(Me.lblDossierFichNormales)
        Me.grpDossiers.Controls.Add(Me.txtDossierFichNormales)
        Me.grpDossiers.Controls.Add(Me.btnDossierFichNormales)
        Me.grpDossiers.Location = New System.Drawing.Point(12, 32)
        Me.grpDossiers.Name = "grpDossiers"
        Me.grpDossiers.Size = New System.Drawing.Size(536, 156)
        Me.grpDossiers.TabIndex = 1
        Me.grpDossiers.TabStop = False
        Me.grpDossiers.Text = "Dossiers"
        '
        'lblDossierCipraIniEtCipraMdb
        '
        Me.lblDossierCipraIniEtCipraMdb.AutoSize = True
        Me.lblDossierCipraIniEtCipraMdb.Location = New System.Drawing.Point(10, 20)
        Me.lblDossierCipraIniEtCipraMdb.Name = "lblDossierCipraIniEtCipraMdb"
        Me.lblDossierCipraIniEtCipraMdb.TabIndex = 0
        Me.lblDossierCipraIniEtCipraMdb.Text = "Dossier des fichiers Cipra.ini et Cipra.mdb :"
        '
        'txtDossierCipraIniEtCipraMdb
        '
        Me.txtDossierCipraIniEtCipraMdb.Location = New System.Drawing.Point(10, 36)
        Me.txtDossierCipraIniEtCipraMdb.Name = "txtDossierCipraIniEtCipraMdb"
        Me.txtDossierCipraIniEtCipraMdb.Size = New System.Drawing.Size(478, 20)
        Me.txtDossierCipraIniEtCipraMdb.TabIndex = 1
        '
        'btnDossierCipraIniEtCipraMdb
        '
        Me.btnDossierCipraIniEtCipraMdb.Location = New System.Drawing.Point(494, 35)
        Me.btnDossierCipraIniEtCipraMdb.Name = "btnDossierCipraIniEtCipraMdb"
        Me.btnDossierCipraIniEtCipraMdb.Size = New System.Drawing.Size(32, 22)
        Me.btnDossierCipraIniEtCipraMdb.TabIndex = 2
        Me.btnDossierCipraIniEtCipraMdb.Text = "..."
        '
        'lblDossierPrincipalAnnées
        '
        Me.lblDossierPrincipalAnnées.AutoSize = True
        Me.lblDossierPrincipalAnnées.Location = New System.Drawing.Point(10, 64)
        Me.lblDossierPrincipalAnnées.Name = "lblDossierPrincipalAnnées"
        Me.lblDossierPrincipalAnnées.TabIndex = 3
        Me.lblDossierPrincipalAnnées.Text = "Dossier principal des dossiers «année» des données météo :"
        '
        'txtDossierPrincipalAnnées
        '
        Me.txtDossierPrincipalAnnées.Location = New System.Drawing.Point(10, 80)
        Me.txtDossierPrincipalAnnées.Name = "txtDossierPrincipalAnnées"
        Me.txtDossierPrincipalAnnées.Size = New System.Drawing.Size(478, 20)
        Me.txtDossierPrincipalAnnées.TabIndex = 4
        '
        'btnDossierPrincipalAnnées
        '
        Me.btnDossierPrincipalAnnées.Location = New System.Drawing.Point(494, 79)
        Me.btnDossierPrincipalAnnées.Name = "btnDossierPrincipalAnnées"
        Me.btnDossierPrincipalAnnées.Size = New System.Drawing.Size(32, 22)
        Me.btnDossierPrincipalAnnées.TabIndex = 5
        Me.btnDossierPrincipalAnnées.Text = "..."
        '
        'lblDossierFichNormales
        '
        Me.lblDossierFichNormales.AutoSize = True
        Me.lblDossierFichNormales.Location = New System.Drawing.Point(10, 108)
        Me.lblDossierFichNormales.Name = "lblDossierFichNormales"
        Me.lblDossierFichNormales.TabIndex = 6
        Me.lblDossierFichNormales.Text = "Dossier des fichiers de normales :"
        '
        'txtDossierFichNormales
        '
        Me.txtDossierFichNormales.Location = New System.Drawing.Point(10, 124)
        Me.txtDossierFichNormales.Name = "txtDossierFichNormales"
        Me.txtDossierFichNormales.Size = New System.Drawing.Size(478, 20)
        Me.txtDossierFichNormales.TabIndex = 7
        '
        'btnDossierFichNormales
        '
        Me.btnDossierFichNormales.Location = New System.Drawing.Point(494, 123)
        Me.btnDossierFichNormales.Name = "btnDossierFichNormales"
        Me.btnDossierFichNormales.Size = New System.Drawing.Size(32, 22)
        Me.btnDossierFichNormales.TabIndex = 8
        Me.btnDossierFichNormales.Text = "..."
        '
        'grpGroupesEtStations
        '
        Me.grpGroupesEtStations.Controls.Add(Me.chkLstGroupesEtStations)
        Me.grpGroupesEtStations.Location = New System.Drawing.Point(12, 196)
        Me.grpGroupesEtStations.Name = "grpGroupesEtStations"
        Me.grpGroupesEtStations.Size = New System.Drawing.Size(536, 170)
        Me.grpGroupesEtStations.TabIndex = 2
        Me.grpGroupesEtStations.TabStop = False
        Me.grpGroupesEtStations.Text = "Groupes et stations météo"
        '
        'chkLstGroupesEtStations
        '
        Me.chkLstGroupesEtStations.CheckOnClick = True
        Me.chkLstGroupesEtStations.FormattingEnabled = True
        Me.chkLstGroupesEtStations.IntegralHeight = False
        Me.chkLstGroupesEtStations.Location = New System.Drawing.Point(10, 20)
        Me.chkLstGroupesEtStations.Name = "chkLstGroupesEtStations"
        Me.chkLstGroupesEtStations.Size = New System.Drawing.Size(516, 140)
        Me.chkLstGroupesEtStations.TabIndex = 0
        '
        'grpRapports
        '
        Me.grpRapports.Controls.Add(Me.lblRapportSynthèse)
        Me.grpRapports.Controls.Add(Me.txtRapportSynthèse)
        Me.grpRapports.Controls.Add(Me.btnRapportSynthèse)
        Me.grpRapports.Controls.Add(Me.lblRapportMétéo)
        Me.grpRapports.Controls.Add(Me.txtRapportMétéo)
        Me.grpRapports.Controls.Add(Me.btnRapportMétéo)
        Me.grpRapports.Location = New System.Drawing.Point(12, 374)
        Me.grpRapports.Name = "grpRapports"
        Me.grpRapports.Size = New System.Drawing.Size(536, 112)
        Me.grpRapports.TabIndex = 3
        Me.grpRapports.TabStop = False
        Me.grpRapports.Text = "Rapports"
        '
        'lblRapportSynthèse
        '
        Me.lblRapportSynthèse.AutoSize = True
        Me.lblRapportSynthèse.Location = New System.Drawing.Point(10, 20)
        Me.lblRapportSynthèse.Name = "lblRapportSynthèse"
        Me.lblRapportSynthèse.TabIndex = 0
        Me.lblRapportSynthèse.Text = "Fichier du rapport synthèse :"
        '
        'txtRapportSynthèse
        '
        Me.txtRapportSynthèse.Location = New System.Drawing.Point(10, 36)
        Me.txtRapportSynthèse.Name = "txtRapportSynthèse"
        Me.txtRapportSynthèse.Size = New System.Drawing.Size(478, 20)
        Me.txtRapportSynthèse.TabIndex = 1
        '
        'btnRapportSynthèse
        '
        Me.btnRapportSynthèse.Location = New System.Drawing.Point(494, 35)
        Me.btnRapportSynthèse.Name = "btnRapportSynthèse"
        Me.btnRapportSynthèse.Size = New System.Drawing.Size(32, 22)
        Me.btnRapportSynthèse.TabIndex = 2
        Me.btnRapportSynthèse.Text = "..."
        '
        'lblRapportMétéo
        '
        Me.lblRapportMétéo.AutoSize = True
        Me.lblRapportMétéo.Location = New System.Drawing.Point(10, 64)
        Me.lblRapportMétéo.Name = "lblRapportMétéo"
        Me.lblRapportMétéo.TabIndex = 3
        Me.lblRapportMétéo.Text = "Fichier du rapport météo :"
        '
        'txtRapportMétéo
        '
        Me.txtRapportMétéo.Location = New System.Drawing.Point(10, 80)
        Me.txtRapportMétéo.Name = "txtRapportMétéo"
        Me.txtRapportMétéo.Size = New System.Drawing.Size(478, 20)
        Me.txtRapportMétéo.TabIndex = 4
        '
        'btnRapportMétéo
        '
        Me.btnRapportMétéo.Location = New System.Drawing.Point(494, 79)
        Me.btnRapportMétéo.Name = "btnRapportMétéo"
        Me.btnRapportMétéo.Size = New System.Drawing.Size(32, 22)
        Me.btnRapportMétéo.TabIndex = 5
        Me.btnRapportMétéo.Text = "..."
        '
        'btnEnregistrer
        '
        Me.btnEnregistrer.Location = New System.Drawing.Point(448, 496)
        Me.btnEnregistrer.Name = "btnEnregistrer"
        Me.btnEnregistrer.Size = New System.Drawing.Size(100, 26)
        Me.btnEnregistrer.TabIndex = 4
        Me.btnEnregistrer.Text = "Enregistrer"
        '
        'dlgFichierRapport
        '
        Me.dlgFichierRapport.DefaultExt = "txt"
        Me.dlgFichierRapport.Filter = "Fichiers texte (*.txt)|*.txt|Tous les fichiers (*.*)|*.*"
        Me.dlgFichierRapport.OverwritePrompt = False
        '
        'FormMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(560, 534)
        Me.Controls.Add(Me.btnEnregistrer)
        Me.Controls.Add(Me.grpRapports)
        Me.Controls.Add(Me.grpGroupesEtStations)
        Me.Controls.Add(Me.grpDossiers)
        Me.Controls.Add(Me.mnuPrincipal)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MainMenuStrip = Me.mnuPrincipal
        Me.MaximizeBox = False
        Me.Name = "FormMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "CIPRA-Pommier Automatique - Configuration"
        Me.mnuPrincipal.ResumeLayout(False)
        Me.mnuPrincipal.PerformLayout()
        Me.grpDossiers.ResumeLayout(False)
        Me.grpDossiers.PerformLayout()
        Me.grpGroupesEtStations.ResumeLayout(False)
        Me.grpRapports.ResumeLayout(False)
        Me.grpRapports.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents mnuPrincipal As System.Windows.Forms.MenuStrip
    Friend WithEvents grpDossiers As System.Windows.Forms.GroupBox
    Friend WithEvents lblDossierCipraIniEtCipraMdb As System.Windows.Forms.Label
    Friend WithEvents txtDossierCipraIniEtCipraMdb As System.Windows.Forms.TextBox
    Friend WithEvents btnDossierCipraIniEtCipraMdb As System.Windows.Forms.Button
    Friend WithEvents lblDossierPrincipalAnnées As System.Windows.Forms.Label
    Friend WithEvents txtDossierPrincipalAnnées As System.Windows.Forms.TextBox
    Friend WithEvents btnDossierPrincipalAnnées As System.Windows.Forms.Button
    Friend WithEvents lblDossierFichNormales As System.Windows.Forms.Label
    Friend WithEvents txtDossierFichNormales As System.Windows.Forms.TextBox
    Friend WithEvents btnDossierFichNormales As System.Windows.Forms.Button
    Friend WithEvents grpGroupesEtStations As System.Windows.Forms.GroupBox
    Friend WithEvents chkLstGroupesEtStations As System.Windows.Forms.CheckedListBox
    Friend WithEvents grpRapports As System.Windows.Forms.GroupBox
    Friend WithEvents lblRapportSynthèse As System.Windows.Forms.Label
    Friend WithEvents txtRapportSynthèse As System.Windows.Forms.TextBox
    Friend WithEvents btnRapportSynthèse As System.Windows.Forms.Button
    Friend WithEvents lblRapportMétéo As System.Windows.Forms.Label
    Friend WithEvents txtRapportMétéo As System.Windows.Forms.TextBox
    Friend WithEvents btnRapportMétéo As System.Windows.Forms.Button
    Friend WithEvents btnEnregistrer As System.Windows.Forms.Button
    Friend WithEvents mnuRapports As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSynthèse As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInsectes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInsecte1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInsecte2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInsecte3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInsecte4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInsecte5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInsecte6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInsecte7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInsecte8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInsecte9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInsecte10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInsecte11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInsecte12 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInsecte13 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMaladies As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMaladie1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMaladie2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMaladie3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAutres As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAutre1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAutre2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuMétéo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDonnéeMétéo1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDonnéeMétéo2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDonnéeMétéo3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDonnéeMétéo4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDonnéeMétéo5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDonnéeMétéo6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDonnéeMétéo7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDonnéeMétéo8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAide As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuÀProposDe As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents dlgDossier As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents dlgFichierRapport As System.Windows.Forms.SaveFileDialog
End Class
