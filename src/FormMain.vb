Imports System.IO

''' <summary>
''' Configuration window (program started with no argument). It shows and saves exactly what
''' Initialisations reads: the three folders, the groups and stations, the synthesis report's
''' items and file, the weather report's items and file. Main has already run Initialisations, so
''' the globals hold the saved settings when the window opens; after a save they hold what was
''' saved.
''' </summary>
Public Class FormMain

    ' Menu items in the order of the settings file's keys (Insecte1..13, Maladie1..3, Autre1..2,
    ' DonnéeMétéo1..8), which is the order MainRapportSynthèse and MainRapportMétéo read them in.
    Private mMnuInsectes() As ToolStripMenuItem
    Private mMnuMaladies() As ToolStripMenuItem
    Private mMnuAutres() As ToolStripMenuItem
    Private mMnuDonnéesMétéo() As ToolStripMenuItem

    ' Folder that the checked list was last read from; the list is read again when it changes.
    Private mDossierCipraLu As String
    ' False when Cipra.mdb could not be read (no folder, missing file, error): the names asked for
    ' are then kept as they were, so that a save does not drop them.
    Private mListeLue As Boolean
    Private mGroupesVoulus() As String
    Private mStationsVoulues() As String

    Private mFormAProposDe As FormAProposDe

    ''' <summary>
    ''' One entry of the checked list: a group or a station of Cipra.mdb for ANNÉE_COURANTE.
    ''' </summary>
    Private Class ÉlémentGroupeOuStation
        Public ReadOnly Nom As String
        Public ReadOnly EstGroupe As Boolean

        Public Sub New(ByVal leNom As String, ByVal estUnGroupe As Boolean)
            Nom = leNom
            EstGroupe = estUnGroupe
        End Sub

        Public Overrides Function ToString() As String
            If EstGroupe Then
                Return "Groupe : " & Nom
            Else
                Return "Station : " & Nom
            End If
        End Function
    End Class

    Private Sub FormMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        mMnuInsectes = New ToolStripMenuItem() {mnuInsecte1, mnuInsecte2, mnuInsecte3, mnuInsecte4, mnuInsecte5, _
            mnuInsecte6, mnuInsecte7, mnuInsecte8, mnuInsecte9, mnuInsecte10, mnuInsecte11, mnuInsecte12, mnuInsecte13}
        mMnuMaladies = New ToolStripMenuItem() {mnuMaladie1, mnuMaladie2, mnuMaladie3}
        mMnuAutres = New ToolStripMenuItem() {mnuAutre1, mnuAutre2}
        mMnuDonnéesMétéo = New ToolStripMenuItem() {mnuDonnéeMétéo1, mnuDonnéeMétéo2, mnuDonnéeMétéo3, mnuDonnéeMétéo4, _
            mnuDonnéeMétéo5, mnuDonnéeMétéo6, mnuDonnéeMétéo7, mnuDonnéeMétéo8}

        AfficherTextes()

        txtDossierCipraIniEtCipraMdb.Text = gstrDossierFichCipraIniEtCipraMdb
        txtDossierPrincipalAnnées.Text = gstrDossierPrincipalAnnées
        txtDossierFichNormales.Text = gstrDossierFichNormales
        txtRapportSynthèse.Text = gstrPathEtNomFichRapportSynthèse
        txtRapportMétéo.Text = gstrPathEtNomFichRapportMétéo

        Dim valeursInsectes() As Boolean = {gblnInsecte1, gblnInsecte2, gblnInsecte3, gblnInsecte4, gblnInsecte5, _
            gblnInsecte6, gblnInsecte7, gblnInsecte8, gblnInsecte9, gblnInsecte10, gblnInsecte11, gblnInsecte12, gblnInsecte13}
        Dim valeursMaladies() As Boolean = {gblnMaladie1, gblnMaladie2, gblnMaladie3}
        Dim valeursAutres() As Boolean = {gblnAutre1, gblnAutre2}
        Dim valeursDonnéesMétéo() As Boolean = {gblnDonnéeMétéo1, gblnDonnéeMétéo2, gblnDonnéeMétéo3, gblnDonnéeMétéo4, _
            gblnDonnéeMétéo5, gblnDonnéeMétéo6, gblnDonnéeMétéo7, gblnDonnéeMétéo8}
        CocherMenus(mMnuInsectes, valeursInsectes)
        CocherMenus(mMnuMaladies, valeursMaladies)
        CocherMenus(mMnuAutres, valeursAutres)
        CocherMenus(mMnuDonnéesMétéo, valeursDonnéesMétéo)

    End Sub

    ''' <summary>
    ''' The list is read once the window is on screen, so that its messages show over it.
    ''' </summary>
    Private Sub FormMain_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        RemplirListeGroupesEtStations(gstrNomsGroupesStationsMétéoSélectionnés, gstrNomsStationsMétéoSélectionnées)
    End Sub

    Private Sub FormMain_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        If mFormAProposDe IsNot Nothing Then mFormAProposDe.Dispose()
    End Sub

    ''' <summary>
    ''' Menu texts from ModuleTraduction. The last three weather items have no text there and keep
    ''' the designer's.
    ''' </summary>
    Private Sub AfficherTextes()

        Dim textesInsectes() As String = {res_POMMIER_CARPO(gintLangue), res_POMMIER_CHARANPRUNE(gintLangue), _
            res_POMMIER_HOPLOCAMPE(gintLangue), res_POMMIER_MINEUSEMARB(gintLangue), res_POMMIER_MOUCHE(gintLangue), _
            res_POMMIER_NOCTUELLEFRUITVERT(gintLangue), res_POMMIER_PUNAISETER(gintLangue), _
            res_POMMIER_SÉSIECORNOUILLER(gintLangue), res_POMMIER_TÉTRAROU(gintLangue), _
            res_POMMIER_TORDBANDESOBL(gintLangue), res_POMMIER_TORDBANDESROU(gintLangue), res_POMMIER_TORD(gintLangue), _
            res_POMMIER_TORD_ORIENT_PÊCHER_MICH(gintLangue)}
        Dim textesMaladies() As String = {res_POMMIER_TAV_MILLS(gintLangue), res_POMMIER_TAV_STARNAUD(gintLangue), _
            res_POMMIER_TAV_AAC_IRDA(gintLangue)}
        Dim textesAutres() As String = {res_POMMIER_PHÉN_MCINTOSH(gintLangue), res_POMMIER_BRUNISSEMENT(gintLangue)}
        Dim textesDonnéesMétéo() As String = {MSG_TEMP_MIN_AIR(gintLangue), MSG_TEMP_MAX_AIR(gintLangue), _
            MSG_TEMP_MOY_AIR(gintLangue), MSG_HUM_REL(gintLangue), MSG_PRÉCIP(gintLangue)}

        For i As Integer = 0 To UBound(textesInsectes) : mMnuInsectes(i).Text = textesInsectes(i) : Next i
        For i As Integer = 0 To UBound(textesMaladies) : mMnuMaladies(i).Text = textesMaladies(i) : Next i
        For i As Integer = 0 To UBound(textesAutres) : mMnuAutres(i).Text = textesAutres(i) : Next i
        For i As Integer = 0 To UBound(textesDonnéesMétéo) : mMnuDonnéesMétéo(i).Text = textesDonnéesMétéo(i) : Next i

        grpGroupesEtStations.Text = "Groupes et stations météo de l'année " & CStr(ANNÉE_COURANTE)

    End Sub

    Private Sub CocherMenus(ByVal menus() As ToolStripMenuItem, ByVal valeurs() As Boolean)
        For i As Integer = 0 To UBound(menus)
            menus(i).Checked = valeurs(i)
        Next i
    End Sub

#Region "Groupes et stations"

    ''' <summary>
    ''' Fills the list with the groups that have stations for ANNÉE_COURANTE, then the stations
    ''' that have file names for ANNÉE_COURANTE, reading Cipra.mdb in the folder shown. The wanted
    ''' names are checked; those that the database does not have are reported, and dropping them
    ''' from the list drops them from the next save.
    ''' </summary>
    Private Sub RemplirListeGroupesEtStations(ByVal nomsGroupesVoulus() As String, ByVal nomsStationsVoulues() As String)

        Dim groupes As New List(Of String)
        Dim stations As New List(Of String)
        Dim dossierLu As String = Trim(txtDossierCipraIniEtCipraMdb.Text)

        chkLstGroupesEtStations.Items.Clear()
        mDossierCipraLu = dossierLu
        mGroupesVoulus = nomsGroupesVoulus
        mStationsVoulues = nomsStationsVoulues
        mListeLue = False
        ' With no folder yet there is nothing to read and nothing to report.
        If dossierLu = "" Then Exit Sub

        If Not LireGroupesEtStations(dossierLu, groupes, stations) Then Exit Sub
        mListeLue = True

        If groupes.Count = 0 And stations.Count = 0 Then
            MsgBox(ResolveResString(MSG_AUCUN_GROUPE_ET_STATION_DANS_CHKLISTBOX(gintLangue), "|1", CStr(ANNÉE_COURANTE)), _
                   MsgBoxStyle.Exclamation, NOM_LOGICIEL)
            Exit Sub
        End If

        For Each nom As String In groupes
            chkLstGroupesEtStations.Items.Add(New ÉlémentGroupeOuStation(nom, True), Contient(nomsGroupesVoulus, nom))
        Next
        For Each nom As String In stations
            chkLstGroupesEtStations.Items.Add(New ÉlémentGroupeOuStation(nom, False), Contient(nomsStationsVoulues, nom))
        Next

        SignalerNomsAbsents(nomsGroupesVoulus, groupes, MSG_GROUPE_INEXISTANT(gintLangue), MSG_GROUPES_INEXISTANTS(gintLangue))
        SignalerNomsAbsents(nomsStationsVoulues, stations, MSG_STATION_INEXISTANTE(gintLangue), MSG_STATIONS_INEXISTANTES(gintLangue))

    End Sub

    ''' <summary>
    ''' Reads the names from Cipra.mdb in dossier. OuvrirBdCipra and VérifierVersionBdCipra take the
    ''' folder from the global, so it is set for the read and put back afterwards: the globals keep
    ''' the saved settings until the next save. Errors are shown by those functions or here.
    ''' </summary>
    Private Function LireGroupesEtStations(ByVal dossier As String, ByVal groupes As List(Of String), ByVal stations As List(Of String)) As Boolean

        Dim dossierEnregistré As String = gstrDossierFichCipraIniEtCipraMdb
        Dim bd As dao.Database = Nothing
        Dim rst As dao.Recordset

        gstrDossierFichCipraIniEtCipraMdb = dossier
        Try
            If Not VérifierVersionBdCipra() Then Return False
            If Not OuvrirBdCipra(bd) Then Return False
            Try
                rst = bd.OpenRecordset("SELECT DISTINCT NomGroupe, Année FROM Groupe, StationParGroupe, NomsFichiersDonnéesMétéo " & _
                    "WHERE Groupe.NoGroupe = StationParGroupe.NoGroupe AND " & _
                    "StationParGroupe.NoStation = NomsFichiersDonnéesMétéo.NoStation ORDER BY NomGroupe", dao.RecordsetTypeEnum.dbOpenSnapshot)
                Do While Not rst.EOF
                    If CInt(rst.Fields("Année").Value) = ANNÉE_COURANTE Then groupes.Add(CStr(rst.Fields("NomGroupe").Value))
                    rst.MoveNext()
                Loop
                rst.Close()

                rst = bd.OpenRecordset("SELECT DISTINCT NomStation, Année FROM StationMétéo INNER JOIN NomsFichiersDonnéesMétéo ON " & _
                    "StationMétéo.NoStation = NomsFichiersDonnéesMétéo.NoStation ORDER BY NomStation", dao.RecordsetTypeEnum.dbOpenSnapshot)
                Do While Not rst.EOF
                    If CInt(rst.Fields("Année").Value) = ANNÉE_COURANTE Then stations.Add(CStr(rst.Fields("NomStation").Value))
                    rst.MoveNext()
                Loop
                rst.Close()
            Catch ex As Exception
                MsgBox(MSG_ERREUR(gintLangue) & vbCrLf & Path.Combine(dossier, gstrNOM_FICH_BD_CIPRA) & vbCrLf & _
                       ResolveResString(MSG_ERREUR_NO(gintLangue), "|1", CStr(Err.Number)) & vbCrLf & ex.Message, _
                       MsgBoxStyle.Critical, NOM_LOGICIEL)
                Return False
            Finally
                FermerBdCipra(bd)
            End Try
        Finally
            gstrDossierFichCipraIniEtCipraMdb = dossierEnregistré
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Shows the wanted names missing from the database, one a line, over the singular or plural
    ''' message.
    ''' </summary>
    Private Sub SignalerNomsAbsents(ByVal nomsVoulus() As String, ByVal nomsPrésents As List(Of String), _
                                    ByVal msgUn As String, ByVal msgPlusieurs As String)

        Dim absents As New List(Of String)

        If nomsVoulus Is Nothing Then Exit Sub
        For Each nom As String In nomsVoulus
            If Not Contient(nomsPrésents.ToArray(), nom) Then absents.Add(nom)
        Next
        If absents.Count = 0 Then Exit Sub

        MsgBox(String.Join(vbCrLf, absents.ToArray()) & vbCrLf & vbCrLf & _
               ResolveResString(If(absents.Count = 1, msgUn, msgPlusieurs), "|1", CStr(ANNÉE_COURANTE)), _
               MsgBoxStyle.Exclamation, NOM_LOGICIEL)

    End Sub

    ''' <summary>
    ''' Names are compared without regard to case, as the database's own comparisons do.
    ''' </summary>
    Private Function Contient(ByVal noms() As String, ByVal nom As String) As Boolean
        If noms Is Nothing Then Return False
        Return Array.Exists(noms, Function(n) String.Equals(n, nom, StringComparison.OrdinalIgnoreCase))
    End Function

    ''' <summary>
    ''' Checked names, groups or stations, in list order; Nothing when none is checked, as
    ''' Initialisations leaves the globals. While the list could not be read, the names asked for.
    ''' </summary>
    Private Function NomsCochés(ByVal groupes As Boolean) As String()
        Dim noms As New List(Of String)
        If Not mListeLue Then Return If(groupes, mGroupesVoulus, mStationsVoulues)
        For Each élément As ÉlémentGroupeOuStation In chkLstGroupesEtStations.CheckedItems
            If élément.EstGroupe = groupes Then noms.Add(élément.Nom)
        Next
        If noms.Count = 0 Then Return Nothing
        Return noms.ToArray()
    End Function

    ''' <summary>
    ''' A new Cipra.mdb folder reads the list again, keeping the names checked so far.
    ''' </summary>
    Private Sub RelireListeSiDossierChangé()
        If Trim(txtDossierCipraIniEtCipraMdb.Text) <> mDossierCipraLu Then
            RemplirListeGroupesEtStations(NomsCochés(True), NomsCochés(False))
        End If
    End Sub

    Private Sub txtDossierCipraIniEtCipraMdb_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDossierCipraIniEtCipraMdb.Validated
        RelireListeSiDossierChangé()
    End Sub

