Imports System.Diagnostics
Imports System.IO
Imports System.Text
Imports CipraPommierAutomatique
Imports Xunit

''' <summary>The command line, and configuration mode: the settings file and the main window.</summary>
Public Class ConfigurationTests

    ''' <summary>
    ''' Runs the built program under mono from the test's base folder, with the argument after the
    ''' quoted path. Without shell execute, the child inherits this process's environment, including
    ''' the XDG_DATA_HOME set by NouveauDossier.
    ''' </summary>
    Private Function Démarrer(ByVal argument As String) As Process
        Dim info As New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "CipraPommierAutomatique.exe") & """ " & argument)
        info.UseShellExecute = False
        Return Process.Start(info)
    End Function

    ''' <summary>
    ''' For "/x" and "/?", the program must still be running after 8 seconds with no settings file.
    ''' With an empty argument it also keeps running, but the file appears; that is what tells
    ''' configuration mode apart from the syntax message.
    ''' </summary>
    <Fact>
    Public Sub UnArgumentInvalideAfficheLaSyntaxeSansDémarrerLeMode()
        NouveauDossier()
        Dim fichierIni As String = PathEtNomFichierIni()
        For Each argument As String In {"/x", "/?"}
            Using p As Process = Démarrer(argument)
                ' The message box holds the program; configuration mode would have written the settings.
                Assert.False(p.WaitForExit(8000))
                Assert.False(File.Exists(fichierIni))
                ' Disposing the Process object does not stop the program, so each run is killed
                ' before the next argument.
                p.Kill()
            End Using
        Next
        Using p As Process = Démarrer("")
            Assert.False(p.WaitForExit(8000))
            p.Kill()
        End Using
        Assert.True(File.Exists(fichierIni))
    End Sub

    ''' <summary>
    ''' Same steps as DémarrerModeAutomatique but with manual-mode flags, no log and no execution
    ''' window. Clearing both selections keeps values left by an earlier test out of what
    ''' Initialisations reads.
    ''' </summary>
    Private Function InitialisationsModeConfiguration() As Boolean
        gintLangue = FRANCAIS
        gblnModeAutomatique = False
        gblnModeManuel = True
        gstrNomsGroupesStationsMétéoSélectionnés = Nothing
        gstrNomsStationsMétéoSélectionnées = Nothing
        InitTraductionTextesEtMessages()
        CréerDossierPourLesDonnéesDeLApplication()
        Return Initialisations()
    End Function

    ''' <summary>
    ''' In an empty folder, the first call must write the defaults, with the Identification lines
    ''' consecutive and CRLF-ended. A second call must then accept the file it just wrote.
    ''' </summary>
    <Fact>
    Public Sub LePremierDémarrageÉcritLesRéglagesParDéfautQuiSontEnsuiteReconnus()
        NouveauDossier()
        Assert.True(InitialisationsModeConfiguration())
        Dim texte As String = File.ReadAllText(PathEtNomFichierIni(), Encoding.GetEncoding(1252))
        Assert.Contains("[Identification]" & vbCrLf & "Application=CipraPommierAutomatique" & vbCrLf & "Code=1", texte)
        Assert.Contains("[Rapport synthèse]", texte)
        Assert.True(gblnInsecte13 And gblnMaladie3 And gblnAutre2 And gblnDonnéeMétéo8)
        Assert.True(InitialisationsModeConfiguration())

        ' Another application's file is not taken for this one's.
        FichIniÉcrireValeurApplication("AutreLogiciel")
        Assert.False(DémarrerModeAutomatique())
        Assert.Contains(MSG_FICHIER_FORMAT_NON_RECONNU(FRANCAIS), TerminerModeAutomatique())
    End Sub

    <Fact>
    Public Sub LaFenêtrePrincipaleEnregistreCeQuiEstCochéEtLeRelitAuDémarrageSuivant()
        Dim dossier As String = Préparer()
        Assert.True(InitialisationsModeConfiguration())
        Using f As New FormMain
            f.Show()
            ' Lets pending window messages run before the controls are read.
            System.Windows.Forms.Application.DoEvents()
            ' Group Estrie and station Compton have rows for last year only and are left out.
            Dim noms As List(Of String) = f.chkLstGroupesEtStations.Items.Cast(Of Object).Select(Function(o) o.ToString()).ToList()
            Assert.Equal({"Groupe : Capitale-Nationale", "Groupe : Montérégie", "Station : Dunham", "Station : Frelighsburg", _
                          "Station : L'Île-d'Orléans", "Station : Mont-Saint-Hilaire"}, noms)
            ' Indices 1 and 4 are Groupe : Montérégie and Station : L'Île-d'Orléans in the list
            ' above.
            Assert.Equal({1, 4}, f.chkLstGroupesEtStations.CheckedIndices.Cast(Of Integer))
            ' This leaves Frelighsburg and L'Île-d'Orléans checked, both stations. After
            ' reloading, the group selection is Nothing and the two names come back without their
            ' "Station : " prefix.
            f.chkLstGroupesEtStations.SetItemChecked(1, False)
            f.chkLstGroupesEtStations.SetItemChecked(3, True)
            f.mnuMaladie2.Checked = False
            f.txtRapportMétéo.Text = Path.Combine(dossier, "météo.txt")
            f.btnEnregistrer.PerformClick()
        End Using
        Assert.True(InitialisationsModeConfiguration())
        Assert.Null(gstrNomsGroupesStationsMétéoSélectionnés)
        Assert.Equal({"Frelighsburg", "L'Île-d'Orléans"}, gstrNomsStationsMétéoSélectionnées)
        Assert.False(gblnMaladie2)
        Assert.True(gblnMaladie3)
        Assert.Equal(Path.Combine(dossier, "météo.txt"), gstrPathEtNomFichRapportMétéo)
        Assert.Equal(Path.Combine(dossier, "hote"), gstrDossierFichCipraIniEtCipraMdb)

        ' Only checks that the version label starts with "Version " and that an icon image is
        ' loaded.
        Using aPropos As New FormAProposDe
            aPropos.Show()
            Assert.StartsWith("Version ", aPropos.lblVersion.Text)
            Assert.NotNull(aPropos.picIconeApplication.Image)
        End Using
    End Sub

End Class
