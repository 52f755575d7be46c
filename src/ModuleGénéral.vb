' Holds the program's shared state and its startup path. Main reads the command line, selects
' manual or automatic mode, and calls Initialisations, which loads ini settings into the
' module-level variables that the rest of the program reads. In automatic mode the log is trimmed
' and opened and a progress window is created; after a successful initialisation the validation
' and report steps run in a fixed order, and then the log is closed. The module also defines
' fixed-layout records for weather and forecast files, bounds for each weather variable, and
' helpers for interpolation, leap years, year limits and language-dependent date text.
Option Explicit On 
Option Strict On

Imports System.IO
Imports System.Environment


Module ModuleGénéral

    ''' <summary>
    ''' Codes for the weather variables, numbered without gaps from 0 to 19. Zero means that no
    ''' variable is selected; gintMétéo holds one of these codes.
    ''' </summary>
    Public Enum EnumMétéo As Integer
        gintAUCUN_MÉTÉO = 0
        gintTEMP_MAX_AIR = 1
        gintTEMP_MIN_AIR = 2
        gintTEMP_MOY_AIR = 3
        gintHUMIDITÉ = 4
        gintQTÉ_PRÉCIPIT = 5
        gintPROB_PRÉCIPIT = 6
        gintHRE_MINUTE_DÉBUT_PLUIE = 7
        gintSOLEIL = 8
        gintNUAGE = 9
        gintTEMP_AIR_5_CM = 10
        gintTEMP_SOL_5_CM = 11
        gintTEMP_SOL_10_CM = 12
        gintTEMP_SOL_20_CM = 13
        gintTEMP_SOL_50_CM = 14
        gintVITESSE_VENT = 15
        gintDIRECTION_VENT = 16
        gintPRESSION_ATMOS = 17
        gintMOUILLURE_FEUILLAGE_INDICE_RELATIF = 18
        gintMOUILLURE_FEUILLAGE_MIN_AU_DESSUS_SEUIL = 19
    End Enum


    ''' <summary>
    ''' Index values for gintLangue. The message and month-name tables are indexed by them, so the
    ''' value 0 gives French text and 1 gives English text.
    ''' </summary>
    Public Const FRANCAIS As Integer = 0
    Public Const ENGLISH As Integer = 1

    Public Const NOM_LOGICIEL As String = "CIPRA-Pommier Automatique"

    Public Const gstrSIGNATURE_FICH_CIPRA_POMMIER_AUTOMATIQUE As String = "CipraPommierAutomatique"

    Public Const gstrSIGNATURE_FICH_CIPRA As String = "CIPRA"
    Public Const gstrNOM_FICH_BD_CIPRA As String = "Cipra.mdb"
    Public Const gstrMOT_DE_PASSE_BD_CIPRA As String = "<MOT_DE_PASSE_BD>"

    Public Const gstrCODE_MÉTÉO As String = "M"
    Public Const gstrCODE_PRÉVMÉTÉO As String = "P"
    Public Const gstrCODE_NORMALES As String = "N"

    Public ANNÉE_COURANTE As Integer

    Public gintLangue As Integer

    ''' <summary>
    ''' One DAO engine object, created when the module is first used and shared by all code that
    ''' needs it.
    ''' </summary>
    Friend gDBEngine As New dao.DBEngine

    Private Const SOUS_DOSSIER_TORLELIN_ET_NOM_PROGRAMME As String = "TORLELIN\CipraPommierAutomatique"

    ''' <summary>
    ''' Set only by Main in automatic mode, and Nothing otherwise.
    ''' </summary>
    Friend gFormExécutionAutomatique As FormExécutionAutomatique


    Public gstrDossierPrincipal As String
    Public gstrDossierFichCipraIniEtCipraMdb As String
    Public gstrDossierPrincipalAnnées As String
    Public gstrDossierFichNormales As String

    ''' <summary>
    ''' Station descriptions for the stations chosen by the user. Each element keeps the station's
    ''' location, time zone and the names of its downloaded, converted, forecast and normals files
    ''' together.
    ''' </summary>
    Public gTabStationsMétéoChoisies As stationMétéo()

    Public gstrDossierAnnée As String
    Public gstrDossierParDéfautPourRapports As String
    Public gstrPathEtNomFichRapportSynthèse As String
    Public gstrPathEtNomFichRapportMétéo As String

    ''' <summary>
    ''' Both name arrays are filled by Initialisations from consecutive numbered ini entries. Each
    ''' stays Nothing when the first entry is empty.
    ''' </summary>
    Public gstrNomsStationsMétéoSélectionnées() As String
    Public gstrNomsGroupesStationsMétéoSélectionnés() As String

    ''' <summary>
    ''' Each flag is read from the ini file by its index (1 to 13, 1 to 3, 1 to 2) in
    ''' Initialisations, so the number in a flag's name matches that index.
    ''' </summary>
    Public gblnInsecte1, gblnInsecte2, gblnInsecte3, gblnInsecte4, gblnInsecte5, gblnInsecte6, gblnInsecte7 As Boolean
    Public gblnInsecte8, gblnInsecte9, gblnInsecte10, gblnInsecte11, gblnInsecte12, gblnInsecte13 As Boolean
    Public gblnMaladie1, gblnMaladie2, gblnMaladie3 As Boolean
    Public gblnAutre1, gblnAutre2 As Boolean

    ''' <summary>
    ''' Flags 1 to 8 are read by index in the same way, from the weather-report entries of the ini
    ''' file.
    ''' </summary>
    Public gblnDonnéeMétéo1, gblnDonnéeMétéo2, gblnDonnéeMétéo3, gblnDonnéeMétéo4, gblnDonnéeMétéo5, gblnDonnéeMétéo6 As Boolean
    Public gblnDonnéeMétéo7, gblnDonnéeMétéo8 As Boolean

    ''' <summary>
    ''' Main always sets these two flags to opposite values, and code tests whichever one reads
    ''' better.
    ''' </summary>
    Public gblnModeAutomatique As Boolean
    Public gblnModeManuel As Boolean

    Public gintMétéo As EnumMétéo

    Public Const gintCODE_STATION_MÉTÉO_CAPTEUR_INEXISTANT As Integer = -991

    ''' <summary>
    ''' Lower and upper bound for each weather variable, paired MIN and MAX, in the unit given in
    ''' the constant's name.
    ''' </summary>
    Public Const TEMP_AIR_CELSIUS_MIN As Single = -50
    Public Const TEMP_AIR_CELSIUS_MAX As Single = 45

    Public Const HUM_POURCENT_MIN As Single = 0.1!
    Public Const HUM_POURCENT_MAX As Single = 100

    Public Const QTÉ_PRÉC_MM_MIN As Single = 0
    Public Const QTÉ_PRÉC_MM_MAX As Single = 75

    Public Const SOLEIL_KJM2POUR1HEURE_MIN As Single = 0
    Public Const SOLEIL_KJM2POUR1HEURE_MAX As Single = 3750

    Public Const TEMP_SOL_CELSIUS_MIN As Single = -35
    Public Const TEMP_SOL_CELSIUS_MAX As Single = 35

    Public Const VITES_VENT_KMH_MIN As Single = 0
    Public Const VITES_VENT_KMH_MAX As Single = 100

    Public Const DIRECTION_VENT_DEGRÉS_MIN As Single = 0
    Public Const DIRECTION_VENT_DEGRÉS_MAX As Single = 360

    Public Const PRESSION_ATMOS_KPA_MIN As Single = 80
    Public Const PRESSION_ATMOS_KPA_MAX As Single = 120

    Public Const MOUILLURE_FEUILLAGE_INDICE_RELATIF_MIN As Single = 0
    Public Const MOUILLURE_FEUILLAGE_INDICE_RELATIF_MAX As Single = 1

    Public Const MOUILLURE_FEUILLAGE_NB_MIN_AU_DESSUS_SEUIL_MIN As Single = 0
    Public Const MOUILLURE_FEUILLAGE_NB_MIN_AU_DESSUS_SEUIL_MAX As Single = 60

    Public Const PROB_PRÉC_POURCENT_MIN As Single = 0
    Public Const PROB_PRÉC_POURCENT_MAX As Single = 100

    Public Const OPACITÉ_MIN As Single = 0
    Public Const OPACITÉ_MAX As Single = 10

    ''' <summary>
    ''' Counting 8 bytes for a Date, 4 for a Single and 2 for a Short, the fields of one hourly
    ''' weather record add up to 80 bytes.
    ''' </summary>
    Public Structure enrFichMétéoCipra
        Dim dateHeure As Date
        Dim températureMaxAir As Single
        Dim températureMinAir As Single
        Dim températureMoyAir As Single
        Dim humiditéRelative As Single
        Dim précipitations As Single
        Dim débutPluieHeureMinute As Short
        Dim radiationSolaire As Single
        Dim températureAir5cm As Single
        Dim températureDuSol5cm As Single
        Dim températureDuSol10cm As Single
        Dim températureDuSol20cm As Single
        Dim températureDuSol50cm As Single
        Dim vitesseVent As Single
        Dim directionVent As Single
        Dim pressionAtmos As Single
        Dim mouillureFeuillageIndiceRelatif As Single
        Dim mouillureFeuillageNbMinAuDessusSeuil As Short
        Dim réservé1 As Single
        Dim réservé2 As Single
    End Structure

    ''' <summary>
    ''' The five-character and one-character strings hold the file signature and the data-type code
    ''' (M, P or N). The 52-character padding brings the header to 80 bytes, the same length as
    ''' enrFichMétéoCipra.
    ''' </summary>
    Public Structure enrEntêteFichMétéoCipra
        <VBFixedString(5)> Public laSignature As String
        <VBFixedString(1)> Public typeDonnées As String
        Dim versionFichier As Short
        Dim année As Short
        Dim dateHeureDébut As Date
        Dim dateHeureFin As Date
        Dim codeStation As Short
        <VBFixedString(52)> Public bidon As String
    End Structure

    ''' <summary>
    ''' Counting the Date and twelve Singles gives 56 bytes per forecast record. The fields named
    ''' bidon only take up space.
    ''' </summary>
    Public Structure enrFichPrévMétéoCipra
        Dim dateHeure As Date
        Dim températureMaxAir As Single
        Dim températureMinAir As Single
        Dim températureMoyAir As Single
        Dim humiditéRelative As Single
        Dim précipitations As Single
        Dim probPréc As Single
        Dim bidon1 As Single
        Dim couvertureNuageuse As Single
        Dim bidon2 As Single
        Dim bidon3 As Single
        Dim bidon4 As Single
        Dim vitesseVent As Single
    End Structure

    ''' <summary>
    ''' With its 30-character padding the forecast header also adds up to 56 bytes, the same length
    ''' as enrFichPrévMétéoCipra.
    ''' </summary>
    Public Structure enrEntêteFichPrévMétéoCipra
        <VBFixedString(5)> Public laSignature As String
        <VBFixedString(1)> Public typeDonnées As String
        Dim versionFichier As Short
        Dim année As Short
        Dim dateHeureDébut As Date
        Dim dateHeureFin As Date
        <VBFixedString(30)> Public bidon As String
    End Structure

    Public Structure stationPrévMétéo
        Dim fuseauHoraire As Single
        Dim nomFichPrévMétéoDownloadé As String
        Dim nomFichPrévMétéoCipra As String
    End Structure

    Public Structure stationMétéo
        Dim nomStation As String
        Dim latitude As Single
        Dim longitude As Single
        Dim altitude As Single
        Dim fuseauHoraire As Single
        Dim nomFichMétéoDownloadé As String
        Dim nomFichMétéoCipra As String
        Dim nomFichPrévMétéoDownloadé As String
        Dim nomFichPrévMétéoCipra As String
        Dim nomFichNormales As String
    End Structure

    ''' <summary>
    ''' Loads the ini settings in a fixed order and returns False at the first fatal problem.
    ''' Problems are fatal only in automatic mode, where they are logged with a hint message. In
    ''' manual mode, empty values are kept and the function still returns True unless
    ''' FichIniVérifierVersion fails.
    ''' </summary>
    Function Initialisations() As Boolean

        Dim strMessage As String

        'ANNÉE COURANTE (utilisée par les rapports, fenêtre choix de stations)
        With Now
            ' The year is read from the system clock once. The year folder created at the end of
            ' this function is named after it.
            ANNÉE_COURANTE = .Year
        End With

        If gblnModeAutomatique Then
            ' gFormExécutionAutomatique exists only in automatic mode, because Main creates it
            ' before this call. Every use of it must therefore stay behind gblnModeAutomatique.
            gFormExécutionAutomatique.Label1.Text = MSG_INITIALISATION(gintLangue)
            gFormExécutionAutomatique.Label2.Text = ""
            ' DoEvents lets pending window messages run, and Refresh repaints, so the new label
            ' text is visible while the rest of this function keeps the UI thread busy.
            System.Windows.Forms.Application.DoEvents()
            gFormExécutionAutomatique.Refresh()
        End If


        If gblnModeAutomatique Then
            strMessage = MSG_INITIALISATION(gintLangue)
            ÉcrireTexteDansFichierLog(strMessage)
        End If

        'LIRE CipraPommierÀAutomatique.INI ET INITIALISER VARIABLES
        '----------------------------------------------------------

        If gblnModeManuel Then
            ' In manual mode, the user's Documents folder is the starting folder for reports.
            gstrDossierParDéfautPourRapports = GetFolderPath(Environment.SpecialFolder.Personal)
        End If

        'Version CipraPommierAutomatique.ini 
        '-----------------------------------
        If Not FichIniVérifierVersion() Then
            Return False
        End If

        'DossierFichCipraIniEtCipraMdb
        '------------------------------
        gstrDossierFichCipraIniEtCipraMdb = FichIniLireValeurDossierCipraIniEtCipraMdb()
        If gblnModeAutomatique Then
            ' An empty value means the ini entry is missing or blank. Automatic mode cannot
            ' continue without the folder.
            If gstrDossierFichCipraIniEtCipraMdb = "" Then
                strMessage = MSG_ERREUR(gintLangue)
                strMessage &= vbCrLf & MSG_VEUILLEZ_DÉMARRER_Msg1(gintLangue)
                ÉcrireTexteDansFichierLog(strMessage)
                ÉcrireSéparateurMsgDansFichierLog()
                Return False
            End If
            ' ChDir is used only to test that the folder exists; a failure jumps to
            ' ErreurDossierCipra, which logs the error and returns False. The error trap is cleared
            ' before the next ChDir, which restores the current directory to the program folder.
            On Error GoTo ErreurDossierCipra
            ChDir(gstrDossierFichCipraIniEtCipraMdb)
            On Error GoTo 0
            ChDir(gstrDossierPrincipal)
        End If


        'DossierPrincipalAnnées
        '----------------------
        gstrDossierPrincipalAnnées = FichIniLireValeurDossierPrincipalAnnées()
        If gblnModeAutomatique Then
            If gstrDossierPrincipalAnnées = "" Then
                strMessage = MSG_ERREUR(gintLangue)
                strMessage &= vbCrLf & (MSG_VEUILLEZ_DÉMARRER_Msg2(gintLangue))
                ÉcrireTexteDansFichierLog(strMessage)
                ÉcrireSéparateurMsgDansFichierLog()
                Return False
            End If
            ' Same existence test as above for the years folder, with errors sent to
            ' ErreurDossierAnnées.
            On Error GoTo ErreurDossierAnnées
            ChDir(gstrDossierPrincipalAnnées)
            On Error GoTo 0
            ChDir(gstrDossierPrincipal)
        End If

        'DossierFichNormales
        '-------------------
        gstrDossierFichNormales = FichIniLireValeurDossierFichNormales()
        If gblnModeAutomatique Then
            If gstrDossierFichNormales = "" Then
                strMessage = MSG_ERREUR(gintLangue)
                strMessage &= vbCrLf & (MSG_VEUILLEZ_DÉMARRER_Msg3(gintLangue))
                ÉcrireTexteDansFichierLog(strMessage)
                ÉcrireSéparateurMsgDansFichierLog()
                Return False
            End If
            ' Same existence test as above for the normals folder, with errors sent to
            ' ErreurDossierNormales.
            On Error GoTo ErreurDossierNormales
            ChDir(gstrDossierFichNormales)
            On Error GoTo 0
            ChDir(gstrDossierPrincipal)
        End If

        Dim no0 As Integer
        Dim no1 As Integer
        Dim strNomGroupeDeStation As String
        Dim strNomStationMétéo As String

        'Groupes de stations
        '-------------------

        no1 = 1
manque_un_groupe:
        strNomGroupeDeStation = FichIniLireValeurGroupeStationsMétéo(no1)
        If Not (strNomGroupeDeStation = "") Then
            ReDim Preserve gstrNomsGroupesStationsMétéoSélectionnés(no1 - 1)
            gstrNomsGroupesStationsMétéoSélectionnés(no1 - 1) = strNomGroupeDeStation
            no1 += 1
            GoTo manque_un_groupe
        End If
        ' no0 keeps the group count because no1 is reused as the station counter just below.
        If gstrNomsGroupesStationsMétéoSélectionnés Is Nothing Then
            no0 = 0
        Else
            no0 = gstrNomsGroupesStationsMétéoSélectionnés.GetLength(0)
        End If

        'Stations
        '--------

        no1 = 1
manque_une_station:
        strNomStationMétéo = FichIniLireValeurStationMétéo(no1)
        If Not (strNomStationMétéo = "") Then
            ReDim Preserve gstrNomsStationsMétéoSélectionnées(no1 - 1)
            gstrNomsStationsMétéoSélectionnées(no1 - 1) = strNomStationMétéo
            no1 += 1
            GoTo manque_une_station
        End If
        ' no1 now changes from a loop counter to the station count.
        If gstrNomsStationsMétéoSélectionnées Is Nothing Then
            no1 = 0
        Else
            no1 = gstrNomsStationsMétéoSélectionnées.GetLength(0)
        End If

        If gblnModeAutomatique Then
            ' Automatic mode needs at least one group or one station. Either one is enough.
            If no0 = 0 And no1 = 0 Then
                strMessage = MSG_ERREUR(gintLangue)
                strMessage &= vbCrLf & (MSG_VEUILLEZ_DÉMARRER_Msg4(gintLangue))
                ÉcrireTexteDansFichierLog(strMessage)
                ÉcrireSéparateurMsgDansFichierLog()
                Return False
            End If
        End If

        'SOUS-MENU INSECTES
        '******************

        gblnInsecte1 = FichIniLireValeurInsecte(1)
        gblnInsecte2 = FichIniLireValeurInsecte(2)
        gblnInsecte3 = FichIniLireValeurInsecte(3)
        gblnInsecte4 = FichIniLireValeurInsecte(4)
        gblnInsecte5 = FichIniLireValeurInsecte(5)
        gblnInsecte6 = FichIniLireValeurInsecte(6)
        gblnInsecte7 = FichIniLireValeurInsecte(7)
        gblnInsecte8 = FichIniLireValeurInsecte(8)
        gblnInsecte9 = FichIniLireValeurInsecte(9)
        gblnInsecte10 = FichIniLireValeurInsecte(10)
        gblnInsecte11 = FichIniLireValeurInsecte(11)
        gblnInsecte12 = FichIniLireValeurInsecte(12)
        gblnInsecte13 = FichIniLireValeurInsecte(13)

        'SOUS-MENU MALADIES
        '******************

        gblnMaladie1 = FichIniLireValeurMaladie(1)
        gblnMaladie2 = FichIniLireValeurMaladie(2)
        gblnMaladie3 = FichIniLireValeurMaladie(3)

        'SOUS-MENU AUTRES
        '****************

        gblnAutre1 = FichIniLireValeurAutre(1)
        gblnAutre2 = FichIniLireValeurAutre(2)

        'RapportSynthèse
        '-------------------

        gstrPathEtNomFichRapportSynthèse = FichIniLireValeurDossierEtNomFichierRapportSynthèse()
        If gblnModeAutomatique Then
            If gstrPathEtNomFichRapportSynthèse = "" Then
                strMessage = MSG_ERREUR(gintLangue)
                strMessage &= vbCrLf & (MSG_VEUILLEZ_DÉMARRER_Msg5(gintLangue))
                ÉcrireTexteDansFichierLog(strMessage)
                ÉcrireSéparateurMsgDansFichierLog()
                Return False
            End If
        End If

        'SOUS-MENU RAPPORTS>MÉTÉO
        '************************

        gblnDonnéeMétéo1 = FichIniLireValeurDonnéeMétéo(1)
        gblnDonnéeMétéo2 = FichIniLireValeurDonnéeMétéo(2)
        gblnDonnéeMétéo3 = FichIniLireValeurDonnéeMétéo(3)
        gblnDonnéeMétéo4 = FichIniLireValeurDonnéeMétéo(4)
        gblnDonnéeMétéo5 = FichIniLireValeurDonnéeMétéo(5)
        gblnDonnéeMétéo6 = FichIniLireValeurDonnéeMétéo(6)
        gblnDonnéeMétéo7 = FichIniLireValeurDonnéeMétéo(7)
        gblnDonnéeMétéo8 = FichIniLireValeurDonnéeMétéo(8)

        'RapportMétéo
        '------------------------

        gstrPathEtNomFichRapportMétéo = FichIniLireValeurDossierEtNomFichierRapportMétéo()
        If gblnModeAutomatique Then
            If gstrPathEtNomFichRapportMétéo = "" Then
                strMessage = MSG_ERREUR(gintLangue)
                strMessage &= vbCrLf & (MSG_VEUILLEZ_DÉMARRER_Msg6(gintLangue))
                ÉcrireTexteDansFichierLog(strMessage)
                ÉcrireSéparateurMsgDansFichierLog()
                Return False
            End If
        End If

        'LIRE CipraÀAutomatique.INI ET INITIALISER VARIABLES
        '---------------------------------------------------

        If gblnModeAutomatique Then
            ' The second ini version check applies only to automatic mode, which is the only mode
            ' that reads the data folders checked above.
            If Not FichCipraIniVérifierVersion() Then
                Return False
            End If
        End If


        If gblnModeAutomatique Then
            ' The output folder is named after the current year. CreateDirectory also creates
            ' missing parent folders and does nothing if the folder already exists, so a failure
            ' here comes from access or path errors and is sent to ErreurCréationDossierAnnée.
            gstrDossierAnnée = Path.Combine(gstrDossierPrincipalAnnées, CStr(ANNÉE_COURANTE))
            On Error GoTo ErreurCréationDossierAnnée
            System.IO.Directory.CreateDirectory(gstrDossierAnnée)
            On Error GoTo 0
        End If

        If gblnModeAutomatique Then
            strMessage = MSG_OK(gintLangue)
            ÉcrireTexteDansFichierLog(strMessage)
            ÉcrireSéparateurMsgDansFichierLog()
        End If

        ' The Return here keeps normal execution from running into the error labels below. They
        ' are reached only through the On Error GoTo jumps.
        Return True

' The folder path is placed between the error title and the "folder does not exist" text, so the
' log shows which folder failed.
ErreurDossierCipra:
        strMessage = MSG_ERREUR(gintLangue)
        strMessage &= vbCrLf & (gstrDossierFichCipraIniEtCipraMdb) & vbCrLf & (MSG_DOSSIER_INEXISTANT(gintLangue))
        strMessage &= vbCrLf & (MSG_VEUILLEZ_DÉMARRER_Msg1(gintLangue))
        ÉcrireTexteDansFichierLog(strMessage)
        ÉcrireSéparateurMsgDansFichierLog()
        Return False

ErreurDossierAnnées:
        strMessage = MSG_ERREUR(gintLangue)
        strMessage &= vbCrLf & (gstrDossierPrincipalAnnées) & vbCrLf & (MSG_DOSSIER_INEXISTANT(gintLangue))
        strMessage &= vbCrLf & (MSG_VEUILLEZ_DÉMARRER_Msg2(gintLangue))
        ÉcrireTexteDansFichierLog(strMessage)
        ÉcrireSéparateurMsgDansFichierLog()
        Return False

ErreurDossierNormales:
        strMessage = MSG_ERREUR(gintLangue)
        strMessage &= vbCrLf & (gstrDossierFichNormales) & vbCrLf & (MSG_DOSSIER_INEXISTANT(gintLangue))
        strMessage &= vbCrLf & (MSG_VEUILLEZ_DÉMARRER_Msg3(gintLangue))
        ÉcrireTexteDansFichierLog(strMessage)
        ÉcrireSéparateurMsgDansFichierLog()
        Return False

ErreurCréationDossierAnnée:
        strMessage = MSG_ERREUR(gintLangue)
        ' Err.Number is passed as the value for the "|1" marker in the message, and the error's
        ' description follows on its own line.
        strMessage &= vbCrLf & ResolveResString(MSG_ERREUR_NO(gintLangue), "|1", CStr(Err.Number)) & vbCrLf & Err.Description
        ÉcrireTexteDansFichierLog(strMessage)
        ÉcrireSéparateurMsgDansFichierLog()
        Return False

    End Function

    ''' <summary>
    ''' Finds the line through (x1, y1) and (x2, y2), using its slope and intercept, and evaluates
    ''' it at xNouveau. For example, (0, 10) and (2, 20) give slope 5 and intercept 10, so xNouveau
    ''' = 1 gives 15. x1 must differ from x2: with Double division an equal pair gives infinity or
    ''' NaN rather than an error.
    ''' </summary>
    Sub InterpolationLinéaire(ByVal x1 As Double, ByVal y1 As Double, _
                      ByVal x2 As Double, ByVal y2 As Double, _
                      ByVal xNouveau As Double, ByRef yNouveau As Double)

        Dim pente As Double
        Dim OO As Double

        pente = (y2 - y1) / (x2 - x1)
        OO = y1 - pente * x1
        yNouveau = pente * xNouveau + OO
    End Sub

    ''' <summary>
    ''' Interpolates wind directions in degrees along the shorter way around the circle. For
    ''' example, y1 = 350 at x1 = 0 and y2 = 10 at x2 = 2 differ by 340, so y1 becomes -10.
    ''' Interpolating from -10 to 10 at x = 0.5 gives -5, which is returned as 355. At x = 1 the
    ''' result is 0.
    ''' </summary>
    Sub InterpolationLinéaireDirectionVent(ByVal x1 As Double, ByVal y1 As Double, _
                      ByVal x2 As Double, ByVal y2 As Double, _
                      ByVal xNouveau As Double, ByRef yNouveau As Double)

        If System.Math.Abs(y1 - y2) <= 180 Then
            InterpolationLinéaire(x1, y1, x2, y2, xNouveau, yNouveau)
        Else
            ' Only the larger of the two angles is moved down by 360, so both points sit within
            ' 180 degrees of each other. The parameters are ByVal, so the caller's values do not
            ' change.
            If y1 > y2 Then
                y1 = y1 - 360
            Else
                y2 = y2 - 360
            End If
            InterpolationLinéaire(x1, y1, x2, y2, xNouveau, yNouveau)
            ' Brings a result below zero back into the 0 to 360 range.
            If yNouveau < 0 Then
                yNouveau = yNouveau + 360
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies the text one character at a time and writes each apostrophe twice, which is how a
    ''' quote is written inside a single-quoted SQL literal. For example, l'été becomes l''été. For
    ''' an empty or Nothing input the loop never runs and Nothing is returned.
    ''' </summary>
    Function DoublerLesApostrophes(ByVal str As String) As String

        Dim strTemp As String
        Dim ch As String

        strTemp = Nothing
        For i As Integer = 1 To Len(str)
            ch = Mid$(str, i, 1)

            If ch = "'" Then
                strTemp = strTemp & "''" 'on double chaque apostrophe
            Else
                strTemp = strTemp & ch 'on recopie le caractère car ce n'est pas une apostrophe
            End If
        Next i
        DoublerLesApostrophes = strTemp

    End Function

    ''' <summary>
    ''' Gregorian leap-year rule. A year divisible by 4 is a leap year unless it is divisible by 100
    ''' but not by 400. For example, 2024 and 2000 give True, and 1900 gives False.
    ''' </summary>
    Function EstBissextile(ByVal année As Integer) As Boolean

        If année Mod 4 = 0 Then
            If année Mod 400 = 0 Then
                EstBissextile = True
            ElseIf année Mod 100 = 0 Then
                EstBissextile = False
            Else
                EstBissextile = True
            End If
        Else
            EstBissextile = False
        End If

    End Function

    ''' <summary>
    ''' First and last hour of the year: January 1 at 00:00 and December 31 at 23:00.
    ''' </summary>
    Sub DatesHeuresDébutEtFinAnnée(ByVal année As Integer, ByRef dateHeureDébut As Date, ByRef dateHeureFin As Date)
        dateHeureDébut = New Date(année, 1, 1, 0, 0, 0)
        dateHeureFin = New Date(année, 12, 31, 23, 0, 0)
    End Sub

    ''' <summary>
    ''' First and last day of the year: January 1 and December 31.
    ''' </summary>
    Sub DatesDébutEtFinAnnée(ByVal année As Integer, ByRef date1 As Date, ByRef date2 As Date)
        date1 = New Date(année, 1, 1)
        date2 = New Date(année, 12, 31)
    End Sub

    ''' <summary>
    ''' PadRight adds trailing spaces up to the given length. Longer text is returned whole, not
    ''' truncated. AlignerTexteÀDroite does the same with leading spaces.
    ''' </summary>
    Function AlignerTexteÀGauche(ByVal texte As String, ByVal longueur As Integer) As String
        AlignerTexteÀGauche = texte.PadRight(longueur)
    End Function

    Function AlignerTexteÀDroite(ByVal texte As String, ByVal longueur As Integer) As String
        AlignerTexteÀDroite = texte.PadLeft(longueur)
    End Function


    ''' <summary>
    ''' Builds the current date and time as day, abbreviated month and year, then two spaces and the
    ''' 24-hour time. English puts the month before the day. Any other gintLangue value gives
    ''' "ERREUR".
    ''' </summary>
    Function DateHeureDuSystème() As String

        Dim maintenant As Date

        maintenant = Now

        If gintLangue = FRANCAIS Then
            DateHeureDuSystème = maintenant.Day & " " & MoisEnLettresAbrégé(maintenant.Month) & " " & maintenant.Year _
                & Space(2) & Format(maintenant, "HH:mm:ss")
        ElseIf gintLangue = ENGLISH Then
            DateHeureDuSystème = MoisEnLettresAbrégé(maintenant.Month) & " " & maintenant.Day & " " & maintenant.Year _
                & Space(2) & Format(maintenant, "HH:mm:ss")
        Else
            DateHeureDuSystème = "ERREUR"
        End If

    End Function

    ''' <summary>
    ''' French gives day then month name, and English gives month name then day. Any other language
    ''' value gives "ERREUR".
    ''' </summary>
    Function LaDateJourMoisAuLong(ByVal laDate As Date) As String
        If gintLangue = FRANCAIS Then
            LaDateJourMoisAuLong = CStr(laDate.Day) & " " & MoisEnLettres(laDate.Month)
        ElseIf gintLangue = ENGLISH Then
            LaDateJourMoisAuLong = MoisEnLettres(laDate.Month) & " " & CStr(laDate.Day)
        Else
            LaDateJourMoisAuLong = "ERREUR"
        End If
    End Function

    ''' <summary>
    ''' Same order as LaDateJourMoisAuLong with the year added. The English form puts a comma before
    ''' the year.
    ''' </summary>
    Function LaDateJourMoisAnnéeAuLong(ByVal laDate As Date) As String
        If gintLangue = FRANCAIS Then
            LaDateJourMoisAnnéeAuLong = CStr(laDate.Day) & " " & MoisEnLettres(laDate.Month) & " " & CStr(laDate.Year)
        ElseIf gintLangue = ENGLISH Then
            LaDateJourMoisAnnéeAuLong = MoisEnLettres(laDate.Month) & " " & CStr(laDate.Day) & ", " & CStr(laDate.Year)
        Else
            LaDateJourMoisAnnéeAuLong = "ERREUR"
        End If
    End Function

    ''' <summary>
    ''' Each month name is taken from its message table at the current language index. A month
    ''' number outside 1 to 12 gives "ERREUR".
    ''' </summary>
    Function MoisEnLettres(ByVal noMois As Integer) As String
        Select Case noMois
            Case 1
                MoisEnLettres = MOIS_JANVIER(gintLangue)
            Case 2
                MoisEnLettres = MOIS_FÉVRIER(gintLangue)
            Case 3
                MoisEnLettres = MOIS_MARS(gintLangue)
            Case 4
                MoisEnLettres = MOIS_AVRIL(gintLangue)
            Case 5
                MoisEnLettres = MOIS_MAI(gintLangue)
            Case 6
                MoisEnLettres = MOIS_JUIN(gintLangue)
            Case 7
                MoisEnLettres = MOIS_JUILLET(gintLangue)
            Case 8
                MoisEnLettres = MOIS_AOUT(gintLangue)
            Case 9
                MoisEnLettres = MOIS_SEPTEMBRE(gintLangue)
            Case 10
                MoisEnLettres = MOIS_OCTOBRE(gintLangue)
            Case 11
                MoisEnLettres = MOIS_NOVEMBRE(gintLangue)
            Case 12
                MoisEnLettres = MOIS_DÉCEMBRE(gintLangue)
            Case Else
                MoisEnLettres = "ERREUR"
        End Select
    End Function

    ''' <summary>
    ''' Same mapping as MoisEnLettres but uses the abbreviated month tables. It is used only by
    ''' DateHeureDuSystème.
    ''' </summary>
    Private Function MoisEnLettresAbrégé(ByVal noMois As Integer) As String
        Select Case noMois
            Case 1
                MoisEnLettresAbrégé = MOIS_JANVIER_ABRÉGÉ(gintLangue)
            Case 2
                MoisEnLettresAbrégé = MOIS_FÉVRIER_ABRÉGÉ(gintLangue)
            Case 3
                MoisEnLettresAbrégé = MOIS_MARS_ABRÉGÉ(gintLangue)
            Case 4
                MoisEnLettresAbrégé = MOIS_AVRIL_ABRÉGÉ(gintLangue)
            Case 5
                MoisEnLettresAbrégé = MOIS_MAI_ABRÉGÉ(gintLangue)
            Case 6
                MoisEnLettresAbrégé = MOIS_JUIN_ABRÉGÉ(gintLangue)
            Case 7
                MoisEnLettresAbrégé = MOIS_JUILLET_ABRÉGÉ(gintLangue)
            Case 8
                MoisEnLettresAbrégé = MOIS_AOUT_ABRÉGÉ(gintLangue)
            Case 9
                MoisEnLettresAbrégé = MOIS_SEPTEMBRE_ABRÉGÉ(gintLangue)
            Case 10
                MoisEnLettresAbrégé = MOIS_OCTOBRE_ABRÉGÉ(gintLangue)
            Case 11
                MoisEnLettresAbrégé = MOIS_NOVEMBRE_ABRÉGÉ(gintLangue)
            Case 12
                MoisEnLettresAbrégé = MOIS_DÉCEMBRE_ABRÉGÉ(gintLangue)
            Case Else
                MoisEnLettresAbrégé = "ERREUR"
        End Select
    End Function

    ''' <summary>
    ''' CreateDirectory also creates missing parent folders and does nothing if the folder already
    ''' exists, so calling this at every start is harmless.
    ''' </summary>
    Sub CréerDossierPourLesDonnéesDeLApplication()

        System.IO.Directory.CreateDirectory(CheminPourLesDonnéesDeLApplication())

    End Sub

    ''' <summary>
    ''' The per-user local application data folder followed by the program's own subfolder.
    ''' </summary>
    Function CheminPourLesDonnéesDeLApplication() As String

        Dim dossierDonnéesDeLApplication As String

        dossierDonnéesDeLApplication = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData)
        dossierDonnéesDeLApplication = Path.Combine(dossierDonnéesDeLApplication, SOUS_DOSSIER_TORLELIN_ET_NOM_PROGRAMME)

        CheminPourLesDonnéesDeLApplication = dossierDonnéesDeLApplication

    End Function

    ''' <summary>
    ''' Program entry point. STAThread is needed for the Windows Forms windows and message boxes it
    ''' shows.
    ''' </summary>
    <STAThread()> Sub Main()

        Dim msgErreur As String

        Dim reussite As Boolean
        Dim lesArguments() As String
        Dim i As Integer
        Dim iMax As Integer

        '... par défaut, donc si la commande ne contient aucun paramètre

        InitTraductionTextesEtMessages()

        ' The language is set to French before the arguments are read, so the syntax and
        ' invalid-parameter messages are always in French.
        gintLangue = FRANCAIS

        gblnModeAutomatique = False
        gblnModeManuel = True

        gstrDossierPrincipal = System.Windows.Forms.Application.StartupPath

        CréerDossierPourLesDonnéesDeLApplication()

        '... si le programme a été exécuté par la ligne de commande
        '   https://docs.microsoft.com/fr-ca/dotnet/visual-basic/developing-apps/programming/computer-resources/how-to-retrieve-command-line-arguments
        lesArguments = System.Environment.GetCommandLineArgs

        ' GetCommandLineArgs puts the program path at index 0, so a length above 1 means at least
        ' one real argument and the loop starts at index 1.
        iMax = lesArguments.Length
        '... pour chaque argument, commander la fonction associée
        If iMax > 1 Then

            For i = 1 To UBound(lesArguments)
                Select Case True
                    ' "/a" is matched without regard to case, but "/?" must match exactly. Any
                    ' other argument ends the program with a message, even one that comes after a
                    ' valid "/a".
                    Case LCase(lesArguments(i)) = "/a"
                        gblnModeAutomatique = True
                        gblnModeManuel = False
                    Case lesArguments(i) = "/?"
                        msgErreur = MessageSyntaxeLigneDeCommande()
                        MsgBox(msgErreur, MsgBoxStyle.Information, NOM_LOGICIEL)
                        Exit Sub
                    Case Else
                        msgErreur = ResolveResString(MSG_SYNTAXE_COMMANDE_PARAMÈTRE_INVALIDE(gintLangue), "|1", lesArguments(i)) & vbCrLf
                        msgErreur &= MessageSyntaxeLigneDeCommande()
                        MsgBox(msgErreur, MsgBoxStyle.Critical, NOM_LOGICIEL)
                        Exit Sub
                End Select
            Next i
        End If

        If gblnModeAutomatique Then

            ' The log is trimmed before it is opened. If either step fails, the jump to FIN skips
            ' the window, initialisation and all processing.
            reussite = RéduireTailleFichierLog()
            If Not reussite Then GoTo FIN
            reussite = OuvrirFichierLog()
            If Not reussite Then GoTo FIN
            ÉcrireDateHeureDansFichierLog()
            ÉcrireSéparateurMsgDansFichierLog()

            gFormExécutionAutomatique = New FormExécutionAutomatique 'création de la fenêtre mais AVANT l'initialisation
            gFormExécutionAutomatique.Show()
            System.Windows.Forms.Application.DoEvents()
            gFormExécutionAutomatique.Refresh()

            ' Must run after gFormExécutionAutomatique is created, because Initialisations writes
            ' its status into that window's labels.
            reussite = Initialisations()
            ' The validation and report steps run only after a successful initialisation, in the
            ' order weather files, forecast files, synthesis report, weather report.
            If reussite Then
                MainValidationFichMétéo()
                MainValidationFichPrévMétéo()
                MainRapportSynthèse()
                MainRapportMétéo()
            End If

            ' The window is closed and the session end is logged whether or not initialisation
            ' succeeded.
            gFormExécutionAutomatique.Close()
            gFormExécutionAutomatique.Dispose()

            ÉcrireSéparateurFinSessionDansFichierLog()
            FermerFichierLog()

        Else

            ' In manual mode the main window opens only when initialisation succeeds. ShowDialog
            ' keeps Main waiting until the window is closed.
            reussite = Initialisations()
            If reussite Then
                Dim f As FormMain
                f = New FormMain
                f.ShowDialog()
                f.Dispose()
            End If

        End If

FIN:

    End Sub

    ''' <summary>
    ''' Joins the five syntax lines in the current language, with a blank line after the second one.
    ''' </summary>
    Private Function MessageSyntaxeLigneDeCommande() As String

        MessageSyntaxeLigneDeCommande = MSG_SYNTAXE_COMMANDE_a(gintLangue) & vbCrLf & _
                    MSG_SYNTAXE_COMMANDE_b(gintLangue) & vbCrLf & vbCrLf & _
                    MSG_SYNTAXE_COMMANDE_c(gintLangue) & vbCrLf & _
                    MSG_SYNTAXE_COMMANDE_d(gintLangue) & vbCrLf & _
                    MSG_SYNTAXE_COMMANDE_e(gintLangue)

    End Function

End Module