#End Region

#Region "Dialogues"

    Private Sub ChoisirDossier(ByVal txt As TextBox, ByVal lbl As Label)
        dlgDossier.Description = lbl.Text
        dlgDossier.SelectedPath = Trim(txt.Text)
        If dlgDossier.ShowDialog(Me) = DialogResult.OK Then
            txt.Text = dlgDossier.SelectedPath
        End If
    End Sub

    Private Sub btnDossierCipraIniEtCipraMdb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDossierCipraIniEtCipraMdb.Click
        ChoisirDossier(txtDossierCipraIniEtCipraMdb, lblDossierCipraIniEtCipraMdb)
        RelireListeSiDossierChangé()
    End Sub

    Private Sub btnDossierPrincipalAnnées_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDossierPrincipalAnnées.Click
        ChoisirDossier(txtDossierPrincipalAnnées, lblDossierPrincipalAnnées)
    End Sub

    Private Sub btnDossierFichNormales_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDossierFichNormales.Click
        ChoisirDossier(txtDossierFichNormales, lblDossierFichNormales)
    End Sub

    ''' <summary>
    ''' Starts in the report's folder when it exists, otherwise in gstrDossierParDéfautPourRapports.
    ''' </summary>
    Private Sub ChoisirFichierRapport(ByVal txt As TextBox, ByVal lbl As Label)

        Dim chemin As String = Trim(txt.Text)
        Dim dossier As String = ""

        dlgFichierRapport.Title = lbl.Text
        dlgFichierRapport.FileName = ""
        If chemin <> "" Then
            Try
                dossier = Path.GetDirectoryName(chemin)
                dlgFichierRapport.FileName = Path.GetFileName(chemin)
            Catch ex As ArgumentException
                dossier = ""
            End Try
        End If
        If dossier <> "" AndAlso Directory.Exists(dossier) Then
            dlgFichierRapport.InitialDirectory = dossier
        Else
            dlgFichierRapport.InitialDirectory = gstrDossierParDéfautPourRapports
        End If

        If dlgFichierRapport.ShowDialog(Me) = DialogResult.OK Then
            txt.Text = dlgFichierRapport.FileName
        End If

    End Sub

    Private Sub btnRapportSynthèse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRapportSynthèse.Click
        ChoisirFichierRapport(txtRapportSynthèse, lblRapportSynthèse)
    End Sub

    Private Sub btnRapportMétéo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRapportMétéo.Click
        ChoisirFichierRapport(txtRapportMétéo, lblRapportMétéo)
    End Sub

    Private Sub mnuÀProposDe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuÀProposDe.Click
        ' FormAProposDe hides itself on OK, so one instance serves every showing.
        If mFormAProposDe Is Nothing Then mFormAProposDe = New FormAProposDe
        mFormAProposDe.ShowDialog(Me)
    End Sub

#End Region

#Region "Enregistrer"

    ''' <summary>
    ''' Writes every setting, stopping at the first failed write, then puts the same values in the
    ''' globals. Values are trimmed because the settings file gives them back trimmed.
    ''' </summary>
    Private Sub btnEnregistrer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEnregistrer.Click

        Dim dossierCipra As String = Trim(txtDossierCipraIniEtCipraMdb.Text)
        Dim dossierAnnées As String = Trim(txtDossierPrincipalAnnées.Text)
        Dim dossierNormales As String = Trim(txtDossierFichNormales.Text)
        Dim rapportSynthèse As String = Trim(txtRapportSynthèse.Text)
        Dim rapportMétéo As String = Trim(txtRapportMétéo.Text)
        Dim groupes() As String
        Dim stations() As String
        Dim réussite As Boolean

        ' The list must be the one of the folder being saved.
        RelireListeSiDossierChangé()
        groupes = NomsCochés(True)
        stations = NomsCochés(False)

        réussite = FichIniÉcrireValeurDossierCipraIniEtCipraMdb(dossierCipra)
        If réussite Then réussite = FichIniÉcrireValeurDossierPrincipalAnnées(dossierAnnées)
        If réussite Then réussite = FichIniÉcrireValeurDossierFichNormales(dossierNormales)

        If réussite Then réussite = FichIniSupprimerToutesLesValeursGroupeStationsMétéo()
        If réussite AndAlso groupes IsNot Nothing Then
            For i As Integer = 0 To UBound(groupes)
                If réussite Then réussite = FichIniÉcrireValeurGroupeStationsMétéo(i + 1, groupes(i))
            Next i
        End If
        If réussite Then réussite = FichIniSupprimerToutesLesValeursStationMétéo()
        If réussite AndAlso stations IsNot Nothing Then
            For i As Integer = 0 To UBound(stations)
                If réussite Then réussite = FichIniÉcrireValeurStationMétéo(i + 1, stations(i))
            Next i
        End If

        For i As Integer = 0 To UBound(mMnuInsectes)
            If réussite Then réussite = FichIniÉcrireValeurInsecte(i + 1, mMnuInsectes(i).Checked)
        Next i
        For i As Integer = 0 To UBound(mMnuMaladies)
            If réussite Then réussite = FichIniÉcrireValeurMaladie(i + 1, mMnuMaladies(i).Checked)
        Next i
        For i As Integer = 0 To UBound(mMnuAutres)
            If réussite Then réussite = FichIniÉcrireValeurAutre(i + 1, mMnuAutres(i).Checked)
        Next i
        If réussite Then réussite = FichIniÉcrireValeurDossierEtNomFichierRapportSynthèse(rapportSynthèse)

        For i As Integer = 0 To UBound(mMnuDonnéesMétéo)
            If réussite Then réussite = FichIniÉcrireValeurDonnéeMétéo(i + 1, mMnuDonnéesMétéo(i).Checked)
        Next i
        If réussite Then réussite = FichIniÉcrireValeurDossierEtNomFichierRapportMétéo(rapportMétéo)

        If Not réussite Then
            MsgBox(MSG_ERREUR(gintLangue) & vbCrLf & PathEtNomFichierIni() & vbCrLf & _
                   MSG_ERREUR_FONCTION_API_WRITEPRIVATEPROFILESTRING(gintLangue), MsgBoxStyle.Critical, NOM_LOGICIEL)
            Exit Sub
        End If

        gstrDossierFichCipraIniEtCipraMdb = dossierCipra
        gstrDossierPrincipalAnnées = dossierAnnées
        gstrDossierFichNormales = dossierNormales
        gstrNomsGroupesStationsMétéoSélectionnés = groupes
        gstrNomsStationsMétéoSélectionnées = stations

        gblnInsecte1 = mnuInsecte1.Checked : gblnInsecte2 = mnuInsecte2.Checked : gblnInsecte3 = mnuInsecte3.Checked
        gblnInsecte4 = mnuInsecte4.Checked : gblnInsecte5 = mnuInsecte5.Checked : gblnInsecte6 = mnuInsecte6.Checked
        gblnInsecte7 = mnuInsecte7.Checked : gblnInsecte8 = mnuInsecte8.Checked : gblnInsecte9 = mnuInsecte9.Checked
        gblnInsecte10 = mnuInsecte10.Checked : gblnInsecte11 = mnuInsecte11.Checked : gblnInsecte12 = mnuInsecte12.Checked
        gblnInsecte13 = mnuInsecte13.Checked
        gblnMaladie1 = mnuMaladie1.Checked : gblnMaladie2 = mnuMaladie2.Checked : gblnMaladie3 = mnuMaladie3.Checked
        gblnAutre1 = mnuAutre1.Checked : gblnAutre2 = mnuAutre2.Checked
        gstrPathEtNomFichRapportSynthèse = rapportSynthèse

        gblnDonnéeMétéo1 = mnuDonnéeMétéo1.Checked : gblnDonnéeMétéo2 = mnuDonnéeMétéo2.Checked
        gblnDonnéeMétéo3 = mnuDonnéeMétéo3.Checked : gblnDonnéeMétéo4 = mnuDonnéeMétéo4.Checked
        gblnDonnéeMétéo5 = mnuDonnéeMétéo5.Checked : gblnDonnéeMétéo6 = mnuDonnéeMétéo6.Checked
        gblnDonnéeMétéo7 = mnuDonnéeMétéo7.Checked : gblnDonnéeMétéo8 = mnuDonnéeMétéo8.Checked
        gstrPathEtNomFichRapportMétéo = rapportMétéo

        txtDossierCipraIniEtCipraMdb.Text = dossierCipra
        txtDossierPrincipalAnnées.Text = dossierAnnées
        txtDossierFichNormales.Text = dossierNormales
        txtRapportSynthèse.Text = rapportSynthèse
        txtRapportMétéo.Text = rapportMétéo

    End Sub

#End Region

End Class
